Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' The start, the live machine picture, the engineer options, user.dat and the input checks.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheSampleMachine()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' The single entry in Said is the startup screen's text, which the Ui timer
                   ' records and answers, so the sample files raise no message box.
                   Assert.Equal(1, Said.Count)
                   Assert.Contains("RRV 1800 Sample, serial number 0001", Said(0))
                   Assert.Equal("NORVINIX", planner.LblMachine.Text)
                   Assert.Equal("RRV 1800 Sample", planner.LblModel.Text)
                   Assert.Equal("0001", planner.LblSerNo.Text)
                   ' The radio button captions come from the machine's data file, not from the
                   ' designer.
                   Assert.Equal(" DIPPER ( 2.4m )", planner.radStandardDipper.Text)
                   Assert.True(planner.radJib.Enabled)
                   ' The sample machine enables the jib but leaves radAltDip disabled.
                   Assert.False(planner.radAltDip.Enabled)
                   Assert.True(planner.chkCwtOut.Enabled)
                   Assert.Equal("STABS UP", planner.chkStabiliser.Text)
                   Assert.True(planner.chkLoRail.Visible)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutDataDatOrTheStartupFileTheCodeSaysSo()
        Ui.Run(Sub()
                   Dim folder As String = SampleMachine()
                   ' With both files deleted, the startup screen and two message boxes report the
                   ' gaps in a fixed order.
                   File.Delete(Path.Combine(folder, "data.dat"))
                   File.Delete(Path.Combine(folder, "NORVINIX Capacity Planner Startup.rtf"))
                   Dim planner As Form1 = StartPlanner(folder)
                   ' Said(0) is the startup screen's text, which now begins with the missing-file
                   ' notice in place of the machine details.
                   Assert.StartsWith("No file data.dat to read in", Said(0))
                   Assert.Equal({"File data.dat is missing", "NORVINIX Capacity Planner Startup file not found"}, Said.Skip(1).Take(2))
                   ' The planner still becomes usable despite the missing files.
                   Assert.True(planner.Enabled)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedUserDatIsReadBackAtTheNextStart()
        Ui.Run(Sub()
                   Dim folder As String = SampleMachine()
                   Dim planner As Form1 = StartPlanner(folder)
                   ' The password is typed to make the options that are saved to user.dat
                   ' available.
                   planner.TextBox1.Text = "891109"
                   planner.chkRadMethod.Checked = False
                   planner.chkHydLim.Checked = False
                   planner.chkSlow.Checked = False
                   ' WaitFor pumps the form thread's messages until the global dwRadMethod has
                   ' picked up the unchecked box, so the save that follows writes 0.
                   WaitFor(Function() dwRadMethod = 0)
                   planner.btnSave.PerformClick()
                   planner.Close()
                   ' user.dat holds one name and value per line, separated by a space.
                   Assert.Contains("dwRadMethod 0", File.ReadAllLines(Path.Combine(folder, "user.dat")))
                   planner = StartPlanner(folder)
                   Assert.False(planner.chkRadMethod.Checked)
                   Assert.False(planner.chkHydLim.Checked)
                   ' chkCantGradInter was never touched, so it comes back in its checked state
                   ' while the three cleared boxes come back cleared.
                   Assert.True(planner.chkCantGradInter.Checked)
                   Assert.False(planner.chkSlow.Checked)
                   planner.TextBox1.Text = "891109"
                   ' The second save writes chkSlow back as checked.
                   planner.chkSlow.Checked = True
                   planner.btnSave.PerformClick()
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnTheFormAsksForThePassword()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   Assert.False(planner.TextBox1.Visible)
                   ' OnClick is protected, so Raise invokes it by reflection, as a click on the
                   ' form's background would.
                   Raise(planner, "OnClick")
                   Assert.True(planner.TextBox1.Visible)
                   ' A password one digit off keeps the protected buttons hidden.
                   planner.TextBox1.Text = "891108"
                   Assert.False(planner.BtnBoomLimits.Visible)
                   planner.TextBox1.Text = "891109"
                   Assert.True(planner.BtnBoomLimits.Visible)
                   Assert.True(planner.pnlPasswordProtectedOptions.Visible)
                   planner.Close()
                   Dim folder As String = SampleMachine()
                   ' The password is read from settings.dat at each start, so changing the
                   ' strPassword line to 4711 makes the old password fail.
                   File.WriteAllText(Path.Combine(folder, "settings.dat"), File.ReadAllText(Path.Combine(folder, "settings.dat")).Replace("strPassword 891109", "strPassword 4711"))
                   planner = StartPlanner(folder)
                   planner.TextBox1.Text = "891109"
                   Assert.False(planner.BtnBoomLimits.Visible)
                   planner.TextBox1.Text = "4711"
                   Assert.True(planner.BtnBoomLimits.Visible)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AMachineWithBothReelersStopsAtTheStart()
        Ui.Run(Sub()
                   Dim folder As String = SampleMachine()
                   ' Appending dwDippReel 1 gives the sample machine a dipper reeler in addition
                   ' to its jib reeler.
                   File.AppendAllText(Path.Combine(folder, "data.dat"), "dwDippReel 1" & vbLf)
                   Dim planner As Form1 = StartPlanner(folder)
                   ' Only the refusal message is recorded: no startup screen is shown, and
                   ' StartPlanner returns because the form is already disposed.
                   Assert.Equal({"Planning tool does not support both Dipper and Jib Reeler"}, Said)
                   Assert.True(planner.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheMachinePictureFollowsTheSwitches()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' The picture updates only after messages are pumped, so each change is awaited
                   ' with WaitFor rather than checked at once.
                   WaitFor(Function() planner.lblCant.Text = "-150")
                   planner.btnCantUD.Checked = True
                   WaitFor(Function() planner.lblCant.Text = "±150")
                   planner.chkAxleLock.Checked = True
                   WaitFor(Function() planner.picAxleLocked.Visible And Not planner.picAxleUnLocked.Visible)
                   planner.chkHgtRestrict.Checked = True
                   ' Under a height restriction, typing a stub start height in metres makes the
                   ' form work out a stub start angle other than the default 70.
                   planner.txtStubStartM.Text = "4.00"
                   WaitFor(Function() planner.txtStubStart.Text <> "70")
                   planner.btnRoadUse.Checked = True
                   ' Road use swaps the cant panel for the road panel and sets dwRoadDuty to 1.
                   WaitFor(Function() planner.pnlRoad.Visible And Not planner.pnlCant.Visible)
                   Assert.Equal(1, dwRoadDuty)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RoadRailAndStabiliserSwitchesFollowTheirRules()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkAxleLock.Checked = True
                   ' While dwRoadLocked is 0, switching to road clears the axle lock but leaves it
                   ' free to change.
                   planner.btnRoadUse.Checked = True
                   Assert.True(planner.chkAxleLock.Enabled)
                   Assert.False(planner.chkAxleLock.Checked)
                   planner.btnRailUse.Checked = True
                   ' With dwRoadLocked set to 1, road use forces the lock on and disables the box;
                   ' returning to rail enables it again and clears it.
                   dwRoadLocked = 1
                   planner.btnRoadUse.Checked = True
                   Assert.True(planner.chkAxleLock.Checked)
                   Assert.False(planner.chkAxleLock.Enabled)
                   planner.btnRailUse.Checked = True
                   Assert.True(planner.chkAxleLock.Enabled)
                   Assert.False(planner.chkAxleLock.Checked)
                   ' The stabiliser box also changes its caption and sets dwStabDuty to 1 while it
                   ' is checked.
                   planner.chkStabiliser.Checked = True
                   Assert.Equal("STABS DOWN", planner.chkStabiliser.Text)
                   Assert.Equal(1, dwStabDuty)
                   planner.chkStabiliser.Checked = False
                   Assert.Equal("STABS UP", planner.chkStabiliser.Text)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FullCircleSetsTheWholeSlewRange()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.btnFullCircle.PerformClick()
                   Assert.Equal("0", planner.txtSlewMin.Text)
                   Assert.Equal("360", planner.txtSlewMax.Text)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SlewAnglesRunFromZeroTo360()
        Ui.Run(Sub()
                   Dim message As String = ""
                   ' ValidAngle accepts both ends of 0 to 360 and leaves the message untouched
                   ' when the angle is valid.
                   Assert.True(planning.ValidAngle("0", message))
                   Assert.True(planning.ValidAngle("360", message))
                   Assert.Equal("", message)
                   For Each text As String In {"-1", "360.5", "north", ""}
                       ' message is reset before each call, so each assertion sees only the text
                       ' that call wrote.
                       message = ""
                       Assert.False(planning.ValidAngle(text, message))
                       Assert.Equal("Invalid angle", message)
                   Next
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' errorProvider1 is a private field of Form1, so it is fetched by reflection to
                   ' read what the form marked on the box.
                   Dim errors As ErrorProvider = CType(GetType(Form1).GetField("errorProvider1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(planner), ErrorProvider)
                   planner.txtSlewMin.Text = "400"
                   Dim check As New CancelEventArgs
                   ' Validating is raised with a fresh CancelEventArgs; an angle of 400 makes the
                   ' form set Cancel, which keeps focus in the box, and attach the error text.
                   planner.GetType().GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(planner.txtSlewMin, New Object() {check})
                   Assert.True(check.Cancel)
                   Assert.Equal("Invalid angle", errors.GetError(planner.txtSlewMin))
                   ' Validated clears the error once a value is accepted.
                   Raise(planner.txtSlewMin, "OnValidated")
                   Assert.Equal("", errors.GetError(planner.txtSlewMin))
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EachBoxSaysWhenItsValueIsNoNumber()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   Dim boxes As New Dictionary(Of TextBox, String) From {
                       {planner.txtHeightMin, "Invalid Minimum Height Value"},
                       {planner.txtHeightMax, "Invalid Maximum Height Value"},
                       {planner.txtMaxLiftRadius, "Invalid Maximum Radius Value"},
                       {planner.txtPickLoad, "Invalid Target Load Value"},
                       {planner.txtAttachLoad, "Invalid Attachment Load Value"},
                       {planner.txtCant, "Invalid Rail CANT Value"},
                       {planner.txtGrad, "Invalid Rail Gradient Value"}}
                   For Each box As KeyValuePair(Of TextBox, String) In boxes
                       ' Val, which reads the boxes, would take 1,5 as 1.
                       For Each text As String In {"1,5x", "1,5"}
                           ' Said is cleared before each try, so Single proves that the leave
                           ' raised exactly one message, and that it is this box's own message.
                           Said.Clear()
                           box.Key.Text = text
                           Raise(box.Key, "OnLeave")
                           Assert.Equal(box.Value, Said.Single())
                       Next
                       ' Each box is left holding a valid 1, so later leaves, such as
                       ' txtHeightMax's, find a number and report nothing.
                       box.Key.Text = "1"
                   Next
                   Said.Clear()
                   planner.txtPickLoad.Text = "2.5"
                   planner.txtAttachLoad.Text = "0.75"
                   Raise(planner.txtPickLoad, "OnLeave")
                   Raise(planner.txtHeightMax, "OnLeave")
                   Assert.Empty(Said)
                   ' Leaving the box reformats 2.5 to two decimals, and the total adds the
                   ' attachment: 2.50 + 0.75 = 3.25 tonnes, kept in TargetLoad as 3250.
                   Assert.Equal("2.50", planner.txtPickLoad.Text)
                   Assert.Equal("3.25", planner.lblTotalLoad.Text)
                   Assert.Equal(3250, TargetLoad)
                   planner.Close()
               End Sub)
    End Sub
End Class
