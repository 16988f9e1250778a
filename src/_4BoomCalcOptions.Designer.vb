<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _4BoomCalcOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents radFull As System.Windows.Forms.RadioButton
    Friend WithEvents radJibHoriz As System.Windows.Forms.RadioButton
    Friend WithEvents radLongReach As System.Windows.Forms.RadioButton
    Friend WithEvents radShortReach As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radFull = New System.Windows.Forms.RadioButton
        Me.radJibHoriz = New System.Windows.Forms.RadioButton
        Me.radLongReach = New System.Windows.Forms.RadioButton
        Me.radShortReach = New System.Windows.Forms.RadioButton
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'radFull
        '
        Me.radFull.Location = New System.Drawing.Point(24, 16)
        Me.radFull.Name = "radFull"
        Me.radFull.Size = New System.Drawing.Size(200, 28)
        Me.radFull.Text = "FULL"
        '
        'radJibHoriz
        '
        Me.radJibHoriz.Location = New System.Drawing.Point(24, 48)
        Me.radJibHoriz.Name = "radJibHoriz"
        Me.radJibHoriz.Size = New System.Drawing.Size(200, 28)
        Me.radJibHoriz.Text = "JIB HORIZ"
        '
        'radLongReach
        '
        Me.radLongReach.Location = New System.Drawing.Point(24, 80)
        Me.radLongReach.Name = "radLongReach"
        Me.radLongReach.Size = New System.Drawing.Size(200, 28)
        Me.radLongReach.Text = "LONG RADIUS"
        '
        'radShortReach
        '
        Me.radShortReach.Location = New System.Drawing.Point(24, 112)
        Me.radShortReach.Name = "radShortReach"
        Me.radShortReach.Size = New System.Drawing.Size(200, 28)
        Me.radShortReach.Text = "SHORT RADIUS"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(24, 152)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(88, 40)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(136, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 40)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "CANCEL"
        '
        '_4BoomCalcOptions
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(248, 208)
        Me.ControlBox = False
        Me.Controls.Add(Me.radFull)
        Me.Controls.Add(Me.radJibHoriz)
        Me.Controls.Add(Me.radLongReach)
        Me.Controls.Add(Me.radShortReach)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Name = "_4BoomCalcOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calc Method"
        Me.ResumeLayout(False)

    End Sub

End Class
