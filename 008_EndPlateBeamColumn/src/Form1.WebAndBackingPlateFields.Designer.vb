Partial Class Form1

    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents tsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UseOfColumnWebPlatesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents aColumnWebPlatesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents BackingPlateDown_rightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BackingPlateUp_rightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BackingPlateUp_leftCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BackingPlateDown_leftCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents BackingPlatesSteelQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents bbpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents hbpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents tbpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents ebpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents dist_webplate_over_endplateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents CheckrotationalcapacityCheckBox As System.Windows.Forms.CheckBox

End Class
