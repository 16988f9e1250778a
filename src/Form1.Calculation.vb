' Runs the lift-capacity sweep behind the Calc button and handles the form's other buttons and
' option controls. DoCalc resets the outputs, loads settings and tipping tables, then steps
' through slew and height, calling DoRadHgt for each pair. It keeps the lowest rated capacity
' together with the configuration that produced it, and marks each slew green or red in Gn by
' comparing TargetLoad with that slew's lowest capacity. When the cant or gradient up/down buttons
' are checked, the sweep repeats with that angle's sign flipped, and on those repeat passes a slew
' can only turn from green to red. The green/red circle is then scanned into safe slew arcs, and
' the results go to labels, txtResult1 and a pop-up message.
Imports MelviVik.planning
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Performs the whole calculation and fills every result control; firstCalc tells the Gn update
    ''' whether this is the first sweep pass or a repeat for a flipped cant or gradient. safeArcs
    ''' has 361 slots and receives only the third and later safe arcs.
    ''' </summary>
    Private Sub DoCalc()
        Dim firstCalc As Boolean
        Dim safeArcs(360) As safeArc
        firstCalc = True
        Calcount = 0

        ' Puts every result display back to its placeholder so that a run ending early, with no
        ' result, never shows values from the previous run.
        lblRat.Text = "--.--"
        lblHigh.Text = " Machine Overall Max Height --.--"
        strFtLt = "−−−"
        strFtRt = "−−−"
        strBkLt = "−−−"
        strBkRt = "−−−"
        lblInfoA.Text = ""
        Info = ""
        txtResult1 = ""
        lblArc1.Text = ""
        lblArc2.Text = ""
        lblLiftOk.BackColor = Color.Red
        lblLiftOk.Text = "−−%"

        ' dwAltDipFit is 1 when the alternative dipper option is selected and 0 otherwise.
        dwAltDipFit = If(radAltDip.Checked = True, 1, 0)

        LblNotOk.Visible = False

        SetupTargetLoad()

        UserFileRead()
        SetupGlobals()

        ' With the counterweight-out box checked, the alternative pair of tipping tables is read
        ' instead of the standard pair.
        If chkCwtOut.Checked Then
            TippingFileRead1W("TIPPALT.CSV")
            TippingFileRead2W("TIPPALT2.CSV")

        Else
            TippingFileRead1W("TIPPING.CSV")
            TippingFileRead2W("TIPPING2.CSV")

        End If

        getCircumstances()

        ' Processes pending window messages so the cleared labels repaint before the long sweep
        ' starts.
        Application.DoEvents()
        ' Rmin starts at 99000 and stays there only if no evaluated point gives a lower rated
        ' capacity; Result records whether any point did. The -10000 starting values mark the
        ' height trackers as not yet set.
        Rmin = 99000
        hgtmax = -10000
        mHmin = dblHeightMin
        SavedSlew = dwSlewMin
        hgtBackrestrict = 0
        hgtrestrict = -10000
        Result = False
        pressureltd = 0
        dblSlewAngle = dwSlewMin
        ' Slow mode steps height by 100 and slew by 1 degree; otherwise it steps by 500 and 5
        ' degrees, which means about one fifth of the slew evaluations.
        If chkSlow.Checked Then
            dblStepped = 100
            dwStepped = 1
        Else
            dblStepped = 500
            dwStepped = 5
        End If
        ' Ensures the out-of-reach pop-up appears at most once per DoCalc, even across repeat
        ' passes.
        flagNotification = True
Recalc:

        ' Slew values of 360 or more are folded back by subtracting 360 once, so a range such as
        ' 270 to 450 covers 270..359 and then 0..90.
        For slew = dwSlewMin To dwSlewMax Step dwStepped

            Dim Capac As Double
            ' Capac tracks the lowest rated capacity over the height range of this slew only,
            ' while Rmin tracks the lowest over the whole sweep.
            Capac = 99000 ' set to high value to start with

            dblSlewAngle = slew
            If dblSlewAngle >= 360 Then
                dblSlewAngle -= 360
            End If
            Dim dwSlewAng As Integer = dblSlewAngle
            dblSlewTarg = dblSlewAngle

            ' Heights run from dblHeightMin in dblStepped steps and are clamped to dblHeightMax,
            ' so the maximum is always evaluated. For example, min 0, max 1200 and step 500 give
            ' 0, 500, 1000 and 1200.
            dblHeight = dblHeightMin
            Do

                ' An unreachable height ends this slew's height loop before the dblHeightMax
                ' branch runs, so Gn for this slew is left unchanged on that pass.
                If DoRadHgt(dblHeight) = eLiftState.enumUnreachable Then

                    If flagNotification Then
                        Info = "Radius " & txtMaxLiftRadius.Text & Format(dblHeight / 1000, "m\, height 0.00m, out of reach with ") & Format(dblPreBoomA, "stub 0.0°")
                        frmMsg.Show(Info, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
                        flagNotification = False
                        LblNotOk.Visible = True
                        LblNotOk.Text = Messages.dsOutOfReach
                        Me.Refresh()
                    End If
                    Exit Do
                End If

                ' Keeps a snapshot of the angles at the lowest capacity found so far, so that the
                ' worst-case configuration can be restored and displayed after every pass
                ' finishes.
                If dblRatedCap < Rmin Then
                    Result = True
                    Rmin = dblRatedCap
                    mHmin = dblHeight
                    SavedSlew = dblSlewAngle
                    SavedCant = dblFCantAngleR
                    SavedGrad = dblFGradAngleR
                    pressureltd = dwPressLtd
                    SavedPreBoomA = dblPreBoomA
                    SavedForeBoomA = dblForeBoomA
                    SavedEitherDipperA = dblEitherDipperA
                    SavedAltDipperA = dblAltDipperA
                End If
                If dblRatedCap < Capac Then
                    Capac = dblRatedCap
                End If

                ' With height restriction on, hgtmax follows the dipper pin height; otherwise it
                ' follows dblHighest.
                If chkHgtRestrict.Checked Then
                    If (hgtmax < dipperpinmaxhgt) Then
                        hgtmax = dipperpinmaxhgt
                    End If
                Else
                    If (hgtmax < dblHighest) Then
                        hgtmax = dblHighest
                    End If
                End If
                ' hgtrestrict ends as the highest height actually reached at any slew, so a value
                ' below dblHeightMax means reach stopped short of the requested range.
                If (hgtrestrict < dblHeight) Then
                    hgtrestrict = dblHeight
                End If
                ' Latches to 1 once any evaluated point reports backwards instability.
                If (dwBackwards = 1) Then
                    hgtBackrestrict = hgtBackrestrict Or dwBackwards
                End If


                ' Gn is written only once the final height has been evaluated, and green means
                ' TargetLoad is within the smallest capacity over the whole height range. On
                ' repeat passes the ElseIf keeps red slews red, so a slew ends green only if it
                ' passed for every cant/gradient sign combination.
                If dblHeight = dblHeightMax Then
                    If firstCalc Then
                        Gn(dwSlewAng) = TargetLoad <= Capac
                    ElseIf Gn(dwSlewAng) Then
                        Gn(dwSlewAng) = TargetLoad <= Capac
                    End If
                    ' Copies into Gn at +360 and +720 let the arc scan read ahead past 359 without
                    ' applying Mod.
                    Gn(dwSlewAng + 360) = Gn(dwSlewAng)
                    Gn(dwSlewAng + 720) = Gn(dwSlewAng)
                    Exit Do
                End If

                dblHeight = dblHeight + dblStepped

                If (dblHeight > dblHeightMax) Then
                    dblHeight = dblHeightMax
                End If

            Loop


        Next

        ' The sweep repeats only when negating the angle produces a negative value. Starting with
        ' positive cant and gradient and both boxes checked, the passes run (+,+), (-,+), (+,-)
        ' and (-,-), and both angles end positive again.
        If btnCantUD.Checked Then
            dblFCantAngleR = -dblFCantAngleR
            If (dblFCantAngleR < 0) Then
                firstCalc = False
                GoTo Recalc
            End If
        End If
        If btnGradUD.Checked Then
            dblFGradAngleR = -dblFGradAngleR
            If (dblFGradAngleR < 0) Then
                firstCalc = False
                GoTo Recalc
            End If
        End If

        ' Restores the angles and slew from the worst-case snapshot rather than leaving the values
        ' from the last pass.
        If Result Then
            dblFCantAngleR = SavedCant
            dblFGradAngleR = SavedGrad
            dblSlewAngle = SavedSlew
            dblSlewTarg = dblSlewAngle
        Else
            frmMsg.Show("No result, Out of reach", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")

        End If

        ' This assignment replaces Info rather than appending to it; the height note below is then
        ' appended.
        If (hgtBackrestrict = 1) Then
            lblBackRestrict.BackColor = Color.Orange
            lblBackRestrict.Text = "YES"
            Info = " Backwards unstable" & vbCrLf
        Else
            lblBackRestrict.BackColor = Color.LimeGreen
            lblBackRestrict.Text = "NO"
        End If

        ' Height is reported as restricted only when some height was reached but the highest one
        ' reached falls short of dblHeightMax.
        If ((hgtrestrict <> dblHeightMax) And (hgtrestrict <> -10000)) Then

            lblHeightRestrict.BackColor = Color.Red
            lblHeightRestrict.Text = Format(hgtrestrict / 1000, "0.00")
            Info = Info & " Height restricted " & lblHeightRestrict.Text & " m" & vbCrLf
        Else
            lblHeightRestrict.BackColor = Color.LimeGreen
            lblHeightRestrict.Text = "NO"
        End If

        txtSlew.Text = Format(SavedSlew, "0")
        txtRad.Text = txtMaxLiftRadius.Text
        txtHgt.Text = Format(mHmin / 1000, "0.0")
        txtCant2.Text = Format(SavedCant, "0.0")
        txtGrad2.Text = Format(SavedGrad, "0.0")
        txtStub.Text = Format(SavedPreBoomA, "0")
        ' The fore boom angle is shown only when dblMf is nonzero, and the jib angle only in jib
        ' mode.
        If dblMf <> 0 Then
            txtFore.Text = Format(SavedForeBoomA, "0")
            txtFore.Enabled = True
        Else
            txtFore.Enabled = False
        End If
        txtDipp.Text = Format(SavedEitherDipperA, "0")
        If (radJib.Checked = True) Then
            txtJib.Text = Format(SavedAltDipperA, "0")
            txtJib.Enabled = True
        Else
            txtJib.Enabled = False
        End If

        First_Result()

        txtResult1 = txtResult1 & " Radius              " & Format(dblRadius, "0") & " mm " & termstr
        txtResult1 = txtResult1 & " Height              " & Format(dblHeightMin, "0") & " mm to " & Format(dblHeightMax, "0") & " mm" & termstr
        txtResult1 = txtResult1 & " Hook point          " & HookText(dwHookOn)

        ' Bit &H4 of dwHookConfig adds the jib extended/retracted note to the result text.
        If (dwHookConfig And &H4) = &H4 Then
            If chkExt.Checked Then
                txtResult1 = txtResult1 & ", jib horizontal extended"
            Else
                txtResult1 = txtResult1 & ", jib horizontal retracted"
            End If
        End If

        txtResult1 = txtResult1 & termstr & termstr



        If Result Then
            ' Rmin is divided by 1000 for display in tonnes, and a trailing "*" marks a
            ' pressure-limited result.
            If Rmin < 99000 Then
                lblRat.Text = Format(Rmin / 1000, "0.00")
                If pressureltd = 1 Then
                    lblRat.Text = lblRat.Text & "*"
                End If
                ' Compares the two label texts parsed with Val. The lift is marked OK only if the
                ' minimum capacity exceeds the total load and the full height range was reachable.
                ' The percentage is TargetLoad/Rmin, so 3000 against 4000 shows "75%".
                If Val(lblRat.Text) > Val(lblTotalLoad.Text) And hgtrestrict = dblHeightMax Then
                    lblLiftOk.BackColor = Color.LimeGreen
                    Try
                        lblLiftOk.Text = Format(((TargetLoad / Rmin) * 100), "00") & "%"

                    Catch

                    End Try

                Else
                    LblNotOk.Visible = True
                    If pressureltd = 0 Then
                        LblNotOk.Text = "Out of Capacity"
                    Else
                        LblNotOk.Text = "Hydraulics Lmtd"
                    End If

                End If

            End If


            ' overallHeight starts at the cab height plus an offset chosen by road and stabiliser
            ' duty, and is raised to hgtmax when that is higher; the label itself shows hgtmax.
            overallHeight = dblCabHeight
            If dwRoadDuty <> 1 Then
                overallHeight += (dblYsRl - dblYs)
            Else
                If dwStabDuty = 1 Then
                    overallHeight += (dblYsStab - dblYs)
                End If
            End If
            If hgtmax > overallHeight Then
                overallHeight = hgtmax
            End If
            lblMaxHeight.Text = Format(hgtmax / 1000, "0.00")
            lblHigh.Text = " Machine Overall Max Height " & lblMaxHeight.Text & " m"


        End If

        txtResult1 = txtResult1 & " Rated Min. Capacity " & lblRat.Text & " t" & termstr
        txtResult1 = txtResult1 & "  (at slew " & txtSlew.Text
        txtResult1 = txtResult1 & "°, height " & txtHgt.Text
        txtResult1 = txtResult1 & "m, stub " & txtStub.Text
        txtResult1 = txtResult1 & "°)" & termstr

        txtResult1 = txtResult1 & lblHigh.Text & termstr


        txtResult1 = txtResult1 & termstr

        txtResult1 = txtResult1 & " Load, wt panel s/c  " & txtPickLoad.Text & " t" & termstr
        txtResult1 = txtResult1 & " Wt of attachments   " & txtAttachLoad.Text & " t" & termstr
        txtResult1 = txtResult1 & " Total Load          " & lblTotalLoad.Text & " t" & termstr


        ' With no result at all, the arc analysis below is skipped and only the Info text is
        ' added.
        If Result = False Then
            txtResult1 = txtResult1 & termstr & Info & termstr
            resetPicResult()
            Exit Sub
        End If

        ' StubStart takes the stub maximum when dblFb is 0, and otherwise the worst-case stub
        ' angle from txtStub.
        If dblFb = 0 Then
            StubStart = dblStubMax
        Else
            StubStart = (txtStub.Text)
        End If

        Application.DoEvents()

        ' -1 marks an arc slot whose boundary has not been found yet.
        For gntmp = 0 To 359
            GntoRd(gntmp) = -1
            RdtoGn(gntmp) = -1
            GnWid(gntmp) = -1
        Next


        ' All four arc ends stay at -1 if no red slew exists; the display step below reads that
        ' case, where the sum is -4, as a fully safe circle.
        FtLt = -1
        FtRt = -1
        BkLt = -1
        BkRt = -1
        arcfound = 0
        Redfound = False


        ' find a red slew

        For gnStart = 270 To (270 + 359) Step dwStepped

            ' The search starts at 270 and goes round once, so the later scan always begins inside
            ' a red region and each arc is found whole.
            If Gn(gnStart) = False Then
                Redfound = True
                Exit For
            End If
        Next

        ' From the red slew go round the circle and note each change from green to red and from red to green.

        If Redfound = True Then
            ' Goes once round the circle from the red start. The red-to-green slew, the last red
            ' one, is recorded first and the green-to-red slew, the last green one, second; when
            ' both are set, the arc is stored reduced with Mod 360. For example, at 5-degree steps
            ' with green only at 0..90, scanning from 270 records 355 and then 450, which gives
            ' width 95 and an arc from 355 to 90.
            For gntmp = gnStart To (359 + gnStart) Step dwStepped
                If ((Gn(gntmp)) And (Not Gn(gntmp + dwStepped))) Then
                    GntoRd(arcfound) = gntmp
                End If
                If ((Not Gn(gntmp)) And (Gn((gntmp + dwStepped)))) Then
                    RdtoGn(arcfound) = gntmp
                End If
                If ((GntoRd(arcfound) <> -1) And (RdtoGn(arcfound) <> -1)) Then
                    arcWidth = GntoRd(arcfound) - RdtoGn(arcfound)
                    GnWid(arcfound) = arcWidth
                    GntoRd(arcfound) = (GntoRd(arcfound) Mod 360)
                    RdtoGn(arcfound) = (RdtoGn(arcfound) Mod 360)
                    arcfound += 1
                End If
            Next
            ' A red slew with no arc means no green slew at all, which is encoded as the
            ' 359/0/180/180 sentinel tested below.
            If arcfound = 0 Then
                FtLt = 359
                FtRt = 0
                BkLt = 180
                BkRt = 180
            End If
        End If


        ' front lt+rt = 359 or 0 only no safe arcs
        ' if sum is -4 then full circle is safe
        If arcfound > 2 Then
            gntmp = 0
            For arcIndex As Integer = 2 To arcfound - 1
                ' Arcs from the third onward are kept only for the text list; the first two go to
                ' the front and back fields.
                safeArcs(arcIndex).startArc = RdtoGn(arcIndex)
                safeArcs(arcIndex).endArc = GntoRd(arcIndex)
            Next
        End If

        If arcfound > 0 Then
            ' The first arc becomes the front pair and the second the back pair, with the back
            ' pair's ends stored the other way round, so the back arc is printed from BkRt to
            ' BkLt.
            FtRt = GntoRd(0)
            FtLt = RdtoGn(0)
        End If
        If arcfound > 1 Then
            BkLt = GntoRd(1)
            BkRt = RdtoGn(1)
        End If
        ' strFtLt, strFtRt, strBkLt and strBkRt keep "−−−" when an end is unset.
        If FtLt <> -1 Then
            ' Assigning a number to these strings replaces the placeholder only for ends that were
            ' actually found.
            strFtLt = FtLt
        End If
        If FtRt <> -1 Then
            strFtRt = FtRt
        End If
        If BkRt <> -1 Then
            strBkRt = BkRt
        End If
        If BkLt <> -1 Then
            strBkLt = BkLt
        End If

        lblArc1.Text = ""
        lblArc2.Text = ""
        lblInfoA.Text = ""
        lblArcTop.Text = ""
        lblArcBot.Text = ""


        If FtLt = 359 And FtRt = 0 And BkLt = 180 And BkRt = 180 Then
            lblInfoA.Text = " No safe arcs found"
            lblArcTop.Text = lblInfoA.Text


        ElseIf (FtLt + FtRt + BkLt + BkRt) = -4 Then
            ' Reached only when every end is still -1, that is, when no red slew was found.
            lblInfoA.Text = " Full circle is safe"
            lblArcTop.Text = lblInfoA.Text

        Else
            If (FtLt <> FtRt) Then
                lblInfoA.Text = " Safe arc "
                lblArc1.Text = "   from " & strFtLt & "° clockwise to " & strFtRt & "° slew" & termstr
                ' A front arc ending between 90 and 270 exclusive goes to the bottom label,
                ' otherwise to the top. The back arc then takes whichever of the two labels is
                ' still empty, or the top label.
                If (FtRt > 90 And FtRt < 270) Then
                    lblArcBot.Text = lblInfoA.Text & strFtLt & " - " & strFtRt
                Else
                    lblArcTop.Text = lblInfoA.Text & strFtLt & " - " & strFtRt
                End If

            End If

            If (BkLt <> BkRt) Then
                lblInfoA.Text = " Safe arc "
                lblArc2.Text = "   from " & strBkRt & "° clockwise to " & strBkLt & "° slew" & termstr
                If lblArcBot.Text = "" Then
                    lblArcBot.Text = lblInfoA.Text & strBkRt & " - " & strBkLt
                Else
                    lblArcTop.Text = lblInfoA.Text & strBkRt & " - " & strBkLt
                End If
                If FtLt <> FtRt Then
                    lblInfoA.Text = " Two safe arcs"
                End If
            End If

        End If

        ' The height shown with the arcs is the height of the worst-case capacity, not the full
        ' range.
        lblInfoA.Text = lblInfoA.Text & " at " & Format(mHmin / 1000, "0.0") & " m" & termstr




        txtResult1 = txtResult1 & termstr & lblInfoA.Text & lblArc1.Text & lblArc2.Text

        ' When more than two arcs exist, the two labels point to the result text, which lists
        ' every extra arc.
        If arcfound > 2 Then
            lblArcTop.Text = "Refer to list of safe arcs"
            lblArcBot.Text = "Use text capture to view"
            txtResult1 = txtResult1 & " also" & termstr
            For topCount As Integer = 2 To arcfound - 1
                txtResult1 = txtResult1 & "   from " & safeArcs(topCount).startArc & "° clockwise to " & safeArcs(topCount).endArc & "° slew" & termstr
            Next

        End If

        txtResult1 = txtResult1 & termstr & Info
        txtCalcount.Text = Calcount
        picResult.Refresh()


        ' Info is reused to build the tooltip for the capacity label and then the closing message.
        Info = "at slew " & txtSlew.Text
        Info = Info & "°, radius " & txtRad.Text
        Info = Info & "m, height " & txtHgt.Text
        Info = Info & "m, stub " & txtStub.Text & "°"
        ToolTip1.SetToolTip(lblRat, Info)


        Info = "Min available capacity in lift range " & lblRat.Text & " t, " & Info

        frmMsg.Show(Info, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
    End Sub
    ''' <summary>
    ''' The button stays disabled while DoCalc runs, because DoCalc pumps messages with DoEvents and
    ''' a second click could otherwise start a nested calculation.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click


        btnCalc.Enabled = False
        resetPicResult()
        Application.DoEvents()

        DoCalc()
        btnCalc.Enabled = True
        picResult.Refresh()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' Shows the boom-limit button and protected options panel once the text matches
        ' strPassword; nothing hides them again here.
        If TextBox1.Text.Equals(strPassword) Then
            BtnBoomLimits.Visible = True
            pnlPasswordProtectedOptions.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking the form background shows the entry box used by the handler above.
    ''' </summary>
    Private Sub Form1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Click
        TextBox1.Visible = True
    End Sub


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Dim path As String = Nothing
        ' With no help process yet, the help file is located and opened. If the lookup throws,
        ' path stays Nothing, so both the access message and the not-found message appear.
        If helpProcess Is Nothing Then
            Try
                path = GetFileNameFromBaseName(HELP_FILE_BASE_NAME, HELP_FILE_TYPE)
            Catch
                MsgBox("Could not access file: NORVINIX Capacity Planner guide")
            End Try
            If IsNothing(path) = False Then
                StartHelpProcessWindow(path)
            Else
                MsgBox("Could not find file: NORVINIX Capacity Planner guide")
            End If
        Else
            ' If the help window is already open then we want to re-open it.
            Try
                ' Refresh discards cached process information so that MainWindowHandle reflects
                ' the current window.
                helpProcess.Refresh()
                Dim handle As IntPtr = helpProcess.MainWindowHandle
                ' Restore and show the window and set it to be the foreground window
                ShowWindow(handle, SW_RESTORE)
                SetForegroundWindow(handle)
            Catch ex As Exception
                MsgBox("Help Button " + ex.Message())
            End Try
        End If


    End Sub

    Private Sub chkStabiliser_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkStabiliser.CheckedChanged

        ' Negating the Boolean gives 1 when checked and 0 when unchecked, because True converts to
        ' -1. dwStabilisers 1 selects the stabiliser wording and 2 the track wording; other values
        ' leave the text as it was.
        dwStabDuty = -chkStabiliser.Checked
        If chkStabiliser.Checked Then
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = True
                chkStabiliser.Text = "STABS DOWN"
            Else
                If dwStabilisers = 2 Then
                    chkStabiliser.Text = "TRACKS OUT"
                End If
            End If

        Else
            If dwStabilisers = 1 Then
                picStabiliserYellow.Visible = False
                chkStabiliser.Text = "STABS UP"
            Else
                If dwStabilisers = 2 Then
                    chkStabiliser.Text = "TRACKS IN"
                End If

            End If

        End If

    End Sub

    Private Sub txtHeightMin_leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtHeightMin.Leave
        Dim i As Double = 0

        ' The text must parse as an invariant-culture number before it is rewritten with two
        ' decimals; otherwise a message appears and the box is reselected. For example, "2.5"
        ' becomes "2.50".
        If (System.Double.TryParse(txtHeightMin.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, i)) Then

            txtHeightMin.Text = Format(Val(txtHeightMin.Text), "0.00")

        Else
            frmMsg.Show("Invalid Minimum Height Value", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtHeightMin.Select()
        End If
    End Sub

    Private Sub txtHeightMax_leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtHeightMax.Leave
        Dim i As Double = 0

        If (System.Double.TryParse(txtHeightMax.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, i)) Then

            txtHeightMax.Text = Format(Val(txtHeightMax.Text), "0.00")

        Else
            frmMsg.Show("Invalid Maximum Height Value", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtHeightMax.Select()
        End If
    End Sub

    Private Sub txtMaxLiftRadius_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtMaxLiftRadius.Leave
        Dim i As Double = 0
        If (System.Double.TryParse(txtMaxLiftRadius.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, i)) Then

            txtMaxLiftRadius.Text = Format(Val(txtMaxLiftRadius.Text), "0.00")

        Else
            frmMsg.Show("Invalid Maximum Radius Value", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 20000, "Ok", "Cancel")
            txtMaxLiftRadius.Select()
        End If
    End Sub

    ''' <summary>
    ''' Copies the plain result text to the clipboard and then tries to launch Notepad to paste it
    ''' into.
    ''' </summary>
    Private Sub btnClipBoard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClipText.Click
        Clipboard.SetDataObject(txtResult1)

        frmMsg.Show("Result text saved to clipboard, paste it to notepad for edit or file save", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        Try
            System.Diagnostics.Process.Start("notepad.exe")
        Catch
            frmMsg.Show("Can't seem to open notepad, try something else", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the form's client area from its screen device context into a same-size bitmap with
    ''' BitBlt. Both HDCs are released before their Graphics objects are disposed, and the bitmap is
    ''' placed on the clipboard.
    ''' </summary>
    Private Sub btnClipImage_Click(sender As Object, e As EventArgs) Handles btnClipImage.Click
        Dim srcDC As IntPtr
        Dim destDC As IntPtr
        Dim formGraphic As Graphics
        Dim destGraph As Graphics
        formGraphic = CreateGraphics()
        Dim destPic As New Bitmap(ClientRectangle.Width, ClientRectangle.Height, formGraphic)

        destGraph = Graphics.FromImage(destPic)
        srcDC = formGraphic.GetHdc()
        destDC = destGraph.GetHdc()

        BitBlt(destDC, 0, 0, ClientRectangle.Width, ClientRectangle.Height, srcDC, 0, 0, CopyPixelOperation.SourceCopy)
        formGraphic.ReleaseHdc(srcDC)
        destGraph.ReleaseHdc(destDC)
        destGraph.Dispose()
        formGraphic.Dispose()

        Clipboard.SetDataObject(destPic)
        frmMsg.Show("Window saved to clipboard, paste it to paint for edit or file save", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        Try
            System.Diagnostics.Process.Start("mspaint.exe")
        Catch
            frmMsg.Show("Can't seem to open paint, try something else", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End Try
    End Sub


    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' Stores 0 when the slow box is checked and 1 when it is not, because True converts to -1.
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\NORVINIX\PLANNER", "Faster", 1 + chkSlow.Checked, RegistryValueKind.DWord)

        ' Puts dwTandLift back to its original value before the user file is written.
        dwTandLift = dwOriginalTandLift
        UserFileSave()
    End Sub

    Private Sub txtStubStartM_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStubStartM.Leave
        ' No validation is done here: Val reads the leading number, so text such as "abc" becomes
        ' "0.00".
        txtStubStartM.Text = Format(Val(txtStubStartM.Text), "0.00")
    End Sub

    Private Sub chkHgtRestrict_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkHgtRestrict.CheckedChanged
        ' HgtRestrict becomes 1 or 0. Turning the option off also resets StubStart to the stub
        ' maximum.
        HgtRestrict = -chkHgtRestrict.Checked

        If (chkHgtRestrict.Checked) Then
            txtStubStartM.Enabled = True
        Else
            txtStubStartM.Enabled = False
            StubStart = dblStubMax
        End If
        lblStubStartM.Enabled = txtStubStartM.Enabled
    End Sub

    ''' <summary>
    ''' Runs for all three dipper radio buttons, so setValidOptions is called both for the button
    ''' being cleared and for the one being checked.
    ''' </summary>
    Private Sub radAltDipOpt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radStandardDipper.CheckedChanged, radAltDip.CheckedChanged, radJib.CheckedChanged
        setValidOptions()

    End Sub

    ''' <summary>
    ''' Starts with both extension panels hidden and shows them for a dipper reel; jib mode and
    ''' alternative-dipper mode then override that. The four-boom option appears only in jib mode
    ''' with a nonzero dblFb.
    ''' </summary>
    Private Sub setValidOptions()
        pnlExt.Visible = False
        pnlTeleDippOut.Visible = False
        If (dwDippReel = 1) Then
            pnlExt.Visible = True
            pnlTeleDippOut.Visible = True
        End If
        If (radJib.Checked = True) Then
            lblJib.Visible = True
            HideLiftPointRadioButtons()
            pnlExt.Enabled = True
            pnlTeleDippOut.Visible = False
            If (dwAltDipOpt >= 4) Then
                pnlExt.Visible = True
            End If
            If (dblFb <> 0) Then
                btn4BoomOpt.Visible = True
                lbl4BoomOpt.Visible = True
                lbl4BoomOpt.Text = get4boomOptText(fourboomCalcOpt)
            Else
                btn4BoomOpt.Visible = False
                lbl4BoomOpt.Visible = False
            End If
        Else
            lblJib.Visible = False
            ' Outside jib mode the base lift point is forced on and all lift point check boxes are
            ' shown again.
            chkBP.Checked = True
            ShowAllowedLiftPointRadioButtons()
            chkBP.Visible = True
            chkALP.Visible = True
            chkALP2.Visible = True
            chkQH.Visible = True
            If (radAltDip.Checked) Then
                pnlExt.Visible = False
            End If
            btn4BoomOpt.Visible = False
            lbl4BoomOpt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Maps the four-boom calculation option to its display text, returning "INVALID" for any other
    ''' value.
    ''' </summary>
    Private Function get4boomOptText(opt As eCalcOptions) As String
        If opt = eCalcOptions.full Then
            Return "   FULL"
        ElseIf opt = eCalcOptions.jibhoriz Then
            Return "JIB HORIZ"
        ElseIf opt = eCalcOptions.longReach Then
            Return "LONG RADIUS"
        ElseIf opt = eCalcOptions.shortReach Then
            Return "SHORT RADIUS"
        End If
        Return "INVALID"
    End Function

    Private Sub chkWallRestrict_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkWallRestrict.CheckedChanged
        ' WallRestrict becomes 1 when checked and 0 otherwise, and the wall entry box is enabled
        ' only while checked.
        WallRestrict = -chkWallRestrict.Checked
        If (chkWallRestrict.Checked) Then
            txtWallRestrict.Enabled = True
        Else
            txtWallRestrict.Enabled = False
        End If

    End Sub

End Class
