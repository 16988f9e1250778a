Public Class BoomAngles
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        txtStubMin.Text = CStr(dblStubMin)
        txtStubMax.Text = CStr(dblStubMax)
        txtForeMin.Text = CStr(dblForeMin)
        txtForeMax.Text = CStr(dblForeMax)
        txtDipperMin.Text = CStr(dblDipperMin)
        txtDipperMax.Text = CStr(dblDipperMax)
        txtAltDipperMin.Text = CStr(dblAltDipperMin)
        txtAltDipperMax.Text = CStr(dblAltDipperMax)
    End Sub

    ''' <summary>
    ''' The edited limits are kept for the following calculations; Cancel leaves them as they were.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        dblStubMin = Val(txtStubMin.Text)
        dblStubMax = Val(txtStubMax.Text)
        dblForeMin = Val(txtForeMin.Text)
        dblForeMax = Val(txtForeMax.Text)
        dblDipperMin = Val(txtDipperMin.Text)
        dblDipperMax = Val(txtDipperMax.Text)
        dblAltDipperMin = Val(txtAltDipperMin.Text)
        dblAltDipperMax = Val(txtAltDipperMax.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
