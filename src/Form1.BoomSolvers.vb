Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Variables"
    Dim angles3Ax As WorldAnglesStruct
    Dim angles4Ax As WorldAnglesStruct
    Dim bestFound3Ax As Boolean
    Dim bestFound4Ax As Boolean
#End Region
#Region "Form Controls"
#End Region
    ''' <summary>
    ''' Solves a three-section boom for the joint angles that put the tip at the given radius and
    ''' height. Boom 1 is swept in whole degrees and canIGetThere solves the other two sections, so
    ''' results are only as fine as one degree of boom 1. Returns enumReachable if any pose reached
    ''' the point.
    ''' </summary>
    Public Function DoRadHgt3Ax(ByVal pradiusmm As Double, ByVal pheightmm As Double, _
     ByVal boom1Len As Double, ByVal boom2Len As Double, ByVal boom3Len As Double, _
     ByVal boom1Min As Integer, ByVal boom1Max As Integer, _
     ByVal boom2Min As Integer, ByVal boom2Max As Integer, _
     ByVal boom3Min As Integer, ByVal boom3Max As Integer) _
     As eLiftState
        Dim b1, b2, b3 As Double 'lengths of booms
        Dim b2sqd, b3sqd As Double 'booms squared
        Dim rad As Double
        Dim i As Integer
        Dim y As Double
        Dim tnc, t2nc As Double
        Dim GotReach As eLiftState
        Dim rsqd As Double

        GotReach = eLiftState.enumUnreachable

        b1 = boom1Len
        b2 = boom2Len
        b2sqd = b2 * b2
        b3 = boom3Len
        b3sqd = b3 * b3

        Dim prx, pry As Double
        prx = getStarttoEndArmX(pradiusmm, pheightmm)
        pry = getStarttoEndArmY(pradiusmm, pheightmm)
        With angles3Ax
            .reachable = eLiftState.enumUnreachable
        End With
        bestFound3Ax = False

        Dim xmax, ymax As Double

        Dim maxsweep As Double
        Dim firstsweepadj, secondsweepadj As Double
        Dim b2xrel, b2yrel As Double
        Dim firstsweep, secondsweep As Double
        Dim maxdipperload As Double
        firstsweep = 0.0#
        firstsweepadj = 0.0#
        secondsweep = 0.0#
        maxdipperload = 0.0#

        ' The sweep runs from the highest boom 1 angle down. With dwDualHydLimOn at 0 the first
        ' hit is kept, so that pose is the one with the largest boom 1 angle. If boom1Max is below
        ' boom1Min the loop never runs and the result is unreachable.
        For i = boom1Max To boom1Min Step -1
            'compute b2 relative to the ground
            maxsweep = i * (Math.PI / 180.0#)
            ' This is the boom 1 tip. For example, with b1 = 1000 at 30 degrees it sits at (866,
            ' 500).
            b2xrel = Math.Cos(maxsweep) * b1
            b2yrel = Math.Sin(maxsweep) * b1
            'compute b2 end relative to b2
            xmax = prx - b2xrel
            ymax = pry - b2yrel
            'Now compute informetion about b2
            rsqd = xmax * xmax + ymax * ymax
            If rsqd < 0 Then
                'complete  imaginary number! and trap!
                GoTo nextloop
            End If
            rad = Math.Sqrt(rsqd)

            tnc = 2.0# * rad * b2
            If tnc = 0 Then
                GoTo nextloop
            End If
            ' This is the law of cosines for the angle at boom 2's base. Outside -1..1 the two
            ' sections are too short, or too unequal, to span rad. For example, rad = 5, b2 = 3,
            ' b3 = 4 gives y = (25 + 9 - 16) / 30 = 0.6.
            y = (rsqd + b2sqd - b3sqd) / (tnc)
            If y < -1.0# Then
                GoTo nextloop
            End If
            If y > 1.0# Then
                GoTo nextloop
            End If
            t2nc = 2.0# * b2 * b3
            If t2nc = 0 Then
                GoTo nextloop
            End If
            ':::::::::::::::SECTION EIGHT ( set boom3angle use c only) :::::::::::::::::::::::::::::::::::::::::::::::::
            angles3Ax = canIGetThere(xmax, ymax, b2, b3, boom2Min, boom2Max, boom3Min, boom3Max, i)

            If angles3Ax.reachable = eLiftState.enumReachable Then
                If GotReach = eLiftState.enumUnreachable Then
                    GotReach = eLiftState.enumReachable
                End If
                'Set global angles
                If dblFb <> 0 Then
                    ' With a fore boom the angles fill slots 1 to 3. Without one, slot 2 stays
                    ' zero.
                    planning.SetAGlobs(i, angles3Ax.angleA, angles3Ax.angleB, 0.0#)
                Else
                    planning.SetAGlobs(i, 0.0#, angles3Ax.angleA, angles3Ax.angleB)
                End If

                ' UpdatesHere must run before dblRatedCap is read below, so the capacity compared
                ' belongs to this pose.
                planning.UpdatesHere()

                If dwDualHydLimOn = 0 Then
                    'no need to look at the other angles.
                    Return GotReach
                Else 'dwDualHydLimOn is on, so do something
                    ' The comparison is strict and starts from 0. A tie keeps the earlier pose,
                    ' which has the higher boom 1 angle, and a pose rated at 0 is never chosen. If
                    ' none is chosen, the globals keep the last reachable pose set in the loop.
                    If dblRatedCap > maxdipperload Then
                        bestFound3Ax = True
                        'found a solution however take the "best" solution
                        maxdipperload = dblRatedCap
                        firstsweep = i
                        firstsweepadj = angles3Ax.angleA
                        secondsweep = angles3Ax.angleB
                    End If
                End If
            End If
nextloop:
        Next i

        ' that is the end of the limit jib angle
        If bestFound3Ax Then
            ' This runs only once a best-capacity pose was found. The hook and jib cases subtract
            ' the offset angle of that segment from the final section angle.
            Select Case dwHookOn
                Case eFourDrill.dwHookSeg
                    secondsweep = secondsweep - Math.Atan2(dblAlpY, dblAlpX) * (180.0# / Math.PI)
                Case eFourDrill.dwJibSeg
                    secondsweep = secondsweep - Math.Atan2(dblAlp2Y, dblAlp2X) * (180.0# / Math.PI)
                Case eFourDrill.dwAltLuff
                    If dblAltStep > 0 And dblFb = 0 Then
                        Try
                            ' Without a fore boom the last section solved is the line to the jib
                            ' tip, which dblAltStep sets off the jib's own line, as in DoRadHgt4Ax.
                            ' In the jibhoriz option it is the dipper, and the jib stays level.
                            secondsweepadj = Math.Atan(dblAltStep / (dblAltDb + dblExtnPos)) * (180.0# / Math.PI) 'Atan gives the opp./adj.
                            secondsweep = secondsweep + secondsweepadj
                        Catch
                            'complete  imaginary number! and trap!
                            Return eLiftState.enumUnreachable
                        End Try
                    End If
            End Select ' makes the (FREE) end parallel

            ' This uses the saved best angles and recalculates, so the capacity figures shown
            ' match the chosen pose.
            If dblFb <> 0 Then
                planning.SetAGlobs(firstsweep, firstsweepadj, secondsweep, 0.0#)
            Else
                planning.SetAGlobs(firstsweep, 0.0#, firstsweepadj, secondsweep)
            End If

            planning.UpdatesHere()

        End If
        Return GotReach

    End Function 'DoRadHgt3Ax
    ''' <summary>
    ''' This is the four-section version. Boom 0 and boom 1 are both swept in whole degrees, and
    ''' canIGetThere solves booms 2 and 3 for each pair, so the work grows with the product of the
    ''' two ranges.
    ''' </summary>
    Public Function DoRadHgt4Ax(ByVal pradiusmm As Double, ByVal pheightmm As Double, _
     ByVal boom0Len As Double, ByVal boom1Len As Double, _
     ByVal boom2Len As Double, ByVal boom3Len As Double, _
     ByVal boom0Min As Integer, ByVal boom0Max As Integer, _
     ByVal boom1Min As Integer, ByVal boom1Max As Integer, _
     ByVal boom2Min As Integer, ByVal boom2Max As Integer, _
     ByVal boom3Min As Integer, ByVal boom3Max As Integer) _
     As eLiftState
        Dim b0, b1, b2, b3 As Double 'lengths of booms
        Dim b2sqd, b3sqd As Double 'booms squared
        Dim rad As Double
        Dim i, j As Integer
        Dim y As Double
        Dim tnc, t2nc As Double
        Dim GotReach As eLiftState
        Dim rsqd As Double

        GotReach = eLiftState.enumUnreachable

        b0 = boom0Len
        b1 = boom1Len
        b2 = boom2Len
        b2sqd = b2 * b2
        b3 = boom3Len
        b3sqd = b3 * b3

        Dim prx, pry As Double
        prx = getStarttoEndArmX(pradiusmm, pheightmm)
        pry = getStarttoEndArmY(pradiusmm, pheightmm)
        With angles4Ax
            .reachable = eLiftState.enumUnreachable
        End With
        bestFound4Ax = False

        Dim xmax, ymax As Double
        Dim xbaseboom0, ybaseboom0, xbaseboom1, ybaseboom1, _
            xtip1, ytip1, Angle0, Angle1 As Double

        Dim maxdipperload As Double = 0
        Dim maxfirstsweep As Double = 0
        Dim maxsecondsweep As Double = 0
        Dim maxthirdsweep As Double = 0
        Dim maxfourthsweep As Double = 0

        For i = boom0Max To boom0Min Step -1
            'fastway 1 compute limit of the first dipper using angle i on boom 0
            Angle0 = i * (Math.PI / 180.0#)
            xbaseboom0 = Math.Cos(Angle0) * b0
            ybaseboom0 = Math.Sin(Angle0) * b0
            xtip1 = prx - xbaseboom0
            ytip1 = pry - ybaseboom0

            Dim iCounterAngle, jStartAngle1, jStopAngle1 As Integer
            '#Fastway 2 convert i to the counter 180 value 

            'first test boom0 not the jib
            iCounterAngle = 180 - i
            ' The boom 1 limits are shifted by i - 180. For example, with i = 150, boom1Max = 100
            ' and boom1Min = 20, j runs from 70 down to -10.
            jStartAngle1 = boom1Max - iCounterAngle  '(boom0 max - boom 1 min * (180- boom0)
            jStopAngle1 = boom1Min - iCounterAngle   '(boom0 max - boom 1 min * (180- boom0)
            'convert the angles i and iCounterAngle to evelope jStartAnlge1 to jStopangle1
            '#end Fastway 2 
            '#**********************************************************************
            '#* For Loop BOOM 1 of 4 to recurse degree Boom1 min to max with boom0 *
            '#*                                        min and          max         *
            '#**********************************************************************

            For j = jStartAngle1 To jStopAngle1 Step -1
                Angle1 = j * (Math.PI / 180.0#)
                xbaseboom1 = Math.Cos(Angle1) * b1
                ybaseboom1 = Math.Sin(Angle1) * b1
                xmax = xtip1 - xbaseboom1
                ymax = ytip1 - ybaseboom1

                rsqd = xmax * xmax + ymax * ymax
                If rsqd < 0 Then
                    'complete  imaginary number! and trap!
                    GoTo nextloop2
                End If
                rad = Math.Sqrt(rsqd)


                tnc = 2.0# * rad * b2
                If tnc = 0 Then
                    GoTo nextloop2
                End If
                y = (rsqd + b2sqd - b3sqd) / (tnc)
                If y < -1.0# Then
                    GoTo nextloop2
                End If
                If y > 1.0# Then
                    GoTo nextloop2
                End If
                t2nc = 2.0# * b2 * b3
                If t2nc = 0 Then
                    GoTo nextloop2
                End If
                ':::::::::::::::SECTION EIGHT ( set boom3angle use c only) :::::::::::::::::::::::::::::::::::::::::::::::::
                angles4Ax = canIGetThere(xmax, ymax, b2, b3, boom2Min, boom2Max, boom3Min, boom3Max, j)

                If angles4Ax.reachable = eLiftState.enumReachable Then
                    If GotReach = eLiftState.enumUnreachable Then
                        GotReach = eLiftState.enumReachable
                    End If
                    'Set global angles

                    If dblAltStep > 0 Then
                        Try
                            Dim beta2 As Double
                            beta2 = Math.Atan(dblAltStep / (dblAltDb + dblExtnPos)) * (180.0# / Math.PI)

                            ' The offset goes into angles4Ax.angleB before it is stored, so both the
                            ' immediate result and the saved best pose carry it. No hook or jib
                            ' offset is applied in this version.
                            angles4Ax.angleB += beta2
                        Catch
                            'complete  imaginary number! and trap!
                            Return eLiftState.enumUnreachable
                        End Try
                    End If
                    planning.SetAGlobs(i, j, angles4Ax.angleA, angles4Ax.angleB)
                    planning.UpdatesHere()
                    If dwDualHydLimOn = 0 Then
                        'no need to look at the other angles.
                        Return GotReach
                    Else 'dwDualHydLimOn is on, so do something
                        If dblRatedCap > maxdipperload Then
                            bestFound4Ax = True
                            'found a solution
                            maxdipperload = dblRatedCap
                            maxfirstsweep = i
                            maxsecondsweep = j
                            maxthirdsweep = angles4Ax.angleA
                            maxfourthsweep = angles4Ax.angleB
                        End If 'dblRatedCap > maxdipperload
                    End If 'dwDualHydLimOn = 0
                End If 'angles4Ax.reachable = eLiftState.enumReachable
nextloop2:
            Next j
        Next i
        ' that is the end of the limit jib angle
        If bestFound4Ax Then
            ' This reapplies the best-capacity pose so that the final UpdatesHere reflects it
            ' rather than the last pose tried.
            planning.SetAGlobs(maxfirstsweep, maxsecondsweep, maxthirdsweep, maxfourthsweep)
            'Set global angles

            planning.UpdatesHere()
        End If
        Return GotReach

    End Function

#Region "Basic Rad and Height Calc"

    ''' <summary>
    ''' Solves the stub and dipper directly, with no sweep. The dipper limits come from the
    ''' alternate set when dwAltDipFit is 1.
    ''' </summary>
    Private Function DoRadHgt2Ax(ByVal pradiusmm As Double, ByVal pheightmm As Double) As eLiftState
        Dim b1, b2 As Double 'lengths of booms
        Dim w1, w2 As Double 'world angles
        Dim prx, pry As Double 'x,y coords for start to end
        Dim GotReach As eLiftState
        Dim angs As WorldAnglesStruct

        GotReach = eLiftState.enumUnreachable

        b1 = Module2.dblSb
        b2 = getDipperEnd()



        prx = getStarttoEndArmX(pradiusmm, pheightmm)
        pry = getStarttoEndArmY(pradiusmm, pheightmm)

        If Module2.dwAltDipFit = 1 Then
            angs = canIGetThere(prx, pry, b1, b2,
                                CInt(Module2.dblStubMin), CInt(Module2.dblStubBack), CInt(Module2.dblAltDipperMin), CInt(Module2.dblAltDipperMax), 180.0#)
        Else
            angs = canIGetThere(prx, pry, b1, b2,
                                CInt(Module2.dblStubMin), CInt(Module2.dblStubBack), CInt(Module2.dblDipperMin), CInt(Module2.dblDipperMax), 180.0#)
        End If

        ' An unreachable result zeroes the rated capacity and both angles, but the text boxes and
        ' globals are still written.
        If angs.reachable <> eLiftState.enumReachable Then
            Module2.dblRatedCap = 0
            w1 = 0
            w2 = 0
        Else
            GotReach = eLiftState.enumReachable

            w2 = angs.angleB
            w1 = angs.angleA

        End If
        If Module2.dwHookOn = eFourDrill.dwHookSeg Then
            w2 -= Math.Atan2(Module2.dblAlpY, Module2.dblAlpX) * (180.0# / Math.PI)
        ElseIf Module2.dwHookOn = eFourDrill.dwJibSeg Then
            w2 -= Math.Atan2(Module2.dblAlp2Y, Module2.dblAlp2X) * (180.0# / Math.PI)
        End If
        txtStub.Text = Format(w1, "0.0")
        txtDipp.Text = Format(w2, "0.0")
        ' Reading the text back with Val gives the globals the same one-decimal values shown on
        ' screen.
        planning.SetAGlobs(Val(txtStub.Text), 0.0#, Val(txtDipp.Text), 0.0#)
        'for whatever reason txtDipper,beforeStub? can be 359.99996f w32
        'the whole operation converting string to double and back to string could have blown it
        If angs.reachable = eLiftState.enumReachable Then planning.UpdatesHere()

        Return GotReach

    End Function 'DoRadHgt2Ax
    ''' <summary>
    ''' Picks the solver from whether a fore boom is present (dblFb) and whether the jib is
    ''' selected. The radius box is in metres and is passed in millimetres, so 12.5 becomes 12500.
    ''' </summary>
    Private Function DoRadHgt(ByVal SpotHeight As Double) As eLiftState
        Dim liftState As eLiftState

        'SLEWTRIG
        updates.SlewTrig()

        ' dblMl must hold the target load before DoBackwards runs.
        Module2.dblMl = planning.TargetLoad

        updates.DoBackwards() 'this calls dblMl which I don't see 
        ' This overwrites the stub back limit from StubStart on every call, before any solver
        ' reads it.
        Module2.dblStubBack = Val(StubStart)
        Module2.dblStubOff = 0

        If Module2.dblFb = 0 Then  '2axis
            If radJib.Checked Then
                Return DoRadHgt3Ax(Val(txtMaxLiftRadius.Text) * 1000, SpotHeight, _
                Module2.dblSb, dipperLength, jibLength, Module2.dblStubMin, Module2.dblStubBack, _
                Module2.dblDipperMin, Module2.dblDipperMax, Module2.dblAltDipperMin, Module2.dblAltDipperMax)
            Else
                Return DoRadHgt2Ax(Val(txtMaxLiftRadius.Text) * 1000, SpotHeight)
            End If
        Else 'dblFb <> 0
            If radJib.Checked Then
                Dim stubMin As Double
                Dim stubBack As Double
                stubMin = Module2.dblStubMin
                stubBack = Module2.dblStubBack

                If planning.fourboomCalcOpt = planning.eCalcOptions.longReach Then
                    ' longReach lowers the stub back limit to the midpoint of its range. For
                    ' example, min 10 and back 70 give 40. shortReach raises the minimum to that
                    ' midpoint instead.
                    stubBack = Module2.dblStubBack - (Module2.dblStubBack - Module2.dblStubMin) / 2
                End If
                If planning.fourboomCalcOpt = planning.eCalcOptions.shortReach Then
                    stubMin = Module2.dblStubMin + (Module2.dblStubBack - Module2.dblStubMin) / 2
                End If
                If planning.fourboomCalcOpt = planning.eCalcOptions.jibhoriz Then
                    ' The target is moved in by dblAltDb + dblExtnPos and up by dblAltStep. A
                    ' three-section solve with stub, fore boom and dipper end is then run to that
                    ' shifted point.
                    liftState = DoRadHgt3Ax(Val(txtMaxLiftRadius.Text) * 1000 - dblAltDb - dblExtnPos,
                      SpotHeight + dblAltStep, _
                    Module2.dblSb, Module2.dblFb, getDipperEnd(), _
                      CInt(stubMin), CInt(stubBack), Module2.dblForeMin, Module2.dblForeMax, _
                      Module2.dblDipperMin, Module2.dblDipperMax)
                Else
                    liftState = DoRadHgt4Ax(Val(txtMaxLiftRadius.Text) * 1000, SpotHeight, _
                    Module2.dblSb, Module2.dblFb, dipperLength, jibLength, _
                    CInt(stubMin), CInt(stubBack), Module2.dblForeMin, Module2.dblForeMax, _
                    Module2.dblDipperMin, Module2.dblDipperMax, _
                    Module2.dblAltDipperMin, Module2.dblAltDipperMax)
                End If
                Return liftState
            Else
                Return DoRadHgt3Ax(Val(txtMaxLiftRadius.Text) * 1000, SpotHeight, _
                Module2.dblSb, Module2.dblFb, getDipperEnd(),
                        CInt(Module2.dblStubMin), CInt(Module2.dblStubBack), CInt(Module2.dblForeMin), CInt(Module2.dblForeMax), CInt(Module2.dblDipperMin), CInt(Module2.dblDipperMax))
            End If
        End If


    End Function 'DoRadHgt


#End Region 'Basic Rad and Height calc
End Class
