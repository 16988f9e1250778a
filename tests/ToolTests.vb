Imports System.Reflection

''' <summary>
''' Copy text, Capture Image and Help.
''' </summary>
Public Class ToolTests
    <Fact>
    Public Sub CopyTextPutsTheResultOnTheClipboard()
        Ui.Run(Sub()
                   ' A calculation runs first so txtResult1 holds a result to copy.
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   CalculationTests.Calculate(planner)
                   Said.Clear()
                   planner.btnClipText.PerformClick()
                   ' Two messages are expected: the copy is reported first, and then the report
                   ' that notepad could not be opened in this environment.
                   Assert.Equal({"Result text saved to clipboard, paste it to notepad for edit or file save",
                                 "Can't seem to open notepad, try something else"}, Said)
                   ' The clipboard receives exactly the result text held in the global txtResult1.
                   Assert.Equal(txtResult1, Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureImagePutsTheWindowOnTheClipboard()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   Said.Clear()
                   ' As with Copy text, the capture is reported first and the failure to open
                   ' paint second.
                   planner.btnClipImage.PerformClick()
                   Assert.Equal({"Window saved to clipboard, paste it to paint for edit or file save",
                                 "Can't seem to open paint, try something else"}, Said)
                   ' Mono serves the image on the X clipboard but gives none back to its own process, so
                   ' the test reads the image that its clipboard holds.
                   Dim store As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                   ' image_source is the private field in which Mono's X11 clipboard keeps the
                   ' bitmap it serves.
                   Dim picture As Bitmap = CType(store.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(store), Bitmap)
                   ' The capture has the size of the client area, so it leaves out the window's
                   ' frame and title bar.
                   Assert.Equal(planner.ClientSize, picture.Size)
                   ' The window's own pixels: the white result panel and the grey form beside it.
                   Dim panel As Point = planner.picResult.Location + New Size(5, 5)
                   Assert.Equal(Color.White.ToArgb(), picture.GetPixel(panel.X, panel.Y).ToArgb())
                   Assert.Equal(SystemColors.ControlDark.ToArgb(), picture.GetPixel(panel.X - 10, panel.Y).ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensTheGuideAndOtherwiseSaysItIsMissing()
        Ui.Run(Sub()
                   ' helpProcess is the form's private handle on the running viewer, read by
                   ' reflection.
                   Dim help As FieldInfo = GetType(Form1).GetField("helpProcess", BindingFlags.NonPublic Or BindingFlags.Instance)
                   Dim folder As String = SampleMachine()
                   Dim planner As Form1 = StartPlanner(folder)
                   Said.Clear()
                   planner.btnHelp.PerformClick()
                   Dim viewer As Process = CType(help.GetValue(planner), Process)
                   Assert.False(viewer.HasExited)
                   ' The viewer is started with the guide's file name in quotes, so the spaces in
                   ' the name stay within one argument.
                   Assert.Equal("""NORVINIX Capacity Planner guide.pdf""", viewer.StartInfo.Arguments)
                   planner.btnHelp.PerformClick()
                   ' A second click while the viewer is still running shows no message.
                   Assert.Empty(Said)
                   ' Every mupdf-x11 process is killed, and the form is then awaited until it
                   ' clears helpProcess once the viewer has exited.
                   WaitFor(Function() Process.GetProcessesByName("mupdf-x11").Any())
                   For Each running As Process In Process.GetProcessesByName("mupdf-x11")
                       running.Kill()
                   Next
                   WaitFor(Function() help.GetValue(planner) Is Nothing)
                   File.Delete(Path.Combine(folder, "NORVINIX Capacity Planner guide.pdf"))
                   planner.btnHelp.PerformClick()
                   ' Without the PDF, one click produces a single message that names the guide
                   ' without its extension.
                   Assert.Equal("Could not find file: NORVINIX Capacity Planner guide", Said.Single())
               End Sub)
    End Sub
End Class
