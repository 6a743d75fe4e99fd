' Stops, jogs and homes Yaskawa servo axes for the machine. SMStop polls the e-stop through
' YAS_ESTOP(mPusher), pauses the active jog timer, and on a stop either re-finds motors and backs
' axes off for a retry, or does a hard stop that sets Stop_Button(0) and SystemHalt. SMJog and
' SMHome both call SMStop(0) first and give up when it returns True, then drive the axis through
' the Yas* calls. They share Stop_Button(0), SystemHalt, the completed status, the frmOPTMSG form
' and the jog timers. SMHome either parks an axis that is already homed or runs a trigger-and-wait
' home search, then moves to a backoff position.
Option Strict Off
Option Explicit On

Imports MSIYaskawa1400
Partial Public Class YASKAWA


    'The sigma7 classes

    Function SMStop(Optional ByVal Ax As Integer = 0, Optional ByVal IOTesting As Boolean = False) As Boolean
        ' Any runtime error jumps to SMStopErr, which returns True, so callers treat an error the
        ' same as a pressed stop.
        On Error GoTo SMStopErr

        ' An axis of -1 returns the default False before any I/O; every other value of Ax takes
        ' the same path.
        If Ax = -1 Then Exit Function

        ' Records whether the jog timer was running, so SMStopIgnore can turn it back on after the
        ' check.
        Dim JogTmrEnable As Boolean = False
        SMStop = False
        ' In demo mode the stop flag is cleared and False is returned without reading hardware.
        If Demo Then
            Stop_Button(0) = False
            Exit Function
        End If

        'Remember the jog timer state and disable the jog timer.
        If CurctlJogAxis IsNot Nothing Then
            ' Only the first non-Nothing jog control in this chain is paused; SMStopIgnore walks
            ' the same chain in the same order, so the same timer is restored.
            JogTmrEnable = CurctlJogAxis.tmrJog.Enabled
            CurctlJogAxis.tmrJog.Enabled = False
        ElseIf CurctlJogAxis1400 IsNot Nothing Then
            JogTmrEnable = CurctlJogAxis1400.tmrJog.Enabled
            CurctlJogAxis1400.tmrJog.Enabled = False
        ElseIf CurctlJogAxis9700 IsNot Nothing Then
            JogTmrEnable = CurctlJogAxis9700.tmrJog.Enabled
            CurctlJogAxis9700.tmrJog.Enabled = False
        ElseIf CurctlJogAxisDoor IsNot Nothing Then
            JogTmrEnable = CurctlJogAxisDoor.tmrJog.Enabled
            CurctlJogAxisDoor.tmrJog.Enabled = False
        ElseIf CurctlJogAxis214 IsNot Nothing Then
            JogTmrEnable = CurctlJogAxis214.tmrJog.Enabled
            CurctlJogAxis214.tmrJog.Enabled = False
        End If




        ' Runs before the e-stop poll on every call, whether or not a stop is found.
        Call SaveOutputs()

        On Error GoTo SMStopErr

        Dim Ax1 As Integer
        ' Each pass reads the e-stop again. A stop the operator chooses to retry sets SystemHalt
        ' and loops back. The loop leaves only when the retry is declined (Exit While), when no
        ' stop is read (SMStopOK), or when IOTesting is set (SMStopIgnore).
        While True
            SMStop = YAS_ESTOP(mPusher)
            ' Both loader flags are cleared on every pass, even when no stop is read.
            LOADER_TURNED_ON = False
            AUTO_LOADER_LOADED = False
            ' With IOTesting the raw e-stop reading is returned with no shutdown, no prompt and no
            ' change to Stop_Button.
            If Not IOTesting Then
                If SMStop = True Then

                    'Disable the jog timer
                    If JogTmrEnable = True Then
                        If CurctlJogAxis IsNot Nothing Then
                            CurctlJogAxis.tmrJog.Enabled = False
                        ElseIf CurctlJogAxis1400 IsNot Nothing Then
                            CurctlJogAxis1400.tmrJog.Enabled = False
                        ElseIf CurctlJogAxis9700 IsNot Nothing Then
                            CurctlJogAxis9700.tmrJog.Enabled = False

                        End If
                    End If

                    ' Shutdown runs before the operator prompt, so the machine is already stopped
                    ' while the message is shown.
                    Call EmergencyShutDown()

                    ' Closes any open message form so it cannot sit over the e-stop prompt.
                    If frmOPTMSG IsNot Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If

                    'message for estop display
                    Dim aMsg As String
                    aMsg = "EMERGENCY STOP PRESSED!"


                    ' A True answer means the operator retries. Motors are found again with the
                    ' Sigma-7 or Sigma-5 routine, clamps and roller torque moves are reset, and
                    ' the drill axes are backed off before the loop reads the e-stop again.
                    If (EstopRetry(aMsg) = True) Then
                        Stop_Button(0) = False
                        If bIsSigma7 Then
                            FindYasMotors(False)
                        Else
                            FindYasMotorsSigma5(False)
                        End If

                        ResetClamps()
                        ResetTorqueMove(mRoller1)
                        ResetTorqueMove(mRoller2)
                        ResetTorqueMove(mRoller3)
                        ResetTorqueMove(mRoller4)

                        If bHasDrills Then
                            ' For each drill axis, a torque move is ended by dropping both
                            ' triggers; otherwise the axis moves off its minimum. If that move is
                            ' stopped or halted, the function returns at once with SMStop still
                            ' True and the jog timer left off.
                            If mTZ <> -1 Then
                                If InTorqueMove(mTZ) Then
                                    YasTriggerTorque(mTZ, False)
                                    completed = YasTriggerFindPart(mTZ, False)
                                Else
                                    ' Example: with MinDim(mTZ) = 1.0 the axis moves to 1.125.
                                    SMMove(MinDim(mTZ) + 0.125, mTZ, False, True, 0, False, False, 0)
                                    If Stop_Button(0) = True Then Exit Function
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                        Exit Function
                                    End If
                                End If
                            End If


                            ' An unshared front drill backs off here; a shared one is handled
                            ' last, at a fixed position.
                            If mFX <> -1 And Not bHasSharedFrontDrill Then
                                If InTorqueMove(mFX) Then
                                    YasTriggerTorque(mFX, False)
                                    completed = YasTriggerFindPart(mFX, False)
                                Else
                                    SMMove(MinDim(mFX) + 0.125, mFX, False, True, 0, False, False, 0)
                                    If Stop_Button(0) = True Then Exit Function
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                        Exit Function
                                    End If
                                End If
                            End If


                            If mBackX <> -1 Then
                                If InTorqueMove(mBackX) Then
                                    YasTriggerTorque(mBackX, False)
                                    YasTriggerFindPart(mBackX, False)
                                Else
                                    SMMove(MinDim(mBackX) + 0.125, mBackX, False, True, 0, False, False, 0)
                                    If Stop_Button(0) = True Then Exit Function
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                        Exit Function
                                    End If
                                End If
                            End If

                            If mBZ <> -1 Then
                                If InTorqueMove(mBZ) Then
                                    YasTriggerTorque(mBZ, False)
                                    YasTriggerFindPart(mBZ, False)
                                Else
                                    ' BZ backs off 0.5 from its minimum rather than 0.125.
                                    SMMove(MinDim(mBZ) + 0.5, mBZ, False, True, 0, False, False, 0)
                                    If Stop_Button(0) = True Then Exit Function
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                        Exit Function
                                    End If

                                End If
                            End If

                            If mFX <> -1 And bHasSharedFrontDrill Then
                                If InTorqueMove(mFX) Then
                                    YasTriggerTorque(mFX, False)
                                    YasTriggerFindPart(mFX, False)
                                Else
                                    ' The shared front drill goes to absolute position 12, not to
                                    ' an offset from MinDim.
                                    SMMove(12, mFX, False, True, 0, False, False, 0)
                                    If Stop_Button(0) = True Then Exit Function
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                        Exit Function
                                    End If

                                End If
                            End If
                        End If


                        ConveyorProgramRUN(mConveyor, -1, False)
                        If OffloaderSystem Then
                            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
                        End If


                        ' Setting SystemHalt lets any loop that polls it see the halt; the While
                        ' then reads the e-stop again.
                        SystemHalt = True

                    Else
                        ' Declining the retry takes the hard-stop path below the loop.
                        Exit While


                    End If

                Else

                    ' No stop read: Stop_Button(0) is cleared, the jog timer is restored, and
                    ' False is returned.
                    GoTo SMStopOK

                End If
            Else
                GoTo SMStopIgnore
            End If
        End While



        ' With DoorRollerType 1, each roller that is present is collected and put through the same
        ' servo off/on and stop sequence.
        If DoorRollerType = 1 Then
            'turn off all roller when estop is pressed
            Dim RollerList As New List(Of Short)
            If mRoller1 <> -1 Then
                RollerList.Add(mRoller1)
            End If
            If mRoller2 <> -1 Then
                RollerList.Add(mRoller2)
            End If
            If mRoller3 <> -1 Then
                RollerList.Add(mRoller3)
            End If
            If mRoller4 <> -1 Then
                RollerList.Add(mRoller4)
            End If

            For i As Integer = 0 To RollerList.Count - 1
                Ax1 = RollerList(i)
                ResetTorqueMove(Ax1)
                ' A drive error is cleared by cycling the servo off and on before the stop
                ' commands.
                If motor_drive_error(Ax1) Then
                    completed = YasServoON(Ax1, False)
                    Wait(0.25)
                    completed = YasServoON(Ax1, True)
                    Wait(0.25)
                End If
                ' Sets stop deceleration to 200, then stops, cycles the servo and stops again,
                ' with short waits between steps.
                completed = YasSetAccelerationStop(Ax1, 200)
                completed = YasServoON(Ax1, True)
                Wait(0.25)
                completed = YasMotorStop(Ax1)
                Wait(0.05)
                completed = YasServoON(Ax1, False)
                Wait(0.2)
                completed = YasServoON(Ax1, True)
                Wait(0.2)
                completed = YasMotorStop(Ax1)
            Next

        End If

        bNeedToFindMotors = True
        ConveyorProgramRUN(mConveyor, -1, False)
        If OffloaderSystem Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
        End If

        ' Door machines with DoorRollerType 0 only reset the roller torque moves.
        If (RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS) And DoorRollerType = 0 Then
            ResetTorqueMove(mRoller1)
            ResetTorqueMove(mRoller2)
            ResetTorqueMove(mRoller3)
            ResetTorqueMove(mRoller4)
        End If


        ' Stop_Button(0) stays True after a hard stop; later moves check it to abort.
        Stop_Button(0) = True

        SystemHalt = True

        StopAllOilers()

        ' The hard stop still restores the jog timer and returns True.
        GoTo SMStopIgnore

