' Stops the machine's servo axes in an emergency and wraps single-axis velocity and torque moves
' around the drive library calls. EmergencyShutDown first aborts any running fabrication threads
' and raises Stop_Button(0), then sets SystemHalt, the two flags that SMTorqueMove polls so it
' returns early. It then clears trigger states axis by axis, brakes the main axes with a stop
' deceleration of 200, turns off jogs, drills, outputs and oilers, and closes the status form.
' SMVelMove logs the target and, outside demo mode and when no stop is pending, hands the move to
' Y_Move. SMTorqueMove brings the axis to rest, starts a torque-mode move and watches the position
' until it is within Tol, retrying once on its own and then asking the operator.
Partial Public Class YASKAWA

#Region "EMERGENCY SHUT DOWN AND RELEASE - ALL MOTORS to -(pos limit) - USED ON DOOR OPEN AND ESTOP"

    ''' <summary>
    ''' Runs once, top to bottom. Every drive call stores its result in the shared completed field
    ''' and none of them is checked, so a call that returns failure does not interrupt the rest of
    ''' the shutdown.
    ''' </summary>
    Public Sub EmergencyShutDown()

        ' A raised runtime error skips every remaining step, including TurnOffAllOutput and
        ' StopAllOilers. It is only reported through SafelyDisplayYasError with motor -1.
        On Error GoTo EMshutdown_err
        Dim Motor As Integer
        Dim i As Integer
        Dim j As Integer

        ' A job that is Nothing or has no threads is skipped. Because Stop_Button(0) is set inside
        ' the loop, it is only raised here when at least one thread exists, and only threads that
        ' are still alive are aborted.
        If modScreens.CurctlFab6FabJob IsNot Nothing AndAlso modScreens.CurctlFab6FabJob.FabThreads.Count > 0 Then
            For i = 0 To modScreens.CurctlFab6FabJob.FabThreads.Count - 1
                Stop_Button(0) = True
                If modScreens.CurctlFab6FabJob.FabThreads(i).IsAlive Then
                    modScreens.CurctlFab6FabJob.FabThreads(i).Abort()
                End If
            Next
        End If

        ' Makes the same pass over the test screen's threads, using its own counter j.
        If modScreens.CurctlFabTestNew IsNot Nothing AndAlso modScreens.CurctlFabTestNew.FabThreads.Count > 0 Then
            For j = 0 To modScreens.CurctlFabTestNew.FabThreads.Count - 1
                Stop_Button(0) = True
                If modScreens.CurctlFabTestNew.FabThreads(j).IsAlive Then
                    modScreens.CurctlFabTestNew.FabThreads(j).Abort()
                End If
            Next
        End If

        ' Shows the message form with both buttons hidden. DoEvents then pumps the message queue
        ' once, so the text can be painted before the long run of drive calls that follows.
        frmOPTMSG.lblMessageLabel.Text = "STOPPING ALL MOTORS "
        frmOPTMSG.btnAffirmative.Visible = False
        frmOPTMSG.btnNegative.Visible = False
        frmOPTMSG.Show()
        System.Windows.Forms.Application.DoEvents()
        ' SMTorqueMove checks SystemHalt next to Stop_Button(0) in each of its waiting loops.
        SystemHalt = True

        ' Only axes flagged in InTorqueMove have their torque and find-part triggers cleared and
        ' their servo switched off. The flags themselves are left as they are.
        For Motor = 0 To InTorqueMove.Count - 1
            If Not InTorqueMove(Motor) Then Continue For

            completed = YasTriggerTorque(Motor, False)
            completed = YasTriggerFindPart(Motor, False)
            YasServoON(Motor, False)

        Next

        ' A roller index of -1 marks a missing roller axis. The guard keeps that value from being
        ' used as an index into InRollerTorqueMove.
        If mRoller1 > -1 Then InRollerTorqueMove(mRoller1) = False
        If mRoller2 > -1 Then InRollerTorqueMove(mRoller2) = False
        If mRoller3 > -1 Then InRollerTorqueMove(mRoller3) = False
        If mRoller4 > -1 Then InRollerTorqueMove(mRoller4) = False

        ' The absolute-state trigger is cleared twice for the stroke axis. The second stroke axis
        ' is handled only when mStroke2 is not -1.
        completed = YasTriggerAbsoluteState(mStroke, False)
        completed = YasTriggerAbsoluteState(mStroke, False)
        If mStroke2 <> -1 Then
            completed = YasTriggerAbsoluteState(mStroke2, False)
            completed = YasTriggerAbsoluteState(mStroke2, False)
        End If

        ' Besides clearing its absolute state, the pusher also has its set-home trigger cleared.
        completed = YasTriggerAbsoluteState(mPusher, False)
        completed = YasTriggerAbsoluteState(mPusher, False)
        completed = YasTriggerSetHome(mPusher, False)

        ResetTorqueMove(mRoller1)
        ResetTorqueMove(mRoller2)
        ResetTorqueMove(mRoller3)
        ResetTorqueMove(mRoller4)

        ' On Sigma7 machines the axes come from the rows of dvGlobalMotorSettings instead of a
        ' fixed range. A row is skipped if its Motor_number is 30 or above (for example 31), if it
        ' is mFX or mFY on a shared front drill, or if it is the carousel when no robot is
        ' available.
        If bIsSigma7 = True Then
            For i = 0 To dvGlobalMotorSettings.Count - 1
                Motor = CType(dvGlobalMotorSettings.Item(i).Item("Motor_number"), Integer)

                If Motor >= 30 Then
                    Continue For
                End If

                If bHasSharedFrontDrill = True AndAlso (Motor = mFX Or Motor = mFY) Then _
                    Continue For

                If Not bRobotAvailable AndAlso Motor = mCarousel Then _
                    Continue For

                ' Each axis goes through the same order: clear home, absolute, torque and
                ' find-part triggers, clear absolute again, set the stop deceleration to 200,
                ' clear absolute once more, then turn jog off. Unlike the other branch, this one
                ' issues no YasMotorStop.
                completed = YasTriggerSetHome(Motor, False)

                completed = YasTriggerAbsoluteState(Motor, False)

                completed = YasTriggerTorque(Motor, False)

                completed = YasTriggerFindPart(Motor, False)

                completed = YasTriggerAbsoluteState(Motor, False)

                completed = YasSetAccelerationStop(Motor, 200)

                completed = YasTriggerAbsoluteState(Motor, False)

                completed = YasTriggerJog(Motor, False)

                ' Roller torque moves are reset again here only on machines with a door cabinet,
                ' on top of the four resets already done above.
                If bHasDoorMachineCabinet = True AndAlso (Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4) Then
                    ResetTorqueMove(Motor)
                End If
            Next
        Else
            ' Assumes the motor numbers run contiguously from mPusher through mConveyor. If
            ' mConveyor were below mPusher, the loop body would never run.
            For Motor = mPusher To mConveyor
                completed = YasTriggerSetHome(Motor, False)
                completed = YasTriggerAbsoluteState(Motor, False)
                completed = YasTriggerTorque(Motor, False)
                completed = YasTriggerFindPart(Motor, False)
                completed = YasTriggerAbsoluteState(Motor, False)
                completed = YasSetAccelerationStop(Motor, 200)
                completed = YasMotorStop(Motor)
                completed = YasTriggerAbsoluteState(Motor, False)
                completed = YasTriggerJog(Motor, False)
            Next
        End If

        'STOP EVERYTHING
        completed = YasTriggerAbsoluteState(mStroke, False)
        ' The stroke, second stroke and miter axes get an explicit stop deceleration and a stop in
        ' both branches above, after their absolute state is cleared.
        completed = YasSetAccelerationStop(mStroke, 200)
        completed = YasMotorStop(mStroke)

        If mStroke2 <> -1 Then
            completed = YasTriggerAbsoluteState(mStroke2, False)
            completed = YasSetAccelerationStop(mStroke2, 200)
            completed = YasMotorStop(mStroke2)
        End If

        completed = YasTriggerAbsoluteState(mMiter, False)
        completed = YasSetAccelerationStop(mMiter, 200)
        completed = YasMotorStop(mMiter)

        ' The bevel drive, saws and drill spindles only have jog switched off. The drills are then
        ' also switched off as a group through AllDrillsOff.
        completed = YasTriggerJog(mBevelDrive, False)

        'DRILL SAW
        completed = YasTriggerJog(SAW_MOTOR, False)
        If SAW_MOTOR2 <> -1 Then
            completed = YasTriggerJog(SAW_MOTOR2, False)
        End If

        'ALL DRILL MOTORS
        completed = YasTriggerJog(DRILL_TOP, False)
        completed = YasTriggerJog(DRILL_BTM, False)
        completed = YasTriggerJog(DRILL_FNT, False)
        completed = YasTriggerJog(DRILL_BACK, False)
        AllDrillsOff(False)

        ' SAW_EXTEND is switched off individually only when bIs3_0 is set. TurnOffAllOutput
        ' follows for everything else.
        If bIs3_0 Then TurnOffOutput(SAW_EXTEND)

        TurnOffAllOutput(True)
        StopAllOilers()

        ' Disposing the form and setting My.Forms.frmOPTMSG to Nothing makes the next access to
        ' My.Forms.frmOPTMSG create a fresh instance.
        If My.Forms.frmOPTMSG IsNot Nothing Then
            My.Forms.frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

EMshutdown_end:
        Exit Sub
' Resume clears the error state and jumps to the exit label, so the sub always returns normally to
' its caller.
EMshutdown_err:
        SafelyDisplayYasError(Err.Description, -1)
        Resume EMshutdown_end

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each axis continue past a failing call. It walks the fixed axis
    ''' numbers 1 through 11: stop deceleration 200, stop, servo off, then Wait(0.125), for eleven
    ''' waits in all.
    ''' </summary>
    Public Sub UnloadMotors()
        On Error Resume Next
        For i As Integer = 1 To 11
            completed = YasSetAccelerationStop(i, 200)
            completed = YasMotorStop(i)
            completed = YasServoON(i, False)

            Wait(0.125)
        Next
    End Sub
