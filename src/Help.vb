''' <summary>
''' Closes the window when its Ok button is clicked and does nothing else.
''' </summary>
Public Class Help

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
