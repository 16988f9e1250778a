Imports System.Reflection

''' <summary>
''' CALCULATE and the tipping tables, rules and checks it rests on.
''' </summary>
Public Class CalculationTests
    ''' <summary>
    ''' Lets Timer1 put the stub start back, as it does between a user's clicks, then calculates.
    ''' </summary>
    Friend Shared Sub Calculate(ByVal planner As Form1)
        ' StubStart is a private instance field of Form1, so it can only be reached by reflection;
        ' if it were renamed, GetField would return Nothing and the next line would throw a
        ' NullReferenceException.
        Dim stubStart As FieldInfo = GetType(Form1).GetField("StubStart", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The field and dblStubMax are compared by their text, so the match holds whatever numeric
        ' type StubStart has; the click must wait until they agree.
        WaitFor(Function() CStr(stubStart.GetValue(planner)) = CStr(dblStubMax))
        ' Cleared just before the click, so that Said.Last and Said.Single in the tests see only
        ' what this calculation reports.
        Said.Clear()
        ' PerformClick raises btnCalc's Click event just as a user's click would.
        planner.btnCalc.PerformClick()
    End Sub

    ''' <summary>
    ''' Slew is in degrees, clockwise from the top of the dial: slew 0 reads pixel (167, 67), slew
    ''' 90 reads (287, 187) and slew 180 reads (167, 307).
    ''' </summary>
    Private Shared Function DialColour(ByVal planner As Form1, ByVal slew As Double) As Color
        ' The bitmap is the same size as picResult, so the dial's pixel positions carry over
        ' unchanged; Using disposes it once GetPixel has returned the colour.
        Using picture As New Bitmap(planner.picResult.Width, planner.picResult.Height)
            planner.picResult.DrawToBitmap(picture, New Rectangle(0, 0, picture.Width, picture.Height))
            ' A point on the dial, 120 px out from its centre (167, 187) towards the slew.
            Return picture.GetPixel(CInt(167 + 120 * Math.Sin(slew * Math.PI / 180)), CInt(187 - 120 * Math.Cos(slew * Math.PI / 180)))
        End Using
    End Function

    <Fact>
    Public Sub CalculateFindsTheLowestCapacityInTheRange()
        Ui.Run(Sub()
                   ' The sample machine with the form's starting ranges gives a lowest capacity of
                   ' 1.60 t, and the result is flagged as out of capacity.
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   Calculate(planner)
                   Assert.Equal("1.60", planner.lblRat.Text)
                   Assert.Equal("Out of Capacity", planner.LblNotOk.Text)
                   Assert.True(planner.LblNotOk.Visible)
                   ' The final message names where the minimum was found: its slew, radius, height
                   ' and stub.
                   Assert.Equal("Min available capacity in lift range 1.60 t, at slew 135°, radius 6.0m, height 0.0m, stub 32°", Said.Last())
                   Assert.Contains(" Rated Min. Capacity 1.60 t", txtResult1)
                   planner.txtPickLoad.Text = "1.00"
                   ' The test calls SetupTargetLoad after each change to txtPickLoad, so that
                   ' TargetLoad takes up the new pick load before the next calculation.
                   planner.SetupTargetLoad()
                   Calculate(planner)
                   Assert.False(planner.LblNotOk.Visible)
                   Assert.Equal(Color.LimeGreen, planner.lblLiftOk.BackColor)
                   ' TargetLoad is divided by the rating in kg, because lblRat shows tonnes, hence
                   ' the factor of 1000; a target of 1000 against a rating shown as 2.00 would
                   ' give "50%".
                   Assert.Equal(Format(TargetLoad / (Val(planner.lblRat.Text) * 1000) * 100, "00") & "%", planner.lblLiftOk.Text)
                   planner.txtMaxLiftRadius.Text = "4.0"
                   Calculate(planner)
                   ' The minimum was found at 6.0 m, and a 4.0 m limit leaves that radius out, so
                   ' the lowest capacity must rise above 1.60; Val reads the leading number and
                   ' ignores any trailing "*".
                   Assert.True(Val(planner.lblRat.Text) > 1.6)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ALoadBetweenTheSideAndEndCapacitiesHasTwoSafeArcs()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   planner.txtPickLoad.Text = "2.50"
                   planner.SetupTargetLoad()
                   planner.btnFullCircle.PerformClick()
                   Calculate(planner)
                   ' At 2.50 t the load sits between the side and end capacities, so the safe
                   ' slews form one arc that wraps through 0° and another that spans 180°.
                   Assert.Equal(" Two safe arcs at 0.5 m" & vbCrLf, planner.lblInfoA.Text)
                   Assert.Equal("   from 320° clockwise to 15° slew" & vbCrLf, planner.lblArc1.Text)
                   Assert.Equal("   from 150° clockwise to 220° slew" & vbCrLf, planner.lblArc2.Text)
                   ' The result text carries the second arc's line word for word.
                   Assert.Contains(planner.lblArc2.Text, txtResult1)
                   ' The colours are compared by ToArgb, because a Color read from a bitmap is not
                   ' Equal to a named Color even when its channels match; 0° and 180° fall inside
                   ' the arcs, and 90° falls in neither.
                   Assert.Equal(Color.LimeGreen.ToArgb(), DialColour(planner, 0).ToArgb())
                   Assert.Equal(Color.LimeGreen.ToArgb(), DialColour(planner, 180).ToArgb())
                   Assert.Equal(Color.Pink.ToArgb(), DialColour(planner, 90).ToArgb())
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ANarrowerSlewRangeAfterAFullCircleFindsTheArcsOfAFreshStart()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' The closure sets the same 0 to 200 slew range on every call, so its two
                   ' results can differ only through what ran before them.
                   Dim arcs As Func(Of String) =
                       Function()
                           planner.txtSlewMin.Text = "0"
                           planner.txtSlewMax.Text = "200"
                           Calculate(planner)
                           Return planner.lblInfoA.Text & planner.lblArc1.Text & planner.lblArc2.Text
                       End Function
                   planner.chkSlow.Checked = False
                   planner.txtPickLoad.Text = "2.50"
                   planner.SetupTargetLoad()
                   Dim fresh As String = arcs()
                   Assert.StartsWith(" Two safe arcs", fresh)
                   planner.btnFullCircle.PerformClick()
                   Calculate(planner)
                   ' The full-circle run must leave nothing behind that changes the arcs of a
                   ' later, narrower range.
                   Assert.Equal(fresh, arcs())
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheDutyFollowsRailRoadStabilisersLulAndLoRail()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' The tipping tables are module globals shared by all the tests, and other
                   ' tests load other files into them, such as TIPPNONE.CSV and BACKING.CSV; these
                   ' two files are therefore read again first.
                   TippingFileRead1W("TIPPING.CSV")
                   TippingFileRead2W("TIPPING2.CSV")
                   ' The lift function sets the five duty flags, then a fixed slew of 130°, a cant
                   ' of -6°, a grad of -2.29° and the boom angles 40, 0, -60 and 0. It
                   ' recalculates and returns dblRatedCap.
                   Dim lift As Func(Of Integer, Integer, Integer, Integer, Integer, Double) =
                       Function(onRoad, stabs, axle, lul, loRail)
                           dwRoadDuty = onRoad
                           dwStabDuty = stabs
                           dwAxleLocked = axle
                           dwLUL = lul
                           dwLoRail = loRail
                           dblSlewAngle = 130
                           dblSlewTarg = 130
                           dblFCantAngleR = -6
                           dblFGradAngleR = -2.29
                           updates.SlewTrig()
                           planning.SetAGlobs(40, 0, -60, 0)
                           planning.UpdatesHere()
                           Return dblRatedCap
                       End Function
                   ' On rail with the axle free the duty is 66%, on lo rail it is 60%, and under
                   ' LUL it is 50%.
                   Dim rail As Double = lift(0, 0, 0, 0, 0)
                   Assert.Equal(66, dwDutyPerCent)
                   lift(0, 0, 0, 0, 1)
                   Assert.Equal(60, dwDutyPerCent)
                   lift(0, 0, 0, 1, 0)
                   Assert.Equal(50, dwDutyPerCent)
                   Dim locked As Double = lift(0, 0, 1, 0, 0)
                   Assert.True(dblMlt2w > 0)
                   ' With the axle locked, the one-wheel and two-wheel moments each carry their
                   ' own duty (75% and 66% here), and the smaller product decides the case. For
                   ' example, dblMlt1w 10 against dblMlt2w 12 gives 750 < 792, so the one-wheel
                   ' case applies: dwTipType 4 and a duty of 75%.
                   Dim oneWheel As Boolean = dblMlt1w * 75 < dblMlt2w * 66
                   Assert.Equal(If(oneWheel, 4, 8), dwTipType)
                   Assert.Equal(If(oneWheel, 75, 66), dwDutyPerCent)
                   Assert.NotEqual(rail, locked)
                   ' A machine whose two-wheel duty is the lower one, on lo rail.
                   dwDutyPerCentRlLkd2W = 50
                   ' With the two-wheel duty set to 50%, the test expects the two-wheel case
                   ' (dwTipType 8) and its 50% duty, even on lo rail.
                   lift(0, 0, 1, 0, 1)
                   Assert.Equal(8, dwTipType)
                   Assert.Equal(50, dwDutyPerCent)
                   Dim road As Double = lift(1, 0, 0, 0, 0)
                   Assert.Equal(75, dwDutyPerCent)
                   ' On the road the rating is the tipping moment dblMlt times the 75% duty, to
                   ' six decimal places.
                   Assert.Equal(dblMlt * 0.75, road, 6)
                   Dim stabilisers As Double = lift(1, 1, 0, 0, 0)
                   Assert.True(stabilisers > road)
                   ' Only chkStabiliser sets it otherwise.
                   dwStabDuty = 0
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheJibPutsItsHookOnTheTarget()
        Ui.Run(Sub()
                   ' The sample machine with each calculation option that solves it differently, then
                   ' a machine without a fore boom; the dual hydraulic limit is on in user.dat.
                   For Each machine As KeyValuePair(Of String, planning.eCalcOptions) In {
                           New KeyValuePair(Of String, planning.eCalcOptions)("", planning.eCalcOptions.full),
                           New KeyValuePair(Of String, planning.eCalcOptions)("", planning.eCalcOptions.jibhoriz),
                           New KeyValuePair(Of String, planning.eCalcOptions)("dblFb 0", planning.eCalcOptions.full)}
                       Dim folder As String = SampleMachine()
                       ' The key line is appended before StartPlanner runs, so the planner reads
                       ' it along with the rest of data.dat.
                       File.AppendAllText(Path.Combine(folder, "data.dat"), machine.Key & vbLf)
                       Dim planner As Form1 = StartPlanner(folder)
                       planner.radJib.Checked = True
                       ' fourboomCalcOpt is a shared global, and the test sets it back to full
                       ' straight after calculating, before any assert can fail and leave another
                       ' option in place for later tests.
                       planning.fourboomCalcOpt = machine.Value
                       planner.txtSlewMin.Text = "90"
                       planner.txtSlewMax.Text = "90"
                       planner.txtHeightMin.Text = "1.00"
                       planner.txtHeightMax.Text = "1.00"
                       ' Fixing the slew at 90°, the height at 1.00 m and the radius at 5.00 m
                       ' leaves one target point, which is given in mm below as (5000, 1000).
                       planner.txtMaxLiftRadius.Text = "5.00"
                       Calculate(planner)
                       planning.fourboomCalcOpt = planning.eCalcOptions.full
                       ' Angles are kept to 0.1°, which puts the hook up to a few cm off.
                       Assert.InRange(dblXHook - planner.getStarttoEndArmX(5000, 1000), -30, 30)
                       ' The hook coordinates are in mm, so ±30 is the few centimetres allowed, on
                       ' both X and Y.
                       Assert.InRange(dblYHook - planner.getStarttoEndArmY(5000, 1000), -30, 30)
                       planner.Close()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub CwtOutReadsTheAlternativeTables()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   Calculate(planner)
                   Dim cwtIn As String = planner.lblRat.Text
                   Assert.Equal(0, TippingCRl1W(0, 0, 0, 0).CWt)
                   planner.chkCwtOut.Checked = True
                   Calculate(planner)
                   ' Checking chkCwtOut reloads both the one-wheel and the two-wheel tables, which
                   ' now give a counterweight position of 500.
                   Assert.Equal(500, TippingCRl1W(0, 0, 0, 0).CWt)
                   Assert.Equal(500, TippingCRl2W(0, 0, 0).CWt)
                   Assert.Contains(" Counter-weight pos  500 mm", txtResult1)
                   Assert.NotEqual(cwtIn, planner.lblRat.Text)
                   TippingFileRead1W("TIPPNONE.CSV")
                   ' Reading TIPPNONE.CSV leaves the first cell's TypedLoad at 0.
                   Assert.Equal(0, TippingCRl1W(0, 0, 0, 0).TypedLoad)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnUnspecifiedCantIsSafeOnlyWhereBothCantsAre()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' Gn is a private Boolean array indexed by slew degree, in which each element
                   ' marks whether that slew is safe.
                   Dim safe As FieldInfo = GetType(Form1).GetField("Gn", BindingFlags.NonPublic Or BindingFlags.Instance)
                   planner.chkSlow.Checked = False
                   planner.txtPickLoad.Text = "2.00"
                   planner.SetupTargetLoad()
                   Calculate(planner)
                   ' The array is cloned because the next calculation may refill the same array in
                   ' place; a later comparison would then compare the array with itself.
                   Dim down() As Boolean = CType(CType(safe.GetValue(planner), Boolean()).Clone(), Boolean())
                   Dim calcs As Integer = Calcount
                   planner.btnCantUp.Checked = True
                   Calculate(planner)
                   Dim up() As Boolean = CType(CType(safe.GetValue(planner), Boolean()).Clone(), Boolean())
                   planner.btnCantUD.Checked = True
                   Calculate(planner)
                   Dim both() As Boolean = CType(safe.GetValue(planner), Boolean())
                   ' Calcount after the ±cant run is twice the count of one single-cant run,
                   ' because that run works through both cants.
                   Assert.Equal(2 * calcs, Calcount)
                   Assert.Contains(" Cant mm/Angle       ±150 mm/±6.0°", txtResult1)
                   Assert.NotEqual(down, up)
                   For slew As Integer = 135 To 225 Step 5
                       ' Between 135° and 225°, a slew counts as safe with an unspecified cant
                       ' only where it is safe with the cant both down and up.
                       Assert.Equal(down(slew) And up(slew), both(slew))
                   Next
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheHydraulicLimitCapsTheRating()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   planner.txtSlewMin.Text = "170"
                   planner.txtSlewMax.Text = "190"
                   Calculate(planner)
                   ' Over 170° to 190° the rating is capped by the hydraulics; the cap is marked
                   ' with a trailing "*" and the "Hydraulics Lmtd" message.
                   Assert.EndsWith("*", planner.lblRat.Text)
                   Assert.Equal("Hydraulics Lmtd", planner.LblNotOk.Text)
                   Assert.True(planner.LblNotOk.Visible)
                   planner.chkHydLim.Checked = False
                   Calculate(planner)
                   Assert.DoesNotContain("*", planner.lblRat.Text)
                   Assert.False(planner.LblNotOk.Visible)
                   Assert.Equal(Color.LimeGreen, planner.lblLiftOk.BackColor)
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CalcBackInterpolatesTheBackingRowsOverCantAndSlew()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   ' The rows fill BackingCRl at axle index 0, cant columns 0 and 1 (-6° and 6°)
                   ' and slew rows 9 and 10 (90° and 100°).
                   File.WriteAllLines(Path.Combine(strDir, "BACKING.CSV"), {
                       "table,index1,index2,index3,index4,Stub,Fore,Dipper,Slew,Cant,Grad,TypedLoad,PLtd,CWt,Extn,r",
                       "BackingCRl,0,0,9,,,,,90,-6,,,,,,2000",
                       "BackingCRl,0,1,9,,,,,90,6,,,,,,2400",
                       "BackingCRl,0,0,10,,,,,100,-6,,,,,,2600",
                       "BackingCRl,0,1,10,,,,,100,6,,,,,,3000"})
                   TippingFileRead1W("BACKING.CSV")
                   dwRoadDuty = 0
                   dwAxleLocked = 0
                   dblSlewAngle = 95
                   dblSlewTarg = 95
                   dblFCantAngleR = 0
                   dblFGradAngleR = 0
                   updates.SlewTrig()
                   planning.SetAGlobs(40, 0, -60, 0)
                   planning.UpdatesHere()
                   Assert.Equal(1, updates.DoCalcBack())
                   ' Slew 95° with cant 0 lies midway on both axes. At 90° the two cants give
                   ' (2000 + 2400) / 2 = 2200, at 100° they give (2600 + 3000) / 2 = 2800, and
                   ' midway between those is 2500.
                   Assert.Equal(2500, dblRrr, 6)
                   ' dblMfr scales dblMcrn by (dblXcrnp + r) / (dblXfr + r), with the interpolated
                   ' r of 2500.
                   Assert.Equal(dblMcrn * (dblXcrnp + 2500) / (dblXfr + 2500), dblMfr, 6)
                   dblSlewAngle = 75
                   ' At 75°, outside the 90° to 100° rows that this file fills, DoCalcBack returns
                   ' 0.
                   Assert.Equal(0, updates.DoCalcBack())
                   planner.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SumsDatNamesAChangedOrMissingFile()
        Ui.Run(Sub()
                   Dim folder As String = SampleMachine()
                   File.AppendAllText(Path.Combine(folder, "settings.dat"), "dwDutyPerCentRd 80" & vbLf)
                   File.Delete(Path.Combine(folder, "TIPPALT2.CSV"))
                   Dim planner As Form1 = StartPlanner(folder)
                   ' The appended line makes settings.dat differ from sums.dat, yet its value
                   ' still takes effect; both messages come first, in this order.
                   Assert.Equal({"File settings.dat has been changed", "File TIPPALT2.CSV is missing"}, Said.Take(2))
                   Assert.Equal(80, dwDutyPerCentRd)
                   File.Delete(Path.Combine(folder, "sums.dat"))
                   Said.Clear()
                   DataFiles.SumsFileRead()
                   ' With no sums.dat present, SumsFileRead gives that one message and no other.
                   Assert.Equal("No file sums.dat to check the data files against", Said.Single())
                   planner.Close()
               End Sub)
    End Sub
End Class
