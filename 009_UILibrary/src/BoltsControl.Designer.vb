<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BoltsControl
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
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CustomDimsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OversizeHolesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UseAsCheckBox As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.QualityComboBox = New System.Windows.Forms.ComboBox
        Me.CustomDimsCheckBox = New System.Windows.Forms.CheckBox
        Me.OversizeHolesCheckBox = New System.Windows.Forms.CheckBox
        Me.UseAsCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TypeComboBox)
        Me.GroupBox1.Controls.Add(Me.QualityComboBox)
        Me.GroupBox1.Controls.Add(Me.CustomDimsCheckBox)
        Me.GroupBox1.Controls.Add(Me.OversizeHolesCheckBox)
        Me.GroupBox1.Controls.Add(Me.UseAsCheckBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 184)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Location = New System.Drawing.Point(8, 16)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(60, 21)
        Me.TypeComboBox.TabIndex = 0
        '
        'QualityComboBox
        '
        Me.QualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QualityComboBox.Location = New System.Drawing.Point(72, 16)
        Me.QualityComboBox.Name = "QualityComboBox"
        Me.QualityComboBox.Size = New System.Drawing.Size(56, 21)
        Me.QualityComboBox.TabIndex = 1
        '
        'CustomDimsCheckBox
        '
        Me.CustomDimsCheckBox.Location = New System.Drawing.Point(136, 17)
        Me.CustomDimsCheckBox.Name = "CustomDimsCheckBox"
        Me.CustomDimsCheckBox.Size = New System.Drawing.Size(136, 20)
        Me.CustomDimsCheckBox.TabIndex = 2
        Me.CustomDimsCheckBox.Text = "Custom dimensions"
        '
        'OversizeHolesCheckBox
        '
        Me.OversizeHolesCheckBox.Location = New System.Drawing.Point(8, 40)
        Me.OversizeHolesCheckBox.Name = "OversizeHolesCheckBox"
        Me.OversizeHolesCheckBox.Size = New System.Drawing.Size(124, 20)
        Me.OversizeHolesCheckBox.TabIndex = 3
        Me.OversizeHolesCheckBox.Text = "Oversize holes"
        '
        'UseAsCheckBox
        '
        Me.UseAsCheckBox.Location = New System.Drawing.Point(136, 40)
        Me.UseAsCheckBox.Name = "UseAsCheckBox"
        Me.UseAsCheckBox.Size = New System.Drawing.Size(136, 20)
        Me.UseAsCheckBox.TabIndex = 4
        Me.UseAsCheckBox.Text = "Shear on thread (As)"
        '
        'BoltsControl
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "BoltsControl"
        Me.Size = New System.Drawing.Size(280, 184)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
