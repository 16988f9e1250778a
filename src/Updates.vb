Module updates

#Region "Imul"
    '****************************************************************
    '*  Routine  : IMul                                             *
    '*  Function : Perform complex multiplication                   *
    '*  In       : 2 complex numbers                                *
    '*  Out      : 2 components of resultant complex number         *
    '*  Global   : None                                             *
    '*  Trashed  : None                                             *
    '****************************************************************

    Public Sub Imul(ByRef xr As Double, ByRef yr As Double, _
                    ByVal x1 As Double, ByVal y1 As Double, _
                    ByVal x2 As Double, ByVal y2 As Double)

        ' Complex product (x1 + i y1)(x2 + i y2). With (cos, sin) as one operand, it rotates the
        ' other point by that angle. Example: (1, 0) by 90 degrees gives (0, 1). The inputs are
        ' ByVal copies, so a caller may pass the same variable as an output and as an input.
        xr = x1 * x2 - y1 * y2
        yr = x1 * y2 + x2 * y1

    End Sub
#End Region
#Region "Docog"
    '****************************************************************
    '*  Routine  : DoCOG                                            *
    '*  Function : Compute load as 1 assembly with two components   *
    '*  In       : 2 components of load/z/radial cog                *
    '*  Out      : combined load/z/radial cog                       *
    '*  Global   : None                                             *
    '*  Trashed  : nothing                                          *
    '****************************************************************

    Public Sub DoCog(ByRef mc As Double, ByRef xc As Double, ByRef yc As Double, _
                     ByVal m1 As Double, ByVal x1 As Double, ByVal y1 As Double, _
                     ByVal m2 As Double, ByVal x2 As Double, ByVal y2 As Double)

        ' Mass-weighted COG of two parts. Example: 2 at x 0 and 6 at x 4 give 8 at x 3. Inputs are
        ' copied on entry, so callers reuse the same variables as output and input.
        mc = m1 + m2
        xc = x1
        yc = y1
        ' A Double in an If is True when nonzero. A zero total mass keeps the first part's
        ' position.
        If mc Then
            Try
                xc = (m1 * x1 + m2 * x2) / mc
                yc = (m1 * y1 + m2 * y2) / mc
            Catch
                xc = x1
                yc = y1
            End Try
        End If

    End Sub
#End Region
#Region "Slewtrig"
    '****************************************************************
    '*  Routine  : SlewTrig                                         *
    '*  Function : Slew related trigonometry.                       *
    '*  In       : Need all angles from IOPEN                       *
    '*  Out      :                                                  *
    '*  Global   : Load of stuff. bdg - see .h file                 *
    '*  Trashed  :                                                  *
    '*          25Jan94  X252  Add bCalcAngle flag,                 *
    '*                          if true: use new routine to         *
    '*                          calc angles from encoders.          *
    '*                          if false - ignore them, as used     *
    '*                          to be done.                         *
    '*          08Sep95  V312  Revamp to restore old logic, allow   *
    '*                          dippers to lift off. Keep new       *
    '*                          angle calc, add signs etc.          *
    '****************************************************************

    Public Sub SlewTrig()

        ' Static, so iTanGrad keeps its last value when the tangent is too small to invert. In
        ' that case iSinGrad is 0 and "LEVEL" is shown, so the stale value is never displayed.
        Static iSinGrad As Integer
        Static iTanGrad As Integer

        dblSlewRad = dblSlewAngle * 0.017453292519943295 '#degrees to radians
        dblCosSlew = Math.Cos(dblSlewRad)
        dblSinSlew = Math.Sin(dblSlewRad)

        dblTemp = dblSlewTarg * 0.017453292519943295 '#degrees to radians
        dblCosSlewTarg = Math.Cos(dblTemp)
        dblSinSlewTarg = Math.Sin(dblTemp)

        'else move all, don't bother with arm.
        If dwTurretSensor = 1 Then
            ' Rotates the (grad, cant) pair by the slew angle. Example: slew 90, raw grad 2 and
            ' cant 0 give grad 0 and cant 2. DoTurret rotates back by minus the slew, so its
            ' turret and roll angles equal the raw readings in this case.
            Imul(dblFGradAngle, dblFCantAngle, dblCosSlew, dblSinSlew, dblFGradAngleR, dblFCantAngleR)
        Else
            dblFGradAngle = dblFGradAngleR
            dblFCantAngle = dblFCantAngleR
        End If

        'Do turret stuff without limitcurve adjustment
        DoTurret()

        'Set up trig terms
        dblCantRad = dblFCantAngle * 0.017453292519943295 '#degrees to radians
        dblSinCant = Math.Sin(dblCantRad)
        dblCosCant = Math.Cos(dblCantRad)
        ' Height difference across the gauge, in the units of dwGauge.
        dblCantmm = dblSinCant * dwGauge

        dblGradRad = dblFGradAngle * 0.017453292519943295 '#degrees to radians
        dblSinGrad = Math.Sin(dblGradRad)

        ' sin(grad) * 1000. Values from -3 to 3 (about 0.2 degrees or less) count as level.
        iSinGrad = CInt(1000.0 * dblSinGrad)

        dblTanGrad = Math.Tan(dblGradRad)

        If dblTanGrad > 0.0001 Or dblTanGrad < -0.0001 Then _
          iTanGrad = CInt(1.0 / dblTanGrad)

        ' Example: grad 1 degree gives iSinGrad 17 and 1/tan = 57.3, shown as "1:57". -1 degree
        ' gives iTanGrad -57, shown as "-1:57".
        If iSinGrad < -3 Then
            strGradmm = "-1:" & Format((0 - iTanGrad), "##0")
        ElseIf iSinGrad < 4 Then
            strGradmm = "LEVEL"
        Else
            strGradmm = "1:" & Format(iTanGrad, "##0")
        End If

    End Sub
#End Region
#Region "Doturret"
    '****************************************************************
    '*  Routine  : DoTurret                                         *
    '*  Function : Remove or add slew to cant and grad              *
    '*  In       : cant,grad without slew adj                       *
    '*  Out      : Revised versions                                 *
    '*  Global   : None                                             *
    '*  Trashed  : None                                             *
    '****************************************************************

    Public Sub DoTurret()

        ' Rotating by minus the slew turns (grad, cant) into the turret's own pitch and roll. It
        ' must run after the slew sines and cosines and the grad and cant above are set.
        Imul(dblTurretA, dblRollA, dblCosSlew, -dblSinSlew, dblFGradAngle, dblFCantAngle)
        dblTurretRad = dblTurretA * 0.017453292519943295      'degs to radians
        dblCosTurret = Math.Cos(dblTurretRad)
        dblSinTurret = Math.Sin(dblTurretRad)
        dblRollRad = dblRollA * 0.017453292519943295          'degs to radians
        dblCosRoll = Math.Cos(dblRollRad)
        dblSinRoll = Math.Sin(dblRollRad)

    End Sub
