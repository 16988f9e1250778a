Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mono does not pass Enabled on to the main form's own window, which keeps every control
    ''' from the mouse after the start; its internal XplatUI does it here. Elsewhere there is no XplatUI.
    ''' </summary>
    Private Sub Form1_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.EnabledChanged
        Dim xplatUI As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        If xplatUI IsNot Nothing And IsHandleCreated Then
            xplatUI.GetMethod("EnableWindow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {Handle, Enabled})
        End If
    End Sub
End Class
