' Moves two servo axes together so they arrive at their targets, and also empties axis path queues
' and takes an axis out of torque control. Y_DualMove checks both targets against the axis limits
' and skips the dual move when one or both axes are already within tolerance. Otherwise it loads
' absolute position, acceleration and velocity into both axes and triggers them one after the
' other, or runs two SMMove calls in turn when the collision check rules out moving both at once.
' It then polls positions and velocities until motion stops, makes one automatic recovery attempt,
' and then asks the operator through OptRetry. The shared completed field only holds the result of
' the last driver call and is never checked here.
Imports System.Threading

Partial Public Class YASKAWA

    ''' <summary>
    ''' Returns True in demo mode, when both axes end within Tol, or when SystemHalt is seen during
    ''' the dual move. Returns False on a stop request, a limit violation, a failed single-axis move
    ''' or a declined retry. A velocity of 0 selects the axis default from Vel.
    ''' </summary>
    Function Y_DualMove(ByVal motorA As Integer, ByVal PositionA As Single, ByVal motorB As Integer, ByVal PositionB As Single, Optional ByVal velocityA As Double = 0, Optional ByVal velocityB As Double = 0, Optional ByVal skip_miter_offset_wait As Boolean = False) As Boolean
        'moves motorA and motorB at the same time to arrive at their commanded positions together
        Dim i As Integer
        Dim tmpPositionA As Single, tmpPositionB As Single, stopwatch As Single
        Dim curPositionA As Single, curPositionB As Single
        Dim result As Boolean
        ' Starts as True, so axis pairs not covered by the collision checks below move at the same
        ' time; False forces the moves to run one after the other.
        Dim FAB_position As Boolean = True
        Dim ErrMsg As String

        ' three modes: 600, rollformer/saw, and default
        ' based on RhinoVersion

        If (Demo = True) Then
            Return True
        End If

        If Stop_Button(0) OrElse SMStop(0, False) Then
            Return False
        End If

        ' On 600 machines a pair that includes any Y axis (mTY, mFY, mBY) is never moved together.
        ' Two Y axes are rejected outright; otherwise only the non-Y axis moves and the Y target
        ' is ignored.
        If Is600 Then
            If motorA = mTY Or motorA = mFY Or motorA = mBY Then
                Select Case motorB
                    Case mTY, mFY, mBY
                        Return False
                    Case Else
                        result = SMMove(PositionB, motorB, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then Return False
                        ' SystemHalt is reset to False here and reported as a failed move.
                        If SystemHalt Then SystemHalt = False : Return False
                End Select
                Return result
            End If
            If motorB = mTY Or motorB = mFY Or motorB = mBY Then
                Select Case motorA
                    Case mTY, mFY, mBY
                        Return False
                    Case Else
                        result = SMMove(PositionA, motorA, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then Return False
                        If SystemHalt Then SystemHalt = False : Return False
                End Select
                Return result
            End If
        End If

        ' Each target must lie within MinDim to MaxDim for its axis. The first violation is shown
        ' to the operator and no motor is commanded.
        If PositionA < MinDim(motorA) Then
            ErrMsg = "Move is too Small! on axis " & AXIS_NAME(motorA) & Format(PositionA, UoMformat)
            OPTMSG(ErrMsg, True)
            Return False
        End If

        If PositionA > MaxDim(motorA) Then
            ErrMsg = "Move is too Large! on axis " & AXIS_NAME(motorA) & Format(PositionA, UoMformat)
            OPTMSG(ErrMsg, True)
            Return False
        End If

        If PositionB < MinDim(motorB) Then
            ErrMsg = "Move is too Small! on axis " & AXIS_NAME(motorB) & Format(PositionB, UoMformat)
            OPTMSG(ErrMsg, True)
            Return False
        End If

        If PositionB > MaxDim(motorB) Then
            ErrMsg = "Move is too Large! on axis " & AXIS_NAME(motorB) & Format(PositionB, UoMformat)
            OPTMSG(ErrMsg, True)
            Return False
        End If

        ' Only pairs among mTZ, mBZ and mFX are checked, in either order. The check gets the
        ' current X/Y of each head and the diameter of tool 1, 2 or 3 for the T, F or B head, so
        ' it looks at where the heads are now, not at the targets.
        Select Case motorB
            Case mTZ
                Select Case motorA
                    Case mBZ
                        FAB_position = CollisionChecker(SMPosition(mTX, False), SMPosition(mTY, False), SMPosition(mBX, False), SMPosition(mBY, False), tool(1).DrillDia, tool(3).DrillDia)
                    Case mFX
                        FAB_position = CollisionChecker(SMPosition(mTX, False), SMPosition(mTY, False), SMPosition(mFX, False), SMPosition(mFY, False), tool(1).DrillDia, tool(2).DrillDia)
                End Select
            Case mBZ
                Select Case motorA
                    Case mTZ
                        FAB_position = CollisionChecker(SMPosition(mBX, False), SMPosition(mBY, False), SMPosition(mTX, False), SMPosition(mTY, False), tool(3).DrillDia, tool(1).DrillDia)
                    Case mFX
                        FAB_position = CollisionChecker(SMPosition(mBX, False), SMPosition(mBY, False), SMPosition(mFX, False), SMPosition(mFY, False), tool(3).DrillDia, tool(2).DrillDia)
                End Select
            Case mFX
                Select Case motorA
                    Case mBZ
                        FAB_position = CollisionChecker(SMPosition(mFX, False), SMPosition(mFY, False), SMPosition(mBX, False), SMPosition(mBY, False), tool(2).DrillDia, tool(3).DrillDia)
                    Case mTZ
                        FAB_position = CollisionChecker(SMPosition(mFX, False), SMPosition(mFY, False), SMPosition(mTX, False), SMPosition(mTY, False), tool(2).DrillDia, tool(1).DrillDia)
                End Select
        End Select

        ' first check to see if we are already at the position
        If Math.Abs(SMPosition(motorA, False) - PositionA) < Tol(motorA) And Math.Abs(SMPosition(motorB, False) - PositionB) < Tol(motorB) Then
            ' Both axes are already inside tolerance, so nothing moves. If only one is outside,
            ' that axis alone goes through SMMove below. A difference exactly equal to Tol matches
            ' none of the three branches, so such a pair goes on to the dual move.
            Return True
        ElseIf Math.Abs(SMPosition(motorA, False) - PositionA) < Tol(motorA) And Math.Abs(SMPosition(motorB, False) - PositionB) > Tol(motorB) Then
            result = SMMove(PositionB, motorB, False, False, 0, False, False, 0)
            If result Then
                If Stop_Button(0) Then Return False
                If SystemHalt Then SystemHalt = False : Return False
                Return True
            Else
                Return False
            End If
        ElseIf Math.Abs(SMPosition(motorB, False) - PositionB) < Tol(motorB) And Math.Abs(SMPosition(motorA, False) - PositionA) > Tol(motorA) Then
            result = SMMove(PositionA, motorA, False, False, 0, False, False, 0)
            If result Then
                If Stop_Button(0) Then Return False
                If SystemHalt Then SystemHalt = False : Return False
                Return True
            Else
                Return False
            End If
        End If

        ' Both trigger types are switched off on both axes before any new target is written.
        completed = YasTriggerAbsoluteState(motorA, False)
        completed = YasTriggerRelativeState(motorA, False)
        completed = YasTriggerAbsoluteState(motorB, False)
        completed = YasTriggerRelativeState(motorB, False)

        ' Allows one automatic recovery attempt (servo cycle and path queue restart) before a miss
        ' is reported to the operator.
        Dim initialState As Boolean = True
        Dim posA_stopped, posB_stopped As Boolean

        Do
            ' stop any running motor
            If YasReadStatus(motorA) = 2 Then MotorHalt(motorA)
            If YasReadStatus(motorB) = 2 Then MotorHalt(motorB)

            ' These snapshots and the stopwatch start the settle loop, which measures movement
            ' from where the axes stood before the trigger.
            tmpPositionA = SMPosition(motorA, False)
            tmpPositionB = SMPosition(motorB, False)
            stopwatch = DateAndTime.Timer

            ' in the event of two or more axes being used in a move that would break tool offset logic, have different logic for the DualMove
            If SMPosition(motorA, False) > PositionA Then
                ' Whenever axis A has to travel to a smaller value, the simultaneous path is used
                ' even if the collision check returned False.
                FAB_position = True
            End If

            ' set up the move
            If (FAB_position) Then
                ' Both axes are fully loaded before either one is triggered, so B is ready when it
                ' is triggered right after A.
                completed = YasSetPositionAbsolute(motorA, PositionA)
                completed = YasSetAccelerationAbsolute(motorA, accel(motorA))
                If velocityA = 0 Then
                    completed = YasSetVelocityAbsolute(motorA, Vel(motorA))
                Else
                    completed = YasSetVelocityAbsolute(motorA, velocityA)
                End If

                completed = YasSetPositionAbsolute(motorB, PositionB)
                completed = YasSetAccelerationAbsolute(motorB, accel(motorB))
                If velocityB = 0 Then
                    completed = YasSetVelocityAbsolute(motorB, Vel(motorB))
                Else
                    completed = YasSetVelocityAbsolute(motorB, velocityB)
                End If

                completed = YasTriggerAbsolute(motorA)

                'added 11/21/2014 to fix miter skew problem
                'needs to wait for motor A to complete move before triggering Axis B
                If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
                    ' A is triggered before B. For the stroke pair on these versions B waits
                    ' MiterOffsetDelay / MiterFeed + 0.001. For example, delay 4 and MiterFeed 2
                    ' gives Wait(2.001).
                    If skip_miter_offset_wait = False Then
                        If motorA = mStroke And motorB = mStroke2 Then
                            ' A MiterFeed below 1 is replaced by 2 and kept, which also keeps the
                            ' division below from using zero.
                            If MiterFeed < 1 Then MiterFeed = 2
                            Wait(MiterOffsetDelay / MiterFeed + 0.001)
                        End If
                    End If
                End If
                '******
                completed = YasTriggerAbsolute(motorB)


            Else
                ' Sequential path, where A finishes its SMMove before B starts. A stop request
                ' returns False, while SystemHalt returns True after the oilers are stopped.
                SMMove(PositionA, motorA, False, False, 0, False, False, 0)
                If SMStop(0, False) Or Stop_Button(0) Then StopAllOilers() : Return False
                If SystemHalt Then StopAllOilers() : Return True
                SMMove(PositionB, motorB, False, False, 0, False, False, 0)
                If SMStop(0, False) Or Stop_Button(0) Then StopAllOilers() : Return False
                If SystemHalt Then StopAllOilers() : Return True
            End If

            ' when we reach this point, it is "initialized" and ready to move
            ' keep checking status until the motor is done
            Do While Math.Abs(DateAndTime.Timer - stopwatch) < 0.45
                ' Settle loop, polled every 0.05 s. A change above 0.01 on either axis updates
                ' that axis's reference and restarts the 0.45 s window. The loop ends as soon as
                ' one poll sees both axes unchanged, or when 0.45 s pass with no update. Example:
                ' if A moves 0.2 between polls, the stopwatch resets; if on the next poll both
                ' moved less than 0.01, the loop exits.
                curPositionA = SMPosition(motorA, False)
                curPositionB = SMPosition(motorB, False)
                If SMStop(0, False) Or Stop_Button(0) Then StopAllOilers() : Return False
                If SystemHalt Then StopAllOilers() : Return True
                If Math.Abs(curPositionA - tmpPositionA) > 0.01 Then
                    tmpPositionA = curPositionA
                    stopwatch = DateAndTime.Timer
                    posA_stopped = False
                Else
                    posA_stopped = True
                End If
                If Math.Abs(curPositionB - tmpPositionB) > 0.01 Then
                    tmpPositionB = curPositionB
                    stopwatch = DateAndTime.Timer
                    posB_stopped = False
                Else
                    posB_stopped = True
                End If

                Wait(0.05)
                If posA_stopped And posB_stopped Then Exit Do
            Loop

            ' limit on the velocity wait loop
            i = 0
            ' Waits for both reported velocities to drop to 0.035 or below. After 500 polls of
            ' 0.05 s (at least about 25 s) it simply goes on to the position check rather than
            ' failing.
            Do While Math.Abs(YasReadVelocity(motorA)) > 0.035 Or Math.Abs(YasReadVelocity(motorB)) > 0.035
                Wait(0.05)
                i += 1
                If i > 500 Then Exit Do
            Loop

            ' Arrival compares each target with the absolute value of the reported position, so a
            ' reading of -10.0 counts as reaching a target of 10.0.
            If Math.Abs(PositionA - Math.Abs(SMPosition(motorA, False))) <= Tol(motorA) And Math.Abs(PositionB - Math.Abs(SMPosition(motorB, False))) <= Tol(motorB) Then
                Return True
            End If

            ' On the first miss, servo power is switched off and back on with 0.25 s pauses, and
            ' the path queue of one axis per head is cleared and run. The loop then repeats the
            ' whole move, starting from the halt step.
            If initialState Then
                initialState = Not initialState

                completed = YasServoON(motorA, False)
                completed = YasServoON(motorB, False)
                Wait(0.25)
                completed = YasServoON(motorA, True)
                completed = YasServoON(motorB, True)
                Wait(0.25)

                Dim motorC, motorD As Integer

                ' Each head group maps to a fixed axis whose path queue is restarted: T to mTX, F
                ' to mFZ, B to mBX, Back to mBackZ. Any other axis gets -1 and is skipped.
                Select Case motorA
                    Case mTX, mTY, mTZ
                        motorC = mTX
                    Case mFX, mFY, mFZ
                        motorC = mFZ
                    Case mBX, mBY, mBZ
                        motorC = mBX
                    Case mBackX, mBackY, mBackZ
                        motorC = mBackZ
                    Case Else
                        motorC = -1
                End Select

                Select Case motorB
                    Case mTX, mTY, mTZ
                        motorD = mTX
                    Case mFX, mFY, mFZ
                        motorD = mFZ
                    Case mBX, mBY, mBZ
                        motorD = mBX
                    Case mBackX, mBackY, mBackZ
                        motorD = mBackZ
                    Case Else
                        motorD = -1
                End Select

                If motorC <> -1 Then
                    YasClearPathQueue(motorC)   'clear pattern buffer
                    YasRunPathQueue(motorC, False)
                End If

                If motorD <> -1 Then
                    YasClearPathQueue(motorD)   'clear pattern buffer
                    YasRunPathQueue(motorD, False)
                End If

            Else
                ' On the second miss, after a final stop and halt check, both axes are halted and
                ' Stop_Button(0) is held set while the error, with actual and target positions, is
                ' logged and shown.
                If Stop_Button(0) Then StopAllOilers() : Return False
                If SystemHalt Then StopAllOilers() : Return True

                Dim err As New System.Text.StringBuilder
                err.Append(vbNewLine)
                err.Append("Actual " & AXIS_NAME(motorA) & " Pos: " & Math.Abs(SMPosition(motorA, False)).ToString & vbNewLine)
                err.Append("Calculated " & AXIS_NAME(motorA) & " Pos: " & PositionA.ToString & vbNewLine)
                err.Append(" Actual " & AXIS_NAME(motorB) & " Pos: " & Math.Abs(SMPosition(motorB, False)).ToString & vbNewLine)
                err.Append(" Calculated " & AXIS_NAME(motorB) & " Pos: " & PositionB.ToString)

                SMHalt(motorA, False)
                SMHalt(motorB, False)

                Stop_Button(0) = True
                AppendError("MOTOR STOPPED - CHECK RAIL FOR OBSTRUCTIONS" & err.ToString)
                ErrMsg = "MOTOR STOPPED - CHECK RAIL FOR OBSTRUCTIONS" & err.ToString
                ' Declining leaves the loop and returns False. Accepting re-arms the single
                ' automatic recovery and clears Stop_Button(0); otherwise the next settle loop
                ' would return False at once.
                If Not OptRetry(ErrMsg, True, True) Then
                    Exit Do
                End If
                initialState = True
                Stop_Button(0) = False

            End If
        Loop

        ' Reached only when the operator declines the retry, since that is the only exit from the
        ' outer loop.
        Return False

    End Function

    ''' <summary>
    ''' Clears the path queues of all nine T, F and B axes; completed keeps only the last call's
    ''' result.
    ''' </summary>
    Sub clear_pattern_que()

        completed = YasClearPathQueue(mTZ)
        completed = YasClearPathQueue(mTX)
        completed = YasClearPathQueue(mTY)

        completed = YasClearPathQueue(mFZ)
        completed = YasClearPathQueue(mFX)
        completed = YasClearPathQueue(mFY)

        completed = YasClearPathQueue(mBZ)
        completed = YasClearPathQueue(mBX)
        completed = YasClearPathQueue(mBY)

    End Sub

    ''' <summary>
    ''' Holds the axis where it stands by making its current position the target, with default
    ''' acceleration and velocity and a Move_Strength torque limit. It then re-enables absolute
    ''' triggering, turns the torque trigger off and pauses 0.1 s.
    ''' </summary>
    Sub ResetTorqueMove(ByVal Motor As Integer)
        'Makes the motor come to an immediate stop and no longer be in torque control

        If Motor < 0 Then Exit Sub

        ' Absolute triggering stays off while position, acceleration, velocity and torque limit
        ' are rewritten, and is switched back on only after all of them are set.
        completed = YasTriggerAbsoluteState(Motor, False)

        completed = YasSetPositionAbsolute(Motor, SMPosition(Motor, False))
        completed = YasSetAccelerationAbsolute(Motor, accel(Motor))
        completed = YasSetVelocityAbsolute(Motor, Vel(Motor))
        completed = YasSetTorqueLimit(Motor, Move_Strength(Motor))
        completed = YasTriggerAbsoluteState(Motor, True)
        completed = YasTriggerTorque(Motor, False)

        Wait(0.1)

    End Sub


End Class