SMStopOK:
        Stop_Button(0) = False

SMStopIgnore:
        ' Re-enables only the timer paused at entry, walking the chain in the same order.
        If JogTmrEnable = True Then
            If CurctlJogAxis IsNot Nothing Then
                CurctlJogAxis.tmrJog.Enabled = True
            ElseIf CurctlJogAxis1400 IsNot Nothing Then
                CurctlJogAxis1400.tmrJog.Enabled = True
            ElseIf CurctlJogAxis9700 IsNot Nothing Then
                CurctlJogAxis9700.tmrJog.Enabled = True
            ElseIf CurctlJogAxisDoor IsNot Nothing Then
                CurctlJogAxisDoor.tmrJog.Enabled = True
            ElseIf CurctlJogAxis214 IsNot Nothing Then
                CurctlJogAxis214.tmrJog.Enabled = True
            End If
        End If

        Exit Function


SMStopErr:
        ' The error path returns True. Without IOTesting the form is closed and the error is shown
        ' before resuming at SMStopIgnore.
        SMStop = True
        If IOTesting = False Then
            If frmOPTMSG IsNot Nothing Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If
            MsgBox(Err.Description, vbExclamation + vbOKOnly, "Yaskawa Motor Error!")
            Resume SMStopIgnore
            Resume
        Else
            Resume SMStopIgnore
        End If

    End Function
    ''' <summary>
    ''' Stops an axis with the same deceleration, 200, that SMStop and SMHome use.
    ''' </summary>
    Sub motor_stop(Motor As Integer)
        completed = YasSetAccelerationStop(Motor, 200)
        completed = YasMotorStop(Motor)
    End Sub

    ''' <summary>
    ''' Starts or stops a continuous jog. A speed of 0 releases the jog trigger, and any other
    ''' speed, including a negative one, starts it. An Acceleration of 0 means the axis default
    ''' accel(Motor) is used.
    ''' </summary>
    Sub SMJog(ByVal Motor As Integer, ByVal speed As Single, Optional Acceleration As Single = 0.0)
        If Demo Then
            Exit Sub
        End If


        ' A pending e-stop blocks the jog; a retried stop also leaves SystemHalt set.
        If SMStop(0) = True Then Exit Sub

        If Stop_Button(0) = True Then Exit Sub
        ' Clears a stale halt so the jog can start after an earlier halt.
        If SystemHalt = True Then SystemHalt = False

        If Motor = -1 Then Exit Sub


        ' Jogging the pusher first releases the vertical clamps.
        If Motor = mPusher Then
            VerticalClampsOff()
        End If

        On Error GoTo SMYasErr

        ' The bevel axes may only jog once the gate is down. If that fails, the sub ends silently
        ' at SMErrIgnore.
        If (Motor = mBevelStroke Or Motor = mBevel) Then
            'check for moving bevel roller gate
            If Not MoveBevelGateDown(Motor, False) Then
                GoTo SMErrIgnore
            End If
        End If


        ' The absolute trigger is dropped before the enable check and the jog setup.
        YasTriggerAbsoluteState(Motor, False)
        'disable any then enable motor
        CheckMotorIsEnabled(Motor)


        ' On 3.0 machines the bevel drive always jogs at acceleration 30, overriding the caller's
        ' value.
        If bIs3_0 Then
            If Motor = mBevelDrive Then

                Acceleration = 30

            End If
        End If

        ' Example: SMJog(m, 5) uses accel(m), while SMJog(m, 5, 12) uses 12.
        If Acceleration = 0 Then
            completed = YasSetAccelerationJog(Motor, accel(Motor))
        Else
            completed = YasSetAccelerationJog(Motor, Acceleration)
        End If

        completed = YasSetVelocityJog(Motor, speed)

        ' The speed was already written, so its sign sets the jog direction; 0 only releases the
        ' trigger.
        If speed = 0 Then
            completed = YasTriggerJog(Motor, False)
        Else
            completed = YasTriggerJog(Motor, True)
        End If

        Exit Sub