#End Region
#Region "Doarm"
    '****************************************************************
    '*  Routine  : DoArm                                            *
    '*  Function : Compute positions of boom, dipper and jib.       *
    '*  In       : Machine parameters and arm angles                *
    '*  Out      : Moments and angles of all arm sections           *
    '*  Global   : Mostly output variables.                         *
    '*  Trashed  : No idea. But not globals - too risky to access   *
    '*          all of them here.                                   *
    '*          23/01/2020: Slack rope & safety side loads          *
    '*                      added                                   *
    '****************************************************************

    Sub DoArm()

        ' Segments: 1 stub, 2 fore boom, 3 dipper, 4 QH or alternative dipper. Index 0 of the
        ' position arrays is the stub pivot at the origin. Each call fills every element before
        ' use, so the Static values carry nothing between calls.
        Static armLen(4) As Double
        Static armTail(4) As Double
        Static armMass(4) As Double
        Static armCogF(4) As Double
        Static armCogG(4) As Double
        Static armCos(4) As Double
        Static armSin(4) As Double
        Static targCos(4) As Double
        Static targSin(4) As Double

        Static dblAngle As Double
        Static prevSeg As Integer
        Static seg As Integer
        Static dblHgt As Double
        Static dblRad As Double
        Static hookDx As Double
        Static hookDz As Double
        Static Temp0 As Double
        Static Temp1 As Double
        Static Temp3 As Double
        Static Temp4 As Double
        Static Temp5 As Double
        Static Temp6 As Double
        Static Temp7 As Double
        Static Temp8 As Double

        Dim dblSpcT As Double

        'save some sines and cosines for cm/cogs
        armLen(1) = dblSb
        armTail(1) = 0
        armMass(1) = dblMsc
        armCogF(1) = dblSfc
        armCogG(1) = dblSgc

        dblAngle = dblFPreBoomA * 0.017453292519943295 '#degrees to radians
        dblCosStubA = Math.Cos(dblAngle)
        armCos(1) = dblCosStubA
        dblSinStubA = Math.Sin(dblAngle)
        armSin(1) = dblSinStubA

        ' With no fore boom, segment 2 has zero length at angle 0, so its end equals the stub end.
        If dblFb Then
            armLen(2) = dblFb
            armTail(2) = dblFbr
            armMass(2) = dblMfc
            armCogF(2) = dblFfc
            armCogG(2) = dblFgc
            dblAngle = dblFForeBoomA * 0.017453292519943295 '#degrees to radians
            dblCosForeA = Math.Cos(dblAngle)
            armCos(2) = dblCosForeA
            dblSinForeA = Math.Sin(dblAngle)
            armSin(2) = dblSinForeA
            'working boom only - start counting highest assy
            dblHighestCurr = 0 'xs is included later, must add it later too!
        Else
            armLen(2) = 0
            armTail(2) = 0
            armMass(2) = 0
            armCogF(2) = 0
            armCogG(2) = 0
            dblCosForeA = 1
            armCos(2) = dblCosForeA
            dblSinForeA = 0
            armSin(2) = 0
            ' The starting highest point is the bend offset (dblXBend along, dblYBend across)
            ' rotated by the stub angle.
            dblHighestCurr = armCos(1) * dblYBend + armSin(1) * dblXBend
        End If


        If dwAltDipFit = 0 Then
            armLen(3) = dblDb
            If dwDippReel = 1 Then armLen(3) += dblExtnPos
            armTail(3) = dblDbr
            armMass(3) = dblMdc
            armCogF(3) = dblDfc
            armCogG(3) = dblDgc
            dblAngle = dblFDipperA * 0.017453292519943295 '#degrees to radians
        Else
            armLen(3) = dblAltDb
            armTail(3) = dblAltDbr
            armMass(3) = dblAltMdc
            armCogF(3) = dblAltDfc
            armCogG(3) = dblAltDgc
            dblAngle = dblFAltDipperA * 0.017453292519943295 '#degrees to radians
        End If

        dblCosDipA = Math.Cos(dblAngle)
        armCos(3) = dblCosDipA
        dblSinDipA = Math.Sin(dblAngle)
        armSin(3) = dblSinDipA

        armLen(4) = 0
        armTail(4) = 0
        armMass(4) = 0
        armCogF(4) = 0
        armCogG(4) = 0
        armCos(4) = 1
        armSin(4) = 0
        ' dwHookConfig bit 2 enables the QH segment with the standard dipper, and bit 32 with the
        ' alternative dipper fitted.
        If ((dwHookConfig And 2) = 2 And dwAltDipFit = 0) Or ((dwHookConfig And 32) = 32 And dwAltDipFit = 1) Then
            armLen(4) = dblQhDb
            armTail(4) = 0
            armMass(4) = dblQhMd
            armCogF(4) = dblQhDf
            armCogG(4) = dblQhDg
        End If

        '22/02/04....
        If dwAltDipOpt >= 3 And dwHookOn = 3 Then
            armLen(4) = dblAltDb + dblExtnPos
            armTail(4) = dblAltDbr
            DoCog(dblAltMdc, dblAltDfc, dblAltDgc, dblAltMd, dblAltDf, dblAltDg, _
                  dblAltMrd, armLen(4) + dblAltWFb, dblAltGrd)
            armMass(4) = dblAltMdc
            armCogF(4) = dblAltDfc
            armCogG(4) = dblAltDgc
            dblAngle = dblFAltDipperA * 0.017453292519943295 '#degrees to radians
            armCos(4) = Math.Cos(dblAngle)
            armSin(4) = Math.Sin(dblAngle)
        End If

        dblXT(0) = 0 'x start
        dblYT(0) = 0 'y start

        '***** Compute "real" positions using actuals
        dblAngle = dblPreBoomTarg * 0.017453292519943295 '#degrees to radians
        targCos(1) = Math.Cos(dblAngle)
        targSin(1) = Math.Sin(dblAngle)
        If dblFb Then
            dblAngle = dblForeBoomTarg * 0.017453292519943295 '#degrees to radians
            targCos(2) = Math.Cos(dblAngle)
            targSin(2) = Math.Sin(dblAngle)
            'working boom only - start counting highest assy
            dblHighest = 0
        Else
            targCos(2) = 1
            targSin(2) = 0
            dblHighest = targCos(1) * dblYBend + targSin(1) * dblXBend
        End If
        dblAngle = dblDipperTarg * 0.017453292519943295 '#degrees to radians
        targCos(3) = Math.Cos(dblAngle)
        targSin(3) = Math.Sin(dblAngle)

        targCos(4) = 1
        targSin(4) = 0
        If dwAltDipOpt >= 3 And dwHookOn = 3 Then
            dblAngle = dblAltDipperTarg * 0.017453292519943295 '#degrees to radians
            targCos(4) = Math.Cos(dblAngle)
            targSin(4) = Math.Sin(dblAngle)
        End If

        If dwRoadDuty = 1 Then
            If dwStabPatt > 0 Then
                dblYbase = dblYsStab
            Else
                dblYbase = dblYs
            End If
        Else
            If dwLoRail = 0 Then
                dblYbase = dblYsRl
            Else
                dblYbase = dblYsLoRl
            End If
        End If
        dblX(0) = 0 'x start
        dblY(0) = 0 'y start
        dblAf = 0 'for moments
        dblAg = 0
        prevSeg = 0
        dblFurthest = 0
        dblHgtEnd = 0
        dblRadiusEnd = 0
        dwHighestBoom = eBoom.StubPin
        seg = 1
        ' Each segment is placed twice: from the current angles (dblX/dblY, used for moments and
        ' hook) and from the target angles (dblXT/dblYT, used for highest and furthest).
        Do
            'actual model
            dblX(seg) = dblX(prevSeg) + armLen(seg) * armCos(seg)
            dblY(seg) = dblY(prevSeg) + armLen(seg) * armSin(seg)

            If seg = 4 And dwHookOn = 3 Then
                dblX(4) += dblAltStep * armSin(4)
                dblY(4) -= dblAltStep * armCos(4)
            End If

            dblHgt = dblY(prevSeg) 'height of join
            dblRad = dblX(prevSeg) 'end height and radius
            ' Records the radius and height of the furthest-out joint reached so far.
            If dblRadiusEnd < dblRad Then
                dblRadiusEnd = dblRad
                dblHgtEnd = dblHgt
            End If
            dblSpcT = -armTail(seg) * armSin(seg) 'vertical tail

            ' In exact mode, a tail counts only where its projection points up or outward.
            ' Otherwise the full tail length is added to height and radius.
            If dwExactTails = 1 Then
                dblHgt = dblY(prevSeg) + If(dblSpcT > 0, dblSpcT, 0.0)
            Else
                dblHgt = dblY(prevSeg) + armTail(seg)
            End If

            If seg = 3 Then dippTailHeight = dblHgt

            If dblHighestCurr < dblHgt Then
                dblHighestCurr = dblHgt
            End If
            'targets
            dblXT(seg) = dblXT(prevSeg) + armLen(seg) * targCos(seg)
            dblYT(seg) = dblYT(prevSeg) + armLen(seg) * targSin(seg)

            If seg = 4 And dwHookOn = 3 Then
                dblXT(4) += dblAltStep * targSin(4)
                dblYT(4) -= dblAltStep * targCos(4)
            End If

            dblXBck(seg) = -armTail(seg) * targCos(seg) 'horizontal tail
            dblYBck(seg) = -armTail(seg) * targSin(seg) 'vertical tail

            If dwExactTails = 1 Then
                dblRad = dblXT(prevSeg) + If(dblXBck(seg) > 0, dblXBck(seg), 0.0)
                dblHgt = dblYT(prevSeg) + If(dblYBck(seg) > 0, dblYBck(seg), 0.0)
            Else
                dblRad = dblXT(prevSeg) + armTail(seg)
                dblHgt = dblYT(prevSeg) + armTail(seg)
            End If

            If dblHighest < dblHgt Then   'account for tails
                dblHighest = dblHgt
                ' Records the joint index at which the new highest point lies.
                dwHighestBoom = prevSeg
            End If

            If dblFurthest < dblRad Then
                dblFurthest = dblRad
            End If
            dblCogX(seg) = dblX(prevSeg) + armCos(seg) * armCogF(seg) - armSin(seg) * armCogG(seg) 'code from updatesubs, should  be sucking in some signed trig as well. 
            dblCogY(seg) = dblY(prevSeg) + armCos(seg) * armCogG(seg) + armSin(seg) * armCogF(seg)

            If seg = 4 And dwHookOn = 3 Then
                dblCogX(4) += dblAltStep * armSin(4)
                dblCogY(4) -= dblAltStep * armCos(4)
            End If

            ' Moments use current positions, never targets.
            dblAf += dblCogX(seg) * armMass(seg) 'total moments (+line for rope cantilever in qh case)
            dblAg += dblCogY(seg) * armMass(seg)
            prevSeg = seg
            seg += 1
        Loop Until seg > 4

        dippArmHeadHeight = dblY(3) + dblArmHead 'ARMHEAD ASSUMES BEND = NO BEND
        dblXHook = dblX(3) 'default 3 tips, main boom
        dblYHook = dblY(3)

        ' dwHookOn 0 leaves the hook at the dipper tip. Values 2 and 3 use the segment 4 end.
        ' Values 1 and 4 use a point fixed in the dipper, rotated by the dipper angle from the
        ' dipper pivot at dblX(2).
        If dwHookOn = 2 Then 'QH end
            dblXHook = dblX(4)
            dblYHook = dblY(4)
        ElseIf dwHookOn = 1 Then '1st dipper end
            If dwAltDipFit = 0 Then
                Imul(hookDx, hookDz, dblAlpX, dblAlpY, armCos(3), armSin(3))
            Else
                Imul(hookDx, hookDz, dblAltDippAlpX, dblAltDippAlpY, armCos(3), armSin(3))
            End If
            dblXHook = dblX(2) + hookDx
            dblYHook = dblY(2) + hookDz
        ElseIf dwHookOn = 4 Then 'short link hook
            If dwAltDipFit = 0 Then
                Imul(hookDx, hookDz, dblAlp2X, dblAlp2Y, armCos(3), armSin(3)) 'in dippers FOR
            Else
                Imul(hookDx, hookDz, dblAltDippAlp2X, dblAltDippAlp2Y, armCos(3), armSin(3)) 'in dippers FOR
            End If
            dblXHook = dblX(2) + hookDx
            dblYHook = dblY(2) + hookDz
        ElseIf dwHookOn = 3 Then 'change in altdipat <> 0 
            dblXHook = dblX(4)
            dblYHook = dblY(4)
        End If
        'total load for cog
        If dwAltDipFit = 0 Then
            dblMa = dblMsc + dblMfc + dblMdc + armMass(4)
        Else
            dblMa = dblMsc + dblMfc + dblAltMdc + armMass(4)
        End If

        ' Dividing the moments by total mass gives the arm COG. With zero mass they stay as raw
        ' sums, and dblArmom = dblMa * dblAf in DoRam is then 0.
        If dblMa Then
            dblAf = dblAf / dblMa
            TrapOflo(dblAf)
            dblAg = dblAg / dblMa
            TrapOflo(dblAg)
        End If

        ' Segment 4 has zero length unless a QH or alternative dipper is set, so dblX(4) and
        ' dblY(4) are the dipper tip in that case. Offsets by dblYbase and dblXs make these
        ' relative to the slew centre.
        dblHeight = dblYbase + dblY(4)
        dblHeightTarg = dblYbase + dblYT(4)
        dblHeightHook = dblYbase + dblYHook

        dblRadius = dblXs + dblX(4)
        dblRadiusTarg = dblXs + dblXT(4)
        dblRadiusHook = dblXs + dblXHook

        ' Dipper tip rotated by minus the turret angle.
        Imul(dblArmRadius, dblArmHeight, dblCosTurret, -dblSinTurret, dblX(3), dblY(3))

        ' Sideways reach of the target tip. Example: radius 8000 at slew 30 gives 4000.
        dblLoadZ = Math.Abs(dblRadiusTarg * dblSinSlewTarg)

        'Recalc highest now jib changed
        If Not (planning.jibAttached) Then
            dblHgt = dblYT(3) + dblArmHead
            If dblHighest < dblHgt Then
                dblHighest = dblHgt
                dwHighestBoom = eBoom.JibPinORTail
            End If
        Else
            dblHgt = dblYT(4)
            If dblHighest < dblHgt Then
                dblHighest = dblHgt
                dwHighestBoom = eBoom.JibEnd
            End If
        End If

        '07022019: Bit of code for height safety limit...
        dblHgt = dblY(4) + dblArmHead
        If dblHighestCurr < dblHgt Then
            dblHighestCurr = dblHgt
        End If

        If dblFurthest < dblXT(4) Then
            dblFurthest = dblXT(4)
        End If
        'sign things out          
        dblFurthest = dblXs + dblFurthest

        ' The heights above were relative to the stub pivot; the base height is added to both
        ' here.
        If dwRoadDuty = 1 Then
            If dwStabPatt > 0 Then
                dblHighest += dblYsStab
                dblHighestCurr += dblYsStab
            Else
                dblHighest += dblYs
                dblHighestCurr += dblYs
            End If
        Else
            If dwLoRail = 0 Then
                dblHighest += dblYsRl
                dblHighestCurr += dblYsRl
            Else
                dblHighest += dblYsLoRl
                dblHighestCurr += dblYsLoRl
            End If
        End If

        If dwOpConfig = 10 Then 'superlift
            'find shortest dipper...
            dblAngle = dblDipperA * 0.017453292519943295 '#degrees to radians
            dblDippRadius = Math.Cos(dblAngle) * dblDb
            dblShortHeight = Math.Sin(dblAngle) * dblDb
            dblShortRadius = dblOffsetL + dblDippRadius

            dblAngle = dblOffsetAngle * 0.017453292519943295 '#degrees to radians
            dblShortHead = Math.Cos(dblAngle) * dblShortRadius
            dblNoseSide = Math.Sin(dblAngle) * dblShortRadius

            dblFurthest = dblXs + dblXT(1) + (dblFb - dblOffsetL) * targCos(2)
            dblNoseX = dblShortHead * targCos(2) + dblShortHeight * targSin(2) + dblFurthest
            ' 57.2957... converts radians to degrees.
            dblNoseA = Math.Atan2(dblNoseSide, dblNoseX) * 57.29577951308232 ' to degs
            If dblFEitherDipperA < -90 Then
                dblNoseX = dblNoseX + armTail(3) 'Add in tail height to anti slew superl dipper (don't ask!)
            End If
            dblNoseR = Math.Sqrt(dblNoseSide * dblNoseSide + dblNoseX * dblNoseX)

            'Adjust jib centre line to (potentially) lifted nose of heavier
            'dipper... approximate the algorithm already used for main
            'diagram in dobreadth routine below, but project across to get off-centre
            'point which swings, replacing dblArmSide if higher.
            Imul(Temp0, dblArmSide, dblNoseX, dblNoseSide, dblCosSlewTarg, dblSinSlewTarg)
            Temp1 = dblFurthest * dblSinSlewTarg
            Temp3 = dblFurthest * dblSinSlew
            dblArmSideCurr = Temp3

        Else
            dblNoseA = 0
            dblNoseR = dblFurthest
            'remove cm offset in MC24 excavator from height above
            'NOTE: Uses non-offset in widths and slew fastest oload. Could
            'change but this is a much less used option with poor motion
            'control.

            If dwZBoomSet = 1 Then
                'All widths are moved out by a,b,c,dblXs
                'Now cm is lifted by y. The door edge moves the opposite way each side.
                'Find the deepest door edge so it doesn't lift the cm more when near the middle
                Dim offsetLeft As Double = dblZBoomCentral - dblZBoomMLeft
                Dim offsetRight As Double = dblZBoomCentral - dblZBoomMRight
                Dim noseDist As Double

                'get the 4 nose radii
                noseDist = dblFurthest - offsetLeft * dblCosForeA 'Left nose
                ' Nose radius from the sideways offset and the distance along the boom. Its angle
                ' is then used to shift the slew angle for that side.
                dblFurthestNoseLeft = Math.Sqrt((dblZBoomLSquared + noseDist * noseDist))
                dblZBoomLAngle = Math.Atan2(dblZBoomL, noseDist) * 57.29577951308232 'radians to degrees
                noseDist = dblFurthest - offsetRight * dblCosForeA ' Right nose
                dblFurthestNoseRight = Math.Sqrt((dblZBoomRSquared + noseDist * noseDist))
                dblZBoomRAngle = Math.Atan2(dblZBoomR, noseDist) * 57.29577951308232 'radians to degrees

                Temp1 = dblFurthest * dblSinSlewTarg
                Temp3 = dblFurthest * dblSinSlew

                ' Position 1 uses slew minus the left nose angle, position 3 slew plus the right
                ' nose angle. Any other value projects straight across.
                Select Case ZBoomPosition
                    Case 1   'left boom; find the most extreme point at current angle and project out
                        ' sine of 'target angle angle'  x 'furthest in this position'
                        dblArmSide = dblFurthestNoseLeft * Math.Sin(FMod360(dblSlewTarg - dblZBoomLAngle) * 0.017453292519943295) '  nearest SlewAngle
                        dblArmSideCurr = dblFurthestNoseLeft * Math.Sin(FMod360(dblSlewAngle - dblZBoomLAngle) * 0.017453292519943295) 'actual and target

                    Case 3 ' right boom
                        dblArmSide = dblFurthestNoseRight * Math.Sin(FMod360(dblSlewTarg + dblZBoomRAngle) * 0.017453292519943295) ' nearest SlewAngle
                        dblArmSideCurr = dblFurthestNoseRight * Math.Sin(FMod360(dblSlewAngle + dblZBoomRAngle) * 0.017453292519943295) ' nearest SlewAngle

                    Case Else    ' slewing forwards/over-centre; simply project across to target slew angle - standard way
                        dblArmSide = Temp1
                        dblArmSideCurr = Temp3
                End Select
            Else ' no zboom geometry
                Temp1 = dblFurthest * dblSinSlewTarg
                Temp3 = dblFurthest * dblSinSlew

                dblArmSide = Temp1
                dblArmSideCurr = Temp3

            End If

        End If

        ' Add the jib trigonometry

        ' OK, let's stick in the overcentre comparison...
        ' Updated to the "fixed" version in MC20,
        ' with tails retracted options in and all minus stuff
        ' removed, so as to assume that only the most positive
        ' is relevant. Since slews overcentre carrying load far
        ' more than  they slew empty perhaps we should also have
        ' added the cmoght of the boom to the left into the Slewing
        ' Fastest Oload Warning *load* calculation....might want to 
        ' consider this... for now just do the load adjustment only.

        Imul(Temp0, Temp4, dblHeadx, dblHeadz, dblCosSlewTarg, dblSinSlewTarg)

        ' New bit
        Imul(Temp0, Temp8, dblHeadx, -dblHeadz, dblCosSlewTarg, dblSinSlewTarg)

        'Tails next
        If dwCwtIn = 1 Then

            'if retracted tail use temporarily shortened tail dims
            Imul(Temp0, Temp5, -dblTailxRet, dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            ' Only the second Imul output, the sideways component x sin + z cos, is used; Temp0 is
            ' discarded each time. The tail x is negated because it lies behind the slew centre.
            Imul(Temp0, Temp6, -dblTailxRet, -dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            Temp7 = -dblTailMaxRet * dblSinSlewTarg

        Else
            Imul(Temp0, Temp5, -dblTailx, dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            Imul(Temp0, Temp6, -dblTailx, -dblTailz, dblCosSlewTarg, dblSinSlewTarg)
            Temp7 = -dblTailMax * dblSinSlewTarg

        End If

        ' The extremes start at 0, so the slew centre is always included. dblRightest stays at 0
        ' or above and dblLeftest at 0 or below.
        dblRightest = 0.0
        dblLeftest = 0.0
        dblRightHit = 0.0
        dblLeftHit = 0.0
        dblLefter = 0.0
        dblRighter = 0.0

        ' Nose points use the nose wall margin, and head, tail and stabiliser points use the side
        ' margin.
        Mostest(dblArmSide, dwWallMarNose, 1)
        Mostest(Temp1, dwWallMarNose, 1) 'tooth end
        Mostest(Temp8, dwWallMarSide, 0)
        Mostest(Temp4, dwWallMarSide, 0)
        Mostest(Temp5, dwWallMarSide, 0)
        Mostest(Temp6, dwWallMarSide, 0)
        Mostest(Temp7, dwWallMarSide, 0)

        'if Stabilisers are out and not truck, add lengths of them
        'to sides.
        If dwStabilisers = 2 AndAlso dwTracksInIp = 0 Then
            ' Stabiliser ends are added on both sides and do not slew.
            Mostest(dblZwbOut, dwWallMarSide, 0)
            Mostest(-dblZwbOut, dwWallMarSide, 0)
        End If


        ' dblLeftest is stored as a magnitude.
        If dblLeftest < 0.0 Then dblLeftest = -dblLeftest
        If dblLefter < 0.0 Then dblLefter = -dblLefter

        ' Do the same but for the slewfastestoload warning
        ' which assumes 0 degrees of irotationk, above

        Imul(Temp0, Temp4, dblHeadx, dblHeadz, dblCosSlew, dblSinSlew)

        ' New bit
        Imul(Temp0, Temp8, dblHeadx, -dblHeadz, dblCosSlew, dblSinSlew)

        'Tails next
        If dwCwtIn = 1 Then

            'if retracted tail use temporarily shortened tail dims
            Imul(Temp0, Temp5, -dblTailxRet, dblTailz, dblCosSlew, dblSinSlew)
            Imul(Temp0, Temp6, -dblTailxRet, -dblTailz, dblCosSlew, dblSinSlew)
            Temp7 = -dblTailMaxRet * dblSinSlew

        Else
            Imul(Temp0, Temp5, -dblTailx, dblTailz, dblCosSlew, dblSinSlew)
            Imul(Temp0, Temp6, -dblTailx, -dblTailz, dblCosSlew, dblSinSlew)
            Temp7 = -dblTailMax * dblSinSlew

        End If

        dblRightHitCurr = 0.0
        dblLeftHitCurr = 0.0

        ' dblLefter and dblRighter are shared with the target pass. They are cleared here, so
        ' after DoArm they hold the current-slew extremes.
        dblLefter = 0.0
        dblRighter = 0.0

        MostestCurr(dblArmSideCurr, dwWallMarNose)
        MostestCurr(Temp3, dwWallMarNose) 'tooth end
        MostestCurr(Temp8, dwWallMarSide)
        MostestCurr(Temp4, dwWallMarSide)
        MostestCurr(Temp5, dwWallMarSide)
        MostestCurr(Temp6, dwWallMarSide)
        MostestCurr(Temp7, dwWallMarSide)

        'if Stabilisers are out and not truck, add lengths of them
        'to sides.
        If dwStabilisers = 2 AndAlso dwTracksInIp = 0 Then
            MostestCurr(dblZwbOut, dwWallMarSide)
            MostestCurr(-dblZwbOut, dwWallMarSide)
        End If

    End Sub


#End Region
#Region "Mostest"

    ''' <summary>
    ''' The hit is the point whose position plus margin is most extreme, but the stored hit distance
    ''' excludes the margin. Example: nose at 1000 with margin 200 beats a side point at 1100 with
    ''' margin 50. dblRighter is 1200 and dblRightHit is 1000, while dblRightest is 1100.
    ''' </summary>
    Private Sub Mostest(ByVal Dist As Double, ByVal Margin As Integer, ByVal Nose As Integer)
        ' Can be for any type of hit, given prod effect distance from centre (>0 left of centre, ie)
        ' Left-most is always most negative

        'OK, for this one and the left-most we have something to 'fix' - we need the
        'furthest right or left point, plus the margned position (by for right,
        'minus for left.) The rest is straightforward max/min stuff

        'Altered 11Feb16 to find most extreme offsets including margins, but to
        'return most extreme offsets not including them. ie -> pass in plain value,
        'calculate highest/lowest using plain + margin, set most extreme from plain value
        'as they are used for map centres

        Static Temp1 As Double

        ' Only the most right or most left bit is different. so...

        If dblRightest < Dist Then dblRightest = Dist

        Temp1 = Dist + Margin


        If dblRighter < Temp1 Then
            dblRighter = Temp1
            dblRightHit = Dist
            dwRightHitNose = Nose
        End If

        ' Left is negative, so the margin is subtracted.
        If dblLeftest > Dist Then dblLeftest = Dist

        Temp1 = Dist - Margin

        If dblLefter > Temp1 Then
            dblLefter = Temp1
            dblLeftHit = Dist
            dwLeftHitNose = Nose
        End If

    End Sub

    ''' <summary>
    ''' Same selection as Mostest for the current slew, but it records neither the plain extremes
    ''' nor the nose flag.
    ''' </summary>
    Private Sub MostestCurr(ByVal Dist As Double, ByVal Margin As Integer)
        ' Can be for any type of hit, given prod effect distance from centre (>0 left of centre, ie)
        ' Left-most is always most negative

        'OK, for this one and the left-most we have something to 'fix' - we need the
        'furthest right or left point, plus the margned position (by for right,
        'minus for left.) The rest is straightforward max/min stuff

        'Doing same for current calc

        Static Temp2 As Double

        ' Only the most right or most left bit is different. so...

        Temp2 = Dist + Margin

        If dblRighter < Temp2 Then
            dblRighter = Temp2
            dblRightHitCurr = Dist
        End If

        Temp2 = Dist - Margin

        If dblLefter > Temp2 Then
            dblLefter = Temp2
            dblLeftHitCurr = Dist
        End If

    End Sub

#End Region
#Region "Doram"
    '****************************************************************
    '*  Routine  : DoRam                                            *
    '*  Function : Compute ram parameters                           *
    '*  In       : Ram details and last computed posn.              *
    '*  Out      : Ram force                                        *
    '*  Global   : Ram parameters                                   *
    '*  Trashed  : Temp0 -> Temp4                                   *
    '****************************************************************

    Sub DoRam()

        Static Temp0 As Double
        Static Temp1 As Double
        Static Temp2 As Double
        Static Temp3 As Double
        Static Temp4 As Double
        Static Temp5 As Double
        Static Temp6 As Double
        Static Temp7 As Double
        Static Temp8 As Double
        Static Temp9 As Double
        Static TbSq As Double
        Static TbEn As Double
        Static TcS As Double
        Static TcL As Double
        Static TdS As Double
        Static TaL As Double
        Static TbS As Double
        Static TdL As Double
        Static TeS As Double
        Static TbackL As Double
        Static TtopL As Double
        Static TcX As Double
        Static TcY As Double
        Static TstubL As Double
        Static TstubX As Double
        Static TstubY As Double
        Static TtopX As Double
        Static TtopY As Double
        Static TaS As Double
        Static dblLims As Double
        Static TlmR As Double

        ' Configurations below 4 use a straight ram, 4 and above the scissor linkage.
        If dwRamConfig < 4 Then
            Temp0 = dblXrlb 'farend pos wrt start
            Temp1 = dblYrlb
            Temp2 = dblHSb 'first link end pos wrt start
            Temp3 = dblHrlt
            ' Rotates the ram's stub-end point by the stub angle. The other end, (Temp0, Temp1),
            ' is fixed.
            Temp4 = dblCosStubA * Temp2 - dblSinStubA * Temp3 'now abs screen posn
            Temp5 = dblCosStubA * Temp3 + dblSinStubA * Temp2
            Temp6 = Temp4 - Temp0 'ram posn, robot co-ords
            Temp7 = Temp5 - Temp1
            dblLram = Temp6 * Temp6 + Temp7 * Temp7 're-use Lram
            If dblLram > 0.0 Then
                dblLram = Math.Sqrt(dblLram)
                ' Signed distance from the stub pivot to the ram line: cross product of the two
                ' ends divided by ram length. Example: ends (100, 0) and (100, 300) give 30000 /
                ' 300 = 100. A zero-length ram gives 0.
                dblDram = (Temp5 * Temp0 - Temp1 * Temp4) / dblLram
            Else
                dblDram = 0
            End If
            TrapOflo(dblLram)
            TrapOflo(dblDram)

            If dwRamConfig = 2 Then
                'one ram assy only - two linkages but each counted once, so MIN is 0.5+0.5-1 = 0
                'ie combination of structure/linkagearms/load/pres is simultaneous plus full MIN extension
                'on rams ..ie it's backsolved.
                If dblCosRoll > 0.0 Then
                    dblRamact = dblRamAreaFull * 2 * dblDram / 0.9807 / dblCosRoll
                Else
                    dblRamact = 0
                End If
            Else
                'ramside action for one or two rams case
                Temp0 = dblXrlbt 'farend pos wrt start
                Temp1 = dblYrlbt
                Temp2 = dblHSbt 'first link end pos wrt start
                Temp3 = dblHrltt
                Temp4 = dblCosStubA * Temp2 - dblSinStubA * Temp3 'now abs screen posn
                Temp5 = dblCosStubA * Temp3 + dblSinStubA * Temp2
                Temp6 = Temp4 - Temp0 'ram posn, robot co-ords
                Temp7 = Temp5 - Temp1
                dblLramt = Temp6 * Temp6 + Temp7 * Temp7 're-use Lram
                If dblLramt > 0.0 Then
                    dblLramt = Math.Sqrt(dblLramt)
                    dblDramt = (Temp5 * Temp0 - Temp1 * Temp4) / dblLramt
                Else
                    dblLramt = 0.0
                    dblDramt = 0.0
                End If

                If dblCosRoll > 0.0 Then
                    ' Two rams at the first geometry plus one at the second.
                    dblRamact = dblRamAreaFull * (2.0 * dblDram + dblDramt) / 0.9807 / dblCosRoll
                Else
                    dblRamact = 0
                End If

            End If
        Else
            'scissors geometry in one or two rams case

            ' ram is scissX,scissY -> backX,backY. 
            'ramfrac = (TVec - BVec - Back)/(Backb-Back)
            '        topx,top y = Vec
            'First Robot coordinates            
            Temp0 = dblScissX 'farend pos wrt start
            Temp1 = dblScissY
            Temp2 = dblTopX 'first link end pos wrt start
            Temp3 = dblTopY
            Temp4 = dblCosStubA * Temp2 - dblSinStubA * Temp3 'now abs screen posn
            Temp5 = dblCosStubA * Temp3 + dblSinStubA * Temp2
            'And now screen coords
            Temp6 = dblBackX
            Temp7 = dblBackY
            Temp8 = Temp4 - Temp6
            Temp9 = Temp5 - Temp7
            ' TbEn is the distance from the back pivot to the rotated top point.
            TbSq = Temp8 * Temp8 + Temp9 * Temp9

            TbEn = Math.Sqrt(TbSq)
            TrapOflo(TbEn)
            TcS = dblBackL * dblBackL                       'leng2 of short link
            If TbEn Then
                ' Where the link of length dblBackL from the back pivot meets the link of length
                ' dblTopL from the top point: TcL along the base line, TdS across it. Example: 5
                ' apart with links 3 and 4 gives 1.8 and 2.4.
                TcL = (TbSq - dblTopL * dblTopL + TcS) / 2 / TbEn
            Else
                TcL = 0.0
            End If
            TrapOflo(TcL)
            TdS = Math.Sqrt(TcS - TcL * TcL)
            TrapOflo(TdS)
            TaL = Temp8 / TbEn
            TrapOflo(TaL)
            TbS = Temp9 / TbEn
            TrapOflo(TbS)
            'Screen version of point under BEn (in unshortened )) generator
            Imul(TdL, TeS, TcL, TdS, TaL, TbS)

            'Screen version of position vector on AC line for flat plate
            TdL += Temp6
            ' After the rotation and this offset, (TdL, TeS) is the joint in screen coordinates.
            TeS += Temp7

            'position of ram is on CenVecScr but must not overcentre
            'self in other words dot product of comparison vector (TAL,TbS) with 
            'dblback should be negative ( in contrast to earlier version when ram axis
            'was perpendicular to link AC). So get ratio bac/backTOT and must be >0 and <1
            'BacLen/backTOTLen

            TbackL = dblBackL
            TtopL = dblTopL
            If TbackL Then
                ' Unit vector of the back link. With zero length it defaults to (1, 0).
                TcX = (TdL - Temp6) / TbackL
                TrapOflo(TcX)
                TcY = (TeS - Temp7) / TbackL
                TrapOflo(TcY)
            Else
                TcX = 1
                TcY = 0
            End If

            ' The ram runs from the scissor point to the joint. Its length becomes dblLram.
            Temp8 = TdL - Temp0 'ram stub vector (dont need v)
            Temp9 = TeS - Temp1

            Try
                TstubL = Math.Sqrt(Temp8 * Temp8 + Temp9 * Temp9)
                TstubX = Temp8 / TstubL
                TstubY = Temp9 / TstubL
            Catch
                TstubL = 0
                TstubX = 1.0
                TstubY = 0.0
            End Try

            TrapOflo(TstubL)
            TrapOflo(TstubX)
            TrapOflo(TstubY)

            dblLram = TstubL

            Temp8 = TdL - Temp4 'other ram stub vector
            Temp9 = TeS - Temp5

            If TtopL Then
                TtopX = Temp8 / TtopL
                TtopY = Temp9 / TtopL
            Else
                TtopX = 1
                TtopY = 0
            End If

            TrapOflo(TtopY)
            ' Ratio of the cross products of the ram and top-link directions with the back-link
            ' direction. If the top link is parallel to the back link, the ratio is 1.
            dblTemp = TtopX * TcY - TtopY * TcX
            If dblTemp Then 'compensates
                dblFtoF3 = (TstubX * TcY - TstubY * TcX) / dblTemp
            Else
                dblFtoF3 = 1  'better than junk
            End If
            TrapOflo(dblFtoF3)

            Try
                ' Moment arm of the top link about the stub pivot, the same cross-product form as
                ' dblDram.
                TaS = -(Temp5 * TdL - TeS * Temp4) / TtopL
            Catch
                TaS = 0
            End Try

            TrapOflo(TaS)
            dblDram = TaS
            If dblCosRoll > 0.0 Then
                Try
                    dblRamact = dblRamAreaFull * TaS / 0.9807 / dblCosRoll
                    dblRamact = dblRamact * dblFtoF3
                Catch
                    dblRamact = 0
                End Try
            Else
                dblRamact = 0
            End If
        End If

        TrapOflo(dblRamact) 'here capture pure ram load

        ' The three lines below compute the ram moment, the arm moment about the stub pivot, and
        ' their difference, which is taken as the load moment.
        dblRamom = dblPressBar * dblRamact * dblRamEfficiency
        dblArmom = dblMa * dblAf

        'hmm - bit wasteful, do it here, ok sure it's outside loop already,
        'but for one case only, not for all cases where it's used.. But maybe
        'make it into an array next time it comes round the arrays table. For now
        'run duty th flag and round again if necessary - it's really not that
        'bad a structure to run through really when you think about it.

        dblLoadmom = dblRamom - dblArmom

        ' When simulating, dblMl keeps the value set elsewhere, for example the table load set by
        ' CalculateTip.
        If dwSimulation = 0 Then

            If dwErrorPress = 0 Then
                ' The hook radius is measured from the stub pivot, the same origin as the moments.
                dblMl = dblLoadmom / dblXHook
                TrapOflo(dblMl)
            Else
                dblMl = 99950  'out of range - should bust most limits......
            End If

        End If

        ' Example: dblHydLim 250 at 75 % hydraulic duty gives 187.5 * dblRamact *
        ' dblLimEfficiency.
        dblLims = dblHydLim * dwDutyPerCentHyd / 100 * dblRamact * dblLimEfficiency
        TlmR = dblLims - dblArmom
        ' The largest load the hydraulic limit allows at the current hook radius.
        dblHydLoadMax = TlmR / dblXHook
        TrapOflo(dblHydLoadMax)

    End Sub
#End Region
#Region "Domccogs"
    '****************************************************************
    '*  Routine  : DoMcCogs                                         *
    '*  Function : Compute cogs for load scenario                   *
    '*  In       : Machine parameters and arm position details      *
    '*  Out      : cogs for mc without load, mc with load,          *
    '*          Extra offsets to quickly adjust cogs to com         *
    '*          position etc.                                       *
    '*  Global   : None                                             *
    '*  Trashed  : Temps, Tparms 1->5                               *
    '****************************************************************

    Sub DoMcCogs()

        Static Tparam As Double
        Static Temp5 As Double
        Static Temp6 As Double
        Static Temp7 As Double
        Static Temp8 As Double
        Static Temp9 As Double
        Static TbaseY As Double
        Static TliftY As Double
        Static TbaseH As Double
        Static TldX As Double
        Static TldY As Double
        Static TldZ As Double

        Tparam = 0
        Temp5 = 0
        Temp6 = 0
        Temp7 = 0

        ' TliftY is the extra height of the slew centre over dblYs for this duty. It is 0 on road
        ' without stabilisers.
        If dwRoadDuty = 1 Then
            TbaseY = dblYb            'for basic tipping
            If dwStabPatt > 0 Then
                TliftY = dblYsStab - dblYs      'lift due to stab depth
            Else
                TliftY = 0 '01032018 dblYsStab instead on turntable truck
            End If
        ElseIf dwLoRail = 0 Then
            TliftY = dblYsRl - dblYs
            TbaseY = dblYbRl
        Else
            TliftY = dblYsLoRl - dblYs
            TbaseY = dblYb + TliftY
        End If

        'At zero slew and cant,  grad
        Imul(Temp5, Temp6, dblAf, dblAg, dblCosTurret, dblSinTurret)
        ' The arm COG is rotated by the turret angle, then offset to the slew centre.
        Temp5 = dblXs + Temp5
        Temp6 = dblYs + Temp6

        dblXarm = Temp5
        dblYarm = Temp6 + TliftY
        dblZarm = 0.0

        'now add ec at slew a , which allows for cant of armx (x=0 for crane slewing)
        'and grad theta x yb (both of which are 0).
        'Then rotate around for slew, grad and cant at ys

        DoCog(Tparam, Temp5, Temp6, dblMa, Temp5, Temp6, dblMec, dblXec, dblYec)

        'Add cw to get total (no slew/cant rotations here)
        DoCog(Tparam, Temp5, Temp6, Tparam, Temp5, Temp6, dblMcw, dblXcw - dblCWtPos, dblYcw)
        'hmmm - will this mess things up on listers?
        'for that possibility, use armsb as centre of counterweight hole,
        'new variable, and define in datafile rather than on the fly....
        'Else setup otherwise....

        'Now rotate back to centre line above the main slew ring
        Temp6 += TliftY 'do this now for Z calcs

        ' The horizontal offset is split by slew into along (Temp5) and across (Temp7). Tilt then
        ' shifts each by height * sin(angle). Example: height 2000 at grad 2 degrees shifts 70.
        Imul(Temp5, Temp7, Temp5, 0, dblCosSlew, dblSinSlew)
        'Corrected to not Slew about cog; is inaccurate a little if cant was present when user selected slew
        'Now it is correct (to the extent machame/armsb/txb etc. values are correct!`)
        Temp5 -= Temp6 * dblSinGrad
        Temp7 -= Temp6 * dblSinCant
        dblMrot = Tparam
        dblXrot = Temp5
        dblZrot = Temp7
        dblYrot = Temp6
        dblArot = -Temp6 * dblSinGrad
        dblBrot = -Temp6 * dblSinCant

        ' The base does not slew and is only shifted for tilt at its own height.
        Temp8 = dblXb - TbaseY * dblSinGrad 'positions of independently rotating base
        Temp9 = -TbaseY * dblSinCant
        TbaseH = TbaseY
        dblXbas = Temp8
        dblZbas = Temp9
        dblYbas = TbaseH
        dblAbas = -TbaseY * dblSinGrad
        dblBbas = -TbaseY * dblSinCant
        ' dblYcrn is left 0; only x and z of the crane COG are used from here on.
        DoCog(Tparam, Temp5, Temp7, Tparam, Temp5, Temp7, dblMb, Temp8, Temp9)
        dblMcrn = Tparam
        dblXcrn = Temp5
        dblYcrn = 0
        dblZcrn = Temp7

        'Finally add any load
        Imul(TldX, TldY, dblRadiusHook, dblHeightHook, dblCosTurret, dblSinTurret)
        ' The hook goes through the same turret, slew and tilt steps as the crane.
        Imul(TldX, TldZ, TldX, 0, dblCosSlew, dblSinSlew)

        TldX -= TldY * dblSinGrad
        TldZ -= TldY * dblSinCant
        dblXld = TldX
        dblYld = TldY
        dblZld = TldZ

        dblAld = -TldY * dblSinGrad
        dblBld = -TldY * dblSinCant

        ' truck only...but nice feeling to get it out of Visual Basic to Assembler....
        'BELOW!**********************************************

        DoCog(dblMall, dblXall, dblZall, Tparam, Temp5, Temp7, dblMl, TldX, TldZ)

        ' Now get radius with load, from centre of tipping line
        ' Relies on x,zall already calculated.....
        dblRld = TldX * TldX + TldZ * TldZ 're-use Lram

        ' With the load on the slew axis, both projections are set to 0.
        If dblRld > 0.0 Then
            dblRld = Math.Sqrt(dblRld)
            ' dblRr is the crane COG projected onto the load direction. dblRall is the
            ' mass-weighted position along that line. Example: load 1000 at 5000, crane 20000 at
            ' -1000 gives -714.
            dblRr = (Temp5 * TldX + Temp7 * TldZ) / dblRld

            'work out cog straight away, rather than pointlessly multiply by mass, add
            'then remselves divide by mass (dblrall = dblrld*xload, and dblmc added, divided later).

            dblRall = (dblRld * dblMl + Tparam * dblRr) / (Tparam + dblMl)
            'pointless....but maybe
            'safe.
            TrapOflo(dblRld)
            TrapOflo(dblRr)
            TrapOflo(dblRall)
        Else
            dblRr = 0.0
            dblRall = 0.0
        End If


    End Sub
#End Region
#Region "The_tippings"
    '****************************************************************
    '*  Routine  : DoTipping                                        *
    '*  Function : Compute load values, find extreme values for    *
    '*          slews xxxxx to xxxxx.                               *
    '*  In       : Global stuff.                                    *
    '*  Out      : Global stuff.                                    *
    '*  Trashed  : Lots of stuff.                                   *
    '*          28SEP95 V312 Added code for two wheel tipping       *
    '****************************************************************

    Sub DoTipping()

        Static GradBot(1) As Double
        Static CantBot(1) As Double
        Static MltByAngle(1) As Double
        Static TippingFirst(1) As Double
        Static CanttFirst(1) As Double

        Static LowAng As Integer
        Static HighAng As Integer
        Static CantAct As Integer
        Static GradAct As Integer
        Static CantStep As Integer
        Static Lowerdata As TippingCS
        Static Upperdata As TippingCS
        Static LoTip1W As TippingCS
        Static HiTip1W As TippingCS
        Static LoTip2W As TippingCS
        Static HiTip2W As TippingCS
        Static Temp0 As Double
        Static Temp1 As Double
        Static Temp2 As Double
        Static dblMltInterp1w As Double
        Static DutyCap1w As Double
        Static DutyCap2w As Double
        Static num_lifted_ends As Integer
        Static num_lifted_ends2 As Integer
        Static TTemp As Double
        Static TdeadMl As Double

        Dim CalcAlong As Boolean

        CalcAlong = False

        dblMlt = 0.0          ' used for the interpolations
        dblMlt1w = 0.0
        dblMlt2w = 0.0
        dwTipType = 0
        dblRatedCap = 0.0

        'null plot load at angles...
        LoTip1W.TypedLoad = 0
        HiTip1W.TypedLoad = 0
        LoTip2W.TypedLoad = 0
        HiTip2W.TypedLoad = 0
        dblMltInterp1w = 0

        ' 21 MAY 2004 - RATHER than evade the code for low slew angles later, we'll include the 'wrapped' data from
        '              behind the machine at negative angles from -1->(-35 up to 0). Avoids the code having to 
        '              dodge around the end of the data....makes it all easier to compute.'.

        LowAng = Int(dblSlewAngle / 10) 'wrap slewangle to between 0 and 35, degrees/10
        ' Rows are 10 degrees apart, and row 35 wraps to row 0. Example: slew 357 reads rows 35
        ' and 0; slew 360 reads rows 0 and 1.
        If LowAng >= 36 Then LowAng = 0
        HighAng = LowAng + 1
        If HighAng >= 36 Then HighAng = 0

        ' dwTipType bit 4 marks single-wheel data used and bit 8 two-wheel data, so 12 means both
        ' were found.
        If dwStabDuty = 1 Then
            dblMlt1w = DoTipData(TippingSTAB, TippingSTAB)
            dwTipType = dwTipType + 4 'set bit 4 - actually used
        ElseIf dwRoadDuty = 1 Then
            LoTip1W = TippingCRd(dwAxleLocked, LowAng)
            HiTip1W = TippingCRd(dwAxleLocked, HighAng)
            LoTippingC1W = LoTip1W
            HiTippingC1W = HiTip1W
            If LoTip1W.TypedLoad <> 0.0 And HiTip1W.TypedLoad <> 0.0 Then
                dblMlt1w = DoTipData(LoTip1W, HiTip1W)
                dwTipType = dwTipType + 4 'set bit 4 - actually used
            End If

        Else ' rail crane

            If dwCantGradInter = 1 Then
                'cantAct is given value in degrees, but table uses 0 1 or 2 columns for lowcant, intercant, hicant.
                'Convert +-2 and +-3 to same value as last boundary either side of zero
                'Note that a boundary such as 2 in +2 -2 is conventionally two thirds of the way to the next boundary
                ' -3 0 and 3 in this case - see misc3.out. This point is reflected in the interpolation code
                ' a bit further on, see comments by same, so don't touch it.
                If dblFCantAngle <= -2 Then
                    ' Here cant -2 or below uses columns 0 and 1, between -2 and 2 uses 1 and 2,
                    ' and 2 or above uses 2 and 3.
                    CantAct = 0
                ElseIf dblFCantAngle < 2 Then
                    CantAct = 1
                Else
                    CantAct = 2
                End If
                CalcAlong = True
                ' Reads cant columns CantAct and CantAct + 1, and grad columns 0 and 1. Each cell
                ' is first interpolated over slew by DoTipData.
                For CantStep = 0 To 1
                    For GradAct = 0 To 1
                        Lowerdata = TippingCRl1W(dwAxleLocked, CantAct, GradAct, LowAng)
                        Upperdata = TippingCRl1W(dwAxleLocked, CantAct, GradAct, HighAng)

                        'interposing grad and cant angle offsets
                        MltByAngle(GradAct) = DoTipData(Lowerdata, Upperdata)
                        ' The grad axis value for a column is the mean of the Grad stored in its
                        ' lower and upper slew rows.
                        GradBot(GradAct) = (Lowerdata.Grad + Upperdata.Grad) / 2
                        CantBot(GradAct) = (Lowerdata.Cant + Upperdata.Cant) / 2
                    Next

                    Temp2 = GradBot(1) - GradBot(0)
                    If Temp2 > 0.0 Then
                        Temp1 = (dblFGradAngle - GradBot(0)) / Temp2
                        TrapOflo(Temp1)
                        ' Linear interpolation on grad. There is no clamp, so a grad outside the
                        ' two columns extrapolates. Example: GradBot 0 and 2, capacities 8000 and
                        ' 6000, grad 0.5 gives 7500.
                        TippingFirst(CantStep) = Temp1 * (MltByAngle(1) - MltByAngle(0)) + MltByAngle(0)
                        CanttFirst(CantStep) = Temp1 * (CantBot(1) - CantBot(0)) + CantBot(0)
                    Else
                        TippingFirst(CantStep) = 0.0
                        CalcAlong = False   ' Give up trying to interp successfully.
                    End If

                    CantAct = CantAct + 1
                Next

                ' Second stage: interpolate the two per-cant results on cant, using the cant
                ' values carried through the grad interpolation.
                Temp0 = CanttFirst(1) - CanttFirst(0)
                If Temp0 > 0.0 Then
                    Temp1 = (dblFCantAngle - CanttFirst(0)) / Temp0
                    TrapOflo(Temp1)
                    dblMltInterp1w = Temp1 * (TippingFirst(1) - TippingFirst(0)) + TippingFirst(0)
                Else
                    dblMltInterp1w = 0
                    CalcAlong = False
                End If

            End If

            If dblMltInterp1w < 0.0 Then dblMltInterp1w = 0.0  'don't let cantgradinter give negative cap

            ' 27 SEP 1995 - below are the additions of code taking account of
            ' the single wheels, which earlier were ignored.

            If dblFCantAngle <= -3 Then
                ' The direct table lookup has four cant bands: up to -3, -3 to 0, 0 to 3, and 3 or
                ' above. Grad has two bands split at 0.
                CantAct = 0
            ElseIf dblFCantAngle < 0 Then
                CantAct = 1
            ElseIf dblFCantAngle < 3 Then
                CantAct = 2
            Else
                CantAct = 3
            End If

            If dblFGradAngle < 0.0 Then
                GradAct = 0
            Else
                GradAct = 1
            End If

            LoTip1W = TippingCRl1W(dwAxleLocked, CantAct, GradAct, LowAng)
            HiTip1W = TippingCRl1W(dwAxleLocked, CantAct, GradAct, HighAng)
            ' Two-wheel rows are only read with the axle locked. Otherwise their TypedLoad stays
            ' at the 0 set at the top, which skips every two-wheel step.
            If dwAxleLocked = 1 Then
                LoTip2W = TippingCRl2W(CantAct, GradAct, LowAng)
                HiTip2W = TippingCRl2W(CantAct, GradAct, HighAng)
            End If
            LoTippingC2W = LoTip2W
            HiTippingC2W = HiTip2W
            LoTippingC1W = LoTip1W
            HiTippingC1W = HiTip1W

            If dwEmulation = 1 Then
            End If

            If dwCantGradInter = 1 Then

                dwTipType = dwTipType Or 4 'set bit 4 - actually used
                ' CalcAlong here still holds the single-wheel interpolation result. The two-wheel
                ' block below resets it to True, so this test must stay ahead of that block.
                If CalcAlong And dblMltInterp1w > 0.0 Then
                    dblMlt1w = dblMltInterp1w
                Else
                    dblMlt1w = 0.0
                End If

            ElseIf LoTip1W.TypedLoad <> 0.0 And HiTip1W.TypedLoad <> 0.0 Then
                dblMlt1w = DoTipData(LoTip1W, HiTip1W)
                dwTipType = dwTipType Or 4 'set bit 4 - actually used
            End If

            If LoTip2W.TypedLoad <> 0.0 And HiTip2W.TypedLoad <> 0.0 Then

                ' calculate the two-wheel tipping basic data...
                If dwCantGradInter = 1 Then

                    If dblFCantAngle <= -2 Then
                        CantAct = 0
                    ElseIf dblFCantAngle < 2 Then
                        CantAct = 1
                    Else
                        CantAct = 2
                    End If
                    CalcAlong = True
                    For CantStep = 0 To 1
                        For GradAct = 0 To 1
                            Lowerdata = TippingCRl2W(CantAct, GradAct, LowAng)
                            Upperdata = TippingCRl2W(CantAct, GradAct, HighAng)

                            MltByAngle(GradAct) = DoTipData(Lowerdata, Upperdata)
                            GradBot(GradAct) = (Lowerdata.Grad + Upperdata.Grad) / 2
                            CantBot(GradAct) = (Lowerdata.Cant + Upperdata.Cant) / 2
                        Next

                        Temp2 = GradBot(1) - GradBot(0)
                        If Temp2 > 0.0 Then
                            Temp1 = (dblFGradAngle - GradBot(0)) / Temp2
                            TrapOflo(Temp1)
                            TippingFirst(CantStep) = Temp1 * (MltByAngle(1) - MltByAngle(0)) + MltByAngle(0)
                            CanttFirst(CantStep) = Temp1 * (CantBot(1) - CantBot(0)) + CantBot(0)
                        Else
                            TippingFirst(CantStep) = 0.0
                            CalcAlong = False '26 MAY 2004
                        End If

                        CantAct = CantAct + 1
                    Next

                    Temp0 = CanttFirst(1) - CanttFirst(0)
                    If Temp0 > 0.0 Then
                        Temp1 = (dblFCantAngle - CanttFirst(0)) / Temp0
                        TrapOflo(Temp1)
                        dblMlt2w = Temp1 * (TippingFirst(1) - TippingFirst(0)) + TippingFirst(0)
                    Else
                        CalcAlong = False
                    End If

                    dwTipType = dwTipType Or 8
                    If CalcAlong = False Then
                        dblMlt2w = 0
                        If dwEmulation = 1 Then
                            Console.WriteLine("Two wheel tip interpolation failed")

                        End If
                    End If

                    If dwEmulation = 1 Then
                    End If

                Else
                    dblMlt2w = DoTipData(LoTip2W, HiTip2W)                       ' Simple case, no frmina stuff.
                    dwTipType = dwTipType Or 8
                End If
            End If
        End If

        dwDutyPerCent = dwDutyPerCentRd           ' reset floor-borne and LUL sims if necessary for lift-off case
        If dwStabDuty = 1 Then
            dwDutyPerCent = dwDutyPerCentStab
        ElseIf dwRoadDuty = 0 Then
            If dwLUL = 1 Then
                dwDutyPerCent = dwDutyPerCentLUL
                ' With LUL duty, when both tip types exist, the single-wheel result is used.
                If dwTipType = 12 Then dwTipType = 4 '"double utilisation - choose hyd"

            ElseIf dwAxleLocked = 0 Then
                If dwLoRail = 0 Then
                    dwDutyPerCent = dwDutyPerCentRlUlkd
                Else
                    dwDutyPerCent = dwDutyLoRlUlkd
                End If

            Else

                If dwTipType = 12 Then
                    ' Each capacity is reduced by its own duty percentage, and the lower one wins.
                    ' A tie goes to two-wheel. Example: 10000 at 75 % gives 7500, and 9000 at 85 %
                    ' gives 7650, so single-wheel is used.
                    DutyCap1w = dblMlt1w - dblMlt1w * (100 - dwDutyPerCentRlLkd1W) / 100.0
                    DutyCap2w = dblMlt2w - dblMlt2w * (100 - dwDutyPerCentRlLkd2W) / 100.0
                    If DutyCap1w < DutyCap2w Then
                        dwTipType = 4
                    Else
                        dwTipType = 8
                        If dwEmulation = 1 Then Console.WriteLine("2 wheel tip is lower")
                    End If
                End If

                Select Case dwTipType

                    Case 4 'single wheel tip is best...
                        If dwLoRail = 0 Then
                            dwDutyPerCent = dwDutyPerCentRlLkd1W
                        Else
                            dwDutyPerCent = dwDutyLoRlLkd1W
                        End If

                    Case 8 '2 wheel tip is best
                        If dwLoRail = 0 Then
                            dwDutyPerCent = dwDutyPerCentRlLkd2W
                        Else
                            dwDutyPerCent = dwDutyPerCentRlLkd2W
                        End If

                End Select

            End If
        End If

        num_lifted_ends = 0
        num_lifted_ends2 = 0 'normally not tipped.

        ' Both slew rows must have data and both must be flagged PLtd for the lifted-end case to
        ' apply.
        If LoTip1W.TypedLoad <> 0 And HiTip1W.TypedLoad <> 0 And LoTip1W.PLtd = 1 And HiTip1W.PLtd = 1 Then
            num_lifted_ends = 1

        End If

        If LoTip2W.TypedLoad <> 0 And HiTip2W.TypedLoad <> 0 And LoTip2W.PLtd = 1 And HiTip2W.PLtd = 1 Then
            num_lifted_ends2 = 1

        End If


        If dwStabDuty = 1 And TippingSTAB.PLtd = 1 Then
            num_lifted_ends = 1
        End If


        ' A lifted end overrides the duty chosen above with the hydraulic duty and forces
        ' single-wheel tipping.
        If num_lifted_ends = 1 Then

            dwDutyPerCent = dwDutyPerCentHyd
            dwTipType = 4 'tandem failure takes precedence over crazy cant/grad load conditions
        ElseIf num_lifted_ends2 = 1 Then
            If dwRoadDuty = 0 Then
                If dwLUL = 0 Then
                    dwDutyPerCent = dwDutyPerCentRlLkd1W
                    dwTipType = 4   'one wheel tip gets dropped in, if two wheeler can't drop in cant and grad limits
                End If
            End If
        End If

        Select Case dwTipType
            Case 4
                dblMlt = dblMlt1w
            Case 8
                dblMlt = dblMlt2w
            ' With no table data, dwTipType is forced to 4 and the capacity is dblMlt1w, which can
            ' be 0.
            Case Else
                dwTipType = 4
                dblMlt = dblMlt1w

        End Select
        'Add deadzone - assume dz load much smaller than uyil. cap, so where needed
        'here we have both (maybe not current, but currentmax can't be bigger)
        If (dwTandLift And 1) Then dwDutyPerCent = dwDutyPerCent * 0.66666

        'find rated capacity - imrtp = 00, rc is the utillim-combined capcity
        dwPressLtd = 0

        ' Rated capacity = tipping capacity * duty / 100. Example: dblMlt 8000 at 75 % gives 6000.
        TTemp = dblMlt * (100 - dwDutyPerCent) / 100
        dblRatedCap = dblMlt - TTemp
        'if there's a failure truncate cap to about 701 kg display
        If dwError = 1 Then
            dblRatedCap = 700
        Else

            ' Each cap below can only lower dblRatedCap, never raise it.
            If dwLowCapIp = 1 Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If

            If dwZBoomSet = 1 And (ZBoomPosition = 1 Or ZBoomPosition = 3) Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If

            If dwHookOn = 3 Then
                ' A raw extension of 20 or more is treated as extended.
                If dwExtnRaw >= 20 Then 'extnd
                    If dwExtendedMaxOn = 1 Then
                        If dblRatedCap > dblExtendedMax Then dblRatedCap = dblExtendedMax
                    End If
                Else
                    If dwRetractedMaxOn = 1 Then
                        If dblRatedCap > dblRetractedMax Then dblRatedCap = dblRetractedMax
                    End If
                End If
            ElseIf dwHookOn = 2 Then
                If dwQHRatedMaxOn = 1 Then
                    If dblRatedCap > dblQHRatedMax Then dblRatedCap = dblQHRatedMax
                End If
            ElseIf dwHookOn = 1 Then
                If dwAltDipOpt = 1 And dwAltDipFit = 1 Then
                    If dwAltDipperALP1RatedMaxOn = 1 Then
                        If dblRatedCap > dblAltDipperALP1RatedMax Then dblRatedCap = dblAltDipperALP1RatedMax
                    End If

                Else

                    If dwALP1RatedMaxOn = 1 Then
                        If dblRatedCap > dblALP1RatedMax Then dblRatedCap = dblALP1RatedMax
                    End If

                End If
            ElseIf dwHookOn = 4 Then
                If dwAltDipOpt = 1 And dwAltDipFit = 1 Then
                    If dwAltDipperALP2RatedMaxOn = 1 Then
                        If dblRatedCap > dblAltDipperALP2RatedMax Then dblRatedCap = dblAltDipperALP2RatedMax
                    End If
                Else
                    If dwALP2RatedMaxOn = 1 Then
                        If dblRatedCap > dblALP2RatedMax Then dblRatedCap = dblALP2RatedMax
                    End If
                End If

            Else
                If dwRatedMaxOn = 1 Then
                    If dblRatedCap > dblRatedMax Then dblRatedCap = dblRatedMax
                End If
            End If

            If dwDutyPerCent = 100 Then
                ' At 100 % duty, every cap applied above is replaced by the raw tipping capacity.
                dblRatedCap = dblMlt 'allows "hidden" high capacities on digital cranes
                'used only in digital rail situations for the moment.

            Else

                ' DoTipData's no-tip value of 99999 is shown as 99950.
                If dblMlt >= 99999 Then dblRatedCap = 99950

                MargApplied = 0

                If dw500KgOn = 1 Then
                    TTemp = dblMlt - dblRatedCap

                    'allow non truck wagons to lift 500k more....

                    If dwRoadDuty = 0 And num_lifted_ends = 0 And dwLUL = 0 And dwStabDuty = 0 Then
                        ' Forces at least 500 between the tipping capacity and the rated capacity.
                        ' This applies only for rail duty with no lifted end, no LUL and no
                        ' stabiliser duty. Example: dblMlt 3000 and rated 2700 give a margin of
                        ' 300, raised to 500, so rated becomes 2500.
                        If TTemp < 500 Then
                            TTemp = 500
                            MargApplied = 1
                        End If
                    End If
                    ' Outside that case TTemp is unchanged, so this only clamps a negative result
                    ' to 0.
                    dblRatedCap = dblMlt - TTemp
                    If dblRatedCap < 0 Then dblRatedCap = 0
                End If

                Rem do some post calc truncations....

                If num_lifted_ends <> 0 Then
                    dwPressLtd = 1
                End If

                If dwDualHydLimOn = 1 Then
                    If (dwTandLift And 1) Then
                        TdeadMl = dblHydLoadMax * 0.66666
                    Else
                        TdeadMl = dblHydLoadMax
                    End If

                    ' The hydraulic limit caps the rating last. For a tandem lift it is scaled by
                    ' 0.66666 like the duty. When it applies, it marks the rating as
                    ' pressure-limited and withdraws the 500 margin flag.
                    If dblRatedCap > TdeadMl Then
                        dblRatedCap = TdeadMl
                        dwPressLtd = 1
                        MargApplied = 0
                    End If
                End If
            End If
        End If

        ' Or is bitwise here, so the cap applies only when both flags are zero.
        If (DigFlag Or DigRailFlag) = 0 Then
            If dwOffsetBoomDirect2Set = 1 And Math.Abs(dblOffsetAngle) > 3.0 Then
                If dblRatedCap > dblInputMaxLd Then dblRatedCap = dblInputMaxLd
            End If

        End If

        ' Now compute indicated percentage(S)
        If dblRatedCap > 0.0 Then
            ' Example: load 4500 against a rated 6000 gives 75 %. A rated capacity of zero or less
            ' shows 0 %.
            dblIndPerCent = dblMl / dblRatedCap * 100
            TrapOflo(dblIndPerCent)
        Else
            dblIndPerCent = 0.0
        End If
    End Sub
#End Region
#Region "DoPErcentPerm"
    '****************************************************************
    '*  Routine  : DoPercentPerM                                    *
    '*  Function : Modifies capacity for reducer definition         *
    '*  In       : dblMlt capacity, current dblRadiusHook           *
    '*  Out      : dblMltdt                                         *
    '*  Global   : reducer parameters                               *
    '*  Trashed  : Temps                                            *
    '****************************************************************

    Function DoPercentPerM(ByVal mldt As Double) As Double

        Static Temp8 As Double
        Static Temp9 As Double

        'ast 620 evo reducer option ..depends only on current radius, if less than some number a
        'percentage to take off per metre extension to the boom ponit can be applied.

        ' input in mm, divide by 1000 to get metres

        Temp8 = dblRadiusHook / 1000.0
        ' The alternative end point and reducer apply only when the dual reducer is on and the
        ' axle is unlocked.
        If dwDualReducerOn = 0 Or dwAxleLocked = 1 Then
            If Temp8 < dblEndPt Then
                ' Capacity falls by dblReducer percent for each metre the hook radius is inside
                ' dblEndPt, and is unchanged at or beyond it. Example: end point 6 m, radius 4 m,
                ' reducer 5 gives 90 % of the capacity.
                Temp9 = 100.0 - (dblEndPt - Temp8) * dblReducer
                mldt = mldt * Temp9 / 100.0
            End If
        Else
            If Temp8 < dblAltEndPt Then
                Temp9 = 100.0 - (dblAltEndPt - Temp8) * dblAltReducer
                mldt = mldt * Temp9 / 100.0
            End If
        End If

        DoPercentPerM = mldt

    End Function

#End Region
#Region "Dotipdata"
    '****************************************************************
    '*  Routine  : DoTipData                                        *
    '*  Function : To do tippings and copy/set things easily.       *
    '****************************************************************

    Function DoTipData(ByRef L As TippingCS, ByRef H As TippingCS) As Double

        Static Temp0 As Double
        Static Temp1 As Double
        Static Temp2 As Double
        Static Temp4 As Double
        Static Temp5 As Double
        Static Temp6 As Double
        Static Temp7 As Double
        Static Temp8 As Double
        Static Temp9 As Double

        ' A row with no typed load means no table data. This returns 0 without applying the
        ' reducer.
        If L.TypedLoad = 0 Or H.TypedLoad = 0 Then
            DoTipData = 0
            GoTo qi

        End If

        'Set all local parameters...
        Temp6 = dblMcrn
        Temp5 = dblXcrn
        Temp9 = dblZcrn
        Temp2 = dblXld
        Temp7 = dblZld
        ' 99999 is the value returned when no tipping crossing is found: the load sits inside the
        ' tip radius, dblRld is zero, or the tip line is parallel to the load offset.
        Temp8 = 99999.0

        'Calc radius
        'Replace lift solve with straight trig. Faster?

        If dwRadMethod = 1 Or dwStabDuty = 1 Then
            ' dblRld and dblRr are globals and are overwritten here from the load position, using
            ' the same formula as DoMcCogs.
            dblRld = Math.Sqrt(Temp2 * Temp2 + Temp7 * Temp7)

            If dblRld Then
                dblRr = (Temp5 * Temp2 + Temp9 * Temp7) / dblRld
                TrapOflo(dblRr)

                ' Assume zx coordinates of tipline + mass will tip linearly with slew...
                ' can add faster methods later....

                Temp4 = H.Slew - L.Slew
                Temp0 = dblSlewAngle - L.Slew
                'too many indirections?
                If Temp4 Then

                    ' Linear interpolation of the tip radius over slew between the two rows.
                    ' Example: rows at slew 30 (r 1000) and 40 (r 1500) give 1200 at slew 34.
                    dblTipR = L.r + (H.r - L.r) * Temp0 / Temp4
                Else
                    dblTipR = L.r
                End If
                TrapOflo(dblTipR)
                'Fine interp using x axis crosspoint, projected against real
                ' critical point found above.
                If dblTipR < dblRld Then
                    ' Moment balance about the tip radius: load mass = crane mass * (dblRr -
                    ' dblTipR) / (dblTipR - dblRld). Example: crane 20000 at dblRr -500, dblTipR
                    ' 1000, load at 6000 gives 20000 * 0.3 = 6000.
                    Temp1 = (dblRr - dblTipR) / (dblTipR - dblRld)
                    TrapOflo(Temp1)
                    Temp8 = Temp6 * Temp1

                    If Temp8 < 0 And dwEmulation = 1 Then
                        If Temp8 < 0.0 Then
                            Console.WriteLine(String.Format("Note: negative Max Cap {0} at slew {1}, cant {2}, grad {3}", Math.Round(Temp8, 0), dblSlewAngle, dblFCantAngle, dblFGradAngle))
                        End If
                    End If
                End If

            End If


        Else

            ' The tip line runs through the table points (L.x, L.z) and (H.x, H.z). Temp4 is minus
            ' the cross product of that line with the load offset, and Temp0 is the cross product
            ' with the crane offset. Their ratio is the load-to-crane mass ratio that puts the
            ' combined COG exactly on the line. When Temp4 is zero, the load moves parallel to the
            ' line and 99999 is kept.
            Temp4 = (H.z - L.z) * (Temp2 - L.x) - (H.x - L.x) * (Temp7 - L.z)

            If Temp4 Then
                Temp0 = (H.x - L.x) * (Temp9 - L.z) - (H.z - L.z) * (Temp5 - L.x)
                Temp1 = Temp0 / Temp4
                TrapOflo(Temp1)

                If Temp1 > 0 Then
                    Temp8 = Temp1 * Temp6
                Else
                    Temp8 = 0.0
                End If
            End If

        End If
        ' Every path that gets here returns the capacity through DoPercentPerM, including the
        ' 99999 no-crossing value. The zero-load exit above jumps past this line.
        DoTipData = DoPercentPerM(Temp8)

qi:


    End Function

#End Region
#Region "Dobackwards"
    '****************************************************************
    '*  Routine  : DoBackwards                                      *
    '*  Function : Check for backwards overturning situation        *
    '*  In       : Assumes CWtIcon initialised from CWtpos          *
    '*  Out      : Icon states                                      *
    '*  Global   : None                                             *
    '*  Trashed  : Temps and Tparams                                *
    '****************************************************************

    Sub DoBackwards()

        Dim in_s_area = False
        Dim in_w_area = True

        dwBackwards = 0
        dwForeMLimit = 0
        BStabIcon = 0 'the backwards foreboom must not be positive, and
        'the total backwards moment (about the tipline - see DoCalcBack)
        'must be less than dobrweight*bStabdutyPerCent.. This stuff is
        'best looked at in the Cogit diagram, whilst leaving the file
        'mcgogs-xxxinp.h and .out open to peruse the m,cw,mc cogs at
        'current duty angle....


        If dwCalcBStabEn = 1 Then
            ' When DoCalcBack completes, it owns dwBackwards and BStabIcon, and the table-driven
            ' check below is skipped. If it exits early, the table check runs instead.
            If DoCalcBack() = 1 Then
                Exit Sub
            End If
        End If

        'If the slew angle is between maxslewt- and +maxslew + and we are backwards
        '(foreboom must be positive, and ..well, we've done this already)

        'Put different limits if reel isn't fitted

        If CheckUnstable(dwAxleLocked, cutSlew, dwForeMLimit) = True Then
            dwBackwards = 1
            BStabIcon = 1 'use for jib lifted factor
        Else
            dwBackwards = 0
            BStabIcon = 0
        End If

    End Sub

    Function CheckUnstable(ByVal axleLocked As Integer, Optional ByRef cutSlew As enumCutSlew = enumCutSlew.both, Optional ByRef foreMLimit As Integer = 0) As Boolean

        Dim in_s_area = False
        Dim in_w_area = True

        CheckUnstable = True 'assume true
        ' Road duty and stabiliser pattern 15 are never backwards unstable.
        If dwRoadDuty = 1 Or dwStabPatt = 15 Then
            CheckUnstable = False
            Exit Function
        End If

        ' With counterweight option 2, the first parameter set is chosen by dwCWtBits. Otherwise
        ' it is used only when the alternative dipper is not fitted.
        If dwCwtOpt = 2 Then
            in_s_area = (dwCWtBits = 1)

        Else
            in_s_area = (dwAltDipFit = 0)


        End If
        'if  dipper ok
        If in_s_area = True Then
            'Explanation of cutSlew: Stub lifting causes the front of the digger to try and 'hop'
            'over the rear. But if the element to be lifted 'cuts the corners' then the rear side will hop over
            'the front If we are just slewing forwards, then going to a shallower slope then there is no need to check the
            ' left hand area, instead we cut the corner and only check the right hand corner - indicated by cutSlew

            If axleLocked = 1 Then
                in_w_area = isBackwardslyUnstable(cutSlew, dblLoadLim1, dblLoadLim2, dwStubMargin1Lck, dwStubMargin2Lck, _
                dwSlewM4StubPLck, dwSlewP4StubPLck, dwStubUpACant, dbCant4Stub1Lck, dbCant4Stub2Lck, _
                dwStubDnACant, dbCant4Stub3Lck, dbCant4Stub4Lck, dblexclusion)
            Else
                in_w_area = isBackwardslyUnstable(cutSlew, dblLoadLim1, dblLoadLim2, dwStubMargin1, dwStubMargin2, _
               dwSlewM4StubP, dwSlewP4StubP, dwStubUpACant, dbCant4Stub1, dbCant4Stub2, _
               dwStubDnACant, dbCant4Stub3, dbCant4Stub4, dblexclusion)

            End If

            ' foreMLimit is set only when unstable and the fore boom is below the limit angle.
            If in_w_area = True And dblFForeBoomA < dwForeM Then
                foreMLimit = 1
            Else
                foreMLimit = 0
            End If

        Else '                   old condition
            If axleLocked = 1 Then
                in_w_area = isBackwardslyUnstable(cutSlew, dblLoadLimAL1, dblLoadLimAL2, dwStubMargin1ALLck, dwStubMargin2ALLck, _
                                           dwSlewM4StubPALLck, dwSlewP4StubPALLck, dwStubUpACantAL, dbCant4Stub1ALLck, dbCant4Stub2ALLck, _
                                           dwStubDnACantAL, dbCant4Stub3ALLck, dbCant4Stub4ALLck, dblexclusionAL)
            Else
                in_w_area = isBackwardslyUnstable(cutSlew, dblLoadLimAL1, dblLoadLimAL2, dwStubMarginAL1, dwStubMarginAL2, _
                                           dwSlewM4StubPAL, dwSlewP4StubPAL, dwStubUpACantAL, dbCant4Stub1AL, dbCant4Stub2AL, _
                                           dwStubDnACantAL, dbCant4Stub3AL, dbCant4Stub4AL, dblexclusionAL)



            End If

            If in_w_area = True And dblFForeBoomA < dwForeMAL Then
                foreMLimit = 1
            Else
                foreMLimit = 0
            End If

        End If
        CheckUnstable = in_w_area

    End Function

    Function isBackwardslyUnstable(ByRef cutSlew As enumCutSlew, ByVal LoadLim1#, _
                         ByVal LoadLim2#, ByVal StubMargin1%, ByVal StubMargin2%, ByVal SlewM4Stub%, ByVal SlewP4Stub%, ByVal StubUpACant%, _
                         ByVal Cant4Stub1#, ByVal Cant4Stub2#, ByVal StubDnACant%, ByVal Cant4Stub3#, ByVal Cant4Stub4#, ByVal exclusion#) _
                         As Boolean
        Dim Back4360Slew As Integer
        Dim TestStub As Double

        ' Heavier loads test a lower stub angle. Example: stub 60 with a margin of 10 above
        ' dblLoadLim2 tests 50.
        If dblMl > LoadLim1 Then  '
            If dblMl > LoadLim2 Then
                TestStub = dblFPreBoomA - StubMargin2
            Else
                TestStub = dblFPreBoomA - StubMargin1
            End If
        Else
            TestStub = dblFPreBoomA
        End If

        ' The slew window is exclusive at both ends, using CInt rounding. Outside both windows the
        ' result stays False.
        If (CInt(dblSlewAngle) > SlewM4Stub) And (CInt(dblSlewAngle) < SlewP4Stub) Then
            If (dblFCantAngle > 0) Then
                isBackwardslyUnstable = UpCant(TestStub, StubUpACant, Cant4Stub1, Cant4Stub2)
            Else
                isBackwardslyUnstable = DnCant(TestStub, StubDnACant, Cant4Stub3, Cant4Stub4)

            End If

            If isBackwardslyUnstable Then 'get direction of slew
                ' The first half of the window slews right, the second half left.
                If CInt(dblSlewAngle) < ((SlewP4Stub - SlewM4Stub) / 2 + SlewM4Stub) Then
                    cutSlew = enumCutSlew.right
                Else
                    cutSlew = enumCutSlew.left
                End If
            End If


        End If


        ' The window mirrored about 0 swaps the cant sense and the direction. If it matches, it
        ' overwrites the first result.
        Back4360Slew = 360 - CInt(dblSlewAngle)
        If (Back4360Slew > SlewM4Stub) And (Back4360Slew < SlewP4Stub) Then
            If (dblFCantAngle > 0) Then
                isBackwardslyUnstable = DnCant(TestStub, StubDnACant, Cant4Stub3, Cant4Stub4)
            Else
                isBackwardslyUnstable = UpCant(TestStub, StubUpACant, Cant4Stub1, Cant4Stub2)
            End If

            If isBackwardslyUnstable Then
                If Back4360Slew < ((SlewP4Stub - SlewM4Stub) / 2 + SlewM4Stub) Then
                    cutSlew = enumCutSlew.left
                Else
                    cutSlew = enumCutSlew.right
                End If
            End If


        End If

        ' Below the exclusion height, in metres, the check never reports instability.
        If (dblHeight / 1000.0 < exclusion) Then
            isBackwardslyUnstable = False  'exclude area close to ground in default case
            '(2007 - to allow lifting of beam underwater for example)

        End If

    End Function


    Function UpCant(ByVal StubChk As Double, ByVal cantAboveLim As Integer, ByVal stubUpCantAbove As Double, ByVal stubUpCantBelow As Double) As Boolean
        UpCant = False 'start off and prove true

        ' Above the limit (strict) the third argument applies, otherwise the fourth.
        If Math.Abs(dblFCantAngle) > cantAboveLim Then
            If StubChk > stubUpCantAbove Then UpCant = True
        Else
            If StubChk > stubUpCantBelow Then UpCant = True
        End If

    End Function
    Function DnCant(ByVal StubChk As Double, ByVal cantBelowLim As Integer, ByVal stubDnCantAbove As Double, ByVal stubDnCantBelow As Double) As Boolean
        DnCant = False 'start off and prove true

        ' At or above the limit the fourth argument applies, otherwise the third.
        If Math.Abs(dblFCantAngle) >= cantBelowLim Then
            If StubChk > stubDnCantBelow Then DnCant = True
        Else
            If StubChk > stubDnCantAbove Then DnCant = True
        End If


    End Function

#End Region
#Region "CalculateTip"

    ' 21 MAY 2004 - rather than run code in view that starting at a low slew angle
    ' gets mixed up between min and max tables when reading near the end of the 
    ' tables at the foot of page 2 or so, this table now has a first row which
    ' starts at -1, runs backwards into rows 360-370 (":36", etc. Has not messed that
    ' sort of thing up yet I think) and backs down to ":35" around a hundred rows later.
    ' So there aren't any confurling joins left. Just compute randomly anywhere within the
    ' 370ish row table.
    Sub CalculateTip(ByRef RowRead As TippingCS)

        Static TrsTurretSensor As Integer
        Static TrsHookConfig As Integer
        Static TrsHookOn As Integer
        Static TrsLoRail As Integer
        Static TrsStabPatt As Integer
        Static TrsAltDipOpt As Integer
        Static TrsAltDipFit As Integer

        ' Set up both preboomfiltas .
        dblPreBoomA = RowRead.Stub
        dblFPreBoomA = dblPreBoomA

        'set up others
        dblForeBoomA = RowRead.Fore
        dblFForeBoomA = dblForeBoomA
        dblDipperA = RowRead.Dipper
        dblFDipperA = dblDipperA
        ' The alternative dipper angle is taken from the same Dipper column.
        dblFAltDipperA = dblDipperA

        dblSlewAngle = RowRead.Slew
        dblCantAngle = RowRead.Cant
        dblFCantAngleR = dblCantAngle
        dblGradAngle = RowRead.Grad
        dblFGradAngleR = dblGradAngle
        dblMl = RowRead.TypedLoad
        dwPressLtd = RowRead.PLtd
        dblCWtPos = RowRead.CWt
        dblExtnPos = RowRead.Extn

        ' SlewTrig runs with the turret sensor off, so the row's grad and cant are used unrotated.
        ' The sensor setting is put back straight after.
        TrsTurretSensor = dwTurretSensor
        dwTurretSensor = 0
        SlewTrig() '(END UP WITH ACTUAL but no turret correction)

        'restore and not come back

        dwTurretSensor = TrsTurretSensor

        ' set up hook type..

        TrsHookConfig = dwHookConfig
        TrsHookOn = dwHookOn

        TrsLoRail = dwLoRail

        TrsStabPatt = dwStabPatt

        TrsAltDipOpt = dwAltDipOpt
        TrsAltDipFit = dwAltDipFit

        ' DoArm and DoMcCogs see the base configuration: no QH, hook on the dipper tip, normal
        ' rail, no stabilisers, no alternative dipper. The saved values are restored after
        ' DoMcCogs.
        dwHookConfig = 0
        dwHookOn = 0
        dwLoRail = 0
        dwStabPatt = 0
        dwAltDipOpt = 0
        dwAltDipFit = 0

        'solves for x,zall
        DoArm()

        DoMcCogs()

        dwHookConfig = TrsHookConfig
        dwHookOn = TrsHookOn

        dwLoRail = TrsLoRail

        dwStabPatt = TrsStabPatt

        dwAltDipOpt = TrsAltDipOpt
        dwAltDipFit = TrsAltDipFit

        ' Only x, z and r are written back to the row. These are the columns DoTipData compares
        ' against. All the globals loaded from the row above, such as slew, load and counterweight
        ' position, are left as the row set them.
        RowRead.x = dblXall
        RowRead.z = dblZall
        RowRead.r = dblRall

    End Sub
#End Region
#Region "Domismatch"
    '****************************************************************
    '* DOMISMATCH  - check nearly all the defined variables in the  *
    '* sensor data against the *  previously calculated capX up in  *
    '* capacity.ba*                                                 *
    '*                                                              *
    '****************************************************************
    Sub DoMismatch()

        Static Temp9 As Integer

        dwTandMis = 0
        dwSafeMis = 0
        dwCWtMis = 0
        dwExtnMis = 0
        dwRadMis = 0
        dwHgtMis = 0
        dwSlwMis = 0
        dwPreMis = 0
        dwForMis = 0
        dwDipMis = 0
        dwBrdMis = 0
        dwBrdLst = 0

        'reset more mismatch (offset etc)
        dwOffsetMis = 0
        dwCantMis = 0
        dwGradMis = 0
        dwSafetyOffOp = 1
        dwSlewFastestOp = 1 ' no don't display the displayed "fastestload" in polar boxes

        If dwEmulation = 1 Then
            dblHeightRcd = dblArmHeight
            dblRadiusRcd = dblArmRadius
        End If


        'Don't bother taking out the slew offset from encoders
        '- assume the user will
        'do the right thing here.

        If dwCwtOpt = 1 Then
            If dblCWtMisLim > 0.0 Then
                ' A raw reading at or above 1023 on either counterweight sensor counts as a
                ' mismatch.
                If dwCWtRaw >= 1023 Or dwCWtRaw2 >= 1023 Then
                    dwCWtMis = 1
                End If
                dblCWtMis = Math.Abs(dblCWtPos2 - dblCWtPos)
                If dblCWtMis > dblCWtMisLim Then
                    dwCWtMis = 1
                End If
            End If
        End If

        If dwDippReel = 1 Then
            If dblExtnPos >= dblExtnInSwWidth And dwExtnInIp = 1 Then
                dwExtnMis = 1
            End If
            If dwExtnRaw >= 1022 Then
                dwExtnMis = 1
            End If
            If dwExtnRaw < 2 Then
                dwExtnMis = 1
            End If
        End If
        'this mismatch needs to be set correctly.

        dblCantMis = dblFCantAngleR - dblFCantAngleRS
        ' Angle differences are folded into 0 to 180. Example: 350 against 10 gives 20.
        If dblCantMis < 0.0 Then dblCantMis = -dblCantMis
        If dblCantMis > 180 Then dblCantMis = 360 - dblCantMis
        dblGradMis = dblFGradAngleR - dblFGradAngleRS
        If dblGradMis < 0.0 Then dblGradMis = -dblGradMis
        If dblGradMis > 180 Then dblGradMis = 360 - dblGradMis
        If dwDualCG = 1 Then
            If dblCantMis > dblCGMisLim Then dwCantMis = 1
            If dblGradMis > dblCGMisLim Then dwGradMis = 1
        End If

        ' With safety disabled, only the counterweight, extension and cant/grad flags can be set.
        ' dwSafetyOffOp stays 1.
        If dwSafetyEn = 0 Then Exit Sub 'stop after cwtpos mismatch if safetyen = for MC24 for instance.

        dblRadiusMis = Math.Abs(dblArmRadius - dblRadiusRcd)

        'use heightsg
        If dwSlewHardware = 3 Then
            dblHeightMis = Math.Abs(dblArmHeight - dblHeightRcd)
        Else
            dblHeightMis = Math.Abs(dblHeight - dblHeightRcd)

        End If

        dblSlewMis = dblSlewAngle - dblSlewRcd
        If dblSlewMis < 0.0 Then dblSlewMis = -dblSlewMis
        If dblSlewMis > 180 Then dblSlewMis = 360 - dblSlewMis
        dblPreMis = dblPreBoomA - dblPreBoomAS
        If dblPreMis < 0.0 Then dblPreMis = -dblPreMis
        If dblPreMis > 180 Then dblPreMis = 360 - dblPreMis
        dblForeMis = dblForeBoomA - dblForeBoomAS
        If dblForeMis < 0.0 Then dblForeMis = -dblForeMis
        If dblForeMis > 180 Then dblForeMis = 360 - dblForeMis
        dblDipperMis = dblDipperA - dblDipperAS
        If dblDipperMis < 0.0 Then dblDipperMis = -dblDipperMis
        If dblDipperMis > 180 Then dblDipperMis = 360 - dblDipperMis

        If dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1 Then
            dblOffsetMis = dblOffsetAngle - dblOffsetAngleS
            If dblOffsetMis < 0.0 Then dblOffsetMis = -dblOffsetMis
            If dblOffsetMis > 180 Then dblOffsetMis = 360 - dblOffsetMis
            If dblOffsetMis > dblAngleMisLim Then dwOffsetMis = 1
        End If

        If dwslewlim = 0 Then 'geometry stuff not worked out properly, need a sensible lookup table and must document
            ' the format too....
            ' so, ignore height and radius and slew fastest case here too,  if no table or arm too long/short

            If dwSafetyLimits = 1 Then
                ' This exit also leaves dwCountMis unchanged.
                If dwheightlim = 0 And dwWallonLeft = 0 And dwWallonRight = 0 Then
                    dwSafetyWallsOn = 0
                    Exit Sub
                End If
            End If
        Else
            '      have some sort of geometric constraints to adjust for.
            dwSlewFastestOp = 0

        End If

        dwSafetyWallsOn = 1

        'if safeties are on b flags
        dwSafetyOffOp = 0 ' other cases put 1

        If dblSlewMis > dblSlewMisLim Then
            dwSlwMis = 1
        End If

        ' CInt(True) is -1, so the negation gives 1 when all three boom speeds are below 0.1.
        dwStopped = -CInt(Math.Abs(dblFPreBoomAVel) < 0.1 And Math.Abs(dblFForeBoomAVel) < 0.1 And Math.Abs(dblFDipperAVel) < 0.1)

        ' Stopped, or with angle checks off: compare radius, height and board flags. Moving with
        ' angle checks on: compare the three boom angles instead.
        If dwSafetyAngles = 0 Or dwStopped = 1 Then

            If dblRadiusMis > dblRadMisLim Then
                dwRadMis = 1
            End If
            If dblHeightMis > dblHgtMisLim Then
                dwHgtMis = 1
            End If
            If dwMod2SafetyVers >= 68 Then
                If dwHeightSG <> 0 Then 'as 64 for slew now uses board only on height in sg60
                    If dbSafeFlags And 48 Then 'if either board0/board1 faults then board fault
                        dwBrdMis = 1
                    End If
                Else
                    If dwSlewSG = 1 Then
                        If dbSafeFlags And 8 Then 'board 3 for slew in both cases
                            dwBrdMis = 1
                        End If
                    Else
                        If (dbSafeFlags And 1) = 1 Then
                            dwBrdMis = 1
                        End If
                    End If
                End If
            Else
                'CARE
                If dwSlewSG = 0 Then
                    If (dbSafeFlags And 1) = 1 Then
                        dwBrdMis = 1
                    End If
                End If
            End If
        Else
            If dblPreMis > dblAngleMisLim Then
                dwPreMis = 1
            End If
            If dblForeMis > dblAngleMisLim Then
                dwForMis = 1
            End If
            If dblDipperMis > dblAngleMisLim Then
                dwDipMis = 1
            End If
        End If

        ' The flags are 0 or 1, so a bitwise Or is a logical Or.
        If dwSlewSG = 1 Then
            Temp9 = dwSlwMis Or dwBrdMis
        Else
            If dwHeightSG <> 0 Then 'as 64 for slew now uses board only on height in sg60
                Temp9 = dwRadMis Or dwHgtMis Or dwPreMis Or dwForMis
                Temp9 = Temp9 Or dwDipMis Or dwBrdMis Or dwOffsetMis
                'not included dwSlwMis or cwt for boom&jib case to match simulation
            Else

                Temp9 = dwRadMis Or dwHgtMis Or dwSlwMis Or dwPreMis Or dwForMis
                Temp9 = Temp9 Or dwDipMis Or dwBrdMis Or dwOffsetMis
            End If

        End If

        If Temp9 = 1 Then 'something wrong...

            ' Debounced: the flag is raised on the call after the count passes dwRepeatsFlt.
            ' Example: with a limit of 3, it is set on the fifth consecutive bad call. One clean
            ' call resets the count.
            If dwCountMis <= dwRepeatsFlt Then
                dwCountMis += 1 'not yet failed
            Else
                If dwSlewHardware = 3 Then
                    If dbSafeCVers < 128 Then
                        dwSafeMis = 1 ' use this flag rather than tandem for sg60, (use same icons)
                        ' tandem will be used instead in deadzone upgrade (128)

                    End If
                Else
                    dwTandMis = 1

                End If


            End If
        Else
            dwCountMis = 0

        End If

        ' Bit 128 raises the failure at once, without debouncing.
        If (dwLerrorS And 128) = 128 Then
            dwSafeMis = 1
            dwBrdLst = 1
            'board lost is a failure, so signal it that way

        End If

    End Sub
#End Region
#Region "DoCalcBack"
    '****************************************************************
    '*  Routine  : DoCalcBack                                       *
    '*  Function : Calulates real true backwards stability.         *
    '*  In       : All problem position parameters                  *
    '*  Out      : Icons display and dwBackwards flag               *
    '*  Global   : None                                             *
    '*  Trashed  : Temps and Tparams                                *
    '****************************************************************

    Function DoCalcBack() As Integer

        Static LowAng As Integer
        Static HighAng As Integer
        Static LoTipbackC As BackingCS
        Static HiTipbackC As BackingCS
        Static rLowAng As Double
        Static rHighAng As Double
        Static slewLowAng As Double
        Static slewHighAng As Double

        ' dwCBStab stays -1 when any interpolation fails. The Imul calls below rotate the crane
        ' COG and the combined COG by minus the slew, back into the chassis frame. The combined
        ' COG uses the tipping capacity dblMlt as the load mass, not the measured load.
        dwCBStab = -1

        'Calc framreactn force,always horizontal interval (xfr and zfr positive towards machine)
        Imul(dblXcrnp, dblZcrnp, dblCosSlew, -dblSinSlew, dblXcrn, dblZcrn)

        'Calc Cog position of total - needed for grad and cant
        DoCog(dblMtip, dblXtip, dblZtip, dblMcrn, dblXcrn, dblZcrn, dblMlt, dblXld, dblZld)
        'XRoll assumed to be twice XTip.

        Imul(dblXfr, dblZfr, dblCosSlew, -dblSinSlew, dblXtip, dblZtip)

        ' Same 10-degree row selection and wrap as DoTipping.
        LowAng = Int(dblSlewAngle / 10) 'degrees now 0->35

        If LowAng >= 36 Then LowAng = 0
        HighAng = LowAng + 1 'this is fine
        If HighAng >= 36 Then HighAng = 0


        If dwRoadDuty = 1 Then
            LoTipbackC = BackingCRd(dwAxleLocked, LowAng)
            HiTipbackC = BackingCRd(dwAxleLocked, HighAng)

            ' Interp returns 0 when either table radius is zero. The function then returns 0 with
            ' dblRrr unchanged.
            If Interp(dblSlewAngle, LoTipbackC.Slew, HiTipbackC.Slew, dblRrr, LoTipbackC.r, HiTipbackC.r) = 0 Then
                Exit Function
            End If

        Else
            'lots an lots and lots of interp

            LoTipbackC = BackingCRl(dwAxleLocked, 0, LowAng)
            HiTipbackC = BackingCRl(dwAxleLocked, 1, LowAng)

            If Interp(dblFCantAngle, LoTipbackC.Cant, HiTipbackC.Cant, rLowAng, LoTipbackC.r, HiTipbackC.r) = 0 Then
                Exit Function

            End If

            ' dblInter still holds the cant fraction from the Interp call just above. The slew of
            ' the cant-interpolated point must be taken before any other Interp call changes it.
            slewLowAng = dblInter * (HiTipbackC.Slew - LoTipbackC.Slew) + LoTipbackC.Slew

            LoTipbackC = BackingCRl(dwAxleLocked, 0, HighAng)
            HiTipbackC = BackingCRl(dwAxleLocked, 1, HighAng)

            If Interp(dblFCantAngle, LoTipbackC.Cant, HiTipbackC.Cant, rHighAng, LoTipbackC.r, HiTipbackC.r) = 0 Then
                Exit Function

            End If
            slewHighAng = dblInter * (HiTipbackC.Slew - LoTipbackC.Slew) + LoTipbackC.Slew


            ' Final interpolation is across slew, between the two cant-interpolated radii of the
            ' lower and upper 10-degree rows.
            If Interp(dblSlewAngle, slewLowAng, slewHighAng, dblRrr, rLowAng, rHighAng) = 0 Then
                Exit Function

            End If

        End If
        'm backing
        dblMfr = dblMcrn * (dblXcrnp + dblRrr) / (dblXfr + dblRrr)
        ' The line above splits the crane mass with a lever rule about the reaction radius dblRrr.
        ' Example: dblMcrn 20000, dblXcrnp 500, dblXfr 1500, dblRrr 2000 gives 20000 * 2500 / 3500
        ' = 14286.
        TrapOflo(dblMfr)

        dblMrr = dblMcrn - dblMfr

        dblMfrl = dblMcrn * dwBStabDutyPerCent / 100.0
        ' The reaction is compared with dwBStabDutyPerCent of the crane mass. Example: 20000 at 10
        ' % gives a limit of 2000. At or below the limit it is backwards unstable, and dwBackwards
        ' is set only while the load is no more than dblLoadLim1.
        If dblMfr <= dblMfrl Then
            BStabIcon = 1
            dwCBStab = 1
            If (dblMl <= dblLoadLim1) Then dwBackwards = 1
        Else
            dwCBStab = 0
        End If
        ' Returning 1 tells DoBackwards that the computed check replaced the table check. Early
        ' exits return 0.
        DoCalcBack = 1
    End Function
#End Region
#Region "INTERP"

    '****************************************************************
    '*  Routine  : Interp                                           *
    '*  Function : Interpolates when x is between x1 and x2.        *
    '*  In       : x0,x1,x2,y1,y2 (x0 is input parameter, x1 and x2  *
    '*          are the lower and higher breakpoints and y1,y2 are  *
    '*          y values at lower and higher breakpoints.           *
    '*  Out      : yinterped value corresponding to x value and      *
    '*          calculated value.                                   *
    '*  Global   : None                                             *
    '*  Trashed  : inter (Global).                                  *
    '*          09Sep93  V243  Change from separate lift and free   *
    '*                         rho versions to use common lift only*
    '*                          as free lift will not be used and   *
    '*                          it is a waste of effort. Following  *
    '*                          changes in code have been made:     *
    '*                          double productinterp replaced by    *
    '*                          inter, productsinterped deleted,    *
    '*                          productinterp not calculated in     *
    '*                          routine and inappropriate variables *
    '*                          removed from the parameter list.    *
    '*                          Code reset to uppercase             *
    '****************************************************************

    Function Interp(ByVal x As Double, ByVal x1 As Double, ByVal x2 As Double, ByRef y As Double, ByVal y1 As Double, _
                       ByVal y2 As Double) As Integer

        Static xSpan As Double

        ' A zero at either end means no data. The function returns 0 and leaves y unchanged.
        If y1 = 0.0 Or y2 = 0.0 Then
            GoTo crap
        End If

        xSpan = x2 - x1
        ' There is no clamp, so x outside x1 to x2 extrapolates. Equal x values give y1. dblInter
        ' is left set for the caller.
        If xSpan Then  '5th March95 use x2 if x is out of range
            '17Feb94  widths edit. Change to prevent inter parameter going
            ' to 10 at narrow part of width box when offset=4
            dblInter = (x - x1) / xSpan
            TrapOflo(dblInter)
        Else
            dblInter = 0.0
        End If

        ' Example: x 34 between 30 and 40, with y 100 and 200, gives 140.
        y = (y2 - y1) * dblInter + y1

        Interp = 1
        Exit Function

crap:

        Interp = 0

    End Function

#End Region
#Region "Docwt"

    '****************************************************************
    '*  Routine  : doautocwt                                        *
    '*  Function : Drops/lifts counterweight icons, operates CW     *
    '*  In       :                                                  *
    '*  Out      :                                                  *
    '*  Global   :                                                  *
    '*  Trashed  :                                                  *
    '*          26jan94  X252  Zap imtp, compare with imatp instead *
    '****************************************************************

    Function DoAutoCWt() As Integer

        ' The function never assigns a return value, so it returns 0. dwCwtAutoOp is only ever set
        ' here, never cleared.
        If dwCBStab = 1 Then
            CWtIcon = 0
            If dblIndPerCent < dwCWtInUSLt Then
                If dblCWtPos > 5.0 Then
                    dwCwtAutoOp = 1
                End If
                Exit Function
            End If
        Else
            'adjust cW icon
            If dblIndPerCent > dwCWtOutLt Then
                If dblCWtPos < 990 Then
                    CWtIcon = 1
                Else
                    CWtIcon = 1
                End If
            Else
                CWtIcon = 0
            End If
            If dblIndPerCent < dwCWtInLt Then
                If dblCWtPos > 5.0 Then
                    dwCwtAutoOp = 1
                End If

            End If
        End If

    End Function
#End Region
#Region "DoFastFerr"
    '****************************************************************
    '*  Routine  : DoFastError                                      *
    '*  Function : Do error structure high cut stuff.               *
    '*  In       : The variables to check                          *
    '*  Out      : Error Cuts flag and memory variables             *
    '*  Global   : All error variables                              *
    '*  Trashed  :                                                  *
    '*          x25apr91 X134 Add radius limit stuff.               *
    '*          27may91 X135  taking out 6 zone/slew disable        *
    '*          30jul91  X158 Add offset angle check for reel en-  *
    '*                        coder 2 option.                       *
    '*          09Feb92  X189 Error coding screen sensors.          *
    '*          07Nov93  X211 Add slew error to tack with the other *
    '*                          encoder stuff.                      *
    '****************************************************************

    Sub DoFastError()

        Static faultFound As Integer

        'no longer any need for new logic
        dwErrorCuts = 0
        faultFound = 0
        '25apr91
        dwLimited = dwheightlim Or dwslewlim 'any sort of slew/height limit

        ' Swivel error: the two low-capacity inputs disagree, or either is active while a slew or
        ' height limit is in force.
        dwSwivelErr = 0
        If dwIP99Opt = 2 Then
            If dwLowCapIp <> dwLowCapIp2 Then dwSwivelErr = 1
            If (dwLimited <> 0) Then
                If dwLowCapIp = 1 Or dwLowCapIp2 = 1 Then dwSwivelErr = 1
            End If
            If dwSwivelErr = 1 Then
                faultFound = 1 '251003
            End If
        End If

        If (dwBadZ = 1) Then
            faultFound = 1
        End If

        ' Gets this far through a cwt mismatch - if dwsafedtyen = 0.

        If (dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1) And dwErrAltDipperS <> 0 Then faultFound = 1
        If dwErrDipperS <> 0 Then faultFound = 1
        If dwErrForeBoomS <> 0 Then faultFound = 1
        If dwErrPreBoomS <> 0 Then faultFound = 1

        If (dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1) And dwErrAltDipper <> 0 Then faultFound = 1
        If dwErrDipper <> 0 Then faultFound = 1
        If dwErrForeBoom <> 0 Then faultFound = 1
        If dwErrPreBoom <> 0 Then faultFound = 1

        ' hmmm - rather than having a seperate bit on client for slew board fault just follow
        ' the sg60 board 2 fault.

        If (dwAerror And 128) = 128 And bslewteeth = 0 Then 'for sg100 client, becuase dwslewsg_ob100 reflects a 0 slew safety
            'level on the server, and use slew 2 board
            faultFound = 1
        End If

        If dwEncoderBoom = 2 Then
            'sg60
            If dwSlewHardware = 3 Then
                If (dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1) And (dwExtError And 128) = 128 Then
                    faultFound = 1
                End If
                If (dwExtError And 64) = 64 Then
                    faultFound = 1
                End If
                If (dwExtError And 16) = 16 Then
                    faultFound = 1
                End If
                If dblMf <> 0.0 Then
                    If (dwExtError And 32) = 32 Then
                        faultFound = 1
                    End If
                End If
            End If

            If (dwOpConfig = 10 Or dwOffsetBoomDirect2Set = 1) And (dwExtError And 8) = 8 Then
                faultFound = 1
            End If
            If (dwExtError And 4) = 4 Then
                faultFound = 1
            End If
            If dblMf <> 0.0 Then
                If (dwExtError And 2) = 2 Then
                    faultFound = 1
                End If
            End If
            If (dwExtError And 1) = 1 Then
                faultFound = 1
            End If

            ' Bit 8 must be set exactly when the alternative dipper is not fitted.
            If dwAltDipOpt = 1 Then
                If dwAltDipFit = 1 Then 'new dipper case
                    If (dwAerror And 8) = 8 Then
                        faultFound = 1
                    End If
                Else
                    If (dwAerror And 8) = 0 Then
                        faultFound = 1
                    End If

                End If
            End If

        Else
            ' Both bits 4 and 8 must be set for this fault.
            If (dwAerror And 12) = 12 Then
                faultFound = 1
            End If
            If dblMf <> 0.0 Then
                If (dwAerror And 2) = 2 Then
                    faultFound = 1
                End If
            End If
            If (dwAerror And 1) = 1 Then
                faultFound = 1
            End If
        End If


        'and duck out/reseta fault server wide
        If dwSlewHardware = 3 Then

        End If

        ' Without slew or height limits, no fault is reported and the count below resets.
        If dwLimited = 0 Then faultFound = 0 'don't give a warning for any failure if safetylimits = false

        ' latch error status, display status at nice timely moments.

        If faultFound <> 0 Then
            ' Same debounce as DoMismatch, using dwCountFlt.
            If dwCountFlt <= dwRepeatsFlt Then
                dwCountFlt = dwCountFlt + 1

            Else
                dwErrorCuts = faultFound 'real failure....
            End If
        Else
            dwCountFlt = 0
            dwErrorCuts = 0
        End If

    End Sub
#End Region

End Module
