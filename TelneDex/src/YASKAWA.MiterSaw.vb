' Runs one miter-saw cut and then releases the clamps for each machine version. RunMiterSaw
' prepares the bevel axis, trap door, clamps and outputs, then waits for the saw motor to spin,
' prompting the operator if it does not. It sizes the plunge from the blade radius and miter angle
' and plunges in one pass or several, then retracts and turns the outputs off. A system halt or an
' operator retry jumps back to SAWSTART and repeats the whole setup, so every step before the cut
' must be safe to run again. ClampsOFF turns off the clamp outputs that belong to the running
' version.
Imports System.Math
Imports System.Threading

Partial Public Class YASKAWA



    Public Function RunMiterSaw(Optional ByVal RetractHeight As Single = 0.65, Optional ByVal SpeedStroke As Single = 1, Optional Oil As Boolean = True, Optional ByVal SkipFrontRoller As Boolean = False, Optional ByVal skipRollerOnLastCut As Boolean = False, Optional ByVal UseTrimFeed As Boolean = False) As Boolean
        '********
        ' runs saw across a door
        '********
        Dim retval As String
        ' Any runtime error jumps to ErrorHandler, which turns off dust and oil, stops the oilers,
        ' reports the error against the miter axis and returns False.
        On Error GoTo ErrorHandler
        Dim retcnt As Integer
        Dim Offset, tempout As Double
        Dim OffsetHt As Single
        Dim angle, base, SawHt As Double
        Dim cutHt As Single
        Dim cnt As Integer
        Dim dCutIncrement As Double
        Dim ProtectionHt As Double
        Dim HipProtectionHt As Double
