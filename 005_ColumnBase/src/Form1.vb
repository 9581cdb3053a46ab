#Region "Imports"
Imports System
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Windows.Forms.PrintDialog
Imports System.Windows.Forms.PrintPreviewDialog
Imports bv.winclient.BasePanel
Imports System.Convert
Imports EngineersToolKit.Tools
Imports EvlaVo
Imports UILibrary

Imports EvlaVo.Solve3JCplus
Imports EvlaVo.Solve3JCminus
Imports EvlaVo.Solve3JMplus
Imports EvlaVo.Solve3JMminus

#End Region


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' These fields are declared WithEvents, so any method with a Handles clause on one of them is
    ''' attached to that control's events. Assigning a different control to the field moves those
    ''' handlers to the new instance and detaches them from the old one. Renaming a field by hand
    ''' breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Every field here is Friend, so other code in the same assembly can read or replace these
    ''' controls. Each one starts as Nothing until a control instance is assigned to it, and until
    ''' then no Handles clause on that field is attached to anything.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox gives its content only as a String through Text. Numeric use needs parsing that
    ''' copes with an empty box, stray spaces and the current culture's decimal separator, since
    ''' "2,5" and "2.5" parse differently depending on the culture.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when a file name is confirmed and
    ''' DialogResult.Cancel otherwise. Code should therefore test the returned result, not the
    ''' FileName property, before writing any output.
    ''' </summary>
    Friend WithEvents SaveDXFFile As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the image it held before. An image
    ''' that is replaced repeatedly should be disposed by the code that created it.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents aflTextBox As System.Windows.Forms.TextBox
    Friend WithEvents awTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A GroupBox only contains other controls. Its Enabled and Visible settings carry down to its
    ''' children, so disabling or hiding it disables or hides everything placed inside it.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so Tick handlers may touch these
    ''' controls directly. Ticks never overlap. A handler that runs longer than the interval delays
    ''' later ticks and other UI messages.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents degreesxyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents degreesxzTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing while no entry is chosen. With
    ''' the DropDown style its Text can also hold a value that matches no item, so any read of the
    ''' selection must handle both cases.
    ''' </summary>
    Friend WithEvents ConcretegradeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is True or False. If ThreeState is enabled, CheckState can also be Indeterminate,
    ''' and Checked then reports True.
    ''' </summary>
    Friend WithEvents LateralUnbracedCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents afTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bfTextBox As System.Windows.Forms.TextBox
    Friend WithEvents hfTextBox As System.Windows.Forms.TextBox
    Friend WithEvents arTextBox As System.Windows.Forms.TextBox
    Friend WithEvents brTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage shows its controls only while it is the selected page of its TabControl. Controls
    ''' on pages that are not selected keep their values, so they can still be read while hidden.
    ''' </summary>
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents StiffenersSteelQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents hstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ast_flangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ast_plateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents LcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents ReinSteelQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BarcoverTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dbaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dbarxTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex follows the order of the TabPages collection, not the number in a page's field
    ''' name, so TabPage6 is not necessarily index 5.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
#End Region

End Class
