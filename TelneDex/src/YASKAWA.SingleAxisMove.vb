Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Threading
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Sheets.v4
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports System.Math
Imports System.Text.RegularExpressions

Partial Public Class YASKAWA

#Region "THIS IS THE SOURCE TO WHICH YOU CAN ADD CODE"

    ''' <summary>
    ''' True means the move finished, or counted as done: demo mode, skipped pusher moves for
    ''' diagnostics, or a system halt. Every stop, limit, skipped head or failed move leaves the
    ''' result False.
    ''' </summary>
    Public Function Y_Move(ByVal Position As Single, ByVal Motor As Integer, Optional ByVal Relative As Boolean = False, Optional ByVal new_feed_rate As Single = 0, Optional ByVal unattend As Boolean = False, Optional ByVal Acceleration As Single = 0, Optional ByVal TorqueLimit As Single = 0) As Boolean
        On Error GoTo ERRORHANDLER

        ' Local variables used
        Dim before As Single
        Dim after As Single
        Dim changing As Boolean
        Dim changing_counts As Short
        Dim removed_servo_off As Boolean
        Dim kounter As Integer
        Dim message As Object
        Dim orig_pos As Single
        Dim overtime As Double
        Dim timer_wait As Integer
        Dim start_time As Single
        Dim start_position As Single

        Dim i As Integer
        Dim end_position As Single
        Dim min_travel As Single
        Dim max_travel As Single

        Dim TempString, TempString2 As String

        ' An axis index of -1 means no axis; the call returns False.
        If Motor = -1 Then Exit Function

        ' Initialize some variables
        removed_servo_off = False

        ' With a shared front drill, an axis of the inactive head does not move. Its Z is lowered
        ' 1/8" instead, and the call returns without a result.
        If bHasSharedFrontDrill Then
            If FabRun.FrontDrillMode = DrillMode.Front AndAlso (Motor = mBY OrElse Motor = mBX) Then
                Y_UnattendedMove(mBZ, 0.125, 0, False)    'Move drills down 1/8"
                Exit Function
            ElseIf FabRun.FrontDrillMode = DrillMode.AllDrillsButFront AndAlso (Motor = mFY OrElse Motor = mFX) Then
                Y_UnattendedMove(mFZ, 0.125, 0, False)    'Move drills down 1/8"
                Exit Function
            End If
        End If

        ' Take bevel gate down move Bevel stroke up
        If BEVEL_GATE > -1 AndAlso ((Motor = mBevelStroke And Position >= 0.3) OrElse Motor = mBevel) Then
            ' If the bevel gate cannot be lowered, the bevel or stroke move is refused.
            If MoveBevelGateDown(Motor, False) Then
            Else
                Return False
            End If
        End If

        ' If Ruler and check that the stop is there
        If Motor = mMiter AndAlso RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO") Then
            ' check if inside of 0.010
            If Abs(Position - 90) > 0.01 AndAlso Abs(Position - 45) > 0.01 AndAlso Abs(Position - 135) > 0.01 Then 'Can't include the extra as it messes with the trim
                ' For this configuration the miter must be within 0.01 of 45, 90 or 135, with no
                ' trim allowance.
                TempString = "ANGLE CAN ONLY BE 45, 90, OR 135"
                OPTMSG(TempString, False)    'Ver-1.43BF -
                Y_Move = False
                Exit Function
            End If
        End If

        ' Ver 1.47.011
        ' to run the auto diagnostics we need these moves to have no action
        If TestSettings.bSkipPusherMoves And Motor = mPusher Then
            ' most likely doing auto diagnostics and we want to avoid all the movement,
            ' then just ignore the request as-if we moved it successfully
            Return True
        End If

        ' Make sure that we are not commanding the push moves into the saw 
        If Motor = mPusher And Position < SMPosition(mPusher, False) Then
            ' check if the drills are open, and if so move them to close the limit
            VerticalClampsOff()
            ' wait till closed
            Wait(1 / 10)
            '**Ver1.43B3 Bugfix for new PB if PB too thick to clear up drills as PB pushed into saw
            If bHasDrills And Position < SAW_TO_DRILL_OFFSET Then
                ' Drills are parked when the pusher target is inside the saw-to-drill distance, so
                ' the part does not hit them.
                ParkDrills("")
            End If
        End If

        If Motor = mPusher Then CheckRollerClamps()

        ' record the timing in case we need to move clamps
        If Motor = mPusher AndAlso Position < SMPosition(mPusher, False) Then
            ' Clamp wiring differs by machine. An index of -1 means that output is absent, so
            ' split saw clamps fall back to a single saw clamp. The half-second wait only happens
            ' when a clamp output is on.
            If bHasDrills Then
                If CLAMP_SAW_IN <> -1 Then
                    If Motor = mPusher And (Output_Array(CLAMP_F_IN) Or Output_Array(CLAMP_F_OUT) Or Output_Array(CLAMP_SAW_IN) Or Output_Array(CLAMP_SAW_OUT)) Then
                        VerticalClampsOff() ' open all clamps
                        Wait(1 / 2)
                    End If
                Else
                    If CLAMP_SAW <> -1 Then
                        If Motor = mPusher And (Output_Array(CLAMP_F_IN) Or Output_Array(CLAMP_F_OUT) Or Output_Array(CLAMP_SAW)) Then
                            VerticalClampsOff() ' open all clamps
                            Wait(1 / 2)
                        End If
                    End If
                End If
            Else
                If CLAMP_SAW_IN <> -1 Then
                    If Motor = mPusher And (Output_Array(CLAMP_SAW_IN) Or Output_Array(CLAMP_SAW_OUT)) Then
                        VerticalClampsOff() ' open all clamps
                        Wait(1 / 2)
                    End If
                Else
                    If CLAMP_SAW <> -1 Then
                        If Motor = mPusher And Output_Array(CLAMP_SAW) Then
                            VerticalClampsOff() ' open all clamps
                            Wait(1 / 2)
                        End If
                    End If
                End If
            End If
        End If

        ' reset the stop under we figure out a better way to clear stops for everything
        If Stop_Button(0) AndAlso Not SMStop(mPusher, False) Then Stop_Button(0) = False

        ' demo mode
        If Demo Then
            ' Demo mode only records the target for indexes inside the table, then reports success
            ' before any stop check.
            If Motor > 0 AndAlso Motor < DEMO_POSITIONS.Count Then DEMO_POSITIONS(Motor) = Position
            Y_Move = True
            Exit Function
        End If

        ' If there is a stop we can halt the move
        If Stop_Button(0) Then ' The user wants to halt
            Exit Function
        End If

        If SMStop(0, False) Then ' External Stop
            Exit Function
        End If

        ' A system halt counts as success so callers do not treat belt tensioning as a fault.
        If SystemHalt Then ' general stop - mostly belt tensioning
            Y_Move = True
            Exit Function
        End If

        ' Axes of a skipped fabrication head are ignored unless slides are being parked for the
        ' robot.
        If Not bParkingSlidesForRobot Then
            If SkipTopFab1 Then
                If Motor = mTX Or Motor = mTZ Or Motor = mTY Then Exit Function
            End If
            If SkipFrontFab1 Then
                If Motor = mFX Or Motor = mFZ Or Motor = mFY Then Exit Function
            End If
            If SkipBottomFab1 Then
                If Motor = mBX Or Motor = mBZ Or Motor = mBY Then Exit Function
            End If
        End If

        ' Miter limits may be stored in reverse order, so the smaller one is taken as the minimum.
        If Motor = mMiter Then
            ' check if we are going less than the limit, if so ... OPTMSG
            If MinDim(Motor) > MaxDim(Motor) Then
                max_travel = MinDim(Motor)
                min_travel = MaxDim(Motor)
            Else
                max_travel = MaxDim(Motor)
                min_travel = MinDim(Motor)
            End If
            If Position < min_travel Then
                TempString = GetMotorName(AXIS_NAME(Motor)) & " Position is too Small! --- " & Format(Position, UoMformat) & "Must be greater than " & min_travel
                OPTMSG(TempString, True)    'Ver-1.43BF -
                Exit Function
            ElseIf Position > max_travel Then
                TempString = GetMotorName(AXIS_NAME(Motor)) & " Position is too Large! --- " & Format(Position, UoMformat) & "Must be less than " & max_travel
                OPTMSG(TempString, True)    'Ver-1.43BF - 
                Exit Function
            End If
        Else
            If Position < MinDim(Motor) Then
                TempString = GetMotorName(AXIS_NAME(Motor)) & " Position is too Small! --- " & Format(Position, UoMformat)
                OPTMSG(TempString, True)    'Ver-1.43BF - 
                Exit Function
            ElseIf Position > MaxDim(Motor) Then
                TempString = GetMotorName(AXIS_NAME(Motor)) & "  Position is too Large! --- " & Format(Position, UoMformat)
                OPTMSG(TempString, True)    'Ver-1.43BF - 
                Exit Function
            End If
        End If
        ' The clamps are opened again right before the pusher is sent back toward the saw.
        If Motor = mPusher And Position < SMPosition(mPusher, False) Then
            VerticalClampsOff() ' open all clamps
            Wait(1 / 10)        ' 100 ms
        End If

        ' set conveyor accel stop when needed
        If Motor = mConveyor Or Motor = mConveyorUL Then completed = YasSetAccelerationStop(mConveyor, 205)

        ' Starting as True makes the first missed position cycle the servo off and on and resend
        ' the move without asking. That branch clears the flag, so a second miss goes to the
        ' operator retry prompt, and accepting the retry sets it again.
        removed_servo_off = True
        CheckMotorIsEnabled(Motor)

        ' Yaskawa write the position in the registers 
        Do
            ' Both triggers are cleared at the top of every pass, including retries, before the
            ' new position, speed and torque are loaded.
            completed = YasTriggerAbsoluteState(Motor, False)
            If Motor = mPusher Then
                If Not bIsSigma7 Then
                    ' On drives that are not Sigma7, the pusher gets 20 ms between clearing the
                    ' absolute and relative triggers.
                    Wait(1 / 50)
                End If
            End If
            completed = YasTriggerRelativeState(Motor, False)

            ' WRITE THE POSITION IN THE REGISTER
            before = SMPosition(Motor, False)
            start_time = DateAndTime.Timer

            ' 50 ms pause after the triggers drop, before the stop checks and the new values.
            Wait(1 / 20) ' Just a safe guard

            ' ABORT THE OPERATION
            If Stop_Button(0) Then ' The user wants to halt
                StopAllOilers()
                Exit Function
            End If
            If SMStop(0, False) Then ' External Stop
                StopAllOilers()
                Exit Function
            End If
            ' Same rule as above: a stop returns False after stopping the oilers, a halt returns
            ' True.
            If SystemHalt Then ' general halt mostly belt tensioning
                StopAllOilers()
                Y_Move = True
                Exit Function
            End If

            ' ABSOLUTE MOVE
            If Not Relative Then
                ' LOAD THE RELATIVE FLAG (0=absolute)
                ' LOAD POSITION
                completed = YasSetPositionAbsolute(Motor, Position)

                ' SET BASE ACCEL COMMAND

                ' LOAD THE ACCELERATION
                If Acceleration = Nothing Then
                    ' A Single compared with Nothing tests for 0, so 0 for acceleration, feed rate
                    ' or torque means use the axis default.
                    completed = YasSetAccelerationAbsolute(Motor, accel(Motor))
                Else
                    completed = YasSetAccelerationAbsolute(Motor, Acceleration)
                End If

                ' SET BASE VELOCITY COMMAND

                ' Ver 1.43q
                If new_feed_rate <> Nothing Then
                    completed = YasSetVelocityAbsolute(Motor, new_feed_rate)
                Else
                    completed = YasSetVelocityAbsolute(Motor, Vel(Motor))
                End If

                ' This command allows the user to input a spin velocity and have the registers loaded to satisfy.
                ' example right now the cutting blade allows for 2 spin velocities slow and fast, this allows for
                ' load the velocity of the motor affecting the speed of the motor, in our case this spin velocity.

                ' SET BASE TORQUE COMMAND

                ' LOAD MOVE STRENGTH
                If TorqueLimit <> Nothing Then
                    completed = YasSetTorqueLimit(Motor, TorqueLimit)
                Else
                    completed = YasSetTorqueLimit(Motor, Move_Strength(Motor))
                End If

                ' SET THE FLAGS TO TRIGGER THE MOVE

                completed = YasTriggerAbsoluteState(Motor, True)

                ' REALTIVE MOVE
            Else
                ' LOAD THE POSITION AND CALL SIGNAL READINESS
                completed = YasSetPositionRelative(Motor, Position)

                ' SET BASE ACCEL COMMAND

                ' LOAD THE ACCELERATION
                If Acceleration = Nothing Then
                    completed = YasSetAccelerationRelative(Motor, accel(Motor))
                Else
                    completed = YasSetAccelerationRelative(Motor, Acceleration)
                End If

                ' SET BASE VELOCITY COMMAND
                ' LOAD THE SPEED
                If new_feed_rate = 0 Then
                    completed = YasSetVelocityRelative(Motor, Vel(Motor))
                Else
                    completed = YasSetVelocityRelative(Motor, new_feed_rate)
                End If

                ' TorqueLimit keeps the default it is given here, so later passes of the loop
                ' reuse it.
                If TorqueLimit = Nothing Then
                    ' SET BASE TORQUE COMMAND
                    TorqueLimit = Move_Strength(Motor)
                    ' LOAD MOVE STRENGTH
                    completed = YasSetTorque(Motor, TorqueLimit)
                Else
                    completed = YasSetTorque(Motor, TorqueLimit) 'Ver-1.43bC -
                End If
                ' SET THE FLAGS TO TRIGGER THE MOVE

                completed = YasTriggerRelativeState(Motor, True)
            End If

            ' Unattended moves hand back control as soon as the move is triggered. There is no
            ' settle wait, no check of the position and no trigger reset here.
            If unattend Then Exit Function

            Wait(1 / 5) ' 0.2 ' Can be removed most likely or reduced

            changing_counts = 0

            ' CHECK THE POSITION OF THE SLIDE UNTIL IT STOPS CHANGING

            start_position = -999

            orig_pos = SMPosition(mPusher, True) ' Set the original values in case the motion stops us

            message = DateAndTime.Timer

            ' Wait for the motor to start moving
            start_time = DateAndTime.Timer
            ' The bevel gets a 0.1 deadband and other axes 0.01, so smaller drift does not count
            ' as motion.
            If Motor = mBevel Then
                Dim newBevelDeadBand As Double
                newBevelDeadBand = 0.1 ' ver 1.47.020 - bevel only need 0.2 ??  BevelGateDeadBand
                overtime = newBevelDeadBand
            Else
                overtime = 0.01
            End If
            ' Settle loop. Each read that moves more than the deadband restarts the 0.75 s window,
            ' so there is no overall cap while the axis keeps creeping. It ends on enough still
            ' reads in a row or after 0.75 s with no real change.
            While Abs(DateAndTime.Timer - start_time) < 0.75
                after = YasReadPosition(Motor, False) ' Read in the position

                If (SMStop(0, False) Or Stop_Button(0)) Then
                    StopAllOilers()
                    Exit Function
                End If

                If SystemHalt Then
                    StopAllOilers()
                    Y_Move = True ' belt tensioning outside the function
                    Exit Function
                End If

                If Abs(after - before) > overtime Then ' tolerate small change in position, used to 0.005
                    before = after
                    start_time = DateAndTime.Timer
                    changing = False
                    changing_counts = 0
                Else
                    changing = True
                    changing_counts = changing_counts + 1
                End If

                Wait(1 / 20) ' that is the minimum feedback loop time on the yaskawas just do it this way

                ' At 50 ms per pass, the pusher needs 11 still reads (about 0.55 s) before it
                ' counts as stopped; other axes need 2 (about 0.1 s).
                If Motor = mPusher Then ' Just for the push we check a bit longer to determine it stopped
                    If changing_counts > 10 Then Exit While
                Else
                    If changing_counts > 1 Then Exit While
                End If
            End While

            message = DateAndTime.Timer
            kounter = 0

            ' These are pass counts at 50 ms each, so the velocity wait is capped near 50 s for
            ' the stroke axes and near 25 s for the others.
            If Motor = mStroke Or Motor = mStroke2 Then
                timer_wait = 1000
            Else
                timer_wait = 500
            End If

            ' The bevel is treated as stopped below 0.1 velocity, other axes below 0.035.
            If Motor = mBevel Then ' YasVelocity
                While Abs(YasReadVelocity(Motor)) > 0.1       ' BEVEL GATE TROUBLE SHOOTING
                    Wait(1 / 20) ' Just a safe guard

                    kounter = kounter + 1
                    If kounter > timer_wait Then
                        Exit While
                    End If
                End While
            Else
                While Abs(YasReadVelocity(Motor)) > 0.035
                    Wait(1 / 20) ' Just a safe guard 

                    kounter = kounter + 1
                    If kounter > timer_wait Then
                        Exit While
                    End If

                End While
            End If

            ' Stops are checked again after the wait, since a long settle could hide a stop
            ' request.
            If (Stop_Button(0)) Then
                StopAllOilers()
                Exit Function
            End If
            If (SMStop(0, False)) Then
                StopAllOilers()
                Exit Function
            End If
            If SystemHalt Then
                StopAllOilers()
                Y_Move = True '  belt tensioning outside the function
                Exit Function
            End If

            ' VERIFY THE MOVE WAS CORRECT
            If Not Relative Then

                after = YasReadPosition(Motor, False)
                ' STROKE, PUSHER WANT THE MOTOR TO RUN THE MOTOR UNTIL THE PHOTOCELL TELLS THEM
                ' THIS IS NOT WHAT WE DO WITH THE YASWAKA MOTORS. WE SEND THE SIGNALS AND ACCELERATION AND SPEED
                ' THEY TAKE IT FROM THERE AND IT IS ASSUMED THAT THE MOTORS ARE SHUTDOWN OR BRAKED AFTER THE PROCESS HAS 
                ' ENDED, THE PLC MOTION HAS ENDED AND THE POSITION IS VERIFIED FROM THE SIGNALS RECEIVED BY THE DRIVE MOTOR
                ' IN QUESTION
                ' UNLIKE PB500, MCM ETC THERE IS NO RACK POSITION TO VERIFY

                ' DO WE CHECK IF THE MOVE HAS BEEN COMPLETED, THE POSITION BEING SIGNALED BY THE DRIVE MOTOR IS THE COMMANDED ONE ?
                ' Most likely not true since we are never using RUN mode

                If Abs(Position - after) > Tol(Motor) Then Wait(1 / 2) ' 0.5 secs - seems that it is not enough for stroke movment in some cases

                ' If it still doesn't match then we have an issue. Not generating an error for the stroke move.
                ' They noted we need to improve the software to handle the bumping of the motor safely instead. (drive motor is overloaded and the stroke and pusher motors are updated
                ' in the screen but not moving physically)
                ' This is a physical issue, drive motor overloads and in that case the linear motors can continue. As a precaution it would be ok to 
                ' move the pusher axis or the stroke or both down so that it doesn't bump and damage the machine. 
                ' The move fails but the rail moves and the machine gets into a hazardous state. 

                ' Needs to generate an error .... but shouldn't stop the move that is already in progress and that phisically has been moving and
                ' can move safely. If the drive motor is seized or jammed well that is a different issue than only overheating.
                After = YasReadPosition(Motor, False)
                ' A second read after the extra half-second wait. A stroke axis within 0.3 of
                ' target is only logged. Its triggers are cleared and the function leaves without
                ' the servo reset or the retry prompt.
                If (Abs(Position - After) > Tol(Motor)) Then
                    ' EXCEPTION CASE TO PATCH CYLCE TIME
                    'Modify it to not stop the move and let it complete when: 
                    'pusher is moving
                    'stroke is not at home
                    'stroke is not at the middle of the rail - leave a margin of 0.300"
                    If (Motor = mStroke Or Motor = mStroke2) And (Abs(YasReadPosition(Motor, False) - Position) < 0.3) Then _
                        AppendError(AXIS_NAME(Motor) & "- PASSED - DRIVE MOTOR STOPPED - CHECK RAIL - TARGET POSITION: " & CStr(Position) & " ACTUAL POSITION: " & YasReadPosition(Motor, False)) : _
                    completed = YasTriggerAbsoluteState(Motor, False) : completed = YasTriggerRelativeState(Motor, False) : Exit Function

                    If removed_servo_off Then
                        If Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4 Then ResetTorqueMove(Motor)
                        removed_servo_off = False

                        completed = YasServoON(Motor, False)
                        Wait(1 / 4)

                        completed = YasServoON(Motor, True)

                        Wait(1 / 4)

                        ' For a drill head, its path queue is cleared and restarted on one axis of
                        ' the group after the servo cycle. Other axes use -1 and skip this.
                        Select Case Motor
                            Case mTX, mTY, mTZ
                                i = mTX

                            Case mFX, mFY, mFZ
                                i = mFZ

                            Case mBX, mBY, mBZ
                                i = mBX

                            Case mBackX, mBackY, mBackZ
                                i = mBackZ

                            Case Else
                                i = -1

                        End Select
                        If Not i = -1 Then
                            YasClearPathQueue(i)

                            YasRunPathQueue(i, False)
                        End If
                    Else
                        If SMStop(0, False) Then ' Stops are likely tripped because the user wants a halt
                            StopAllOilers()
                            Exit Function
                        End If

                        If SystemHalt Then ' general stop - mostly belt tensioning
                            ' Halt is cleared and the loop runs again, so the same move is resent
                            ' instead of being reported as a stall.
                            SystemHalt = False
                        Else
                            SMHalt(Motor, False)
                            TempString = AXIS_NAME(Motor).ToUpper & " DRIVE MOTOR STOPPED - CHECK " & AXIS_NAME(Motor).ToUpper & " - TARGET POSITION: " & Position & " ACTUAL POSITION: " & YasReadPosition(Motor, False)
                            AppendError(TempString)
                            TempString2 = AXIS_NAME(Motor).ToUpper & " DRIVE MOTOR STOPPED - CHECK " & AXIS_NAME(Motor).ToUpper & " - TARGET POSITION: " & Position & " ACTUAL POSITION: " & YasReadPosition(Motor, False)
                            ' Accepting the retry loops back and resends the move; declining
                            ' returns False.
                            If OptRetry(TempString2, True, True, 0) Then
                                removed_servo_off = True
                                ' Cleared so the stop checks in the next pass do not end the
                                ' retried move at once.
                                Stop_Button(0) = False
                                ' ATTEMPT TO QUIT TRIP
                                If YasReadStatus(Motor) = 0 Then
                                    completed = YasServoON(Motor, True)
                                    Wait(1 / 8)
                                End If

                                ' On a shared front drill, FX and FY are re-enabled through the
                                ' usual check instead of a servo cycle.
                                If bHasSharedFrontDrill AndAlso (Motor = mFX Or Motor = mFY) Then
                                    CheckMotorIsEnabled(Motor)
                                Else
                                    If motor_drive_error(Motor) Then '**Ver1.43b1
                                        completed = YasServoON(Motor, False)
                                        Wait(1 / 8)
                                        completed = YasServoON(Motor, True)
                                        Wait(1 / 8) ' reset
                                    End If
                                    If Not motor_enabled(Motor) Then
                                        completed = YasServoON(Motor, False)
                                        Wait(1 / 8)
                                        completed = YasServoON(Motor, True)
                                        Wait(1 / 8) ' reset
                                    End If
                                End If
                            Else
                                Return False
                            End If
                        End If
                    End If
                Else
                    ' Within tolerance, so the loop ends and the triggers are cleared below.
                    Exit Do
                End If
            Else
                ' RELATIVE MOVE
                ' How do you get the relative offset for move that didn;t complete? Not doing it here.
                Exit Do
            End If

        Loop

        ' TURN OFF THE TRIGGERS

        completed = YasTriggerAbsoluteState(Motor, False)
        ' Both triggers are left cleared after a move that passed.
        completed = YasTriggerRelativeState(Motor, False)

        Y_Move = True
        Exit Function

' Any runtime error is shown for this axis and the result stays False.
ERRORHANDLER:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

#End Region

End Class
