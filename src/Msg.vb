''' <summary>
''' Shows a modal message box whose buttons depend on the MsgBoxStyle passed to Show, and which
''' closes itself after a timeout. Show pads and sets the text, picks which of three buttons are
''' visible, records the style, starts TimerMsg and blocks in ShowDialog. A button handler or the
''' timer tick then sets DialogResult, which closes the form and becomes Show's return value.
''' </summary>
Public Class Msg
    Dim ShownStyle As MsgBoxStyle

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub


    Public Function Show(ByVal lblMsgText As String, _
                    Optional ByVal Shown As MsgBoxStyle = MsgBoxStyle.OkOnly, _
                    Optional ByVal Timeout As Integer = 10000, _
                    Optional ByVal OKCText As String = "Ok", _
                    Optional ByVal CancelText As String = "Cancel") As DialogResult
        ' Timeout is in milliseconds and must be at least 1, since the timer rejects smaller
        ' intervals. The timer starts before the dialog opens, and its Tick runs btnCancel_Click,
        ' so an unanswered box returns No or Cancel.
        TimerMsg.Interval = Timeout
        TimerMsg.Enabled = True
        ' Short texts get leading line breaks. Each vbCrLf adds two characters, so a 25-character
        ' text gets two breaks, but a 26-character text reaches 28 after the first and gets only
        ' one.
        If Len(lblMsgText) < 84 Then lblMsgText = vbCrLf & lblMsgText
        If Len(lblMsgText) < 28 Then lblMsgText = vbCrLf & lblMsgText

        lblMsg.Text = lblMsgText

        If Shown = MsgBoxStyle.OkOnly Then
            btnOkC.Visible = False
            btnCancel.Visible = False
            btnOk.Visible = True

        ElseIf Shown = MsgBoxStyle.Information Then

            ' With no buttons shown, only the timer or closing the window ends the dialog.
            btnOkC.Visible = False
            btnCancel.Visible = False
            btnOk.Visible = False

        ElseIf Shown = MsgBoxStyle.YesNo Then

            btnOkC.Visible = True
            btnCancel.Visible = True
            btnOk.Visible = False
            btnOkC.Text = "YES"
            btnCancel.Text = "NO"

        Else
            btnOkC.Visible = True
            btnCancel.Visible = True
            btnOk.Visible = False
            btnOkC.Text = OKCText
            btnCancel.Text = CancelText
        End If


        ' The button and timer handlers read ShownStyle to choose which result pair to return.
        ShownStyle = Shown
        Return Me.ShowDialog
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, TimerMsg.Tick
        TimerMsg.Enabled = False
        If ShownStyle = MsgBoxStyle.YesNo Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnOkC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkC.Click
        TimerMsg.Enabled = False
        If ShownStyle = MsgBoxStyle.YesNo Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        TimerMsg.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub Msg_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stops the timer however the form closes, so a pending tick cannot fire afterwards.
        TimerMsg.Enabled = False
    End Sub
End Class
