' Declares the fields of a Windows Forms window class. These are one public model object of type
' EndPlateBeamColumnConnection, a set of private flags, strings and integers for form state, and
' the controls, dialogs, timers and menu items the window is built from. Because the class is
' Partial, these declarations merge at compile time with every other Partial Class Form1
' declaration, so methods written in any part can read and write them. Controls are declared
' WithEvents, which lets any method of the class attach to their events with a Handles clause
' instead of AddHandler. No code runs here; this part only fixes the names and types the rest of
' the class relies on.
#Region "Imports"

Imports EvlaVo.CheckUserPermission
Imports EvlaVo
Imports System.Drawing.Printing
Imports Tao.OpenGl
Imports Tao.Platform
Imports System.Threading
Imports UILibrary
#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
    ''' <summary>
    ''' Public, so code outside the form can read or replace the model object directly. It is
    ''' declared without New, so it stays Nothing until something assigns it, and any member access
    ''' before then raises NullReferenceException.
    ''' </summary>
    Public Connection As EndPlateBeamColumnConnection
    ''' <summary>
    ''' Dim at class level makes the field Private to Form1. Each Boolean field in this block starts
    ''' as False when the form is constructed.
    ''' </summary>
    Dim DataChanged As Boolean
    Dim bModelOpened As Boolean
    ''' <summary>
    ''' bOpening, bLoading and bSaving are three separate fields, so nothing in these declarations
    ''' stops more than one of them being True at the same time.
    ''' </summary>
    Dim bOpening As Boolean
    Dim bLoading As Boolean
    Dim bSaving As Boolean
    ''' <summary>
    ''' String fields start as Nothing, so calling a String method such as Length on FileExtension,
    ''' CurrentFile or OutFolder before assignment throws NullReferenceException.
    ''' </summary>
    Dim FileExtension As String
    Dim CurrentFile As String
    Dim LanguageIsGreek As Boolean
    ''' <summary>
    ''' Starts at 0. If the grid counts rows from zero, that default cannot be told apart from a
    ''' chosen first row.
    ''' </summary>
    Dim SelectedLoadCaseRow As Integer
    ''' <summary>
    ''' Starts at 0 until assigned, and nothing in the declaration limits it to a positive width.
    ''' </summary>
    Dim errorPanelWidth As Integer
    Dim ShowErrors As Boolean
    Dim HaspOK As Boolean
    ''' <summary>
    ''' HaspOK and DEMO are independent Booleans, both False at construction, so every combination
    ''' of the two is possible.
    ''' </summary>
    Dim DEMO As Boolean
    Dim OutFolder As String

    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' Despite the similar names, ToolStripMenuItem3 is a real menu item, while ToolStripMenuItem1
    ''' and ToolStripMenuItem2 below are separators.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox19 As PictureBox
    ''' <summary>
    ''' Private and declared without WithEvents, so no Handles clause can bind to this TaoForm's
    ''' events; wiring must use AddHandler. It also stays Nothing until created.
    ''' </summary>
    Private DrawForm As TaoForm
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field acts as a property in VB. Assigning a new control to it detaches
    ''' Handles-bound handlers from the old instance and attaches them to the new one, so replacing
    ''' a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents FailCombosLabel As System.Windows.Forms.Label
    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' RightHaunchControl, LeftHaunchControl and LeftBeamControl share the MemberControl type, so
    ''' any change to that type alters all three inputs at once.
    ''' </summary>
    Friend WithEvents RightHaunchControl As UILibrary.MemberControl
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents LeftHaunchControl As UILibrary.MemberControl
    ''' <summary>
    ''' Despite its name, MainMenu1 is a MenuStrip, and the MenuItem fields that follow are
    ''' ToolStripMenuItem objects hosted on it.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem1 is a ToolStripSeparator, not a ToolStripMenuItem, so it cannot hold
    ''' drop-down items of its own.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents _DXF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShowResults As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Label1 and Label2 are ToolStripLabel items that sit on a ToolStrip. The Label fields further
    ''' down are ordinary controls with a different base type.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Label2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGrid10
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' SaveDXFFile is a second SaveFileDialog instance, separate from SaveFileDialog, so its
    ''' Filter, InitialDirectory and FileName settings are kept apart from that dialog's.
    ''' </summary>
    Friend WithEvents SaveDXFFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so a Tick handler can touch this
    ''' form's controls without Invoke, but a long handler blocks the window while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LeftBeamControl As UILibrary.MemberControl
    Friend WithEvents LeftEndplateBolts As UILibrary.EndplateBolts
    ''' <summary>
    ''' LeftEndplateBolts and LeftBoltsControl are of different UILibrary types, so changes to one
    ''' type do not carry over to the other.
    ''' </summary>
    Friend WithEvents LeftBoltsControl As UILibrary.BoltsControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Like every TextBox field here, its Text is a String, so numeric use needs a conversion that
    ''' can fail on non-numeric input.
    ''' </summary>
    Friend WithEvents abp1_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' ah_fcol, Lb, Theta and h_haunch inputs are declared as left and right pairs, and each pair
    ''' is two unlinked controls, so a value typed on one side does not reach the other.
    ''' </summary>
    Friend WithEvents ah_fcol_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents ah_fcol_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Lb_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Lb_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Theta_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Theta_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer2 is a separate Timer instance, so its Interval and Enabled state are independent of
    ''' Timer1's.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents h_haunch_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents h_haunch_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' GroupBox10 is the last field declared here. Like every WithEvents control above it, it is
    ''' Nothing until assigned, so touching it before initialization throws NullReferenceException.
    ''' </summary>
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox

End Class