' Target of every retry and halt recovery, so the setup below runs again from the start each time.
SAWSTART:
        If Demo Then Return True
        If bTurnOffDrillsWhenCutting Then AllDrillsOff()
        If Stop_Button(0) Then Return False
        ' A pending halt is cleared here after the clamps are reset, so the GoTo SAWSTART jumps
        ' below do not loop on the same halt.
        If SystemHalt Then
            ResetClamps()
            SystemHalt = False
        End If
        If RhinoVersion = RV.v1350 Or RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v1650 Then SMJog(SAW_MOTOR, Saw_Hertz, 0)
        ' A value of -1 means no bevel axis. Otherwise the bevel stroke is raised to 1/8 above its
        ' minimum before the bevel turns to 180, and the saw clamp is then closed.
        If mBevel <> -1 Then
            YasTriggerJog(mBevelDrive, False)
            SMMove(MinDim(mBevelStroke) + 1 / 8, mBevelStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Return False
            If SystemHalt Then GoTo SAWSTART
            SMMove(180, mBevel, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Return False
            If SystemHalt Then GoTo SAWSTART
            TurnOnOutput(CLAMP_SAW_IN)
        Else
            If RhinoVersion = RV.v545 AndAlso FabRun.PartDepth > 20 Then
                'end effector is extended - turn on for the cut and off after
                TurnOnOutput(EXTEND_545)
            End If
        End If

        If RhinoVersion = RV.v1400 Or RhinoVersion = RV.v145 Or (RhinoVersion = RV.v145_Sigma7Brivatia AndAlso Output_Array(TRAP_DOOR)) Then
            TurnOffOutput(TRAP_DOOR)  'turn off trap door
            Wait(0.5!)
        ElseIf RhinoVersion = RV.v545 AndAlso Mfg.ToUpper.Contains("KT") AndAlso Not Output_Array(CLAMP_SAW_IN) Then
            TurnOnOutput(CLAMP_SAW_IN)
            Wait(0.25!)
        End If
        TurnOffOutput(TRAP_DOOR)  ' make sure trap door is closed
        If CLAMP_SAW <> -1 Then 'turn on saw clamp
            If Not Output_Array(CLAMP_SAW) Then
                TurnOnOutput(CLAMP_SAW)
            End If
        ElseIf CLAMP_SAW_IN <> -1 Then
            ' With split in/out saw clamps, the in clamp is closed only when neither side is
            ' already on, so a clamp already set is not overridden.
            If Not Output_Array(CLAMP_SAW_IN) And Not Output_Array(CLAMP_SAW_OUT) Then
                TurnOnOutput(CLAMP_SAW_IN)
            End If
        End If
        If Not SAW_MOTOR_IS_ON() And Not TestSettings.bTestRun Then
            If RhinoVersion = RV.v1350 Or RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v145_Sigma7 Or (bHasMiter And bIs3_0) Then
                'wait for saw to spin up
                cnt = 0
                ' Polls every 0.1 s. Because cnt is tested before each wait, this allows 21 waits,
                ' about 2.1 s, for the motor to report on.
                Do While Not SAW_MOTOR_IS_ON()
                    If cnt > 20 Then Exit Do
                    Wait(0.1!)
                    cnt += 1
                Loop
                ' Recovery cycles the servo and restarts the jog at Saw_Hertz. It then allows
                ' about 21 quarter-second polls, roughly 5.25 s, before asking the operator
                ' whether to retry.
                If Not SAW_MOTOR_IS_ON() Then
                    'reset and try again
                    YasServoON(SAW_MOTOR, False)
                    Wait(0.125F)
                    YasServoON(SAW_MOTOR, True)
                    YasTriggerJog(SAW_MOTOR, False)
                    SMJog(SAW_MOTOR, 0, 0)
                    Wait(0.25F)
                    SMJog(SAW_MOTOR, Saw_Hertz, 0)
                    cnt = 0
                    Do While Not SAW_MOTOR_IS_ON()
                        If cnt > 20 Then
                            retval = EstopRetry("MITER SAW DRIVE TIME OUT, WOULD YOU LIKE TO TRY AGAIN?")
                            If retval Then
                                GoTo SAWSTART
                            Else
                                If Not frmOPTMSG Is Nothing Then
                                    frmOPTMSG.Dispose()
                                    frmOPTMSG = Nothing
                                End If
                                Return False
                            End If
                        End If
                        Wait(0.25F)
                        cnt += 1
                    Loop
                End If
            Else
                ' Versions without automatic spin-up need the operator to start the motor. After a
                ' yes, the loop polls every 0.25 s until the motor runs, a stop or halt occurs, or
                ' the retry counter reaches its limit, and then the whole setup is restarted.
                retval = EstopRetry("TURN ON SAW MOTOR!")
                If retval Then
                    Do While Not SAW_MOTOR_IS_ON()
                        If SMStop(0, False) Then
                            Return False
                        End If
                        If Stop_Button(0) Then
                            Return False
                        End If
                        If SystemHalt Then GoTo SAWSTART
                        Wait(0.25F)
                        retcnt += 1
                        If retcnt = 30 Then Exit Do
                    Loop
                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    GoTo SAWSTART
                Else
                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    Return False
                End If
            End If
        End If
        ' A zero speed becomes 0.5. The trim feed replaces it only when it lies strictly between 0
        ' and 3.
        If SpeedStroke = 0.0 Then SpeedStroke = 0.5
        If UseTrimFeed Then
            If FabRun.TrimFeed > 0 And FabRun.TrimFeed < 3 Then
                SpeedStroke = FabRun.TrimFeed
            End If
        End If
        StrokeSpeed(0) = SpeedStroke
        ' OffsetHt is the blade radius, used as the centre-to-edge distance in the depth geometry
        ' below.
        OffsetHt = SawDia / 2
        If Mfg.ToUpper.Contains("BRIVATIA") Then
            If dDustSawTime > 0 Or RhinoVersion = RV.v1350 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v545_2 Then TurnOnOutput(DUST_MITER)
        Else
            TurnOnOutput(DUST_MITER)
        End If
        TurnOnOutput(DUST)
        TurnOnOutput(YELLOW_LIGHT)
        If Oil Then TurnOnOutput(OIL_SAW)
        ' base is the half-width the blade must clear for each machine family. It feeds the chord
        ' depth formula below and grows for angled miters.
        Select Case RhinoVersion
            Case RV.v545
                base = 7.25
            Case RV.v1400, RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                base = 3.343
            Case Else
                base = 5.75
        End Select
        ' Extra depth is the sagitta, r - sqrt(r² - base²), plus 0.2. For example, r = 10 and base
        ' = 5.75 give 10 - 8.1815 = 1.8185, so StrokeLen = ToolIndex - 10 + 1.8185 + 0.2. The
        ' radius must exceed base, or Pow of a negative returns NaN.
        Select Case RhinoVersion
            Case RV.v545
                StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - (7.25 * 7.25), 0.5)) + 0.2
            Case RV.v1400, RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - (3.343 * 3.343), 0.5)) + 0.2
            Case Else
                StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - (5.75 * 5.75), 0.5)) + 0.2
        End Select
        angle = SMPosition(mMiter, False)
        ' Off-square miters are folded to the deviation from 90, so 45 gives 45 and 120 gives 90 -
        ' 60 = 30.
        If Abs(angle - 90) > 0.01 Then
            If angle > 90 Then angle = 180 - angle
            angle = 90 - angle
            ' For r = 10 at 45: SawHt = 20·sin 22.5° = 7.654 and tempout = 22.5. The hip height is
            ' then 7.654·sin 22.5° = 2.929, scaled by (PartDepth - 5)/10, so a depth of 15 adds
            ' 2.929 to base.
            SawHt = 2 * (OffsetHt * Sin(angle / 2 * PI / 180))
            tempout = 90 - (180 - angle) / 2
            HipProtectionHt = SawHt * Sin(tempout * PI / 180)
            HipProtectionHt = HipProtectionHt * (FabRun.PartDepth - 5) / 10
            base = base + HipProtectionHt
            ' The stroke is recomputed with the widened base only for parts deeper than 5.
            ' Shallower parts keep the square-cut stroke.
            If FabRun.PartDepth > 5 Then
                Select Case RhinoVersion
                    Case RV.v545
                        StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - base ^ 2, 0.5)) + 0.2
                    Case RV.v1400, RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                        StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - base ^ 2, 0.5)) + 0.2
                    Case Else
                        StrokeLen = ToolIndex(mStroke) - OffsetHt + (OffsetHt - Pow(Pow(OffsetHt, 2) - base ^ 2, 0.5)) + 0.2
                End Select
            End If
        End If
        ' Calibration offsets larger than 0.75 in either direction are ignored and treated as 0.
        Offset = NullCheckNum(YasCalibration(mStroke), 0)
        If Abs(Offset) > 0.75 Then
            Offset = 0
        End If
        cutHt = StrokeLen + Offset
        ' The cut height is held 0.06 inside the stroke axis maximum.
        If cutHt > MaxDim(mStroke) Then cutHt = (MaxDim(mStroke) - 0.06)
        ' Retract height resets to 0.65 if it would reach the blade zone (ToolIndex - radius -
        ' PreSawOffset), and it is never allowed below 0.65.
        If RetractHeight > ToolIndex(mStroke) - SawDia / 2 - PreSawOffset Then RetractHeight = 0.65
        If RetractHeight < 0.65 Then RetractHeight = 0.65
        SMMove(RetractHeight, mStroke, False, False, 0, False, False, 0)
        If Stop_Button(0) Then Return False
        If SystemHalt Then GoTo SAWSTART
        If RhinoVersion = RV.v545 Then
            'cut to lowest point of cut
            cutHt = MaxDim(mStroke) - 0.06
        End If
        ' Rapid moves stop at ProtectionHt. Only the moves from there down to the cut use
        ' StrokeSpeed, so the approach above the part is not slowed.
        ProtectionHt = RetractHeight + PreSawOffset
        ' Tall or deep parts cap the feed speed at 3.
        If PartHeight + PartDepth > 5 And StrokeSpeed(0) > 3 Then StrokeSpeed(0) = 3
        If FabRun.CutSteps < 1 Then FabRun.CutSteps = 1
        If FabRun.CutSteps > 1 Then
            ' Example: cutHt 10, ProtectionHt 2 and 4 steps give an increment of 2. Each pass
            ' rapids to PreSawOffset above the previous depth, feeds 2 deeper, then retracts, so
            ' the last pass ends exactly at cutHt.
            dCutIncrement = (cutHt - ProtectionHt) / FabRun.CutSteps
            For cnt = 1 To FabRun.CutSteps
                ' The RPM is checked before every pass. "RETRY" restarts the setup and "EXIT"
                ' aborts the cut.
                retval = CheckSawRPM()
                If retval = "RETRY" Then
                    GoTo SAWSTART
                ElseIf retval = "EXIT" Then
                    Return False
                Else
                    If cnt > 1 Then
                        SMMove(CSng(ProtectionHt + (dCutIncrement * (cnt - 1)) - PreSawOffset), mStroke, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo SAWSTART
                        If SystemHalt Then GoTo SAWSTART
                    End If
                    SMMove(CSng(ProtectionHt + (dCutIncrement * cnt)), mStroke, False, False, StrokeSpeed(0), False, False, 0)
                End If
                If Stop_Button(0) Then Return False
                If SystemHalt Then GoTo SAWSTART

                SMMove(RetractHeight, mStroke, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Return False
                If SystemHalt Then GoTo SAWSTART
            Next
        Else
            SMMove(cutHt, mStroke, False, False, StrokeSpeed(0), False, False, 0)
        End If
        If Stop_Button(0) Then Return False
        If SystemHalt Then GoTo SAWSTART

        ' On the 545 the head goes 1 above the stroke minimum to clear the tilt table. Other
        ' versions return to the retract height.
        If RhinoVersion = RV.v545 Then
            'raise to top for Tilt Table
            SMMove(MinDim(mStroke) + 1, mStroke, False, False, 0, False, False, 0)
        Else
            SMMove(RetractHeight, mStroke, False, False, 0, False, False, 0)
        End If

        ' Stop and halt checks after the cut return False without retrying, so a completed plunge
        ' is never repeated.
        If SMStop(0, False) Then Return False
        If Stop_Button(0) Then Return False
        If SystemHalt Then Return False
        If DUST_MITER <> -1 Then
            If Not (CurScreen = modScreens.ShowScreenTypes.FABTest) Then VerticalClampsOff()
            ' On the 1350, miter and bevel dust stay on when a dust run-on time is set. Every
            ' other version turns them off right away.
            If RhinoVersion = RV.v1350 Then
                'check for ending time of dust
                If dDustSawTime = 0 Then
                    TurnOffOutput(DUST_MITER)
                    TurnOffOutput(DUST_BEVEL)
                End If
            Else
                TurnOffOutput(DUST_MITER)
                TurnOffOutput(DUST_BEVEL)
            End If
        End If
        TurnOffOutput(DUST)
        TurnOffOutput(YELLOW_LIGHT)
        TurnOffOutput(OIL_SAW)
        TurnOffOutput(EXTEND_545)
        If RhinoVersion = RV.v545 Then
            TurnOffOutput(ROLL_S_OUT)
        End If
        If RhinoVersion = RV.v1350 Then
            'check for ending time of dust
            If dDustSawTime = 0 Then TurnOffOutput(DUST_MITER)
        Else
            TurnOffOutput(DUST_MITER)
        End If
        ' Restarts the dust stopwatch so elapsed time counts from the end of this cut.
        swDustSaw.Restart()
        Return True
ErrorHandler:
        TurnOffOutput(DUST)
        TurnOffOutput(OIL_SAW)
        StopAllOilers()
        SafelyDisplayYasError(Err.Description, mMiter)
        Return False
    End Function

    ''' <summary>
    ''' Each version family has its own clamp outputs: 545 and 145 variants use the split saw
    ''' clamps, the 1400 also clears the front clamps, and others clear the front clamps and the
    ''' single saw clamp.
    ''' </summary>
    Public Sub ClampsOFF()
        '*********
        '  turn clamps OFF
        '*********
        If Demo Then Exit Sub
        Select Case RhinoVersion
            Case RV.v545, RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
            Case RV.v1400
                TurnOffOutput(CLAMP_F_IN)
                TurnOffOutput(CLAMP_F_OUT)
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
            Case Else
                TurnOffOutput(CLAMP_F_IN)
                TurnOffOutput(CLAMP_F_OUT)
                TurnOffOutput(CLAMP_SAW)
        End Select
    End Sub
End Class