#End Region

#Region "MOTION FUNCTIONS - NOT TO BE CALLED 'DIRECTLY' BY MACHINING FUNCTIONS"

    'VELOCITY MOVE WITH CHECKS - USES YASKAWA DLL FUNCTIONS
    'BY DEFAULT ONLY CHECKS FOR SMStop Event
    Public Sub SMVelMove(ByVal Position As Single, _
                         ByVal Motor As Integer, _
                         ByVal FeedRate As Single, _
                         Optional ByVal Relative As Boolean = False, _
                         Optional ByVal Measure_Torque As Boolean = False, _
                         Optional ByVal Drill_Motor As Integer = -1)
        ' Any runtime error is reported with this motor's number, and the sub then returns.
        On Error GoTo Smmove_err

        If Drill_Motor - 1 <> 0 Then
            Drill_Motor = DRILL_FNT
        End If

        ' The target is logged before the demo and stop checks, so calls that end up doing nothing
        ' are still logged.
        MotionLogDataView(Motor, Position, False)

        ' In demo mode the target is only recorded in DEMO_POSITIONS, and only for indices 1
        ' through Count-1. For example, motor 0 or a motor equal to DEMO_POSITIONS.Count is not
        ' stored, yet the sub still returns without moving.
        If (Demo) Then
            If (Motor > 0 And Motor < DEMO_POSITIONS.Count) Then
                DEMO_POSITIONS(Motor) = Position
            End If
            Exit Sub
        End If


        'IF SYSTEM HAS BEEN HALTED THEN STOP ALL MACHINING AND MOTION
        If (Stop_Button(0) = True) Then Exit Sub
        ' A pending SMStop on channel 0 cancels the move before any clamp change or motion.
        If SMStop(0, False) = True Then Exit Sub

        Dim MoveStart_Time As Single 'TIME UPON MOVING

        Dim MoveLost_Time As Single 'TIME THAT THE MOTOR RAN ALL MOVE
        Dim MoveLost_Pos As Single 'POSITION THAT THE MOTOR LOST

        Dim Restore As Boolean 'IGNORING
        Dim Motor_Pos As Single 'MOTOR POSITION
        Dim Motor_Torque As Single 'MOTOR TORQUE
        Dim DrillMotor_Vel As Single 'DRILL MOTOR V
        Dim CMD As Boolean 'TRUE: ITERATE PAST OPERATOR PROMPT / FALSE: RETURN
        Dim count As Integer 'INT - LOOP 10 TIMES
        Dim Time_Start As Single 'TIME UPON CLICK
        Dim bFirstLoop As Boolean 'TRUE ONLY ON FIRST ITERATION OF MOVEMENT / FALSE THEREAFTER

        ' When the pusher moves toward a smaller position than it reads now, the vertical clamps
        ' are released and a 0.5 wait follows before the move starts.
        If (Motor = mPusher And Position < SMPosition(mPusher, False)) Then
            VerticalClampsOff()
            Wait(0.5)
        End If

        If Motor = Pusher AndAlso Math.Abs(Position - MASTER_POSITION(0)) < 0.001 Then
            bJustBackedUp = False
        End If

        If Motor = Pusher AndAlso Math.Abs(Position - BackUpMove) > 0.001 Then
            bJustBackedUp = False
        End If

        bJustBackedUp = False

        ''YASKAWA MODULE MOVE
        Y_Move(Position, Motor, False, FeedRate, False, 0, 0)
        Exit Sub


        MoveLost_Pos = SMPosition(Motor, False) : MoveStart_Time = DateAndTime.Timer
        CMD = False : MoveLost_Time = Math.Abs(SMPosition(Motor, False) - Position) / FeedRate

        If (Math.Abs(SMPosition(Motor, False) - Position) < Tol(Motor)) Then Exit Sub

        bFirstLoop = True
        Do
            'WAIT FOR THE MOTOR TO STOP MOVING
            Do
                Application.DoEvents()
                If SMStop(Motor, False) = True Then Exit Sub
                If Stop_Button(0) = True Or SystemHalt = True Then Exit Sub
                If Math.Abs(YasReadVelocity(Motor)) < 0.003 Then Exit Do
            Loop

