<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlateBolts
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
    Friend WithEvents QualityLabel As System.Windows.Forms.Label
    Friend WithEvents QualityComboBox As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.QualityLabel = New System.Windows.Forms.Label
        Me.QualityComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.QualityLabel)
        Me.GroupBox1.Controls.Add(Me.QualityComboBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 400)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'QualityLabel
        '
        Me.QualityLabel.Location = New System.Drawing.Point(8, 19)
        Me.QualityLabel.Name = "QualityLabel"
        Me.QualityLabel.Size = New System.Drawing.Size(90, 16)
        Me.QualityLabel.Text = "Steel"
        '
        'QualityComboBox
        '
        Me.QualityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QualityComboBox.Location = New System.Drawing.Point(98, 16)
        Me.QualityComboBox.Name = "QualityComboBox"
        Me.QualityComboBox.Size = New System.Drawing.Size(70, 21)
        Me.QualityComboBox.TabIndex = 0
        '
        'PlateBolts
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "PlateBolts"
        Me.Size = New System.Drawing.Size(348, 400)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
