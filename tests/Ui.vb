Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

' The forms share one thread and the modules' globals, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every form lives on one thread, to which the tests hand their work. A timer there answers each
''' dialog that opens as a user would, and notes what the message boxes and the startup screen said.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Friend ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' How the next dialog of a type is answered; a message box is always answered with its button.
    ''' </summary>
    Friend ReadOnly Answers As New Dictionary(Of Type, Action(Of Form))

    Friend Sub Run(ByVal action As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf WorkLoop) With {.IsBackground = True}
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             Said.Clear()
                             Answers.Clear()
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             ' No form of one test may go on ticking in the next.
                             For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 form.Dispose()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(5)) Then Throw New TimeoutException("The form thread did not finish")
        End Using
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    Private Sub WorkLoop()
        Dim answerTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler answerTimer.Tick, AddressOf Answer
        answerTimer.Start()
        For Each job As Action In work.GetConsumingEnumerable()
            job()
        Next
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not form.Visible OrElse TypeOf form Is Form1 Then Continue For
            If TypeOf form Is Msg Then
                Dim box As Msg = DirectCast(form, Msg)
                Said.Add(box.lblMsg.Text.Trim())
                If box.btnOk.Visible Then box.btnOk.PerformClick() Else box.btnOkC.PerformClick()
            ElseIf TypeOf form Is StartupForm Then
                Said.Add(DirectCast(form, StartupForm).rTxtStartup.Text)
                DirectCast(form, StartupForm).btnOK.PerformClick()
            ElseIf Answers.ContainsKey(form.GetType()) Then
                Dim handler As Action(Of Form) = Answers(form.GetType())
                Answers.Remove(form.GetType())
                handler(form)
            Else
                ' MsgBox: Mono's box keeps its text in a field of its own.
                Dim text As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Said.Add(If(text Is Nothing, form.Text, CStr(text.GetValue(form))))
                form.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pumps the form thread's messages until the condition holds.
    ''' </summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If clock.Elapsed > TimeSpan.FromMinutes(2) Then Throw New TimeoutException("Waited too long")
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>
    ''' A fresh copy of the sample machine's files in a folder of its own.
    ''' </summary>
    Friend Function SampleMachine() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "MelviVik-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            If Not {".dll", ".exe", ".pdb", ".config", ".json"}.Contains(Path.GetExtension(file).ToLowerInvariant()) Then
                IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
            End If
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Starts the planner in the folder as its users do, and answers the startup screen.
    ''' </summary>
    Friend Function StartPlanner(ByVal folder As String) As Form1
        Directory.SetCurrentDirectory(folder)
        strDir = folder
        Dim planner As New Form1
        planner.Show()
        WaitFor(Function() planner.Enabled Or planner.IsDisposed)
        Return planner
    End Function

    ''' <summary>
    ''' Raises one of a control's protected events, such as OnLeave or OnClick.
    ''' </summary>
    Friend Sub Raise(ByVal target As Control, ByVal onEvent As String)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub
End Module