Smmove_Retry:
            count += 1
            If count <= 10 Then
                completed = YasSetPositionAbsolute(Motor, Position)
                completed = YasSetAccelerationAbsolute(Motor, accel(Motor))
                completed = YasSetVelocityAbsolute(Motor, FeedRate)

                completed = YasTriggerAbsolute(Motor)

                Time_Start = DateAndTime.Timer
                Do While Math.Abs(YasReadVelocity(Motor)) < 0.005
                    If CMD = True Then
                        If (Math.Abs(Position - SMPosition(Motor, False)) < Tol(Motor)) Then
                            Exit Sub
                        End If
                    End If
                    If SMStop(Motor, False) Then Exit Sub
                    If Stop_Button(0) = True Or SystemHalt = True Then _
                        Exit Sub

                    If (Math.Abs(Position - SMPosition(Motor, False)) < Tol(Motor)) Then
                        Exit Sub
                    End If

                    'CHECK IF MOTOR STARTED  TO DROP VELOCITY - BEFORE ACTUAL CHECK
                    Wait(0.05)
                    If (Math.Abs(DateAndTime.Timer - Time_Start) > 10) Then

                        'If time but the motor hasn't moved, then there is a motor drive error somewhere
                        If motor_drive_error(Motor) Then
                            completed = YasServoON(Motor, False)
                            Wait(0.25)
                            completed = YasServoON(Motor, True)
                            Wait(0.25)
                        End If

                        GoTo Smmove_Retry
                    End If


                Loop

                'ENTER AT FIRST MOVEMENT 
                Do While Math.Abs(YasReadVelocity(Motor)) > 0.004

                    If SMStop(Motor, False) = True Then Exit Sub
                    curr_vel = YasReadVelocity(Motor)

                    If Stop_Button(0) = True Or SystemHalt = True Then _
                        Exit Sub

                    If Measure_Torque = True Then
                        Motor_Torque = YasReadTorque(Drill_Motor)
                        DrillMotor_Vel = YasReadVelocity(Drill_Motor)

                        If Motor_Torque > 220 Then
                            completed = YasSetVelocityAbsolute(Motor, FeedRate * 0.75)
                        End If
                        If Motor_Torque > 260 Then
                            completed = YasSetVelocityAbsolute(Motor, FeedRate * 0.5)
                        End If

                        If Motor_Torque > 275 Then
                            completed = YasSetAccelerationStop(Motor, 200)
                            completed = YasMotorStop(Motor)

                            SMMove(Position - 0.125, Motor, False, False, 0, False, False, 0)

                            GoTo Smmove_Retry
                        End If
                    End If

                    If DateAndTime.Timer + 1.5 > Time_Start + MoveLost_Time Then

                        GoTo Continue_Smmove

                    End If

                Loop

                Do While Math.Abs(DateAndTime.Timer - MoveStart_Time) < 0.45
                    Motor_Pos = SMPosition(Motor, False)
                    If SMStop(0, False) Or Stop_Button(0) = True Then _
                        StopAllOilers() : Exit Sub

                    If SystemHalt = True Then
                        StopAllOilers() : Exit Sub
                    End If

                    If Math.Abs(Motor_Pos - MoveLost_Pos) > 0.01 Then
                        MoveLost_Pos = Motor_Pos
                        Restore = True
                        MoveStart_Time = DateAndTime.Timer
                    Else
                        Restore = False
                    End If
                    Wait(0.05)

                    If Restore = False Then Exit Do
                Loop


                Dim i As Integer = 0

                Do While Math.Abs(YasReadVelocity(Motor)) > 0.035
                    Wait(0.05)
                    i += 1

                    If i > 500 Then _
                    Exit Do
                Loop

                Motor_Pos = SMPosition(Motor, False)
            End If
