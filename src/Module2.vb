Imports System.IO

''' <summary>
''' The globals that Form1, planning and updates share. The values under "data.dat",
''' "settings.dat" and "user.dat" are read from those files by name (ValueFileRead); everything
''' else is worked out while the program runs.
''' </summary>
Module Module2
    Public Structure TippingCS
        Dim Stub As Double
        Dim Fore As Double
        Dim Dipper As Double
        Dim Slew As Double
        Dim Cant As Double
        Dim Grad As Double
        Dim TypedLoad As Double
        Dim PLtd As Integer
        Dim CWt As Double
        Dim Extn As Double
        Dim x As Double
        Dim z As Double
        Dim r As Double
    End Structure

    Public Structure BackingCS
        Dim Slew As Double
        Dim Cant As Double
        Dim r As Double
    End Structure

    ''' <summary>
    ''' The joint numbers DoArm stores in dwHighestBoom.
    ''' </summary>
    Public Enum eBoom
        StubPin = 0
        JibPinORTail = 3
        JibEnd = 4
    End Enum

    ''' <summary>
    ''' The dwHookOn values whose offsets DoRadHgt3Ax and getDipperEnd use.
    ''' </summary>
    Public Enum eFourDrill
        dwHookSeg = 1
        dwAltLuff = 3
        dwJibSeg = 4
    End Enum

    Public Enum enumCutSlew
        both
        left
        right
    End Enum

    ' Tipping tables, filled by TippingFileRead1W and TippingFileRead2W: axle locked 0-1, cant
    ' column 0-3, grad column 0-1 and slew row 0-35 (10 degrees a row).
    Public TippingCRd(1, 35) As TippingCS
    Public TippingCRl1W(1, 3, 1, 35) As TippingCS
    Public TippingCRl2W(3, 1, 35) As TippingCS
    Public TippingSTAB As TippingCS
    Public BackingCRd(1, 35) As BackingCS
    Public BackingCRl(1, 1, 35) As BackingCS
    Public LoTippingC1W, HiTippingC1W, LoTippingC2W, HiTippingC2W As TippingCS

    ''' <summary>
    ''' The lift point's name by dwHookOn.
    ''' </summary>
    Public HookText() As String = {"BP", "ALP", "QH", "JIB", "ALP2"}

    Public frmMsg As New Msg

    ''' <summary>
    ''' The folder the program runs in, where the data files are read and user.dat is written.
    ''' </summary>
    Public strDir As String = Directory.GetCurrentDirectory()

    ' data.dat: the machine.
    Public strMake, strModel, strSerNo As String
    Public dwAltDipOpt, dwCwtOpt, dwDippReel, dwStabilisers, dwRdRlIpConfig, dwHookConfig As Integer
    Public dwRamConfig, dwOpConfig, dwZBoomSet, dwOffsetBoomDirect2Set, dwExactTails, dwGauge As Integer
    Public dblXs, dblYs, dblYsRl, dblYsLoRl, dblYsStab, dblCabHeight As Double
    Public dblMb, dblXb, dblYb, dblYbRl, dblMec, dblXec, dblYec, dblMcw, dblXcw, dblYcw, dblXcwExt As Double
    Public dblSb, dblMsc, dblSfc, dblSgc, dblXBend, dblYBend As Double
    Public dblFb, dblFbr, dblMf, dblMfc, dblFfc, dblFgc As Double
    Public dblDb, dblDbr, dblMdc, dblDfc, dblDgc, dblArmHead As Double
    Public dblAlpX, dblAlpY, dblAlp2X, dblAlp2Y, dblQhDb, dblQhMd, dblQhDf, dblQhDg As Double
    Public dblAltDb, dblAltDbr, dblAltStep, dblTelejibExtL, dblAltMd, dblAltDf, dblAltDg As Double
    Public dblAltMdc, dblAltDfc, dblAltDgc, dblAltMrd, dblAltWFb, dblAltGrd As Double
    Public dblAltDippAlpX, dblAltDippAlpY, dblAltDippAlp2X, dblAltDippAlp2Y As Double
    Public dblStubMin, dblStubMax, dblForeMin, dblForeMax As Double
    Public dblDipperMin, dblDipperMax, dblAltDipperMin, dblAltDipperMax As Double
    Public dblXrlb, dblYrlb, dblHSb, dblHrlt, dblXrlbt, dblYrlbt, dblHSbt, dblHrltt As Double
    Public dblScissX, dblScissY, dblTopX, dblTopY, dblBackX, dblBackY, dblBackL, dblTopL As Double
    Public dblRamAreaFull, dblRamEfficiency, dblLimEfficiency, dblHydLim As Double
    Public dblHeadx, dblHeadz, dblTailx, dblTailz, dblTailxRet, dblTailMax, dblTailMaxRet, dblZwbOut As Double
    Public dblZBoomCentral, dblZBoomL, dblZBoomR, dblZBoomMLeft, dblZBoomMRight, dblOffsetL As Double

    ' settings.dat: duties, rated maxima, reducers, margins and backwards stability limits.
    Public dwDutyPerCentRd, dwDutyPerCentStab, dwDutyPerCentLUL, dwDutyPerCentRlUlkd As Integer
    Public dwDutyPerCentRlLkd1W, dwDutyPerCentRlLkd2W, dwDutyLoRlUlkd, dwDutyLoRlLkd1W As Integer
    Public dwDutyPerCentHyd, dwBStabDutyPerCent, dwRoadLocked, DigFlag, DigRailFlag As Integer
    Public dwRatedMaxOn, dwALP1RatedMaxOn, dwALP2RatedMaxOn, dwQHRatedMaxOn, dw500KgOn As Integer
    Public dwAltDipperALP1RatedMaxOn, dwAltDipperALP2RatedMaxOn, dwExtendedMaxOn, dwRetractedMaxOn As Integer
    Public dblRatedMax, dblALP1RatedMax, dblALP2RatedMax, dblQHRatedMax, dblInputMaxLd As Double
    Public dblAltDipperALP1RatedMax, dblAltDipperALP2RatedMax, dblExtendedMax, dblRetractedMax As Double
    Public dwDualReducerOn As Integer
    Public dblEndPt, dblReducer, dblAltEndPt, dblAltReducer As Double
    Public dwWallMarNose, dwWallMarSide, dwCalcBStabEn As Integer
    Public dblLoadLim1, dblLoadLim2, dblexclusion, dblLoadLimAL1, dblLoadLimAL2, dblexclusionAL As Double
    Public dwStubMargin1, dwStubMargin2, dwSlewM4StubP, dwSlewP4StubP, dwStubUpACant, dwStubDnACant, dwForeM As Integer
    Public dwStubMarginAL1, dwStubMarginAL2, dwSlewM4StubPAL, dwSlewP4StubPAL As Integer
    Public dwStubUpACantAL, dwStubDnACantAL, dwForeMAL As Integer
    Public dbCant4Stub1, dbCant4Stub2, dbCant4Stub3, dbCant4Stub4 As Double
    Public dbCant4Stub1AL, dbCant4Stub2AL, dbCant4Stub3AL, dbCant4Stub4AL As Double
    Public dwStubMargin1Lck, dwStubMargin2Lck, dwSlewM4StubPLck, dwSlewP4StubPLck As Integer
    Public dwStubMargin1ALLck, dwStubMargin2ALLck, dwSlewM4StubPALLck, dwSlewP4StubPALLck As Integer
    Public dbCant4Stub1Lck, dbCant4Stub2Lck, dbCant4Stub3Lck, dbCant4Stub4Lck As Double
    Public dbCant4Stub1ALLck, dbCant4Stub2ALLck, dbCant4Stub3ALLck, dbCant4Stub4ALLck As Double
    ' The code that, typed into the box a click on the form shows, unlocks the engineer options.
    Public strPassword As String

    ' user.dat: the choices the Save button keeps.
    Public dwRadMethod, dwCantGradInter, dwDualHydLimOn, dwOldTandHydLim, dwTandLift As Integer

    ' Derived by SetupGlobals.
    Public dblZBoomLSquared, dblZBoomRSquared As Double

    ' The screen's circumstances, set by getCircumstances.
    Public dwRoadDuty, dwStabDuty, dwAxleLocked, dwLUL, dwLoRail, dwDutyPerCent, dwTurretSensor As Integer
    Public dwHookOn, dwAltDipFit, dwCWtBits, dwCwtIn, dwAltData, dwOldAltData, dwExtnRaw As Integer
    Public dwBStabEn, dwChartPlan, dwStabPatt As Integer
    Public dblCantmm, dblFCantAngleR, dblFGradAngleR, dblSlewAngle, dblSlewTarg, dblCWtPos, dblExtnPos As Double
    Public dblHeightMin, dblHeightMax, dblRadius, dblHeight, dblStubBack, dblStubOff As Double
    Public strGradmm As String

    ' Boom angles and the arm, set by SetAGlobs and DoArm.
    Public dblPreBoomA, dblFPreBoomA, dblPreBoomTarg, dblForeBoomA, dblFForeBoomA, dblForeBoomTarg As Double
    Public dblDipperA, dblFDipperA, dblDipperTarg, dblAltDipperA, dblFAltDipperA, dblAltDipperTarg As Double
    Public dblEitherDipperA, dblFEitherDipperA As Double
    Public dblX(4), dblY(4), dblXT(4), dblYT(4), dblXBck(4), dblYBck(4), dblCogX(4), dblCogY(4) As Double
    Public dblCosStubA, dblSinStubA, dblCosForeA, dblSinForeA, dblCosDipA, dblSinDipA As Double
    Public dblAf, dblAg, dblMa, dblXHook, dblYHook, dblYbase, dblHighest, dblHighestCurr, dblFurthest As Double
    Public dblHgtEnd, dblRadiusEnd, dblHeightTarg, dblHeightHook, dblRadiusTarg, dblRadiusHook As Double
    Public dblArmRadius, dblArmHeight, dblLoadZ, dippArmHeadHeight, dippTailHeight As Double
    Public dwHighestBoom As Integer
    Public dblDippRadius, dblShortHeight, dblShortRadius, dblShortHead, dblNoseSide, dblNoseX, dblNoseA, dblNoseR As Double
    Public dblArmSide, dblArmSideCurr, dblFurthestNoseLeft, dblFurthestNoseRight, dblZBoomLAngle, dblZBoomRAngle As Double
    Public dblRightest, dblLeftest, dblRightHit, dblLeftHit, dblLefter, dblRighter, dblRightHitCurr, dblLeftHitCurr As Double
    Public dwRightHitNose, dwLeftHitNose As Integer

    ' Slew, cant and grad trigonometry, set by SlewTrig and DoTurret.
    Public dblSlewRad, dblCosSlew, dblSinSlew, dblCosSlewTarg, dblSinSlewTarg, dblTemp As Double
    Public dblFCantAngle, dblFGradAngle, dblCantAngle, dblGradAngle, dblCantRad, dblSinCant, dblCosCant As Double
    Public dblGradRad, dblSinGrad, dblTanGrad As Double
    Public dblTurretA, dblRollA, dblTurretRad, dblCosTurret, dblSinTurret, dblRollRad, dblCosRoll, dblSinRoll As Double

    ' Rams, cogs, tipping and backwards stability, set by DoRam, DoMcCogs, DoTipping and DoCalcBack.
    Public dblLram, dblDram, dblLramt, dblDramt, dblRamact, dblFtoF3, dblRamom, dblArmom, dblLoadmom As Double
    Public dblMl, dblHydLoadMax, dblPressBar As Double
    Public dblXarm, dblYarm, dblZarm, dblMrot, dblXrot, dblYrot, dblZrot, dblArot, dblBrot As Double
    Public dblXbas, dblYbas, dblZbas, dblAbas, dblBbas, dblMcrn, dblXcrn, dblYcrn, dblZcrn As Double
    Public dblXld, dblYld, dblZld, dblAld, dblBld, dblMall, dblXall, dblZall, dblRld, dblRr, dblRall As Double
    Public dblMlt, dblMlt1w, dblMlt2w, dblRatedCap, dblIndPerCent, dblTipR As Double
    Public dwTipType, dwPressLtd, MargApplied As Integer
    Public dblXcrnp, dblZcrnp, dblMtip, dblXtip, dblZtip, dblXfr, dblZfr, dblRrr, dblMfr, dblMrr, dblMfrl, dblInter As Double
    Public dwBackwards, dwForeMLimit, dwCBStab, BStabIcon, CWtIcon As Integer
    Public cutSlew As enumCutSlew

    ' Sensor, fault and counterweight values that only the firmware routines use; the planner
    ' leaves them at 0.
    Public dwEmulation, dwSimulation, dwError, dwErrorPress, dwLowCapIp, dwLowCapIp2, dwTracksInIp, ZBoomPosition As Integer
    Public dblOffsetAngle, dblOffsetAngleS As Double
    Public dwTandMis, dwSafeMis, dwCWtMis, dwExtnMis, dwRadMis, dwHgtMis, dwSlwMis, dwPreMis, dwForMis As Integer
    Public dwDipMis, dwBrdMis, dwBrdLst, dwOffsetMis, dwCantMis, dwGradMis, dwSafetyOffOp, dwSlewFastestOp As Integer
    Public dwCWtRaw, dwCWtRaw2, dwExtnInIp, dwDualCG, dwSafetyEn, dwSlewHardware, dwslewlim, dwheightlim As Integer
    Public dwSafetyLimits, dwWallonLeft, dwWallonRight, dwSafetyWallsOn, dwStopped, dwSafetyAngles As Integer
    Public dwMod2SafetyVers, dwHeightSG, dwSlewSG, dwCountMis, dwRepeatsFlt, dwLerrorS, dbSafeFlags, dbSafeCVers As Integer
    Public dblHeightRcd, dblRadiusRcd, dblSlewRcd, dblCWtMisLim, dblCWtMis, dblCWtPos2, dblExtnInSwWidth As Double
    Public dblFCantAngleRS, dblFGradAngleRS, dblCantMis, dblGradMis, dblCGMisLim, dblRadiusMis, dblHeightMis As Double
    Public dblSlewMis, dblPreMis, dblForeMis, dblDipperMis, dblOffsetMis, dblAngleMisLim, dblSlewMisLim As Double
    Public dblRadMisLim, dblHgtMisLim, dblPreBoomAS, dblForeBoomAS, dblDipperAS As Double
    Public dblFPreBoomAVel, dblFForeBoomAVel, dblFDipperAVel As Double
    Public dwCwtAutoOp, dwCWtInUSLt, dwCWtOutLt, dwCWtInLt As Integer
    Public dwErrorCuts, dwLimited, dwSwivelErr, dwIP99Opt, dwBadZ, dwAerror, bslewteeth, dwEncoderBoom, dwExtError, dwCountFlt As Integer
    Public dwErrAltDipperS, dwErrDipperS, dwErrForeBoomS, dwErrPreBoomS As Integer
    Public dwErrAltDipper, dwErrDipper, dwErrForeBoom, dwErrPreBoom As Integer

    ''' <summary>
    ''' A value that is not a number, or is infinite, after a division or square root becomes 0.
    ''' </summary>
    Public Sub TrapOflo(ByRef value As Double)
        If Double.IsNaN(value) Or Double.IsInfinity(value) Then value = 0
    End Sub

    ''' <summary>
    ''' The angle folded into 0 to less than 360 degrees, e.g. -30 gives 330.
    ''' </summary>
    Public Function FMod360(ByVal angle As Double) As Double
        FMod360 = angle Mod 360
        If FMod360 < 0 Then FMod360 += 360
    End Function
End Module

Module Messages
    Public Const dsOutOfReach As String = "Out of Reach"
End Module
