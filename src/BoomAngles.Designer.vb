<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BoomAngles
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblStub As System.Windows.Forms.Label
    Friend WithEvents txtStubMin As System.Windows.Forms.TextBox
    Friend WithEvents txtStubMax As System.Windows.Forms.TextBox
    Friend WithEvents lblFore As System.Windows.Forms.Label
    Friend WithEvents txtForeMin As System.Windows.Forms.TextBox
    Friend WithEvents txtForeMax As System.Windows.Forms.TextBox
    Friend WithEvents lblDipper As System.Windows.Forms.Label
    Friend WithEvents txtDipperMin As System.Windows.Forms.TextBox
    Friend WithEvents txtDipperMax As System.Windows.Forms.TextBox
    Friend WithEvents lblAltDipper As System.Windows.Forms.Label
    Friend WithEvents txtAltDipperMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAltDipperMax As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMin = New System.Windows.Forms.Label
        Me.lblMax = New System.Windows.Forms.Label
        Me.lblStub = New System.Windows.Forms.Label
        Me.txtStubMin = New System.Windows.Forms.TextBox
        Me.txtStubMax = New System.Windows.Forms.TextBox
        Me.lblFore = New System.Windows.Forms.Label
        Me.txtForeMin = New System.Windows.Forms.TextBox
        Me.txtForeMax = New System.Windows.Forms.TextBox
        Me.lblDipper = New System.Windows.Forms.Label
        Me.txtDipperMin = New System.Windows.Forms.TextBox
        Me.txtDipperMax = New System.Windows.Forms.TextBox
        Me.lblAltDipper = New System.Windows.Forms.Label
        Me.txtAltDipperMin = New System.Windows.Forms.TextBox
        Me.txtAltDipperMax = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMin
        '
        Me.lblMin.Location = New System.Drawing.Point(176, 12)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(72, 20)
        Me.lblMin.Text = "MIN"
        '
        'lblMax
        '
        Me.lblMax.Location = New System.Drawing.Point(256, 12)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(72, 20)
        Me.lblMax.Text = "MAX"
        '
        'lblStub
        '
        Me.lblStub.Location = New System.Drawing.Point(12, 43)
        Me.lblStub.Name = "lblStub"
        Me.lblStub.Size = New System.Drawing.Size(160, 20)
        Me.lblStub.Text = "STUB"
        '
        'txtStubMin
        '
        Me.txtStubMin.Location = New System.Drawing.Point(176, 40)
        Me.txtStubMin.Name = "txtStubMin"
        Me.txtStubMin.Size = New System.Drawing.Size(72, 22)
        Me.txtStubMin.TabIndex = 0
        '
        'txtStubMax
        '
        Me.txtStubMax.Location = New System.Drawing.Point(256, 40)
        Me.txtStubMax.Name = "txtStubMax"
        Me.txtStubMax.Size = New System.Drawing.Size(72, 22)
        Me.txtStubMax.TabIndex = 1
        '
        'lblFore
        '
        Me.lblFore.Location = New System.Drawing.Point(12, 75)
        Me.lblFore.Name = "lblFore"
        Me.lblFore.Size = New System.Drawing.Size(160, 20)
        Me.lblFore.Text = "FORE BOOM"
        '
        'txtForeMin
        '
        Me.txtForeMin.Location = New System.Drawing.Point(176, 72)
        Me.txtForeMin.Name = "txtForeMin"
        Me.txtForeMin.Size = New System.Drawing.Size(72, 22)
        Me.txtForeMin.TabIndex = 2
        '
        'txtForeMax
        '
        Me.txtForeMax.Location = New System.Drawing.Point(256, 72)
        Me.txtForeMax.Name = "txtForeMax"
        Me.txtForeMax.Size = New System.Drawing.Size(72, 22)
        Me.txtForeMax.TabIndex = 3
        '
        'lblDipper
        '
        Me.lblDipper.Location = New System.Drawing.Point(12, 107)
        Me.lblDipper.Name = "lblDipper"
        Me.lblDipper.Size = New System.Drawing.Size(160, 20)
        Me.lblDipper.Text = "DIPPER"
        '
        'txtDipperMin
        '
        Me.txtDipperMin.Location = New System.Drawing.Point(176, 104)
        Me.txtDipperMin.Name = "txtDipperMin"
        Me.txtDipperMin.Size = New System.Drawing.Size(72, 22)
        Me.txtDipperMin.TabIndex = 4
        '
        'txtDipperMax
        '
        Me.txtDipperMax.Location = New System.Drawing.Point(256, 104)
        Me.txtDipperMax.Name = "txtDipperMax"
        Me.txtDipperMax.Size = New System.Drawing.Size(72, 22)
        Me.txtDipperMax.TabIndex = 5
        '
        'lblAltDipper
        '
        Me.lblAltDipper.Location = New System.Drawing.Point(12, 139)
        Me.lblAltDipper.Name = "lblAltDipper"
        Me.lblAltDipper.Size = New System.Drawing.Size(160, 20)
        Me.lblAltDipper.Text = "ALT DIPPER / JIB"
        '
        'txtAltDipperMin
        '
        Me.txtAltDipperMin.Location = New System.Drawing.Point(176, 136)
        Me.txtAltDipperMin.Name = "txtAltDipperMin"
        Me.txtAltDipperMin.Size = New System.Drawing.Size(72, 22)
        Me.txtAltDipperMin.TabIndex = 6
        '
        'txtAltDipperMax
        '
        Me.txtAltDipperMax.Location = New System.Drawing.Point(256, 136)
        Me.txtAltDipperMax.Name = "txtAltDipperMax"
        Me.txtAltDipperMax.Size = New System.Drawing.Size(72, 22)
        Me.txtAltDipperMax.TabIndex = 7
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(64, 176)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(88, 40)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(184, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "CANCEL"
        '
        'BoomAngles
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(344, 232)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMin)
        Me.Controls.Add(Me.lblMax)
        Me.Controls.Add(Me.lblStub)
        Me.Controls.Add(Me.txtStubMin)
        Me.Controls.Add(Me.txtStubMax)
        Me.Controls.Add(Me.lblFore)
        Me.Controls.Add(Me.txtForeMin)
        Me.Controls.Add(Me.txtForeMax)
        Me.Controls.Add(Me.lblDipper)
        Me.Controls.Add(Me.txtDipperMin)
        Me.Controls.Add(Me.txtDipperMax)
        Me.Controls.Add(Me.lblAltDipper)
        Me.Controls.Add(Me.txtAltDipperMin)
        Me.Controls.Add(Me.txtAltDipperMax)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Name = "BoomAngles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Boom Limits (degrees)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
