Imports System.IO

Public Class StartupForm
    Const STARTUP_FILE_BASE_NAME As String = "NORVINIX Capacity Planner Startup"
    Const STARTUP_FILE_TYPE As String = "rtf"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'put machine information into text box
        Dim startupFileName As String = Nothing
        Try
            ' Any failure while searching is treated the same as a missing file.
            startupFileName = GetFileNameFromBaseName(STARTUP_FILE_BASE_NAME, STARTUP_FILE_TYPE)
        Catch
            startupFileName = Nothing
        End Try

        If startupFileName IsNot Nothing Then
            rTxtStartup.ReadOnly = True
            Try
                ' Loads the file as rich text. A file that is not valid RTF raises
                ' ArgumentException.
                rTxtStartup.LoadFile(startupFileName)
                ' Clears the selection and puts the caret at the start.
                rTxtStartup.Select(0, 0)
            Catch ex As ArgumentException
                MsgBox("Startup file is not ASCII or RTF")
                Me.Dispose()
            Catch ex As IOException
                MsgBox("Startup file could not be loaded")
                Me.Dispose()
            End Try
        Else
            'Can't find the startup files, abort gracefully
            MsgBox("NORVINIX Capacity Planner Startup file not found")
            Me.Dispose()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK disposes the form rather than hiding it, so it cannot be shown again.
        Me.Dispose()
    End Sub
End Class
