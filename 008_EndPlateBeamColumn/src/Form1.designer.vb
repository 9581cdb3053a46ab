Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lateral_Unbraced_FrameCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NoupperfloorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LeftHaunchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents ColumnControl As UILibrary.MemberControl
    Friend WithEvents bstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents fystiffComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents fy_stiff_beam_leftComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents bst_beam_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Left_ConnectionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents RightBeamControl As UILibrary.MemberControl
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents RightBoltsControl As UILibrary.BoltsControl
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents RightHaunchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents RightEndplateBolts As UILibrary.EndplateBolts
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Stiffener_overCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Stiffener_belowCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents tstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ast_web_colTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dist_st_fbeamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dist_stiffenersTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Extend_col_over_fbeamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents degrees_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Stiffener_beam_leftCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents tst_beam_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents abp1_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents abp2_leftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents bst_beam_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents fy_stiff_beam_rightComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents tst_beam_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Stiffener_beam_rightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents degrees_rightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents abp2_rightTextBox As System.Windows.Forms.TextBox

End Class
