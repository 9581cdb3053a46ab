<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemberControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SeriesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WeldedCheckBox As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SeriesComboBox = New System.Windows.Forms.ComboBox
        Me.SectionComboBox = New System.Windows.Forms.ComboBox
        Me.QualityComboBox = New System.Windows.Forms.ComboBox
        Me.WeldedCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SeriesComboBox)
        Me.GroupBox1.Controls.Add(Me.SectionComboBox)
        Me.GroupBox1.Controls.Add(Me.QualityComboBox)
        Me.GroupBox1.Controls.Add(Me.WeldedCheckBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 144)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'SeriesComboBox
        '
        Me.SeriesComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SeriesComboBox.Location = New System.Drawing.Point(8, 16)
        Me.SeriesComboBox.Name = "SeriesComboBox"
        Me.SeriesComboBox.Size = New System.Drawing.Size(64, 21)
        Me.SeriesComboBox.TabIndex = 0
        '
        'SectionComboBox
        '
        Me.SectionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectionComboBox.Location = New System.Drawing.Point(76, 16)
        Me.SectionComboBox.Name = "SectionComboBox"
        Me.SectionComboBox.Size = New System.Drawing.Size(120, 21)
        Me.SectionComboBox.TabIndex = 1
        '
        'QualityComboBox
        '
        Me.QualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QualityComboBox.Location = New System.Drawing.Point(200, 16)
        Me.QualityComboBox.Name = "QualityComboBox"
        Me.QualityComboBox.Size = New System.Drawing.Size(64, 21)
        Me.QualityComboBox.TabIndex = 2
        '
        'WeldedCheckBox
        '
        Me.WeldedCheckBox.Location = New System.Drawing.Point(8, 40)
        Me.WeldedCheckBox.Name = "WeldedCheckBox"
        Me.WeldedCheckBox.Size = New System.Drawing.Size(120, 20)
        Me.WeldedCheckBox.TabIndex = 3
        Me.WeldedCheckBox.Text = "Welded"
        '
        'MemberControl
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "MemberControl"
        Me.Size = New System.Drawing.Size(296, 144)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