Continue_Smmove:

            'IF THE DESTINATION IS NOT REACHED, DID MOTOR STOP?
            If Math.Abs(Position - Motor_Pos) > Tol(Motor) Then Wait(0.5)

            If Math.Abs(Position - Motor_Pos) > Tol(Motor) Then
                If bFirstLoop = True Then
                    bFirstLoop = False
                    Wait(0.5)
                    GoTo Smmove_1
                Else
                    'ASSUME THAT MOTOR HAS STOPPED
                    If Stop_Button(0) = True Or SystemHalt = True Then Exit Sub
                    If SMStop(Motor, False) Then Exit Sub
                    If OptRetry(AXIS_NAME(Motor).ToUpper & " DRIVE MOTOR STOPPED - " & AXIS_NAME(Motor).ToUpper & " - TARGET POSITION: " & Position & " ACTUAL POSITION: " & YasReadPosition(Motor, False), True, True, 0) Then
                        bFirstLoop = True
                        Stop_Button(0) = False
                        GoTo Smmove_1
                    Else
                        Exit Do
                    End If
                End If
            Else
                Exit Do
            End If
Smmove_1:
        Loop
        Exit Sub
' Resume jumps to Smmove_3 and clears the error, so the caller gets a normal return after the
' message.
Smmove_err:
        SafelyDisplayYasError(Err.Description, Motor)
        Resume Smmove_3
