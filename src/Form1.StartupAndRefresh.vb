Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' The help viewer is closed with this form. Any error is shown to the user and does
            ' not stop the form from closing.
            If helpProcess IsNot Nothing Then
                If helpProcess.HasExited = False Then
                    helpProcess.CloseMainWindow()
                    helpProcess.Close()
                    helpProcess = Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox("Form1_FormClosing " & ex.Message)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays disabled until loading and the startup dialog have finished.
        Me.Enabled = False
        dwChartPlan = 1
        bmRail = New Bitmap(picRailCant.Image)

        bmOrient = New Bitmap(picOrient.Image)
        ' The top-left pixel's colour is taken as the background and made transparent.
        bmOrient.MakeTransparent(bmOrient.GetPixel(0, 0))

        dotted.DashStyle = DashStyle.Dash
        walldot.DashStyle = DashStyle.Custom
        walldot.DashPattern = {8, 4}
        PowerUpTimer.Enabled = True
    End Sub

    Private Sub PowerUpTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerUpTimer.Tick
        Dim dwResult As Integer
        ' The timer switches itself off so that loading runs only once.
        PowerUpTimer.Enabled = False

        ' The NOT_IN_FILE markers must be set before the files are read. They let the checks below
        ' tell a value that was read from one left out of an older file.
        dwStubMargin2 = NOT_IN_FILE
        dwStubMargin1Lck = NOT_IN_FILE
        dblAltDippAlpX = NOT_IN_FILE
        dblAlp2X = NOT_IN_FILE
        DataFileRead()
        SettingsFileRead()
        UserFileRead()
        ' Keep the loaded tandem lift value, because getCircumstances sets dwTandLift to 0 on
        ' every call.
        dwOriginalTandLift = dwTandLift
        radStandardDipper.Text = " DIPPER ( " & (dblDb / 1000.0).ToString("n1") & "m )"
        radAltDip.Text = " DIPPER ( " & (dblAltDb / 1000.0).ToString("n1") & "m )"
        ' A file without second-margin values gets them copied from the first margin.
        If dwStubMargin2 = NOT_IN_FILE Then
            dwStubMargin2 = dwStubMargin1
            dblLoadLim2 = dblLoadLim1
            dwStubMarginAL2 = dwStubMarginAL1
            dblLoadLimAL2 = dblLoadLimAL1
        End If
        If dwStubMargin1Lck = NOT_IN_FILE Then
            dwStubMargin1Lck = dwStubMargin1
            dwStubMargin2Lck = dwStubMargin2

            dwSlewM4StubPLck = dwSlewM4StubP
            dwSlewP4StubPLck = dwSlewP4StubP
            dbCant4Stub1Lck = dbCant4Stub1
            dbCant4Stub2Lck = dbCant4Stub2
            dbCant4Stub3Lck = dbCant4Stub3
            dbCant4Stub4Lck = dbCant4Stub4

            dwStubMargin1ALLck = dwStubMarginAL1
            dwStubMargin2ALLck = dwStubMarginAL2

            dwSlewM4StubPALLck = dwSlewM4StubPAL
            dwSlewP4StubPALLck = dwSlewP4StubPAL
            dbCant4Stub1ALLck = dbCant4Stub1AL
            dbCant4Stub2ALLck = dbCant4Stub2AL
            dbCant4Stub3ALLck = dbCant4Stub3AL
        End If
        SetupGlobals()
        If System.IO.File.Exists(strDir & "\data.dat") = False Then
            frmMsg.Show("No file data.dat to read in" & vbCrLf & strDir & "\data.dat", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
        End If
        Text &= SWVERSION_PLANNER
        ' If the registry value is missing, 0 comes back and the slow option is ticked. If the key
        ' is missing, Nothing comes back and CInt turns it into 0.
        dwResult = CInt(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\NORVINIX\PLANNER", "Faster", 0))
        chkSlow.Checked = (dwResult = 0)
        dwTurretSensor = 0
        dwBStabEn = 1
        radStandardDipper.Checked = True
        If dwAltDipOpt = 1 Then
            radAltDip.Enabled = True
            radJib.Enabled = False
        Else
            radAltDip.Enabled = False
            If dwAltDipOpt >= 3 Then
                radJib.Enabled = True
            End If
        End If

        chkCwtOut.Enabled = (dwCwtOpt <> 0)
        If dwDippReel = 1 And dwAltDipOpt = 4 Then
            Msg.Show("Planning tool does not support both Dipper and Jib Reeler", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
            ' Mono closes no disabled form.
            Me.Enabled = True
            Me.Close()
            Exit Sub
        End If
        setValidOptions()
        If dwStabilisers = 1 Then
            chkStabiliser.Visible = True
            chkStabiliser.Text = "STABS UP"
        ElseIf dwStabilisers = 2 Then
            chkStabiliser.Visible = True
            chkStabiliser.Enabled = False
            chkStabiliser.Text = "TRACKS IN"
        Else
            chkStabiliser.Visible = False
            chkStabiliser.Text = "STABS/EXT TRACKS"
        End If
        chkStabiliser.Enabled = (dwStabilisers = 1)
        pnlExt.Enabled = (dwAltDipOpt >= 4) Or (dwDippReel = 1)
        If dwRdRlIpConfig = 4 Then
            chkLoRail.Visible = True
        Else
            chkLoRail.Visible = False
            chkLoRail.Checked = False
        End If
        chkRadMethod.Checked = (dwRadMethod = 1)
        chkCantGradInter.Checked = (dwCantGradInter = 1)
        chkHydLim.Checked = (dwDualHydLimOn = 1)
        chkOldTandHyd.Checked = (dwOldTandHydLim = 1)
        txtStubStart.Text = Format(dblStubMax, "0.0")
        StubStart = CStr(dblStubMax)
        GetEnd()
        LblMachine.Text = strMake
        LblModel.Text = strModel
        LblSerNo.Text = strSerNo
        SumsFileRead()
        lblRailGauge.Text = dwGauge.ToString("N0") & " mm"
        Try
            Dim frmStart As New StartupForm
            frmStart.ShowDialog()

        Catch ex As Exception
            MsgBox("Could not display Machine Specific Information ")
        End Try
        Me.Enabled = True
    End Sub
    Private Sub GetEnd()
        txtStubStartM.Text = "3.56"
    End Sub
    Private Sub SetEnd()
        Dim i As Integer
        Dim j As Integer
        Dim H2 As Integer
        With Me
            Dim dwMin As Integer
            Dim dwStart As Integer
            Dim dwMax As Integer
            Dim Yswh As Double
            Dim Yfwh As Double
            Dim Yight As Double
            Dim Xswh As Double
            Dim Xsx As Double
            Dim Xfwh As Double
            Dim Xfx As Double
            Dim Xight As Double

            dwMax = CInt(dblStubMax)
            dwMin = CInt(dblStubMin)
            H2 = CInt(dblForeMax)
            dwStart = CInt(dblDbr)
            Dim dwAltStart As Integer = CInt(dblAltDbr)
            ' The height limit is typed in metres and held in mm. The dipper length for the
            ' selected dipper is taken off it, so the scan below limits the dipper pin height.
            heightlimited = CInt(Val(.txtStubStartM.Text) * 1000)
            If .radStandardDipper.Checked Then
                dipperpinmaxhgt = heightlimited - dwStart
            Else
                dipperpinmaxhgt = heightlimited - dwAltStart
            End If
            If dblFb <> 0 Then
                For j = dwMin To dwMax
                    ' The fore boom angle is tied to the stub angle by the fixed offset H2. For
                    ' example, H2 = 150 and j = 40 gives i = 10.
                    i = H2 - (180 - j)
                    Yswh = (j) * (PI / 180)
                    Xswh = Cos(Yswh) * dblSb
                    Xsx = Sin(Yswh) * dblSb
                    Yfwh = (i) * (PI / 180)
                    Xfwh = Cos(Yfwh) * dblFb
                    Xfx = Sin(Yfwh) * dblFb
                    Yight = Xswh + Xfwh
                    Xight = Xsx + Xfx
                    ' The base height added to the boom rise depends on duty: road with
                    ' stabilisers, road without, or rail.
                    If dwRoadDuty = 1 Then
                        If dwStabDuty = 1 Then
                            dipperheight = Xight + dblYsStab
                        Else
                            dipperheight = Xight + dblYs
                        End If
                    Else
                        dipperheight = Xight + dblYsRl
                    End If
                    If dipperheight < dipperpinmaxhgt Then
                        dipperheightfound = False
                    Else
                        dipperheightfound = True
                        Exit For
                    End If
                Next j
                If dipperheightfound Then
                    Yswh = (j - 3) * (PI / 180)
                    i = H2 - (180 - j)
                    Yfwh = (i) * (PI / 180)
                    Xswh = Cos(Yswh) * dblSb
                    Xsx = Sin(Yswh) * dblSb
                    Xfwh = Cos(Yfwh) * dblFb
                    Xfx = Sin(Yfwh) * dblFb
                    Yight = Xswh + Xfwh
                    Xight = Xsx + Xfx
                End If
            Else
                For j = dwMin To dwMax
                    Yswh = (j) * (PI / 180)
                    Xswh = Cos(Yswh) * dblSb
                    Xsx = Sin(Yswh) * dblSb
                    Yight = Xswh
                    Xight = Xsx
                    If dwRoadDuty = 1 Then
                        If dwStabDuty = 1 Then
                            dipperheight = Xight + dblYsStab
                        Else
                            dipperheight = Xight + dblYs
                        End If
                    Else
                        dipperheight = Xight + dblYsRl
                    End If
                    If dipperheight < dipperpinmaxhgt Then
                        dipperheightfound = False
                    Else
                        dipperheightfound = True
                        Exit For
                    End If
                Next j
                If dipperheightfound Then
                    Yswh = (j - 3) * (PI / 180)
                    Xswh = Cos(Yswh) * dblSb
                    Xsx = Sin(Yswh) * dblSb
                    Yight = Xswh
                    Xight = Xsx
                End If
            End If
            ' The stub start is one degree below the first angle whose pin height reaches the
            ' limit. If no angle reaches it, the loop leaves j at dwMax + 1, so the start stays at
            ' dwMax.
            dwStart = j - 1
            StubStart = CStr(dwStart)
            .txtStubStart.Text = StubStart
        End With
    End Sub

    Private Sub picRailCant_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picRailCant.Paint
        With Me
            e.Graphics.Clear(Color.White)
            ' Rotation is in degrees about the top-left origin. Positive GDI+ angles turn
            ' clockwise, so the picture tilts against the sign of the cant.
            e.Graphics.RotateTransform(CSng(-dblFCantAngleR))
            Try
                e.Graphics.DrawImage(bmRail, 0, 0)
            Catch
            End Try

        End With
    End Sub

    Private Sub picResult_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picResult.Paint
        Dim i As Integer
        Dim k As Single
        Dim start As Integer
        Dim n As Integer

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        e.Graphics.FillEllipse(ArcFillCream, picBox)
        If btnCalc.Enabled = True Then
            If dwSlewMin <> 0 Or dwSlewMax <> 0 Then
                ' Each sector sweeps half a degree more than the step, so neighbouring
                ' anti-aliased pies overlap and no seams show between them.
                k = CSng(dwStepped + 0.5)
                For i = dwSlewMin To dwSlewMax Step dwStepped
                    If Gn(i) Then
                        ' GDI+ angles start at three o'clock, so subtracting 90 puts slew 0 at the
                        ' top, matching the labels drawn below.
                        e.Graphics.FillPie(ArcFillGreen, picBox, i - 90, k)
                    Else
                        e.Graphics.FillPie(ArcFillPink, picBox, i - 90, k)
                    End If
                Next
            End If
        End If
        e.Graphics.DrawImage(bmOrient, 137, 132)
        If dwRoadDuty = 0 Then
            ' The stub-limited arc is only shown in rail duty with at least 2° of cant. The angle
            ' is signed, hence Abs.
            If Abs(dblFCantAngleR) >= 2 Then
                If radAltDip.Checked = False And chkCwtOut.Checked = False Then
                    If chkAxleLock.Checked Then
                        start = dwSlewM4StubPLck
                        n = dwSlewP4StubPLck
                    Else
                        start = dwSlewM4StubP
                        n = dwSlewP4StubP
                    End If
                Else
                    If chkAxleLock.Checked Then
                        start = dwSlewM4StubPALLck
                        n = dwSlewP4StubPALLck
                    Else
                        start = dwSlewM4StubPAL
                        n = dwSlewP4StubPAL
                    End If
                End If
                If btnCantDn.Checked = False Then
                    e.Graphics.FillPie(ArcFillOrange, picBoxStab, start - 90, n - start)
                End If
                If btnCantUp.Checked = False Then
                    ' This is the mirror image of the pie above across the vertical axis. The
                    ' start is 180 - (start - 90) and the sweep is negative. One side is drawn for
                    ' each cant direction not excluded, so both sides appear when cant is up and
                    ' down.
                    e.Graphics.FillPie(ArcFillOrange, picBoxStab, 270 - start, start - n)
                End If
            End If
        End If
        dotted.Width = 1.5F
        e.Graphics.DrawEllipse(dotted, picBox)

        dotted.Width = 2.5F
        If (dwSlewMax < dwSlewMin) Then
            e.Graphics.DrawPie(dotted, picBox, dwSlewMin - 90, dwSlewMax - dwSlewMin + 360)
        Else
            e.Graphics.DrawPie(dotted, picBox, dwSlewMin - 90, dwSlewMax - dwSlewMin)
        End If

        walldot.Width = 4
        If chkWallRestrict.Checked Then
            Dim yCoord As Integer
            Try
                ' The wall offset is scaled so that the lift radius maps to 150 px from the centre
                ' x of 167. A zero or empty radius gives Infinity or NaN, CInt throws, and the
                ' lines collapse onto the centre.
                yCoord = CInt(Val(txtWallRestrict.Text) / Val(txtMaxLiftRadius.Text) * 150)
            Catch
                yCoord = 0
            End Try
            e.Graphics.DrawLine(walldot, (167 - yCoord), 32, (167 - yCoord), 342)
            e.Graphics.DrawLine(walldot, (167 + yCoord), 32, (167 + yCoord), 342)

        End If
        e.Graphics.DrawString("0", lblArcTop.Font, Brushes.Black, 160, 40)
        e.Graphics.DrawString("90", lblArcTop.Font, Brushes.Black, 290, 180)
        e.Graphics.DrawString("180", lblArcTop.Font, Brushes.Black, 150, 316)
        e.Graphics.DrawString("270", lblArcTop.Font, Brushes.Black, 20, 180)
    End Sub


    ''' <summary>
    ''' Controls are polled every tick rather than handled by event, so a change shows up within one
    ''' interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        getCircumstances()
        If dwRoadDuty = 1 Then
            pnlRoad.Visible = True
            pnlCant.Visible = False
            pnlRoad.BringToFront()
            pnlCantBack.SendToBack()
            pnlGradBack.Visible = False
        Else
            pnlRoad.Visible = False
            pnlCant.Visible = True
            pnlCant.BringToFront()
            pnlGradBack.Visible = True
        End If
        picRailCant.Refresh()

        If dwRoadLocked = 1 Then
            If dwRoadDuty = 1 Then
                picAxleLocked.Visible = False
                picAxleUnLocked.Visible = False
            Else
                picAxleLocked.Visible = (dwAxleLocked = 1)
                picAxleUnLocked.Visible = (dwAxleLocked = 0)
            End If
        Else
            picAxleLocked.Visible = (dwAxleLocked = 1)
            picAxleUnLocked.Visible = (dwAxleLocked = 0)
        End If
        If strGradmm = "LEVEL" Then
            picDoubleArrow.Visible = False
            lblUpGrad.Text = strGradmm
        Else
            picDoubleArrow.Visible = True
            pnlUpMask.Visible = btnGradDn.Checked
            pnlDownMask.Visible = btnGradUp.Checked
            lblUpGrad.Text = "UP" & vbCrLf & "GRAD"

        End If
        lblCant.Text = Format(dblCantmm, "0")
        If btnCantUD.Checked Then
            lblCant.Text = "±" & lblCant.Text
        End If
        ' With a height limit set, the stub start is recomputed every tick. Without one, it resets
        ' to the maximum stub angle.
        If chkHgtRestrict.Checked Then
            SetEnd()
        Else
            StubStart = CStr(dblStubMax)
            txtStubStart.Text = StubStart
        End If
    End Sub

    Private Sub getCircumstances()
        ' VB True converts to -1, so negating it gives 1 for checked and 0 for unchecked.
        dwRoadDuty = -CInt(btnRoadUse.Checked)
        If dwRoadDuty = 1 Then
            dblCantmm = 0
            dblFGradAngleR = 0
            dblFCantAngleR = 0
            dblGradVal = 0
        Else
            dblCantmm = Abs(Val(txtCant.Text))
            dblGradVal = Abs(Val(txtGrad.Text))
            ' Cant is turned into an angle as asin(cant / 1435), with a fixed 1435 mm base. For
            ' example, 150 mm gives asin(0.1045), about 6.0°. A cant over 1435 makes Asin return
            ' NaN, which the next line turns into 0.
            dblFCantAngleR = Asin((dblCantmm) / 1435) * (180 / PI)
            If Double.IsNaN(dblFCantAngleR) Then dblFCantAngleR = 0
            If btnBrit.Checked Then
                If dblGradVal <> 0 Then
                    ' A British gradient 1:N is a rise of 1 in N, so 1:50 gives atan(0.02), about
                    ' 1.15°. A zero N would divide by zero, so it is treated as level.
                    dblFGradAngleR = Atan(1 / dblGradVal) * (180 / PI)
                Else
                    dblFGradAngleR = 0
                End If
            Else
                ' A percentage gradient gives atan(g/100), so 2% is also about 1.15°.
                dblFGradAngleR = Atan(dblGradVal / 100.0) * (180 / PI)
            End If
            If Double.IsNaN(dblFGradAngleR) Then dblFGradAngleR = 0
            If btnCantDn.Checked Then
                dblFCantAngleR = -dblFCantAngleR
                dblCantmm = -dblCantmm
            End If
            If btnGradDn.Checked Then
                dblFGradAngleR = -dblFGradAngleR
                dblGradVal = -dblGradVal
            End If
        End If
        dblSlewAngle = Val(txtSlewMax.Text)

        Try
            ' Val never throws, but CInt throws OverflowException on a value too large for
            ' Integer, so the slew falls back to 0.
            dwSlewMax = CInt(dblSlewAngle)
        Catch
            dwSlewMax = 0
        End Try
        ' A negative slew entry wraps into 0..359, so -30 becomes 330.
        If dwSlewMax < 0 Then dwSlewMax += 360
        Try
            dwSlewMin = CInt(Val(txtSlewMin.Text))
        Catch
            dwSlewMin = 0
        End Try
        If dwSlewMin < 0 Then dwSlewMin += 360
        ' When min is above max, max is pushed past 360 so that max - min is always the positive
        ' sweep. For example, min 300 and max 60 become 300..420, a 120° arc. Code that reads
        ' dwSlewMax must accept values up to 719.
        If dwSlewMin > dwSlewMax Then dwSlewMax += 360
        dwTurretSensor = 0

        dwAxleLocked = -CInt(chkAxleLock.Checked)
        dwLUL = -CInt(btnLULUse.Checked)
        dwDutyPerCent = 0
        dwTandLift = 0
        If chkCwtOut.Checked Then
            chkCwtOut.Text = "CWT OUT"
            dwCWtBits = 2
            dwCwtIn = 0
            dblCWtPos = dblXcw - dblXcwExt
            dwAltData = 1
            ' Tipping tables are reloaded only when the counterweight state changes. dwOldAltData
            ' must be updated after the reads so the next tick skips them.
            If dwOldAltData <> dwAltData Then
                TippingFileRead1W("TIPPALT.CSV")
                TippingFileRead2W("TIPPALT2.CSV")
            End If
        Else
            chkCwtOut.Text = "CWT IN"
            dwCWtBits = 1
            dwCwtIn = 1
            dblCWtPos = 0
            dwAltData = 0
            If dwOldAltData <> dwAltData Then
                TippingFileRead1W("TIPPING.CSV")
                TippingFileRead2W("TIPPING2.CSV")
            End If
        End If
        dwOldAltData = dwAltData
        dwRadMethod = -CInt(chkRadMethod.Checked)
        dwCantGradInter = -CInt(chkCantGradInter.Checked)
        dblHeightMin = Val(txtHeightMin.Text) * 1000
        dblHeightMax = Val(txtHeightMax.Text) * 1000
        dblRadius = Val(txtMaxLiftRadius.Text) * 1000
        dwDualHydLimOn = -CInt(chkHydLim.Checked)
        dwOldTandHydLim = -CInt(chkOldTandHyd.Checked)
        dwLoRail = -CInt(chkLoRail.Checked)
        dblExtnPos = 0
        dwExtnRaw = 0
        dblFAltDipperA = 0
        jibLength = dblAltDb
        dipperLength = dblDb
        If radJib.Checked Then
            jibAttached = True
            dwHookOn = 3
            If chkExt.Checked Then
                ' This makes dblAltDb + dblExtnPos equal dblTelejibExtL.
                dblExtnPos = dblTelejibExtL - dblAltDb
                dwExtnRaw = 1000
                Dim z As Double = dblAltDb + dblExtnPos
                ' The jib length is the hypotenuse of its length and the dblAltStep offset. For
                ' example, 3000 and 400 give sqrt(9,160,000), about 3026 mm.
                jibLength = Sqrt(z * z + dblAltStep * dblAltStep)
            Else
                jibLength = Sqrt(dblAltDb * dblAltDb + dblAltStep * dblAltStep)
            End If
        Else
            jibAttached = False
            If radStandardDipper.Checked And chkExt.Checked Then
                dwHookOn = 0
                dblExtnPos = Val(txtDipperExtL.Text)
                dipperLength = dblDb + dblExtnPos
            Else
                ' Later ticks win, so the order of priority is ALP2, QH, ALP, BP. If none is
                ' ticked, dwHookOn keeps its previous value.
                If chkBP.Checked Then dwHookOn = 0
                If chkALP.Checked Then dwHookOn = 1
                If chkQH.Checked Then dwHookOn = 2
                If chkALP2.Checked Then dwHookOn = 4
            End If
        End If
    End Sub

    Private Sub First_Result()
        txtResult1 = " "
        txtResult1 = txtResult1 & strMake & " " & strModel & " Serial No. " & strSerNo & termstr
        txtResult1 = txtResult1 & termstr
        If dwRoadDuty = 1 Then
            txtResult1 = txtResult1 & " Road Mode"
        Else
            If dwLUL = 1 Then
                txtResult1 = txtResult1 & " LUL Mode"
            Else
                txtResult1 = txtResult1 & " Rail Mode"
            End If
        End If
        If dwAxleLocked = 1 Then
            txtResult1 = txtResult1 & "/Axle Locked"
        Else
            txtResult1 = txtResult1 & "/Axle Unlocked"
        End If
        If dwStabDuty = 1 Then
            txtResult1 = txtResult1 & "/Stabiliser"
        End If
        If dwLoRail = 1 Then
            txtResult1 = txtResult1 & "/Lo Rail"
        End If
        txtResult1 = txtResult1 & termstr
        txtResult1 = txtResult1 & " Stub boom length    " & CStr(dblSb) & " mm" & termstr
        If dblFb <> 0 Then
            txtResult1 = txtResult1 & " Fore boom length    " & CStr(dblFb) & " mm" & termstr
        End If
        ' The mode lines above use the values from the last refresh. Only the lines below see the
        ' values refreshed here.
        getCircumstances()
        If radAltDip.Checked Then
            txtResult1 = txtResult1 & " Dipper boom length  " & CStr(dblAltDb) & " mm" & termstr
        Else
            txtResult1 = txtResult1 & " Dipper boom length  " & CStr(dblDb) & " mm" & termstr
        End If
        If radJib.Checked Then
            txtResult1 = txtResult1 & " Jib length          " & CStr(dblAltDb) & " mm" & termstr
        End If
        If dwCwtOpt = 1 Then
            txtResult1 = txtResult1 & " Counter-weight pos  " & CStr(dblCWtPos) & " mm" & termstr
            txtResult1 = txtResult1 & " Extension pos       " & CStr(dblExtnPos) & " mm" & termstr
        End If
        ' The text around the 0 in the format is literal. A wrapped range prints as, for example,
        ' "300° to 420°".
        txtResult1 = txtResult1 & " Slew Angle   " & Format(dwSlewMin, "0° to ") & Format(dwSlewMax, "0°") & termstr
        If (btnCantUD.Checked) Then
            txtResult1 = txtResult1 & " Cant mm/Angle       ±" & Format(dblCantmm, "0") & " mm/±" & Format(dblFCantAngleR, "0.0°") & termstr
        Else
            txtResult1 = txtResult1 & " Cant mm/Angle       " & Format(dblCantmm, "0") & " mm/" & Format(dblFCantAngleR, "0.0°") & termstr
        End If
        txtResult1 = txtResult1 & " Grad/Angle          "
        ' Zero covers road duty, where the gradient is forced to 0.
        If dblGradVal = 0 Then
            txtResult1 = txtResult1 & "LEVEL/"
        ElseIf btnGradUD.Checked Then
            txtResult1 = txtResult1 & "±"
            If btnBrit.Checked Then
                txtResult1 = txtResult1 & "1:" & Format(dblGradVal, "0")
            Else
                txtResult1 = txtResult1 & Format(dblGradVal, "0") & "%"
            End If
            txtResult1 = txtResult1 & "/±"
        ElseIf btnBrit.Checked Then
            If dblGradVal >= 0 Then
                txtResult1 = txtResult1 & "1:" & Format(dblGradVal, "0") & "/"
            Else
                ' A falling British gradient is shown as -1:N with N positive.
                txtResult1 = txtResult1 & "-1:" & Format(-dblGradVal, "0") & "/"
            End If
        Else
            txtResult1 = txtResult1 & Format(dblGradVal, "0") & "%/"
        End If
        txtResult1 = txtResult1 & Format(dblFGradAngleR, "0.0°") & termstr

    End Sub


End Class
