' Drives the conveyor, the probe plunger and the four drill spindles through the Yaskawa calls. A
' conveyor move is set up as speed, stop acceleration and distance, and then its enable bit is
' toggled. SetPlungerOffset stores PlungerOffset, and GetProbDistance subtracts it from each probe
' reading. Drill_ON and DrillsON start the spindles, CheckDrillVelocity checks them, and DrillMove
' and DualDrillMove feed them; DualDrillMove spins a spindle up only when it is not already at
' speed. Many routines check Demo, Stop_Button(0), SystemHalt or SMStop around hardware steps and
' return early when one is set, and routines with an On Error handler report failures through
' SafelyDisplayYasError or a message box instead of raising them.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO.Ports
Imports YaskawaInterpolated.Yaskawa
Imports YaskawaControls
Imports YaskawaControlsInterpolated

Partial Public Class YASKAWA
    ''' <summary>
    ''' Counts probe readings that came out above 0.2. Here it is only ever incremented, so after
    ''' the eleventh such reading GetProbDistance clears bUsePlunger and then returns 0 on every
    ''' later call.
    ''' </summary>
    Private iBadPlungerCount As Integer
    ''' <summary>
    ''' Starts one conveyor index move of ToolIndex(Motor), or of new_distance when one is given.
    ''' The default of -1 marks new_distance as not given, so an explicit distance of -1 cannot be
    ''' requested.
    ''' </summary>
    Sub ConveyorProgramRUN(ByVal Motor As Integer, Optional ByVal new_distance As Double = -1, Optional ByVal trip_switch As Boolean = False)  '3 PART FABRICATION CONVEYOR FUNCTIONS

        On Error GoTo Err_Handler
        If Demo Then Exit Sub
        If mConveyor = -1 Then Exit Sub
        ' Any stored index below 2 is replaced by 9.86 before it can be used as the move distance.
        If ToolIndex(Motor) < 2 Then ToolIndex(Motor) = 9.86

        ' A disabled drive first has its conveyor move cleared and its servo turned off and on
        ' again, with 0.25 s between the steps, before any parameters are written.
        If Not motor_enabled(Motor) Then
            Call ConveyorProgramEND(Motor)
            completed = YasServoON(Motor, 0)
            Call Wait(0.25)
            completed = YasServoON(Motor, 1)
            Call Wait(0.25)
        End If

        ' A drive in error gets the same reset, so the parameters below are written to a drive
        ' that has just been re-enabled.
        If motor_drive_error(Motor) Then
            Call ConveyorProgramEND(Motor)
            completed = YasServoON(Motor, 0)
            Call Wait(0.25)
            completed = YasServoON(Motor, 1)
            Call Wait(0.25)
        End If

        'SET PAMATERS FOR MOVEMENT
        completed = YasSetConveyorSpeed(Motor, Vel(Motor))
        completed = YasSetAccelerationStop(Motor, 205)
        If new_distance = -1 Then
            completed = YasSetConveyorMoveDistance(Motor, ToolIndex(Motor))
        Else
            completed = YasSetConveyorMoveDistance(Motor, new_distance)
        End If
        ' The enable is cleared and then set after 0.125 s. Each call therefore drives the bit
        ' from 0 to 1, even when a previous call left it set.
        completed = YasEnableConveyorMove(Motor, 0)
        Call Wait(0.125)
        completed = YasEnableConveyorMove(Motor, 1)

        ' With trip_switch set, the move is also told to continue. The three checks that follow
        ' all end the Sub in any case; SMStop is still called for its own work.
        If trip_switch = True Then
            completed = YasTriggerConveyorContinue(Motor)
            If SMStop(0, False) Then Exit Sub
            If completed = False Then Exit Sub
            If SystemHalt Then Exit Sub
        End If

        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Clears the conveyor move enable. ConveyorProgramRUN calls it before resetting a servo, and
    ''' the 0.125 s wait keeps the cleared state in place for a moment before anything else runs.
    ''' </summary>
    Sub ConveyorProgramEND(ByVal Motor As Integer) 'DEFINES ONCE
        On Error GoTo Err_Handler
        If Demo Then Exit Sub
        completed = YasEnableConveyorMove(Motor, 0)
        Call Wait(0.125)
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Moves the conveyor axis Ax through SMMove and checks for a stop both before and after the
    ''' move.
    ''' </summary>
    Sub ConveyorMove(ByVal Position As Single, ByVal Ax As Integer, ByVal FeedRate As Single, Optional ByVal Relative As Boolean = False)
        On Error GoTo Err_Handler
        If Demo Or SystemHalt Then Exit Sub
        If Stop_Button(0) Then Exit Sub
        If SMStop(0, False) Then Exit Sub
        SMMove(Position, Ax, Relative, False, FeedRate, False, False, 0)
        If Stop_Button(0) Then Exit Sub
        ' A halt raised during the move is cleared here. The move ends quietly, and later moves
        ' are not blocked by a stale SystemHalt.
        If SystemHalt Then
            SystemHalt = False
            Exit Sub
        End If
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, Ax)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Calibrates the plunger with no part under it. The rolls and clamps are switched on, a
    ''' reading is taken with the plunger off and another with it on, and then every output used
    ''' here is switched off again.
    ''' </summary>
    Sub SetPlungerOffset()
        On Error GoTo Err_Handler
        TurnOffOutput(PLUNGER)
        Call TurnOnOutput(ROLL_F_IN)
        Call TurnOnOutput(ROLL_F_OUT)
        Call Wait(0.5)
        Call TurnOnOutput(CLAMP_F_OUT)
        Call TurnOnOutput(CLAMP_F_IN)
        Call Wait(0.5)
        Dim reading1, reading2 As Single
        reading1 = YasReadPlunger()
        Call TurnOnOutput(PLUNGER)
        Call Wait(0.5)
        reading2 = YasReadPlunger()
        TurnOffOutput(PLUNGER)
        TurnOffOutput(ROLL_F_IN)
        TurnOffOutput(ROLL_F_OUT)
        TurnOffOutput(CLAMP_F_OUT)
        TurnOffOutput(CLAMP_F_IN)
        ' The gap between the two readings is scaled into PlungerOffset. For example, readings of
        ' 2000 and 2100 give 100 × 0.00098 = 0.098. Because of Math.Abs, the order of the readings
        ' does not affect the sign.
        PlungerOffset = Math.Abs(reading2 - reading1) * 0.00098
        PID_TPS.Update_defaults()
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Measures the probe once per bPlunged cycle. It returns 0 when the plunger is turned off,
    ''' when only fabrication runs, or in Demo mode.
    ''' </summary>
    Function GetProbDistance() As Single
        On Error GoTo Err_Handler
        If Not bUsePlunger Then Return 0
        If FabOnly Then Return 0
        Dim reading1, reading2 As Single
        reading1 = 0
        reading2 = 0

        If Demo Then Return 0

        ' The lock lets only one caller at a time drive the PLUNGER output. Because bPlunged is
        ' set inside the lock, a caller that was waiting finds it True and gets 0 without a second
        ' measurement.
        SyncLock SyncObjectPlunger
            ' Here GetProbDistance is the function's own return variable and has not been assigned
            ' yet, so this returns 0.
            If bPlunged Then Return GetProbDistance

            TurnOffOutput(PLUNGER)
            Call Wait(0.25)
            reading1 = YasReadPlunger()
            TurnOnOutput(PLUNGER)
            Call Wait(0.25)
            reading2 = YasReadPlunger()
            TurnOffOutput(PLUNGER)
            Call Wait(0.25)

            ' For example, readings of 1000 and 1200 give 200 × 0.00098 = 0.196. After subtracting
            ' a PlungerOffset of 0.02, the result is 0.176, which lies inside the accepted range
            ' and is returned.
            GetProbDistance = Math.Abs(reading2 - reading1) * 0.00098 - PlungerOffset
            bPlunged = True

            ' Results below 0.015 are treated as no contact and return 0 without counting as bad.
            ' Results above 0.2 also return 0, but they add one to iBadPlungerCount.
            If GetProbDistance < 0.015 Then GetProbDistance = 0
            If GetProbDistance > 0.2 Then
                GetProbDistance = 0
                iBadPlungerCount = iBadPlungerCount + 1
            End If

            If iBadPlungerCount > 10 Then bUsePlunger = False

            ' Every result is logged, including results forced to 0.
            MotionLogDataView(999, GetProbDistance, False)
        End SyncLock

        Exit Function
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, -1)
        ' If an error occurs partway through, the caller gets whatever value the return variable
        ' held at that moment.
        Return GetProbDistance
        Resume
    End Function
    ''' <summary>
    ''' Idles for 5000 waits of 0.1 s, about 500 s, and then hits Stop, which breaks into an
    ''' attached debugger.
    ''' </summary>
    Sub TestEncoder()
        On Error GoTo Err_Handler
        Dim n As Integer
        For n = 1 To 5000
            Call Wait(0.1)
        Next
        Stop
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Writes ToolIndex(mConveyor) to the conveyor as its move distance. Unlike ConveyorProgramRUN,
    ''' it neither substitutes a default for small values nor starts a move.
    ''' </summary>
    Sub ConveyorSet()
        On Error GoTo Err_Handler
        If Demo Then Exit Sub
        Dim new_distance As Single
        new_distance = ToolIndex(mConveyor)
        completed = YasSetConveyorMoveDistance(mConveyor, new_distance)
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Measures the length of a rail axis interactively. It returns True once MaxDim(Motor) holds
    ''' the far-end position, and False when the operator cancels or a stop ends the measuring loop.
    ''' </summary>
    Public Function MeasureRail(ByVal Motor As Integer) As Boolean
        Dim FoundPosition As Single
        On Error GoTo Err_Handler
        MeasureRail = False
        ' Each pass homes the axis and then searches toward the far end. A halt during either step
        ' clears SystemHalt, tells the operator, and asks again from the start. Cancel on the
        ' prompt leaves with False.
        While 1 = 1
            If MsgBox("MOVING TO HOME END OF RAIL!", MsgBoxStyle.OkCancel, "HOMING " & AXIS_NAME(Motor)) = MsgBoxResult.Ok Then
                Call SMHome(Motor, False)
                If Stop_Button(0) Then Exit Function
                If SystemHalt Then
                    SystemHalt = False
                    MsgBox("PROCESS INTERRUPTED - RESTARTING")
                Else
                    If Motor = mPusher Then
                        Call SMFindPartNew(Motor, Home_Velocity(Motor), FoundPosition, Home_Strength(Motor))
                    Else
                        Call SMFindPartNew(Motor, Home_Velocity(Motor), FoundPosition, Home_Strength(Motor)) 'MOVE TO LIMIT OTHEREND
                    End If
                    ' MaxDim(Motor) is written before the stop check. A stop at this point still
                    ' leaves the new length stored, even though the function returns False.
                    MaxDim(Motor) = FoundPosition
                    If SMStop(0, False) Then Exit Function
                    If SystemHalt Then
                        SystemHalt = False
                        MsgBox("PROCESS INTERRUPTED - RESTARTING")
                    Else
                        Exit While
                    End If
                End If
            Else
                Exit Function
            End If
        End While
        ' True is set before the final homing, so a stop during that homing still returns True.
        MeasureRail = True

        Dim msg As String
        msg = "RAIL LENGTH:  " & Format(MaxDim(Motor), UoMformat) & UoMlabel

        If MsgBox(msg, MsgBoxStyle.OkOnly, "HOMING!") = MsgBoxResult.Ok Then
            Call SMHome(Motor, False)
            If Stop_Button(0) Then Exit Function
        End If

        Exit Function
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Yaskawa Motor Error!")
        ' After an error the result is whatever MeasureRail held, which is False unless the
        ' failure happened after the measurement.
        Exit Function
        Resume
        Resume Next
    End Function

    ''' <summary>
    ''' Loads a test bar of an operator-entered length. Stop_Button(0) is cleared before the load
    ''' and again after it.
    ''' </summary>
    Sub TESTLOADMACHINE()
        On Error GoTo Err_Handler
        Dim Length As Single
        Dim strLen As String

        Call OPTMSG("READY TO MOVE POSITIONER AND AUTOLOADER", False)
        Stop_Button(0) = 0
        strLen = InputBox("Enter TEST STOCK SIZE.")
        Length = Val(strLen)
        ' The length is capped at MaxDim(0) − 2 first and then tested against the lower limit. For
        ' example, with MaxDim(0) of 300, an entry of 500 becomes 298. A blank or non-numeric
        ' entry gives Val 0, which becomes 120. If MaxDim(0) is below 12, the cap falls under 10,
        ' so every entry ends up as 120.
        If Length > MaxDim(0) - 2 Then Length = MaxDim(0) - 2
        If Length < 10 Then Length = 120
        Call PID_TPS.LOAD_MACHINE(Length + Backup, 0, False)
        Stop_Button(0) = False
        Exit Sub
Err_Handler:
        Call SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Starts one spindle (1 top, 2 bottom, 3 front, 4 back) at RPM, with coolant, and with
    ''' CheckVelocity it waits for the spindle to turn. Every Exit Function path returns False,
    ''' since the result is only set by Return True. An error shows its message and also returns
    ''' False.
    ''' </summary>
    Function Drill_ON(ByVal FabAxis As Integer, ByVal RPM As Single, Optional ByVal CheckVelocity As Boolean = True, Optional ByVal SKIP_HEAT_PUMP As Boolean = False) As Boolean

        'RPMs are always positive, even when the drill is drilling in the positive direction
        On Error GoTo Err_Handler
        Dim velocity As Single
        Dim ChuckOk As Boolean
        Dim sAxis As String
        Dim i, errorcount As Integer
        i = 0
        errorcount = 0
        If Demo Then Return True
        If TestSettings.bTestRun = True Then Return True

' The restart label repeats the RPM cap and the chuck check each time the operator resets a chuck.
' The cap is 36000 for DrillType 2 and 18000 otherwise, so an RPM of 40000 becomes 36000 or 18000.
restart:
        If DrillType = 2 Then
            If RPM > 36000 Then RPM = 36000
        Else
            If RPM > 18000 Then RPM = 18000
        End If

        Select Case FabAxis
            Case 1
                FabAxis = 1
            Case 2
                FabAxis = 2
            Case 3
                FabAxis = 3
            Case 4
                FabAxis = 4
        End Select

        If DrillType = 2 Then
            Select Case FabAxis
                Case 1
                    sAxis = "TOP"
                Case 2
                    sAxis = "BOTTOM"
                Case 3
                    sAxis = "FRONT"
                Case 4
                    sAxis = "BACK"
            End Select
            ' Only DrillType 2 checks the chuck lock. An unlocked chuck asks the operator to reset
            ' it and then checks again; choosing cancel returns False before the spindle is
            ' touched.
            completed = CHECK_FOR_DRILL_LOCK(FabAxis)
            If completed = False Then
                If Not OptOK_Cancel("CHUCK NOT LOCKED IN " & sAxis & " SPINDLE RESET CHUCK") Then
                    Return False
                End If
                GoTo restart
            End If
        End If

        ' A spindle whose slide axis is set to -1 ends the call with False before the coolant or
        ' the drive is touched.
        Select Case FabAxis
            Case 1
                If mTZ = -1 Then Exit Function 'TelneDex does not use this one
            Case 2
                If mBZ = -1 Then Exit Function
            Case 3
                If mFZ = -1 Then Exit Function
            Case 4
                If mBackZ = -1 Then Exit Function


        End Select
        'turn heat exchanger pump
        If DrillType = 2 Then
            If Not SKIP_HEAT_PUMP Then Call TURN_HEAT_EXCHANGER_ON()
        End If
' DrillStart is the target of every retry. It does not reset i or errorcount, so timeouts from
' earlier attempts keep counting unless a retry resets them.
DrillStart:
        ChuckOk = True

        Select Case FabAxis
            Case 1
                Call TurnOnOutput(COOL_TOP)
                If Not motor_enabled(DRILL_TOP) Then
                    completed = YasServoON(DRILL_TOP, 0)
                    completed = YasServoON(DRILL_TOP, 1)
                End If
                If motor_drive_error(DRILL_TOP) Then
                    completed = YasServoON(DRILL_TOP, 0)
                    Call Wait(0.25)
                    completed = YasServoON(DRILL_TOP, 1)
                    Call Wait(0.25)
                End If
                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                completed = YasTriggerJog(DRILL_TOP, True)
                If CheckVelocity Then
                    ' Polls every 0.1 s until the spindle reads any motion at all. After 31 polls,
                    ' about 3.1 s, the drive is power-cycled and the jog is re-sent. On the sixth
                    ' such timeout the operator is asked whether to retry, which is roughly 19 s
                    ' of polling plus the restart waits.
                    Do While (Math.Abs(YasReadVelocity(DRILL_TOP)) < 0.015)
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Or SystemHalt Then Exit Function
                        Call Wait(0.1)
                        i = i + 1
                        If i > 30 Then
                            errorcount = errorcount + 1
                            If errorcount > 5 Then
                                ' i and errorcount are reset before GoTo DrillStart, so a retry
                                ' gets the full set of timeouts again.
                                If OptRetry("TOP SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_TOP)), True, False, 0) Then
                                    i = 0
                                    errorcount = 0
                                    GoTo DrillStart
                                Else
                                    Return False
                                End If
                            Else

                                i = 0
                                completed = YasServoON(DRILL_TOP, 0)
                                Call Wait(0.25)
                                completed = YasServoON(DRILL_TOP, 1)
                                Call Wait(0.25)
                                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                                completed = YasTriggerJog(DRILL_TOP, True)
                                Call Wait(0.25)

                            End If
                        End If
                    Loop
                    velocity = Math.Abs(YasReadVelocity(DRILL_TOP))

                    ' This check and the settle loop below run for the top spindle only. A speed
                    ' under 30 power-cycles the drive and starts the spin-up again. These restarts
                    ' are counted with the timeouts above, and past five the operator is asked.
                    If Math.Abs(velocity) < 30 Then
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Or SystemHalt Then Exit Function
                        errorcount = errorcount + 1
                        If errorcount > 5 Then
                            If Not OptRetry("TOP SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_TOP)), True, False, 0) Then
                                Return False
                            End If
                            i = 0
                            errorcount = 0
                        End If
                        Application.DoEvents()
                        Call Wait(0.5)
                        completed = YasServoON(DRILL_TOP, 0)
                        Call Wait(0.5)
                        completed = YasServoON(DRILL_TOP, 1)
                        Call Wait(0.5)

                        GoTo DrillStart
                    End If

                    If velocity > 0 Then
                        ' This waits until the speed is within 0.3% below target. For RPM 18000 it
                        ' needs at least 18000 / 1.003 = about 17946. It only leaves early if the
                        ' read velocity is exactly 0, or on a stop or halt.
                        Do While (Math.Abs(RPM / velocity) > 1.003)
                            If SMStop(0, False) Then Exit Function
                            If Stop_Button(0) Or SystemHalt Then Exit Function
                            Call Wait(0.05)
                            velocity = Math.Abs(YasReadVelocity(DRILL_TOP))
                            If velocity = 0 Then Exit Do
                        Loop
                    End If
                End If

            ' The bottom, front and back spindles use the same start-up and timeout scheme as the
            ' top one but skip the minimum-speed check and the settle wait. They can return while
            ' the spindle is still accelerating.
            Case 2
                If mBZ = -1 Then Exit Function
                Call TurnOnOutput(COOL_BOTTOM)
                ' Here motor_enabled is compared with 0. For the top spindle it is tested with
                ' Not, and with Option Strict Off both forms are accepted.
                If motor_enabled(DRILL_BTM) = 0 Then
                    completed = YasServoON(DRILL_BTM, 0)
                    Call Wait(0.125)
                    completed = YasServoON(DRILL_BTM, 1)
                    Call Wait(0.125)
                End If
                If motor_drive_error(DRILL_BTM) Then
                    completed = YasServoON(DRILL_BTM, 0)
                    Call Wait(0.25)
                    completed = YasServoON(DRILL_BTM, 1)
                    Call Wait(0.25)
                End If
                completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                completed = YasSetVelocityJog(DRILL_BTM, RPM)
                completed = YasTriggerJog(DRILL_BTM, True)
                If CheckVelocity Then
                    Do While (Math.Abs(YasReadVelocity(DRILL_BTM)) < 0.015)
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Or SystemHalt Then Exit Function
                        Call Wait(0.1)
                        i = i + 1

                        If i > 30 Then
                            errorcount = errorcount + 1
                            If errorcount > 5 Then
                                If OptRetry("BOTTOM SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_BTM)), True, False, 0) Then
                                    i = 0
                                    errorcount = 0
                                    GoTo DrillStart
                                Else
                                    Return False
                                End If
                            Else

                                i = 0
                                completed = YasServoON(DRILL_BTM, 0)
                                Call Wait(0.25)
                                completed = YasServoON(DRILL_BTM, 1)
                                Call Wait(0.25)
                                completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                                completed = YasSetVelocityJog(DRILL_BTM, RPM)
                                completed = YasTriggerJog(DRILL_BTM, True)
                                Call Wait(0.25)

                            End If
                        End If
                    Loop
                End If
            Case 3
                If mFZ = -1 Then Exit Function
                Call TurnOnOutput(COOL_FRONT)
                If motor_enabled(DRILL_FNT) = 0 Then
                    completed = YasServoON(DRILL_FNT, 0)
                    Call Wait(0.125)
                    completed = YasServoON(DRILL_FNT, 1)
                    Call Wait(0.125)
                End If
                If motor_drive_error(DRILL_FNT) Then
                    completed = YasServoON(DRILL_FNT, 0)
                    Call Wait(0.25)
                    completed = YasServoON(DRILL_FNT, 1)
                    Call Wait(0.25)
                End If
                completed = YasSetAccelerationJog(DRILL_FNT, 8000)
                completed = YasSetVelocityJog(DRILL_FNT, RPM)
                completed = YasTriggerJog(DRILL_FNT, True)
                If CheckVelocity Then
                    Do While (Math.Abs(YasReadVelocity(DRILL_FNT)) < 0.015)
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Or SystemHalt Then Exit Function
                        Call Wait(0.1)
                        i = i + 1
                        If i > 30 Then
                            errorcount = errorcount + 1
                            If errorcount > 5 Then
                                If OptRetry("FRONT SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_FNT)), True, False, 0) Then
                                    i = 0
                                    errorcount = 0
                                    GoTo DrillStart
                                Else
                                    Return False
                                End If
                            Else

                                i = 0
                                completed = YasServoON(DRILL_FNT, 0)
                                Call Wait(0.25)
                                completed = YasServoON(DRILL_FNT, 1)
                                Call Wait(0.25)
                                completed = YasSetAccelerationJog(DRILL_FNT, 8000)
                                completed = YasSetVelocityJog(DRILL_FNT, RPM)
                                completed = YasTriggerJog(DRILL_FNT, True)
                                Call Wait(0.25)

                            End If
                        End If
                    Loop
                End If
            Case 4
                If mBackZ = -1 Then Exit Function
                Call TurnOnOutput(COOL_BACK)
                If motor_enabled(DRILL_BACK) = 0 Then
                    completed = YasServoON(DRILL_BACK, 0)
                    completed = YasServoON(DRILL_BACK, 1)
                End If
                If motor_drive_error(DRILL_BACK) Then
                    completed = YasServoON(DRILL_BACK, 0)
                    Call Wait(0.25)
                    completed = YasServoON(DRILL_BACK, 1)
                    Call Wait(0.25)
                End If
                completed = YasSetAccelerationJog(DRILL_BACK, 8000)
                completed = YasSetVelocityJog(DRILL_BACK, RPM)
                completed = YasTriggerJog(DRILL_BACK, True)
                If CheckVelocity Then
                    Do While (Math.Abs(YasReadVelocity(DRILL_BACK)) < 0.015)
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Or SystemHalt Then Exit Function
                        Call Wait(0.1)
                        i = i + 1
                        If i > 30 Then
                            errorcount = errorcount + 1
                            If errorcount > 5 Then
                                If OptRetry("BACK SPINDLE TIME OUT, WOULD YOU LIKE TO TRY AGAIN? TARGET RPM: " & RPM & " CURRENT RPM: " & Math.Abs(YasReadVelocity(DRILL_BACK)), True, False, 0) Then
                                    i = 0
                                    errorcount = 0
                                    GoTo DrillStart
                                Else
                                    Return False
                                End If
                            Else
                                i = 0
                                completed = YasServoON(DRILL_BACK, 0)
                                Call Wait(0.25)
                                completed = YasServoON(DRILL_BACK, 1)
                                Call Wait(0.25)
                                completed = YasSetAccelerationJog(DRILL_BACK, 8000)
                                completed = YasSetVelocityJog(DRILL_BACK, RPM)
                                completed = YasTriggerJog(DRILL_BACK, True)
                                Call Wait(0.25)

                            End If
                        End If
                    Loop
                End If
        End Select

        ' A halt that is still set after start-up is cleared, and the chosen spindle is started
        ' again from DrillStart. A stop ends the call with False.
        If SMStop(0, False) Then Exit Function
        If Stop_Button(0) Then Exit Function
        If SystemHalt Then
            SystemHalt = False
            GoTo DrillStart
        End If

        Return True
Err_Handler:
        Call MsgBox(Err.Description)
    End Function


    ''' <summary>
    ''' Stops one spindle (1 top, 2 bottom, 3 front, 4 back) and its coolant, the reverse of
    ''' Drill_ON.
    ''' </summary>
    Public Sub Drill_OFF(ByVal FabAxis As Integer)
        ' Turning the jog trigger off stops the spindle, and the coolant output for that spindle
        ' is then switched off. A spindle whose checked axis is -1 is left alone.
        On Error GoTo Err_Handler
        If Demo Then Exit Sub
        Select Case FabAxis
            Case Spindles.Top
                If mTZ = -1 Then Exit Sub
                completed = YasTriggerJog(DRILL_TOP, False)
                TurnOffOutput(COOL_TOP)
            Case Spindles.Bottom
                If mBZ = -1 Then Exit Sub
                completed = YasTriggerJog(DRILL_BTM, False)
                TurnOffOutput(COOL_BOTTOM)
            Case Spindles.Front
                If mFZ = -1 Then Exit Sub
                completed = YasTriggerJog(DRILL_FNT, False)
                TurnOffOutput(COOL_FRONT)
            Case Spindles.Back
                If mBackX = -1 Then Exit Sub
                completed = YasTriggerJog(DRILL_BACK, False)
                TurnOffOutput(COOL_BACK)
        End Select
        Exit Sub
Err_Handler:
        SafelyDisplayYasError(Err.Description, -1)
    End Sub

    ''' <summary>
    ''' Starts each spindle in Drills (drill motor, RPM) with Drill_ON. A stop or halt ends it.
    ''' </summary>
    Public Sub DrillsON(ByVal Drills As Dictionary(Of Integer, Integer))
        ' The dictionary keys are drill motor numbers and are mapped to the spindle numbers that
        ' Drill_ON expects; keys that match no drill are skipped. Drill_ON's result is not
        ' checked, so a spindle that fails to start does not stop the loop.
        For Each kvDrill As KeyValuePair(Of Integer, Integer) In Drills
            If Stop_Button(0) Or SystemHalt Then Exit Sub
            Select Case kvDrill.Key
                Case DRILL_TOP : Drill_ON(Spindles.Top, kvDrill.Value, True, False)
                Case DRILL_BTM : Drill_ON(Spindles.Bottom, kvDrill.Value, True, False)
                Case DRILL_FNT : Drill_ON(Spindles.Front, kvDrill.Value, True, False)
                Case DRILL_BACK : Drill_ON(Spindles.Back, kvDrill.Value, True, False)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Waits up to 5 s for a spindle (1 top, 2 bottom, 3 front, 4 back) to reach RPM, with the
    ''' same 0.3% margin Drill_ON allows. RPM 0 waits for the spindle to stop. Returns False when
    ''' the time runs out.
    ''' </summary>
    Public Function CheckDrillVelocity(ByVal FabAxis As Integer, Optional ByVal RPM As Single = 0) As Boolean
        ' If an error occurs, the handler reports it and the function returns False.
        On Error GoTo Err_Handler
        Dim Drill_Motor As Integer
        Dim Velocity As Single
        If Demo Or TestSettings.bTestRun Then Return True
        Select Case FabAxis
            Case Spindles.Top : Drill_Motor = DRILL_TOP
            Case Spindles.Bottom : Drill_Motor = DRILL_BTM
            Case Spindles.Front : Drill_Motor = DRILL_FNT
            Case Spindles.Back : Drill_Motor = DRILL_BACK
            Case Else : Return True
        End Select
        ' A spindle whose drill motor is -1 counts as ready.
        If Drill_Motor = -1 Then Return True
        If DrillType = 2 Then
            If RPM > 36000 Then RPM = 36000
        Else
            If RPM > 18000 Then RPM = 18000
        End If
        Dim swWait As Stopwatch = Stopwatch.StartNew
        Do
            Velocity = Math.Abs(YasReadVelocity(Drill_Motor))
            If RPM = 0 Then
                If Velocity < 0.015 Then Return True
            ElseIf Velocity > 0 AndAlso Math.Abs(RPM / Velocity) <= 1.003 Then
                Return True
            End If
            If Stop_Button(0) Or SystemHalt Then Return False
            ' With a 0.05 s wait per pass, the loop reads the velocity about 100 times before
            ' giving up.
            If swWait.Elapsed.TotalSeconds > 5 Then Return False
            Call Wait(0.05)
        Loop
Err_Handler:
        SafelyDisplayYasError(Err.Description, Drill_Motor)
    End Function

    ''' <summary>
    ''' Feeds two drills together (top and bottom), each at its own feed rate, after each spindle
    ''' is at its speed. An axis whose depth is 0 or less is not fed.
    ''' </summary>
    Public Function DualDrillMove(ByVal motorA As Integer, ByVal PositionA As Single, ByVal FeedRateA As Single, ByVal DrillRPMA As Single, ByVal DepthA As Single, _
                                  ByVal motorB As Integer, ByVal PositionB As Single, ByVal FeedRateB As Single, ByVal DrillRPMB As Single, ByVal DepthB As Single) As Boolean
        ' An axis with no depth is passed to SMDualMove as -1, and its spindle is not checked or
        ' started.
        If DepthA <= 0 Then motorA = -1
        If DepthB <= 0 Then motorB = -1
        ' A spindle already at speed is not restarted. For a motor that is not a drill slide,
        ' GetDrillNumber gives 0, and CheckDrillVelocity returns True for 0, so nothing is
        ' started. If either Drill_ON fails, the function returns False before any motion.
        If motorA <> -1 AndAlso Not CheckDrillVelocity(GetDrillNumber(motorA), DrillRPMA) Then
            If Not Drill_ON(GetDrillNumber(motorA), DrillRPMA, True, False) Then Return False
        End If
        If motorB <> -1 AndAlso Not CheckDrillVelocity(GetDrillNumber(motorB), DrillRPMB) Then
            If Not Drill_ON(GetDrillNumber(motorB), DrillRPMB, True, False) Then Return False
        End If
        Return SMDualMove(motorA, PositionA, motorB, PositionB, False, FeedRateA, FeedRateB)
    End Function

    ''' <summary>
    ''' Spindle number (1 top, 2 bottom, 3 front, 4 back) of a drill slide axis, 0 for others.
    ''' </summary>
    Private Function GetDrillNumber(ByVal Motor As Integer) As Integer
        ' The strings must match exactly what GetDrillLocation returns; any other value falls
        ' through to 0.
        Select Case GetDrillLocation(Motor)
            Case "TOP" : Return Spindles.Top
            Case "BOTTOM" : Return Spindles.Bottom
            Case "FRONT" : Return Spindles.Front
            Case "BACK" : Return Spindles.Back
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The feed of a drill move: the slide goes to Position at FeedRate with the spindle's oiler
    ''' on (unless skip_oil). Returns False when the move did not finish.
    ''' </summary>
    Public Function DrillMove(ByVal Position As Single, ByVal Motor As Integer, ByVal FeedRate As Single, ByVal DrillRPM As Single, _
                              Optional ByVal Relative As Boolean = False, Optional ByVal bWaitForMove As Boolean = True, _
                              Optional ByVal Drill_Motor As Integer = -1, Optional ByVal skip_oil As Boolean = False) As Boolean
        ' Drill_Motor picks the oiler. The default of -1, or any motor that is not a drill, leaves
        ' Oiler at -1, and no oil output is used.
        Dim Oiler As Integer = -1
        Select Case Drill_Motor
            Case DRILL_TOP : Oiler = OIL_TOP
            Case DRILL_BTM : Oiler = OIL_BTM
            Case DRILL_FNT : Oiler = OIL_FNT
            Case DRILL_BACK : Oiler = OIL_BACK
        End Select
        ' Oil is switched on only when pulsing is enabled and the RhinoVersion is not RV.v545.
        ' OilPulseOff below runs whenever an oiler was chosen, even if it was not switched on
        ' here.
        If Not skip_oil AndAlso bPulseOil AndAlso Oiler <> -1 AndAlso RhinoVersion <> RV.v545 Then TurnOnOutput(Oiler)
        If bWaitForMove Then
            DrillMove = SMMove(Position, Motor, Relative, False, FeedRate)
        Else
            ' Without waiting, the move is only started and the result is True. OilPulseOff then
            ' runs right after the start, not after the slide arrives.
            Y_UnattendedMove(Motor, Position, FeedRate)
            DrillMove = True
        End If
        If Oiler <> -1 Then OilPulseOff(Oiler)
    End Function

    ''' <summary>
    ''' Turns the servo of Motor back on when it reads as disabled or in error, so a
    ''' bi-directional axis holds its place.
    ''' </summary>
    Public Sub CheckMotorIsEnabled(ByVal Motor As Integer)
        ' Demo mode and an axis of -1 are ignored. Otherwise the servo is turned off and on, with
        ' 0.25 s waits, only when the drive reads as disabled or in error.
        If Demo Or Motor = -1 Then Exit Sub
        If Not motor_enabled(Motor) OrElse motor_drive_error(Motor) Then
            completed = YasServoON(Motor, False)
            Call Wait(0.25)
            completed = YasServoON(Motor, True)
            Call Wait(0.25)
        End If
    End Sub
End Class
