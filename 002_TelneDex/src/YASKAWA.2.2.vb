Imports System.math
Imports MSIYaskawaControlsInterpolated
Imports MSIYaskawa1400
Partial Public Class YASKAWA

    ''' <summary>
    ''' Starts one spindle with its coolant and, by default, waits until it turns. Returns True when
    ''' it runs, in Demo or test runs, or when CheckVelocity is False. Returns False on stop, halt,
    ''' operator decline or error.
    ''' </summary>
    Function Drill_ON(ByVal FabAxis As Integer, ByVal RPM As Single, Optional CheckVelocity As Boolean = True) As Boolean
        On Error GoTo Err_Renamed
        Dim Cutter_Velocity As Single
        Dim framecheck As Boolean
        Dim TimeOutCounter As Integer
        Dim TimeOutCounterTries As Integer
        Dim Draw_Hard_Edge_Command As Boolean
        Dim WaitTime As Single
        Dim msg As String
        TimeOutCounter = 0
        TimeOutCounterTries = 0

        ' Demo and test runs return True without touching outputs or drives.
        If Demo = True Then Drill_ON = True : Exit Function
        If TestSettings.bTestRun Then Drill_ON = True : Exit Function

        If RPM > 18000 Then RPM = 18000  ' max value that can be sent through one word in Yaskawa

        ' Maps the DRILL_ constant to a case number 1 to 4. A value matching no case starts
        ' nothing, and the function still returns True.
        Select Case FabAxis
            Case DRILL_TOP : FabAxis = 1
            Case DRILL_FNT : FabAxis = 2
            Case DRILL_BTM : FabAxis = 3
            Case DRILL_BACK : FabAxis = 4
        End Select
        Do
            framecheck = True

            Select Case FabAxis
                Case Is = 1	   'DRILL_TOP
                    TurnOnOutput(COOL_TOP)


                    ' The top and back drives cycle the enable with no pause between off and on,
                    ' while front and bottom pause 0.125 s.
                    If Not motor_enabled(DRILL_TOP) Then
                        completed = YasServoON(DRILL_TOP, False)
                        completed = YasServoON(DRILL_TOP, True)
                    End If

                    If motor_drive_error(DRILL_TOP) Then
                        completed = YasServoON(DRILL_TOP, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_TOP, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If

                    completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                    completed = YasSetVelocityJog(DRILL_TOP, RPM)
                    completed = YasTriggerJog(DRILL_TOP, True)
                    ' With CheckVelocity False the jog is only triggered. The stop checks below
                    ' still run, and the function returns True without waiting for speed.
                    If CheckVelocity = True Then

                    Else
                        Exit Select
                    End If
                    ' Jumps straight to the motion check, so the first pass skips the wait and the
                    ' timeout count.
                    GoTo GoTo_TOP_CHECK
GoTo_TOP_1:

                    If (SMStop(0, False)) Then Exit Function
                    If (Stop_Button(0) Or SystemHalt) Then Exit Function
                    WaitTime = 0.1
                    Wait(WaitTime)
                    TimeOutCounter += 1
                    ' Each poll waits 0.1 s, so the drive is restarted after 21 slow polls, about
                    ' 2.1 s. On the sixth timeout the restart is replaced by the operator prompt.
                    If TimeOutCounter > 20 Then
                        TimeOutCounterTries += 1
                        If TimeOutCounterTries > 5 Then
                            msg = "TOP SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_TOP))
                            ' Neither counter is reset before a retry, so after a retry the next
                            ' slow poll asks the operator again at once.
                            If OptRetry(msg, True, False) Then
                                Continue Do
                            Else
                                Drill_ON = False
                                Exit Function
                            End If
                        End If
                        TimeOutCounter = 0
                        completed = YasServoON(DRILL_TOP, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_TOP, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                        completed = YasSetVelocityJog(DRILL_TOP, RPM)
                        completed = YasTriggerJog(DRILL_TOP, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
GoTo_TOP_CHECK:
                    ' A reading of 0.015 or less counts as standstill, and anything above it ends
                    ' the standstill wait.
                    If Math.Abs(YasReadVelocity(DRILL_TOP)) < 0.015 Then GoTo GoTo_TOP_1
GoTo_TOP_2:

                    Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_TOP))
                    ' Below 30 the drive is cycled off and on with half-second pauses and the
                    ' whole start is repeated. This path leaves the timeout counters as they are.
                    If Math.Abs(Cutter_Velocity) < 30 Then
                        Application.DoEvents()
                        WaitTime = 0.5
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_TOP, False)
                        WaitTime = 0.5
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_TOP, True)
                        WaitTime = 0.5
                        Wait(WaitTime)
                        Continue Do
                    ElseIf Cutter_Velocity > 0 Then
                        GoTo GoTo_TOP_3
                    Else
                        GoTo GoTo_TOP_5
                    End If
GoTo_TOP_4:
                    WaitTime = 0.05
                    Wait(WaitTime)
                    Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_TOP))
                    ' A zero reading skips the speed wait. Without it, RPM divided by zero gives
                    ' infinity and the wait below would never end.
                    If Cutter_Velocity = 0 Then GoTo GoTo_TOP_5
GoTo_TOP_3:
                    ' Waits until the speed is within 0.3% under target, so for RPM 18000 the
                    ' spindle must read at least about 17946. It polls every 0.05 s with no
                    ' timeout and no stop check, and a reading above target passes at once.
                    If (Math.Abs(RPM / Cutter_Velocity) > 1.003) Then GoTo GoTo_TOP_4
GoTo_TOP_5:
                Case Is = 2    'DRILL_FNT
                    TurnOnOutput(COOL_FRONT)

                    If Not motor_enabled(DRILL_FNT) Then
                        completed = YasServoON(DRILL_FNT, False)
                        WaitTime = 0.125
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_FNT, True)
                        WaitTime = 0.125
                        Wait(WaitTime)
                    End If
                    If motor_drive_error(DRILL_FNT) Then
                        completed = YasServoON(DRILL_FNT, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_FNT, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
                    completed = YasSetAccelerationJog(DRILL_FNT, 8000)
                    completed = YasSetVelocityJog(DRILL_FNT, RPM)
                    completed = YasTriggerJog(DRILL_FNT, True)
                    If CheckVelocity = True Then
                    Else
                        Exit Select
                    End If
                    GoTo GoTo_FNT_CHECK
GoTo_FNT_1:

                    If (SMStop(0, False)) Then Exit Function
                    If (Stop_Button(0)) Or SystemHalt Then Exit Function
                    WaitTime = 0.1
                    Wait(WaitTime)
                    TimeOutCounter += 1
                    If TimeOutCounter > 20 Then
                        TimeOutCounterTries += 1
                        If TimeOutCounterTries > 5 Then
                            msg = "FRONT SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_FNT))
                            If OptRetry(msg, True, False) Then
                                Continue Do
                            Else
                                Drill_ON = False
                                Exit Function
                            End If
                        End If
                        TimeOutCounter = 0
                        completed = YasServoON(DRILL_FNT, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_FNT, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasSetAccelerationJog(DRILL_FNT, 8000)
                        completed = YasSetVelocityJog(DRILL_FNT, RPM)
                        completed = YasTriggerJog(DRILL_FNT, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
GoTo_FNT_CHECK:
                    ' The front, bottom and back spindles only wait for motion above 0.015, not
                    ' for the target speed.
                    If Math.Abs(YasReadVelocity(DRILL_FNT)) < 0.015 Then GoTo GoTo_FNT_1
                Case Is = 3    'bottom
                    ' With mBZ at -1 the bottom spindle is left alone, coolant included, and the
                    ' function returns False.
                    If mBZ = -1 Then Exit Function
                    TurnOnOutput(COOL_BOTTOM)

                    If Not motor_enabled(DRILL_BTM) Then
                        completed = YasServoON(DRILL_BTM, False)
                        WaitTime = 0.125
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_BTM, True)
                        WaitTime = 0.125
                        Wait(WaitTime)
                    End If
                    If motor_drive_error(DRILL_BTM) Then
                        completed = YasServoON(DRILL_BTM, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_BTM, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
                    completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                    completed = YasSetVelocityJog(DRILL_BTM, RPM)
                    completed = YasTriggerJog(DRILL_BTM, True)
                    If CheckVelocity = True Then
                    Else
                        Exit Select
                    End If
                    GoTo GoTo_BTM_CHECK
GoTo_BTM_1:

                    If (SMStop(0, False)) Then Exit Function
                    If (Stop_Button(0)) Or SystemHalt Then Exit Function
                    WaitTime = 0.1
                    Wait(WaitTime)
                    TimeOutCounter += 1
                    If TimeOutCounter > 20 Then
                        TimeOutCounterTries += 1
                        If TimeOutCounterTries > 5 Then
                            msg = "BOTTOM SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_BTM))
                            If OptRetry(msg, True, False) Then
                                Continue Do
                            Else
                                Drill_ON = False
                                Exit Function
                            End If
                        End If
                        TimeOutCounter = 0
                        completed = YasServoON(DRILL_BTM, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_BTM, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                        completed = YasSetVelocityJog(DRILL_BTM, RPM)
                        completed = YasTriggerJog(DRILL_BTM, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
GoTo_BTM_CHECK:
                    If Math.Abs(YasReadVelocity(DRILL_BTM)) < 0.015 Then GoTo GoTo_BTM_1
                Case Is = 4	'DRILL_BACK
                    TurnOnOutput(COOL_BACK)

                    If Not motor_enabled(DRILL_BACK) Then
                        completed = YasServoON(DRILL_BACK, False)
                        completed = YasServoON(DRILL_BACK, True)
                    End If
                    If motor_drive_error(DRILL_BACK) Then
                        completed = YasServoON(DRILL_BACK, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_BACK, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
                    completed = YasSetAccelerationJog(DRILL_BACK, 8000)
                    completed = YasSetVelocityJog(DRILL_BACK, RPM)
                    completed = YasTriggerJog(DRILL_BACK, True)
                    If CheckVelocity = True Then
                    Else
                        Exit Select
                    End If
                    GoTo GoTo_BACK_CHECK
GoTo_BACK_1:

                    If (SMStop(0, False)) Then Exit Function
                    If (Stop_Button(0)) Or SystemHalt Then Exit Function
                    WaitTime = 0.1
                    Wait(WaitTime)
                    TimeOutCounter += 1
                    If TimeOutCounter > 20 Then
                        TimeOutCounterTries += 1
                        If TimeOutCounterTries > 5 Then
                            msg = "BACK SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_BACK))
                            If OptRetry(msg, True, False) Then
                                Continue Do
                            Else
                                Drill_ON = False
                                Exit Function
                            End If
                        End If
                        TimeOutCounter = 0
                        completed = YasServoON(DRILL_BACK, False)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasServoON(DRILL_BACK, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                        completed = YasSetAccelerationJog(DRILL_BACK, 8000)
                        completed = YasSetVelocityJog(DRILL_BACK, RPM)
                        completed = YasTriggerJog(DRILL_BACK, True)
                        WaitTime = 0.25
                        Wait(WaitTime)
                    End If
GoTo_BACK_CHECK:
                    If Math.Abs(YasReadVelocity(DRILL_BACK)) < 0.015 Then GoTo GoTo_BACK_1
            End Select

            ' A stop after startup returns False without stopping the spindle.
            If (SMStop(0, False)) Then Exit Function
            If Stop_Button(0) Then Exit Function
            ' A halt seen here is cleared and the whole start is repeated. Inside the waits, a
            ' halt instead ends the function with SystemHalt still set.
            If SystemHalt = True Then
                SystemHalt = False
            Else
                Exit Do
            End If
        Loop
        Drill_ON = True
        Exit Function
' Any runtime error is shown to the operator and the function returns False.
Err_Renamed:
        MsgBox(Err.Description)

    End Function
    ''' <summary>
    ''' Only mTX, mBX and mFZ are routed, and any other motorset returns without moving. The queue
    ''' holds an arc of Radius from 0 to 180, a line to (StartX2 - BoxWidth, StartY1), and an arc
    ''' from 180 back to 0.
    ''' </summary>
    Sub Rout_radius_box(ByVal StartX1 As Single, ByVal StartY1 As Single, ByVal StartX2 As Single, ByVal BoxWidth As Single, ByVal BoxHeight As Single, ByVal motorset As Long, ByVal Radius As Single, Optional ByVal FeedRate As Single = 7.5 / 100)
        If motorset = mTX Or motorset = mBX Or motorset = mFZ Then
            Dim waittime As Single

            If Not YasSetInterpolateVelocity(motorset, FeedRate) Then Stop
            If Not YasSetInterpolateAccel(motorset, accel(motorset)) Then Stop
            ' Order matters: settings, clear, fill, build, then run after a fixed 1 s wait.
            If Not YasClearPathQueue(motorset) Then Stop
            If Not YasAddPathQueueArc(motorset, Radius, 0, 180, False) Then Stop
            If Not YasAddPathQueueLine(motorset, StartX2 - BoxWidth, StartY1, False) Then Stop
            If Not YasAddPathQueueArc(motorset, Radius, 180, 0, False) Then Stop
            If Not YasControl2.xWriteMotionTriggerBuildQueue(CInt(motorset)) Then Stop
            waittime = 1
            Wait(waittime)
            If Not YasRunPathQueue(motorset, True) Then Stop

            Dim Axis As Integer
            Select Case motorset
                Case mTX : Axis = DRILL_TOP
                Case mBX : Axis = DRILL_BTM
                Case mFZ : Axis = DRILL_FNT
            End Select
            ' Busy-waits while bit 1024 of the motion status is clear, with no timeout, DoEvents
            ' or stop check. The queue run is switched off only after that bit sets.
            While (YasControl2.xReadMotionStatus(CInt(motorset)) And 1024L) / 1024 = 0


            End While
            If Not YasRunPathQueue(motorset, False) Then Stop
        End If

    End Sub

    ''' <summary>
    ''' Starts top and bottom spindles together, then waits until each turns at 30 or more. It has
    ''' no timeout and loops until both run or a stop or halt ends it.
    ''' </summary>
    Sub Drill_ON_TOP_AND_BOTTOM(ByVal FabAxis As Integer, ByVal RPM As Single, ByVal FABAXIS2 As Integer, ByVal RPM2 As Single)


        Dim Cutter_Velocity As Single
        Dim framecheck As Boolean
        Dim Draw_Hard_Edge_Command As Boolean
        Dim WaitTime As Single
        Dim ITentative As Integer

        If Demo = True Then Exit Sub

        ' Only RPM is clamped, so RPM2 reaches the bottom drive as passed.
        If RPM > 18000 Then RPM = 18000  ' max value that can be sent through one word in Yaskawa

        Do
            framecheck = True

            If Not motor_enabled(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.125
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.125
                Wait(WaitTime)
            End If

            If Not motor_enabled(DRILL_BTM) Then
                completed = YasServoON(DRILL_BTM, False)
                WaitTime = 0.125
                Wait(WaitTime)
                completed = YasServoON(DRILL_BTM, True)
                WaitTime = 0.125
                Wait(WaitTime)
            End If

            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If
            ' The fault check is repeated on the top drive. The bottom drive's fault is handled
            ' later, after the top is turning.
            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If

            completed = YasSetAccelerationJog(DRILL_TOP, 8000)
            completed = YasSetVelocityJog(DRILL_TOP, RPM)
            completed = YasTriggerJog(DRILL_TOP, True)

            completed = YasSetAccelerationJog(DRILL_BTM, 8000)
            completed = YasSetVelocityJog(DRILL_BTM, RPM2)
            completed = YasTriggerJog(DRILL_BTM, True)

            WaitTime = .125              'needs wait..
            Wait(WaitTime)
            GoTo GoTo_HOGGER_BOTH_1

GoTo_BOTH_1:
            ' Stop or halt ends the sub with the spindles as they are and SystemHalt left set.
            If (SMStop(0, False)) Then Exit Sub
            If (Stop_Button(0) Or SystemHalt) Then Exit Sub

            ' framecheck is True again on each pass of the loop, so the first stall per pass gets
            ' a full drive restart and later stalls only toggle the jog. The flag is shared with
            ' the bottom wait, so a top stall leaves the bottom with the lighter restart.
            If framecheck = True Then

                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                framecheck = False

            Else

                completed = YasTriggerJog(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                Application.DoEvents()
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If

GoTo_HOGGER_BOTH_1:

            If Math.Abs(YasReadVelocity(DRILL_TOP)) < 0.015 Then GoTo GoTo_BOTH_1
            Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_TOP))

            ' Below 30 the top drive is cycled and the whole pair start repeats, which re-triggers
            ' the bottom too.
            If Math.Abs(Cutter_Velocity) < 30 Then

                Application.DoEvents()
                WaitTime = 0.5
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.5
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.5
                Wait(WaitTime)
            Else
                'Start Bottom
                If Math.Abs(YasReadVelocity(DRILL_BTM)) > 0.15 Then Exit Do

                If Not motor_enabled(DRILL_BTM) Then
                    ' Here a disabled bottom drive is only switched on, without the off step used
                    ' above.
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If

                If motor_drive_error(DRILL_BTM) Then

                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If
                completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                completed = YasTriggerJog(DRILL_BTM, True)

                WaitTime = .125              'needs wait..
                Wait(WaitTime)
                GoTo GoTo_MIXEDUP_BOTH_2

