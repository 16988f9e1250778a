''' <summary>
''' The Boom Limits and Calc Method dialogs.
''' </summary>
Public Class DialogTests
    <Fact>
    Public Sub BoomLimitsKeepsTheEditedLimitsForTheNextCalculation()
        ' Ui.Run executes the test on the shared form thread. While BtnBoomLimits' click has the
        ' BoomAngles dialog open, the Ui timer answers it with the handler registered for that
        ' type.
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   CalculationTests.Calculate(planner)
                   ' before keeps the rating from the sample machine's own limits, so the final
                   ' check can show that the new stub maximum changed the result.
                   Dim before As String = planner.lblRat.Text
                   ' This is the strPassword from the sample settings.dat, so typing it reveals
                   ' the password-protected buttons, among them BtnBoomLimits.
                   planner.TextBox1.Text = "891109"
                   Dim shown As String = ""
                   ' Ui.Answer removes each handler after it has answered one dialog, so this one
                   ' serves only the first opening, and a second handler has to be registered
                   ' before the next click.
                   Answers(GetType(BoomAngles)) = Sub(form)
                                                      Dim limits As BoomAngles = DirectCast(form, BoomAngles)
                                                      shown = String.Join(" ", limits.txtStubMin.Text, limits.txtStubMax.Text, limits.txtForeMin.Text, limits.txtForeMax.Text,
                                                                          limits.txtDipperMin.Text, limits.txtDipperMax.Text, limits.txtAltDipperMin.Text, limits.txtAltDipperMax.Text)
                                                      ' The stub maximum is edited and then cancelled, so
                                                      ' the following check that dblStubMax is still 70
                                                      ' proves that Cancel discards edits.
                                                      limits.txtStubMax.Text = "20"
                                                      limits.btnCancel.PerformClick()
                                                  End Sub
                   planner.BtnBoomLimits.PerformClick()
                   ' The boxes are joined in the order stub, fore, dipper and alt dipper, each
                   ' minimum before its maximum, as the sample files give them.
                   Assert.Equal("-10 70 40 160 30 150 90 270", shown)
                   Assert.Equal(70, dblStubMax)
                   Answers(GetType(BoomAngles)) = Sub(form)
                                                      DirectCast(form, BoomAngles).txtStubMax.Text = "20"
                                                      DirectCast(form, BoomAngles).btnOk.PerformClick()
                                                  End Sub
                   ' OK applies the same edit to dblStubMax at once, before any calculation runs.
                   planner.BtnBoomLimits.PerformClick()
                   Assert.Equal(20, dblStubMax)
                   CalculationTests.Calculate(planner)
                   Assert.NotEqual(before, planner.lblRat.Text)
                   ' The recalculated stub angle keeps within the new maximum of 20, which shows
                   ' the limit reaches the solver.
                   Assert.True(Val(planner.txtStub.Text) <= 20)
               End Sub)
    End Sub

    <Fact>
    Public Sub CalcMethodChoosesHowTheJibIsSolved()
        Ui.Run(Sub()
                   Dim planner As Form1 = StartPlanner(SampleMachine())
                   planner.chkSlow.Checked = False
                   ' Choosing the jib makes btn4BoomOpt visible, and its label starts at FULL with
                   ' three leading spaces.
                   planner.radJib.Checked = True
                   Assert.True(planner.btn4BoomOpt.Visible)
                   Assert.Equal("   FULL", planner.lbl4BoomOpt.Text)
                   ' choose ticks the radio button that pick returns, closes the dialog with OK or
                   ' Cancel, recalculates and returns the label. Each call therefore tests one
                   ' choice from dialog to result.
                   Dim choose As Func(Of Func(Of _4BoomCalcOptions, RadioButton), Boolean, String) =
                       Function(pick, ok)
                           Answers(GetType(_4BoomCalcOptions)) = Sub(form)
                                                                      Dim options As _4BoomCalcOptions = DirectCast(form, _4BoomCalcOptions)
                                                                      pick(options).Checked = True
                                                                      If ok Then options.btnOk.PerformClick() Else options.btnCancel.PerformClick()
                                                                  End Sub
                           planner.btn4BoomOpt.PerformClick()
                           CalculationTests.Calculate(planner)
                           Return planner.lbl4BoomOpt.Text
                       End Function
                   ' Picking short reach and then cancelling leaves FULL in place, so the dialog's
                   ' choice takes hold only on OK.
                   Assert.Equal("   FULL", choose(Function(options) options.radShortReach, False))
                   ' full keeps the FULL rating, so the last call can show that switching back to
                   ' FULL gives the same result again.
                   Dim full As String = planner.lblRat.Text
                   Assert.Contains(" Hook point          JIB, jib horizontal retracted", txtResult1)
                   Assert.Equal("JIB HORIZ", choose(Function(options) options.radJibHoriz, True))
                   ' fourboomCalcOpt is the global that the OK button sets to the chosen
                   ' planning.eCalcOptions value.
                   Assert.Equal(planning.eCalcOptions.jibhoriz, fourboomCalcOpt)
                   ' The jib stays level.
                   Assert.Equal("0", planner.txtJib.Text)
                   Assert.Equal("LONG RADIUS", choose(Function(options) options.radLongReach, True))
                   ' On the sample machine the long and short radius solutions fall on opposite
                   ' sides of a stub angle of 30, so each check tells the two methods apart.
                   Assert.True(Val(planner.txtStub.Text) <= 30)
                   Assert.Equal("SHORT RADIUS", choose(Function(options) options.radShortReach, True))
                   Assert.True(Val(planner.txtStub.Text) >= 30)
                   Assert.Equal("   FULL", choose(Function(options) options.radFull, True))
                   Assert.Equal(full, planner.lblRat.Text)
               End Sub)
    End Sub
End Class
