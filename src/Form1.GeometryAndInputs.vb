' Solves the two-boom reach problem for a target point and gathers the operator inputs around it:
' the target's offset from the hinge, the dipper end length, slew limits, lift-point options, load
' totals and road or rail settings. canIGetThere turns an X/Y offset into boom world angles with
' the law of cosines and checks them against included-angle limits. getStarttoEndArmX/Y and
' getDipperEnd read form-level fields set elsewhere, such as dwHookOn, the duty flags and the
' dipper selection. The input handlers check text boxes on leave or validation and reselect a box
' on bad input. SetupTargetLoad keeps TargetLoad in kilograms from two tonne fields.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Capacity Planner Customised Version 1"


#Region " Windows Form Designer generated code "

    Public Structure safeArc
        Dim startArc As Integer
        Dim endArc As Integer
    End Structure

    Public Enum eLiftState
        enumUnreachable = 0
        enumReachable = 1
    End Enum

    ''' <summary>
    ''' Result of canIGetThere: angleA is boom2's world angle and angleB is boom3's, in degrees.
    ''' reachable starts as enumUnreachable (0), and both angles stay 0 when the triangle checks
    ''' return early.
    ''' </summary>
    Public Structure WorldAnglesStruct
        Dim angleA As Double
        Dim angleB As Double
        Dim reachable As eLiftState
    End Structure

#End Region

    ''' <summary>
    ''' Places boom2 and boom3 so that the arm end lands on (XArmEnd, YArmEnd), measured from the
    ''' boom2 hinge. beta, the included angle between the booms, comes from the law of cosines on
    ''' the two boom lengths and the hinge-to-target distance. alpha is boom2's angle off the
    ''' hinge-to-target line, and theta is that line's world angle. Example: lenboom2 3, lenboom3 4
    ''' and target (5, 0) give beta 90, alpha 53.13 and theta 0, so angleA is 53.13 and angleB is
    ''' -36.87. Boom2 then ends at (1.8, 2.4), and boom3 adds (3.2, -2.4).
    ''' </summary>
    Public Function canIGetThere(ByVal XArmEnd As Double, ByVal YArmEnd As Double, ByVal lenboom2 As Double, _
                    ByVal lenboom3 As Double, ByVal boom2IncludedMin As Integer, ByVal boom2IncludedMax As Integer, _
                    ByVal boom3IncludedMin As Integer, ByVal boom3IncludedMax As Integer, _
                    ByVal boom1WorldAngle As Double) As WorldAnglesStruct


        'why use an enum field - just for clarity
        canIGetThere.reachable = eLiftState.enumUnreachable

        'working storage
        Dim l2sq, l3sq, baseLenSq, baseLen, alpha, beta, theta, tmp As Double
        Dim tmp1 As Double

        l2sq = lenboom2 * lenboom2
        l3sq = lenboom3 * lenboom3
        baseLenSq = XArmEnd * XArmEnd + YArmEnd * YArmEnd
        baseLen = System.Math.Sqrt(baseLenSq)

        'if target point is exactly below hinge point, tilt of line is 90 degrees
        theta = System.Math.Atan2(YArmEnd, XArmEnd) * 57.29577951308232

        ' A zero boom length leaves no triangle, so the target is reported unreachable. theta
        ' above is in degrees (57.2957... is 180/pi) and lies between -180 and 180.
        tmp = 2.0 * lenboom2 * lenboom3
        If tmp = 0 Then Return canIGetThere

        tmp = (l2sq + l3sq - baseLenSq) / tmp
        ' A cosine outside -1..1 means the target is farther than lenboom2 + lenboom3 or closer
        ' than their difference, so no triangle closes. For example, lengths 3 and 4 with target
        ' (8, 0) give (9 + 16 - 64) / 24 = -1.625.
        If tmp < -1 Or tmp > 1 Then Return canIGetThere
        beta = System.Math.Acos(tmp) * 57.29577951308232

        ' baseLen is 0 when the target sits on the hinge, and this check returns before the
        ' division.
        tmp = 2.0 * lenboom2 * baseLen
        If tmp = 0 Then Return canIGetThere

        tmp = (l2sq + baseLenSq - l3sq) / tmp
        'any value outside this range will cause Acos to fail 
        If tmp < -1 Or tmp > 1 Then Return canIGetThere
        alpha = System.Math.Acos(tmp) * 57.29577951308232

        'remember that theta may be above 180 or below 0 degrees
        canIGetThere.angleA = alpha + theta

        'if boom angle2 is within limits we ok so far - check boom angle3
        tmp1 = canIGetThere.angleA + 180 - boom1WorldAngle

        ' tmp1 is boom2's angle relative to boom1, tested against boom2's limits; beta is tested
        ' against boom3's limits. With boom1WorldAngle 90 and angleA 53.13, tmp1 is 143.13.
        If tmp1 >= boom2IncludedMin And tmp1 <= boom2IncludedMax Then
            If beta >= boom3IncludedMin And beta <= boom3IncludedMax Then
                'gotcha - simple reach reachable
                canIGetThere.reachable = eLiftState.enumReachable
                ' If either limit check fails, angleA stays set but angleB remains 0.
                canIGetThere.angleB = canIGetThere.angleA + beta - 180
            Else
                'boom angle 3 no good
                canIGetThere.reachable = eLiftState.enumUnreachable
            End If
        Else
            'boom angle2 no good
            canIGetThere.reachable = eLiftState.enumUnreachable
        End If

        'So now check for this condition - when target is behind boom1 (towards the right hand end of the block) - if we don't find a solution yet its worth a go for these out of the way points.
        'when boom 3 can come right down around and behind boom2
        'If no solution yet and boom angle3 can travel beyond 180 then try this 
        If canIGetThere.reachable = eLiftState.enumUnreachable And boom3IncludedMax > 180 Then
            'This might work so long as boom3 cannot reach around 180 and then have boom2 come around backwards on the other side
            tmp = 180 - boom1WorldAngle - canIGetThere.angleA
            ' Tries the mirrored elbow. Boom2 is reflected, so its angle from boom1 becomes 180 -
            ' boom1WorldAngle - angleA. Boom3 bends the other way, giving 360 - beta, which only a
            ' boom3 limit above 180 can accept.
            If tmp >= boom2IncludedMin And tmp <= boom2IncludedMax Then
                tmp = (360 - beta)
                If tmp >= boom3IncludedMin And tmp <= boom3IncludedMax Then
                    'first negate these to get correct output
                    'beacuse they will still describe the correct boom angle if negated
                    canIGetThere.reachable = eLiftState.enumReachable
                    ' angleB is computed from the already negated angleA, so these two lines must
                    ' stay in this order. If this branch fails, angleA keeps the first attempt's
                    ' value with reachable still enumUnreachable.
                    canIGetThere.angleA = -canIGetThere.angleA
                    canIGetThere.angleB = 180 + canIGetThere.angleA - beta
                End If
            End If
        End If
    End Function


    ''' <summary>
    ''' Picks the dipper end distance for the current dipper and hook position. For dwHookOn 1 or 4,
    ''' it is the straight-line length of that lift point's X/Y offset; for example, an offset of
    ''' (300, 400) gives 500. Any other value uses a stored length, and dwAltDipFit 1 switches to
    ''' the alternative dipper's fields.
    ''' </summary>
    Public Function getDipperEnd() As Double

        Select Case dwAltDipFit
            Case 1
                Select Case dwHookOn
                    Case 1
                        getDipperEnd = System.Math.Sqrt(dblAltDippAlpX * dblAltDippAlpX + dblAltDippAlpY * dblAltDippAlpY)
                    Case 4
                        getDipperEnd = System.Math.Sqrt(dblAltDippAlp2X * dblAltDippAlp2X + dblAltDippAlp2Y * dblAltDippAlp2Y)
                    Case Else
                        getDipperEnd = dblAltDb
                End Select

            Case Else

                Select Case dwHookOn
                    Case 1
                        getDipperEnd = System.Math.Sqrt(dblAlpX * dblAlpX + dblAlpY * dblAlpY)
                    Case 4
                        getDipperEnd = System.Math.Sqrt(dblAlp2X * dblAlp2X + dblAlp2Y * dblAlp2Y)
                    Case Else
                        ' Only the standard dipper with chkExt ticked adds dblExtnPos; the
                        ' alternative dipper branch never adds it.
                        If radStandardDipper.Checked = True And chkExt.Checked = True Then
                            getDipperEnd = dblDb + dblExtnPos
                        Else
                            getDipperEnd = dblDb
                        End If
                End Select
        End Select

    End Function


    'returns difference between pivot point and end of dipper stick ( usually the ideal target to achieve )
    Public Function getStarttoEndArmX(ByVal pradiusmm As Double, ByVal pheightmm As Double) As Double

        ' Subtracts dblXs from the radius, and with dwHookOn 2 also subtracts dblQhDb. For
        ' example, radius 5000, dblXs 800 and dblQhDb 300 give 3900.
        getStarttoEndArmX = pradiusmm - dblXs
        If dwHookOn = 2 Then
            getStarttoEndArmX -= dblQhDb
        End If

    End Function


    Public Function getStarttoEndArmY(ByVal pradiusmm As Double, ByVal pheightmm As Double) As Double

        'starting height less height of dipperstick end point above hinge
        If dwRoadDuty = 1 Then
            ' dwRoadDuty 1 uses dblYs, or dblYsStab when dwStabDuty is 1; any other road duty uses
            ' dblYsRl.
            If dwStabDuty = 1 Then
                getStarttoEndArmY = pheightmm - dblYsStab
            Else
                getStarttoEndArmY = pheightmm - dblYs
            End If
        Else
            getStarttoEndArmY = pheightmm - dblYsRl
        End If

    End Function

    Private Sub BoomLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBoomLimits.Click
        Dim ba As New BoomAngles
        ' ShowDialog blocks until the BoomAngles form closes.
        ba.ShowDialog()
    End Sub

    Private Sub btnFullCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullCircle.Click
        ' Sets the text only; ValidAngle checks these boxes when they next raise Validating.
        txtSlewMin.Text = "0"
        txtSlewMax.Text = "360"
    End Sub

    Private Sub textDegrees_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSlewMin.Validating, txtSlewMax.Validating
        Dim tb As TextBox = sender
        Dim errorMsg As String = ""
        ' e.Cancel keeps focus in the box until ValidAngle accepts the text, and selecting all of
        ' it lets the user type over it.
        If Not planning.ValidAngle(tb.Text, errorMsg) Then
            e.Cancel = True
            tb.Select(0, tb.Text.Length)
            'Set the ErrorProvider error with the text to display. 
            Me.errorProvider1.SetError(tb, errorMsg)
        End If
    End Sub

    Private Sub textDegrees_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlewMin.Validated, txtSlewMax.Validated
        'If all conditions have been met, clear the ErrorProvider of errors. 
        Dim tb As TextBox = sender
        errorProvider1.SetError(tb, "")
    End Sub

    Private Sub btn4BoomOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4BoomOpt.Click
        Dim calcOptions As New _4BoomCalcOptions
        calcOptions.ShowDialog()
        ' ShowDialog returns only after the options form closes, so the label reads
        ' fourboomCalcOpt after the user's changes.
        lbl4BoomOpt.Text = get4boomOptText(fourboomCalcOpt)
    End Sub

    Private Sub resetPicResult()
        ' UBound gives the last index, so every element of Gn is cleared; Refresh then repaints
        ' picResult straight away.
        For i As Integer = 0 To UBound(Gn)
            Gn(i) = False
        Next
        picResult.Refresh()
    End Sub

    Private Sub HelpProcessExited(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Releases the process and clears helpProcess once the help viewer has exited.
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If
        Catch exception As Exception
            MsgBox("ProcessExited " & exception.Message)
        End Try
    End Sub

    Private Sub StartHelpProcessWindow(ByVal helpFileName As String)
        Try
            ' Each call creates a new Process and replaces whatever helpProcess held.
            helpProcess = New System.Diagnostics.Process
            helpProcess.StartInfo.FileName = helpFileName
            ' Mono's shell execute opens no documents, so xdg-open hands the guide to the viewer.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                ' The quotes keep a path containing spaces as a single xdg-open argument.
                helpProcess.StartInfo.Arguments = """" & helpFileName & """"
                helpProcess.StartInfo.FileName = "xdg-open"
            End If
            helpProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            ' Without EnableRaisingEvents the Exited event is not raised, and HelpProcessExited
            ' would never run.
            helpProcess.EnableRaisingEvents = True
            AddHandler helpProcess.Exited, AddressOf HelpProcessExited
            helpProcess.Start()
        Catch exception As Exception
            MsgBox(exception.Message)
            ' On failure, the partly set up process is closed so that helpProcess does not keep
            ' it.
            If helpProcess IsNot Nothing Then
                helpProcess.Close()
                helpProcess = Nothing
            End If
        Finally
        End Try
    End Sub

    Private Sub HideLiftPointRadioButtons()
        chkBP.Visible = False
        chkALP.Visible = False
        chkALP2.Visible = False
        chkQH.Visible = False
    End Sub

    ''' <summary>
    ''' dwHookConfig is a bit mask. Bits 1, 2 and 8 enable ALP, QH and ALP2 for the standard dipper,
    ''' and bits 16, 32 and 64 do so for the alternative dipper. Example: 19 (16 + 2 + 1) enables
    ''' ALP and QH on the standard dipper but only ALP on the alternative one. chkBP's Enabled state
    ''' is never changed, and nothing changes if neither dipper radio is checked.
    ''' </summary>
    Private Sub ShowAllowedLiftPointRadioButtons()
        chkBP.Visible = True
        chkALP.Visible = True
        chkALP2.Visible = True
        chkQH.Visible = True
        'manage standard and alt dippers
        If radStandardDipper.Checked = True Then
            chkALP.Enabled = ((dwHookConfig And 1) = 1)
            chkQH.Enabled = ((dwHookConfig And 2) = 2)
            chkALP2.Enabled = ((dwHookConfig And 8) = 8)
        ElseIf radAltDip.Checked = True Then
            chkALP.Enabled = ((dwHookConfig And 16) = 16)
            chkQH.Enabled = ((dwHookConfig And 32) = 32)
            chkALP2.Enabled = ((dwHookConfig And 64) = 64)
        End If
    End Sub

    Public Sub SetupTargetLoad()
        ' Val reads the leading number and gives 0 for non-numeric text, so a blank field adds
        ' nothing. Example: 2.5 and 0.75 show 3.25 and store 3250. The label is set before the
        ' scaling, so it shows tonnes.
        TargetLoad = Val(txtPickLoad.Text)  'in tonnes
        TargetLoad += Val(txtAttachLoad.Text) 'in tonnes
        lblTotalLoad.Text = Format(TargetLoad, "0.00")
        TargetLoad = TargetLoad * 1000    '= in kg
    End Sub

    Private Sub txtPickLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPickLoad.Leave
        Dim tmp As Double = 0
        ' Invariant-culture parsing accepts only '.' as the decimal point, as Val does. On bad
        ' input, the message closes itself after 20000 ms, and Select returns focus to the box.
        If Double.TryParse(txtPickLoad.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tmp) Then
            txtPickLoad.Text = Format(Val(txtPickLoad.Text), "0.00")
            SetupTargetLoad()
        Else
            frmMsg.Show("Invalid Target Load Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtPickLoad.Select()
        End If
    End Sub

    Private Sub txtAttachLoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttachLoad.Leave
        Dim tmp As Double = 0
        ' Same check as for the pick load; a change to either field recomputes the combined total.
        If Double.TryParse(txtAttachLoad.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tmp) Then
            txtAttachLoad.Text = Format(Val(txtAttachLoad.Text), "0.00")
            SetupTargetLoad()
        Else
            frmMsg.Show("Invalid Attachment Load Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtAttachLoad.Select()
        End If
    End Sub


    Private Sub btnRoadUse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRoadUse.CheckedChanged
        ' CheckedChanged fires for both the newly checked and the unchecked radio button, so only
        ' the checked one acts. With dwRoadLocked 1, the axle lock is forced on and greyed out.
        If btnRoadUse.Checked = True Then
            If dwStabilisers = 2 Then
                chkStabiliser.Enabled = True
                chkStabiliser.Checked = False
            End If
            If dwRoadLocked = 1 Then
                chkAxleLock.Checked = True
                chkAxleLock.Enabled = False
            Else
                chkAxleLock.Enabled = True
                chkAxleLock.Checked = False
            End If
        End If
    End Sub

    Private Sub btnRailUse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRailUse.CheckedChanged
        If btnRailUse.Checked = True Then
            ' This is the reverse of road use: with dwStabilisers 2 the stabiliser is greyed out
            ' and cleared, while the axle lock is always enabled and released.
            If dwStabilisers = 2 Then
                chkStabiliser.Enabled = False
                chkStabiliser.Checked = False
            Else
                chkStabiliser.Enabled = True
            End If
            chkAxleLock.Enabled = True
            chkAxleLock.Checked = False
        End If
    End Sub

    Private Sub txtCant_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCant.Leave
        Dim tmp As Double = 0
        ' Only checks that the text parses; the value is not stored here.
        If Double.TryParse(txtCant.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tmp) Then
            'ok
        Else
            frmMsg.Show("Invalid Rail CANT Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtCant.Select()
        End If
    End Sub

    Private Sub txtGrad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.Leave
        Dim tmp As Double = 0
        If Double.TryParse(txtGrad.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tmp) Then
            'ok
        Else
            frmMsg.Show("Invalid Rail Gradient Value", MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtGrad.Select()
        End If
    End Sub

#End Region

End Class