SMYasErr:
        ' AXIS_NAME is indexed by Motor - 1.
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Yaskawa Motor Error: " & AXIS_NAME(Motor - 1))
        Exit Sub
        Resume
        Resume Next
SMErrIgnore:


    End Sub
    ''' <summary>
    ''' Homes one axis. An axis that already reports home, has an absolute encoder and needs no
    ''' reset is only parked. Other axes run a trigger-driven home search, then move to a backoff
    ''' position and are marked homed.
    ''' </summary>
    Sub SMHome(ByVal Motor As Integer, Optional ByVal ReSetOrigin As Boolean = False)

        Dim retryCount As Integer
        Dim Ax1 As Integer

        ' Conveyors and absent axes (-1) are never homed.
        If Motor = mConveyor Or Motor = mConveyorUL Or Motor = -1 Then Exit Sub

        ' With a shared front drill, FX and FY are not homed here.
        If bHasSharedFrontDrill And Motor = mFX Then Exit Sub
        If bHasSharedFrontDrill And Motor = mFY Then Exit Sub


        'Direct exit if home status is complete
        If Motor = mMiter Then
            ' A miter that is already home and not being reset is parked and marked complete
            ' without a search.
            If home_complete(mMiter) Then
                If Not ReSetOrigin Then
                    'Mark motor as homed
                    ParkMotor(Motor)
                    aHomeStatus(Motor) = "Complete"
                    Call MarkAsHomed(Motor)
                    Exit Sub
                End If
            End If
        End If


        ' The Sigma-7 controller is created on first use.
        If bIsSigma7 And YasControlSigma7 Is Nothing Then
            InitializeYaskawa()
        End If

        ' On these versions, or with DoorRollerType 1, rollers always re-home. Roller 1 also
        ' raises the table lift when that output exists.
        If RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9700 Or DoorRollerType = 1 Then
            'If rollers, reset origin to let unload pulse top, rollers come back down
            If Not ReSetOrigin Then
                If Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4 Then
                    ReSetOrigin = True
                    If Motor = mRoller1 AndAlso DOOR_TABLE_LIFT > -1 Then
                        TurnOnOutput(DOOR_TABLE_LIFT)
                    End If
                End If
            End If

        End If

        ' An absolute-encoder axis that already reports home only needs parking; the carousel is
        ' excluded and always runs a full search.
        If HasAbsoluteEncoder(Motor) And home_complete(Motor) And Not ReSetOrigin And Motor <> mCarousel Then

            If RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9600FS Or RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
                'roller axis stop first so jaw will not drag on the table
                If Motor = mRoller1 Then
                    ' Roller 1 beyond 12 is moved to 0.125 with the table lifted, then the lift is
                    ' dropped; otherwise it is parked.
                    If SMPosition(mRoller1, False) > 12 Then
                        TurnOnOutput(DOOR_TABLE_LIFT)
                        SMMove(0.125, Motor, False, False, 0, False, False, 0)
                        TurnOffOutput(DOOR_TABLE_LIFT)
                    Else
                        ParkMotor(Motor)

                    End If
                Else
                    ParkMotor(Motor)

                End If

            Else
                ParkMotor(Motor)

            End If

            'Mark motor as homed
            aHomeStatus(Motor) = "Complete"
            Call MarkAsHomed(Motor)
            Exit Sub
        End If

        ' On Is600 machines the jaw axes return without being marked homed.
        If Is600 Then
            'Jaws don't have home sensors
            If Motor = mTY Or Motor = mFY Or Motor = mBY Then
                Exit Sub
            End If
        End If

        ' Before homing, the gripper sets its clamps and outputs; which ones depends on whether a
        ' miter is fitted.
        If Motor = mGripper Then
            Turn_On_GripperVClamp()
            If bHasMiter Then
                TurnOnOutput(BACKFENCE_STOPPER)
                TurnOnOutput(OUTFEED_LIFT)
                Turn_On_GripperHClampHoming()
            Else
                TurnOnOutput(CONVEYOR_LIFT_UL)
            End If
        End If

        ' Pushers and the gripper release clamps, park the drills and check the eyes before
        ' moving.
        If Motor = mPusher Or Motor = mPusher2 Or Motor = mGripper Then

            VerticalClampsOff()
            HorizontalClampsOff()
            ParkDrills("")
            Call CheckAllEyes()
            If Motor = mPusher Or Motor = mPusher2 Then TurnOffOutput(MEASURE_CYLINDER)
        End If


        ' The miter and stroke axes need the saw motor off. After a confirmed prompt the code
        ' polls up to 30 times, 0.25 s each (7.5 s), then continues either way. A declined prompt
        ' also continues homing.
        If Motor = mMiter Or Motor = mStroke Then
            If Not Demo AndAlso SAW_MOTOR_IS_ON() Then
                If EstopRetry("TURN OFF SAW MOTOR!") = True Then
                    While SAW_MOTOR_IS_ON()
                        Wait(0.25)
                        retryCount = retryCount + 1
                        If retryCount = 30 Then
                            'jump out
                            Exit While
                        End If
                    End While
                    If frmOPTMSG IsNot Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                Else
                    If frmOPTMSG IsNot Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                End If
            End If
        End If

        Dim TempPos As Single
        ' Later assignments override earlier ones. Example: MinDim 2.0 gives FX 2.475 and BZ
        ' 2.525, while the miter goes to 90, the pushers to Backup, the carousel to 14 and the
        ' gripper to GripperOutsidePos.
        TempPos = MinDim(Motor) + 0.125
        If Motor = mFX Then TempPos = TempPos + 0.35
        If Motor = mBZ Then TempPos = TempPos + 0.4
        If Motor = mMiter Then TempPos = 90.0
        If Motor = mPusher Or Motor = mPusher2 Then TempPos = Backup
        If Motor = mCarousel Then TempPos = 14
        If Motor = mGripper Then TempPos = GripperOutsidePos

' A halt seen during the waits below jumps back here and restarts from the servo reset.
RetryHome:
        While True

            ' A disabled servo or a drive error is cleared by an off/on cycle before the e-stop
            ' check.
            If Not motor_enabled(Motor) Then
                completed = YasServoON(Motor, False)
                Wait(0.125)
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If

            'return to home from SM_ESTOP in motor
            If motor_drive_error(Motor) Then
                completed = YasServoON(Motor, False)
                Wait(0.125)
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If


            If Demo Then Exit Sub
            ' Returns without closing frmOPTMSG if SMStop reports a stop.
            If SMStop(0) = True Then Exit Sub
            If SystemHalt = True Then SystemHalt = False

            ' From here on, errors close the form and show the error at SMYasErr.
            On Error GoTo SMYasErr
            'return to home from SM_ESTOP in motor
            If motor_drive_error(Motor) Then
                completed = YasServoON(Motor, False)
                Wait(0.25)
                completed = YasServoON(Motor, True)
                Wait(0.25)
            End If

            If Not motor_enabled(Motor) Then
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If

            ' Repeats the stop until the axis no longer reports motion, so the search starts from
            ' rest.
            While is_moving(Motor)
                completed = YasSetAccelerationStop(Motor, 200)
                completed = YasMotorStop(Motor)
            End While

            ' Pushers always home at negated Home_Velocity with acceleration 10. The miter uses
            ' AXIS_DIR with 25, and all other axes use AXIS_DIR with 5.
            If Motor = mPusher Or Motor = mPusher2 Then
                completed = YasSetVelocityHome(Motor, Home_Velocity(Motor) * -1)
                completed = YasSetAccelerationHome(Motor, 10)
            Else
                If Motor = mMiter Then
                    completed = YasSetVelocityHome(Motor, Home_Velocity(Motor) * AXIS_DIR(Motor))
                    completed = YasSetAccelerationHome(Motor, 25)
                Else
                    completed = YasSetVelocityHome(Motor, Home_Velocity(Motor) * AXIS_DIR(Motor))
                    completed = YasSetAccelerationHome(Motor, 5)
                End If
            End If
            If Not motor_enabled(Motor) Then
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If
            ' Home_Strength sets the torque used during the search.
            completed = YasSetTorqueHome(Motor, Home_Strength(Motor))
            If Not motor_enabled(Motor) Then
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If
            ' The trigger is driven False and then True after a wait, so each attempt sees a fresh
            ' change to True.
            completed = YasTriggerSetHome(Motor, False)
            If Not motor_enabled(Motor) Then
                completed = YasServoON(Motor, True)
                Wait(0.125)
            End If
            Wait(0.125)
            completed = YasTriggerSetHome(Motor, True)
            ' If the miter is barely moving 0.5 s after the trigger (under 0.5), the trigger is
            ' toggled again with 1 s waits.
            If Motor = mMiter Then
                Wait(0.5)
                If Math.Abs(YasReadVelocity(Motor)) < 0.5 Then
                    Wait(0.5)
                    completed = YasTriggerSetHome(Motor, False)
                    Wait(1)
                    completed = YasTriggerSetHome(Motor, True)
                    Wait(1)
                End If
            End If


            ' Outside these two versions, a motor that drops out after the trigger is reported and
            ' cycled, and the sub exits without marking home.
            If RhinoVersion <> RV.v100_Sigma5 And RhinoVersion <> RV.v545 Then
                If Not motor_enabled(Motor) Then
                    frmOPTMSG.Visible = False
                    MsgBox(GetMotorNameFromIndex(Motor) & " MOTOR NOT ACTIVE")
                    completed = YasServoON(Motor, False)
                    Wait(0.125)
                    completed = YasServoON(Motor, True)
                    Wait(0.125)
                    Exit Sub
                End If

            End If

            ' Spins with no wait until the velocity falls to 0.005 or less. An e-stop ends at
            ' SMDone, and a halt restarts the search.
            While Math.Abs(YasReadVelocity(Motor)) > 0.005
                If SMStop(0) = True Then GoTo SMDone
                If SystemHalt = True Then SystemHalt = False : GoTo RetryHome
            End While

            Wait(0.125)

            ' Polls every 0.1 s until the drive reports home complete, with the same stop and halt
            ' exits.
            While home_complete(Motor) = False
                If SMStop(0) = True Then GoTo SMDone
                If SystemHalt = True Then SystemHalt = False : GoTo RetryHome
                Wait(0.1)
            End While

            completed = YasTriggerSetHome(Motor, False)
            Wait(0.2)
            If Motor = mMiter Then
                Wait(0.125)
            End If

            ' Except on the RhinoStop versions, the axis then moves to TempPos.
            If RhinoVersion <> RV.vRhinoStop_2 And RhinoVersion <> RV.vRhinoStop_1 Then
                Call SMMove(TempPos, Motor, False, False, 0, False, True, 0)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then SystemHalt = False : GoTo RetryHome
            End If
            Wait(0.1)
            ' Waits until the velocity settles below 0.035 before any operator check.
            While Math.Abs(YasReadVelocity(Motor)) > 0.035
                Wait(0.05)
            End While

            ' On miter machines not in this list, the operator must confirm 90 degrees; answering
            ' no restarts the search.
            If Motor = mMiter And Not RhinoVersion = RV.v1350 And Not RhinoVersion = RV.v1650 And Not RhinoVersion = RV.v545_2 And Not RhinoVersion = RV.v9600 And Not RhinoVersion = RV.v9600FS And Not RhinoVersion = RV.v9700 And Not RhinoVersion = RV.v345 And Not RhinoVersion = RV.v9700FS Then
                If Not CALTENIX.OptYesNo("IS THE SAW ANGLE AT 90?", False, 0) Then GoTo RetryHome
            End If

            ' A gripper at or beyond its outside position releases its clamps and lift outputs.
            If Motor = mGripper And SMPosition(mGripper, False) >= GripperOutsidePos Then
                Turn_Off_AllGripperClamps()
                If bHasMiter Then Yas1.TurnOffOutput(OUTFEED_LIFT) Else Yas1.TurnOffOutput(CONVEYOR_LIFT_UL)
                If bHasMiter Then
                    Yas1.TurnOffOutput(BACKFENCE_STOPPER)
                    Turn_Off_GripperHClamp()
                End If
                Turn_Off_GripperHClamp()
            End If

            ' The axis is marked homed before the final settle; stroke axes wait longer, 0.35 s.
            MarkAsHomed(Motor)
            If Motor = mStroke Or Motor = mStroke2 Then
                Wait(0.35)
            Else
                Wait(0.1)
            End If

            While Math.Abs(YasReadVelocity(Motor)) > 0.035
                Wait(0.05)
            End While

            ' Builds the output index from digits. Example: Motor 3 gives "10" & "3" = 103, and
            ' Motor 12 gives "1" & "12" = 112; that entry is then cleared.
            If bHasDoorMachineCabinet AndAlso (Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4) Then
                If Motor < 10 Then
                    Ax1 = CInt(CStr(10) & CStr(Motor))
                Else
                    Ax1 = CInt(CStr(1) & CStr(Motor))
                End If
                Output_Array(Ax1) = False
            End If


            frmOPTMSG.Visible = False

            aHomeStatus(Motor) = "Complete"

            TurnOffOutput(MEASURE_CYLINDER)


            ' A halt raised during the move or the waits repeats the whole homing.
            If SystemHalt = True Then SystemHalt = False : GoTo RetryHome


            Exit While
        End While

' Reached after an e-stop during the waits; the form is closed and the axis is not marked
' complete.
SMDone:
        If frmOPTMSG IsNot Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        Exit Sub
' Any error closes the form, shows the message and leaves without marking the axis homed.
SMYasErr:
        If frmOPTMSG IsNot Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "Yaskawa Motor Error!")
        Exit Sub
    End Sub


End Class