Smmove_3:
        Exit Sub
    End Sub

    'TORQUE MOVE WITH CHECKS - USES YASKAWA DLL FUNCTIONS
    'begins torque move and waits for motor a certain length of time for cycle stop status
    Public Sub SMTorqueMove(ByVal Position As Single, _
                            ByVal Motor As Integer, _
                            ByVal FeedRate As Single, _
                            Optional ByVal Relative As Boolean = False)

        ' Errors are reported through SafelyDisplayYasError with this motor's number, and the sub
        ' then returns.
        On Error GoTo Smmove_err
        Dim CurrentVel As Single
        Dim bRetry As Boolean

        ' Demo mode returns at once, without the logging or the DEMO_POSITIONS update that
        ' SMVelMove does.
        If (Demo) Then Exit Sub

        'IF SYSTEM HAS BEEN HALTED THEN STOP ALL MACHINING AND MOTION
        If (Stop_Button(0) = True) Then Exit Sub
        If SMStop(0, False) = True Then Exit Sub

        ' If the axis is already within Tol(Motor) of the target, nothing is done, and that
        ' includes not releasing the clamps.
        If (Math.Abs(SMPosition(Motor, False) - Position) < Tol(Motor)) Then Exit Sub

        ' The clamps are released without the 0.5 wait that SMVelMove adds.
        If (Motor = mPusher And Position < SMPosition(mPusher, False)) Then
            VerticalClampsOff()
        End If

        ' bRetry allows one automatic restart after a stall before the operator is asked.
        bRetry = True

        Do
            'MAKE MOTOR CYCLE WHILE LOOP STOP
            Do

                ' Stop is reissued on every pass until the velocity magnitude drops below 0.003,
                ' so the torque trigger is always set from rest. The stop flags are checked on
                ' each pass.
                Application.DoEvents()
                If (Stop_Button(0) = True Or SystemHalt = True) Then Exit Sub

                completed = YasSetAccelerationStop(Motor, 200)
                completed = YasMotorStop(Motor)

            Loop Until Math.Abs(YasReadVelocity(Motor)) < 0.003

            ' The torque command is 100 times the negated AXIS_DIR, so the direction comes from
            ' the axis setting and not from which side of the target the axis is on. For example,
            ' an AXIS_DIR of 1 gives -100. FeedRate is used as the torque-mode velocity.
            completed = YasSetAccelerationTorque(Motor, accel(Motor))
            completed = YasSetVelocityTorque(Motor, FeedRate)

            completed = YasSetTorque(Motor, 100 * (-AXIS_DIR(Motor)))
            completed = YasTriggerTorque(Motor, True)

            ' Polls until the position is within Tol(Motor). If the speed falls below 0.004 before
            ' then, it is treated as a stall and control jumps straight to the position check at
            ' vel_crawl.
            Do While (Math.Abs(Position - SMPosition(Motor, False)) > Tol(Motor))
                If SMStop(0, False) = True Then Exit Sub
                If Stop_Button(0) = True Or SystemHalt = True Then Exit Sub

                CurrentVel = Math.Abs(YasReadVelocity(Motor))

                If (CurrentVel < 0.004) Then GoTo vel_crawl

                Application.DoEvents()
            Loop

            Do
                Application.DoEvents()
                If (Stop_Button(0) = True Or SystemHalt = True) Then Exit Sub
            Loop Until Math.Abs(YasReadVelocity(Motor)) <> 0

