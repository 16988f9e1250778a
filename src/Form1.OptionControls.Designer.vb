Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents radAltDip As System.Windows.Forms.RadioButton
    Friend WithEvents chkALP2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblJib As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents radJib As System.Windows.Forms.RadioButton
    Friend WithEvents chkWallRestrict As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtWallRestrict As System.Windows.Forms.TextBox
    Friend WithEvents pnlTeleDippOut As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtDipperExtL As System.Windows.Forms.TextBox
    Friend WithEvents lblExtBy As System.Windows.Forms.Label
    Friend WithEvents LblNotOk As System.Windows.Forms.Label
    Friend WithEvents BtnBoomLimits As System.Windows.Forms.Button
    Friend WithEvents LblJibText As System.Windows.Forms.Label
    Friend WithEvents txtJib As System.Windows.Forms.TextBox
    Friend WithEvents btnFullCircle As System.Windows.Forms.Button
    Friend WithEvents lbl4BoomOpt As System.Windows.Forms.Label
    Friend WithEvents btn4BoomOpt As System.Windows.Forms.Button
    Friend WithEvents lblRailGauge As System.Windows.Forms.Label
    Friend WithEvents picRailGauge As System.Windows.Forms.PictureBox
    Friend WithEvents chkHgtRestrict As System.Windows.Forms.CheckBox
    Friend WithEvents txtStubStartM As System.Windows.Forms.TextBox
    Friend WithEvents lblStubStartM As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtGrad2 As System.Windows.Forms.TextBox
    Friend WithEvents Cant As System.Windows.Forms.Label
    Friend WithEvents txtCant2 As System.Windows.Forms.TextBox
    Friend WithEvents picStabiliserYellow As System.Windows.Forms.PictureBox
    Friend WithEvents lblTandemInformation As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label

End Class
