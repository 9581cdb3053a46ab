' Holds the state and control fields of a form built around one BeamColumnDoubleCleatConnection
' instance, plus its constructor and Dispose override. Field initializers create Connection and
' DrawForm before the constructor body runs. The constructor then calls InitializeComponent and,
' with bLoading raised, AddDataBindings. Code that runs during binding can therefore read bLoading
' to tell setup from user input. The Boolean flags, CurrentFile and OutFolder are shared state for
' the rest of the partial class; they start at the defaults given here.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Variables and Declarations"
    ''' <summary>
    ''' The New in the field initializer runs before the constructor body, so Connection is already
    ''' a live object when AddDataBindings is called. Assigning a different instance later would not
    ''' move anything already attached to the first one.
    ''' </summary>
    Public Connection As EvlaVo.BeamColumnDoubleCleatConnection = New EvlaVo.BeamColumnDoubleCleatConnection
    ''' <summary>
    ''' With no initializer it starts False, like every Boolean field here that has no explicit
    ''' value.
    ''' </summary>
    Dim DataChanged As Boolean
    ''' <summary>
    ''' bModelOpened, bOpening, bLoading and bSaving are plain flags with no locking. They only mean
    ''' something if every path that sets one also clears it, as the constructor does for bLoading.
    ''' </summary>
    Dim bModelOpened As Boolean = False
    Dim bOpening As Boolean = False
    ''' <summary>
    ''' This is the only flag this file changes outside its initializer. It is True just for the
    ''' duration of the AddDataBindings call.
    ''' </summary>
    Dim bLoading As Boolean = False
    Dim bSaving As Boolean = False
    ''' <summary>
    ''' The value includes the leading dot, so it can be appended to a base name or used to build a
    ''' dialog filter as it stands.
    ''' </summary>
    Dim FileExtension As String = ".ecp3j03"
    Dim CurrentFile As String = ""
    Dim LanguageIsGreek As Boolean
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' An Integer field with no initializer starts at 0, which is also a valid first row index. So
    ''' 0 alone does not show that a row was ever picked.
    ''' </summary>
    Dim SelectedLoadCaseRow As Integer
    Dim errorPanelWidth As Integer
    Dim ShowErrors As Boolean
    ''' <summary>
    ''' Both HaspOK and DEMO start True, so any code that reads them before it assigns them sees
    ''' that combination.
    ''' </summary>
    Dim HaspOK As Boolean = True
    Dim DEMO As Boolean = True
    Dim OutFolder As String = ""

    ''' <summary>
    ''' WithEvents lets a method elsewhere in the partial class bind to this item's events through a
    ''' Handles clause. Renaming the field without renaming those clauses breaks the build.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' InitializeComponent is what creates the child controls, so this call must stay after it;
        ' run earlier, any control it touches would still be Nothing. Mono pushes bound values at
        ' once, so the CheckedChanged handlers run here, before Form1_Load joins knot to Connection.
        bLoading = True
        AddDataBindings()
        bLoading = False
    End Sub

#End Region
    ''' <summary>
    ''' As a field initializer this creates one TaoForm for each Form1, whether or not it is ever
    ''' shown. Dispose here does not dispose it, because it is not added to components.
    ''' </summary>
    Dim DrawForm As New TaoForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Both tests are needed. disposing is False on the finalizer path, where other managed
        ' objects must not be touched. The components container may also be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, so the base Form always releases its own resources, even when
        ' components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field below is declared WithEvents. Assigning a new control to one of them
    ''' moves its Handles-bound event methods to that control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectedLoadCaseLabel As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FailureLabel As System.Windows.Forms.Label
    Friend WithEvents FailCombosLabel As System.Windows.Forms.Label
    Friend WithEvents FailComboBox As System.Windows.Forms.ComboBox

    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents Label1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ProjectTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Label2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ConnectionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents SaveDXFFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Its handlers can therefore touch the
    ''' controls declared here without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents ConnectionOnFlangeCheckbox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These UILibrary controls come in pairs: MemberControl1 and MemberControl2, PlateBolts1 and
    ''' PlateBolts2. Each field is a separate instance, so anything set on one is not shared with
    ''' its twin.
    ''' </summary>
    Friend WithEvents LoadCasesGrid1 As UILibrary.LoadCasesGridV
    Friend WithEvents InputErrors1 As UILibrary.InputErrors
    Friend WithEvents MemberControl1 As UILibrary.MemberControl
    Friend WithEvents BoltsControl1 As UILibrary.BoltsControl
    Friend WithEvents LegChannels1 As UILibrary.LegChannels
    Friend WithEvents PlateBolts1 As UILibrary.PlateBolts
    Friend WithEvents MemberControl2 As UILibrary.MemberControl
    Friend WithEvents PlateBolts2 As UILibrary.PlateBolts
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents aTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two checkboxes are Friend rather than Private, so other code in the same assembly can
    ''' read or toggle them directly, not only this form.
    ''' </summary>
    Friend WithEvents BoltedConnectionOnBeamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the last control field. Any control the designer adds needs a matching WithEvents
    ''' field in this list, or its Handles clauses will not compile.
    ''' </summary>
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
End Class