vel_crawl:
            ' If the target was not reached, the first miss waits 0.5 and restarts the outer loop,
            ' which stops the axis and triggers torque again. The next miss shows a Retry/Cancel
            ' box. Retry re-arms bRetry and clears Stop_Button(0), while Cancel leaves the loop
            ' with no further motion commands.
            If (Math.Abs(Position - SMPosition(Motor, False)) > Tol(Motor)) Then
                If (bRetry = True) Then
                    bRetry = False
                    Wait(0.5)
                    GoTo Smmove_1
                Else

                    If (MsgBox("MOTOR STOPPED - CHECK RAIL FOR OBSTRUCTIONS", MsgBoxStyle.RetryCancel, "ERROR - TORQUE MOVE - NOT AT POSITION") = MsgBoxResult.Retry) Then
                        bRetry = True
                        Stop_Button(0) = False
                        GoTo Smmove_1
                    Else
                        Exit Do
                    End If
                End If
            Else
                Exit Do
            End If
Smmove_1:

        Loop
        Exit Sub

' Resume clears the error and exits through Smmove_3, so the caller sees a normal return.
Smmove_err:
        SafelyDisplayYasError(Err.Description, Motor)
        Resume Smmove_3

Smmove_3:
        Exit Sub

    End Sub

#End Region

End Class