GoTo_BOTH_2:
                If (SMStop(0, False)) Then Exit Sub
                If (Stop_Button(0) Or SystemHalt) Then Exit Sub

                If framecheck = True Then

                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                    completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    framecheck = False

                Else

                    completed = YasTriggerJog(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    Application.DoEvents()
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                    completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If

GoTo_MIXEDUP_BOTH_2:
                If Math.Abs(YasReadVelocity(DRILL_BTM)) < 0.015 Then GoTo GoTo_BOTH_2
                Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_BTM))
                If Math.Abs(Cutter_Velocity) < 30 Then

                    Application.DoEvents()
                    WaitTime = 0.5
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.5
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.5
                    Wait(WaitTime)
                Else
                    Exit Do
                End If
                'End BOTTOM
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Checks rollers 1 to 4 in order. A roller is moved only when it reads below 4 and
    ''' TargetPosition is below that roller's limit. The stop button ends the pass.
    ''' </summary>
    Private Sub MoveRollersOutOfPusherPath(ByVal TargetPosition As Double)


        Do
            If (SMPosition(mRoller1, False) < 4) And TargetPosition < SawToTensionRollerIn Then
                SMMove(5, mRoller1, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                ' A halt is cleared and the pass restarts from roller 1, and rollers now reading 4
                ' or more are skipped.
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            If (SMPosition(mRoller2, False) < 4) And TargetPosition < SawToHFabIn Then
                SMMove(5, mRoller2, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If

            If (SMPosition(mRoller3, False) < 4) And TargetPosition < SawToHFabOut Then
                SMMove(5, mRoller3, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            If (SMPosition(mRoller4, False) < 4) And TargetPosition < SawToTensionRollerOut Then
                SMMove(5, mRoller4, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            Exit Do
Goto_moverollers:
        Loop

    End Sub

End Class
