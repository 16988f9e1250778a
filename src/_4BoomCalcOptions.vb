Public Class _4BoomCalcOptions
    ' The option buttons in the order of planning.eCalcOptions.
    Dim options() As RadioButton

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        options = New RadioButton() {radFull, radJibHoriz, radLongReach, radShortReach}
        options(fourboomCalcOpt).Checked = True
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        fourboomCalcOpt = CType(Array.FindIndex(options, Function(button) button.Checked), eCalcOptions)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
