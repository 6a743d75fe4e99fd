' Drives the pusher axis while stock is fed: measuring the part, clamping it with an infeed
' roller, and easing it toward the trim position. Measure returns a part length, either from
' PID_TPS.MeasureStock or from the expected stock size, and updates the caller's pusher position
' through its ByRef argument. InfeedClampPart drives the pusher to a target held in
' MASTER_POSITION(0) and then switches on a clamp output chosen by RhinoVersion. MoveSlow makes a
' slow move near TrimPosition and sets NEXT_MOVE_SLOW, which InfeedClampPart clears. The three
' functions share the module-level flags Stop_Button(0), SystemHalt and CurScreen, and report
' failure as -1 or False.
Imports System.Math
Imports System.Threading
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.CallType
Imports TelneDex.modScreens

Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Module modFabFunctions


#Region "Machine Functions"

    ''' <summary>
    ''' Returns the part length, or -1 when a stop, a halt, a rejected tolerance prompt, short
    ''' material or a runtime error ends the run. CurrentPos is ByRef, so the caller's pusher
    ''' position is overwritten in every branch that reaches a result.
    ''' </summary>
    Function Measure(ByRef CurrentPos As Single, ByRef StockSize As Single) As Single
        On Error GoTo ErrorHandler

' Re-entry point used after an E-stop resume on short material, so the stock is measured again
' from the top.
BackToMeasure:
        Dim MeasuredPart As Single
        Dim bMeasure As Boolean = bMeasureStock

        ' AndAlso binds tighter than OrElse in the inner test. On fab-only runs outside door
        ' machine mode, measuring stays on only for the 9600 and 9700 variants, and only when
        ' UseEyeToMeasure is off.
        If FabOnly AndAlso RhinoVersion <> RV.vDoorMachine AndAlso RhinoVersion <> RV.vDoorMachineFS AndAlso FabRun.DoorMachineMode <> DoorMode.Door Then
            If RhinoVersion <> RV.v9600 AndAlso RhinoVersion <> RV.v9600FS AndAlso RhinoVersion <> RV.v9700 AndAlso RhinoVersion <> RV.v9700FS OrElse FabRun.UseEyeToMeasure Then bMeasure = False
        End If

        ' Demo and test runs never measure and fall through to the expected StockSize.
        If bMeasure And Not Demo And Not TestSettings.bTestRun Then
            Select Case CurScreen
                Case ShowScreenTypes.Fab6FabJob
                    CurctlFab6FabJob.lblStatus.Text = "MEASURING PART LENGTH..."
                Case ShowScreenTypes.Manual
                    CurctlManualCutting.lblStatusBar.Text = "MEASURING PART LENGTH..."
                Case ShowScreenTypes.CalibrateDrills
                    CurctlCalibrateDrills.lblStatus.Text = "MEASURING PART LENGTH..."
                Case ShowScreenTypes.CalibrateMiterSaw
                    CurctlCalibrateMiterSaw.lblStatus.Text = "MEASURING PART LENGTH..."
                Case ShowScreenTypes.CalibrateBevelSaw
                    CurctlCalibrateBevelSaw.lblStatus.Text = "MEASURING PART LENGTH..."
            End Select


            ' The value returned here is taken as the part length for the tolerance and
            ' minimum-length checks below.
            MeasuredPart = PID_TPS.MeasureStock()

            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Return -1
            End If

            If Yas1.SMStop(0, False) Then
                Halt_ALL_Runs()
                Return -1
            End If

            ' This return skips Halt_ALL_Runs and leaves SystemHalt set for the caller to act on.
            If SystemHalt Then Return -1

            Select Case CurScreen
                Case ShowScreenTypes.Fab6FabJob
                    CurctlFab6FabJob.lblStatus.Text = "MEASURED LENGTH =" & MeasuredPart
                Case ShowScreenTypes.Manual
                    CurctlManualCutting.lblStatusBar.Text = "MEASURED LENGTH =" & MeasuredPart
                Case ShowScreenTypes.CalibrateDrills
                    CurctlCalibrateDrills.lblStatus.Text = "MEASURED LENGTH =" & MeasuredPart
                Case ShowScreenTypes.CalibrateMiterSaw
                    CurctlCalibrateMiterSaw.lblStatus.Text = "MEASURED LENGTH =" & MeasuredPart
                Case ShowScreenTypes.CalibrateBevelSaw
                    CurctlCalibrateBevelSaw.lblStatus.Text = "MEASURED LENGTH =" & MeasuredPart
            End Select

            New_Stock = True

            ' After measuring, the caller's position comes from the pusher drive rather than from
            ' a calculation.
            CurrentPos = Yas1.SMPosition(mPusher, False)
            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Return -1
            End If
        Else
            ' On v214 without measuring, the pusher is pulled back when it is at least
            ' SawToTensionRollerIn past the part length. For example, part 100,
            ' SawToTensionRollerIn 20 and pusher 130 gives 30 >= 20, so the pusher moves to 119
            ' and the tension roller is engaged.
            If RhinoVersion = RV.v214 AndAlso Not bMeasureStock AndAlso Not bSkipInfeedVertRoller Then
                If Yas1.SMPosition(mPusher, False) - FabRun.CurrentPartLength >= SawToTensionRollerIn Then
                    MASTER_POSITION(0) = FabRun.CurrentPartLength + SawToTensionRollerIn - 1
                    Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, MeasureVelocity, False, False, 0)
                    Yas1.TurnOnOutput(TENSION_ROLLER_IN)
                    Wait(0.25)
                End If
                MeasuredPart = NullCheckSingle(StockSize, 0)
                CurrentPos = Yas1.SMPosition(mPusher, False)
            Else
                MeasuredPart = NullCheckSingle(StockSize, 0)
                ' Without a measurement, the position is derived and not read. A length of 96 with
                ' PhotoEYE_to_SAW 12 gives 108.
                CurrentPos = MeasuredPart + PhotoEYE_to_SAW
            End If
        End If

        ' A tolerance of zero turns the check off. With expected 144, measured 143.9 and tolerance
        ' 0.0625, the gap of 0.1 exceeds it and the operator is asked.
        If dMeasureTolerance <> 0 Then
            If Abs(StockSize - MeasuredPart) > dMeasureTolerance Then
                If Not OptYesNo("MEASURED LENGTH OUT OF TOLERANCE, WOULD YOU LIKE TO CONTINUE? " & vbCrLf & " EXPECTED: " & StockSize & vbCrLf & "MEASURED: " & Round(MeasuredPart, 3), False, 0) Then
                    Halt_ALL_Runs()
                    ' Setting the stop flag makes later stop checks see the operator's refusal.
                    Stop_Button(0) = True
                    Return -1
                End If
            End If
        End If

        If CurScreen = ShowScreenTypes.Fab6FabJob Then
            If Not FabOnly Then
                ' A slack of 0.005 absorbs rounding. With a minimum of 48, a measurement of 47.996
                ' gives 48.001, which is not below 48, so it passes. A length of -1 is excluded
                ' here.
                If MeasuredPart + 0.005 < Val(CurctlFab6FabJob.txtMinLength.Text) And MeasuredPart <> -1 Then
                    Dim msg As String = "NOT ENOUGH MATERIAL!" & vbCrLf & CurctlFab6FabJob.txtMinLength.Text & " REQUIRED." & MeasuredPart & " MEASURED."
                    MsgBox(msg, vbOKOnly, "SHORT MATERIAL")

                    ' The clamp roller is released on the same output that InfeedClampPart uses
                    ' for these machine versions.
                    If RhinoVersion = RV.v545 OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v345 Then
                        Yas1.TurnOffOutput(ROLL_S_IN)
                    Else
                        Yas1.TurnOffOutput(ROLL_F_IN)
                    End If
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        Return -1
                    End If

                    If SystemHalt Then
                        'Flag If we hit the Estop an resume from the Estop
                        'and the length was too short then measure stock fails on the return trip back to
                        'Request a new measurement of stock to start over
                        SystemHalt = False
                        GoTo BackToMeasure
                    End If

                    ' Short material that is not followed by an E-stop resume ends with -1.
                    Return -1
                End If
            End If
        End If

        Return MeasuredPart

' Any runtime error shows its description and yields -1. The Resume after the Return is never
' reached.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return -1
        Resume
    End Function

    ''' <summary>
    ''' Returns True once the part is clamped, or at once when no clamp output is configured. It
    ''' returns False on a stop, a refused prompt or an error. CurrentPos is passed by value and is
    ''' only used to compute the target.
    ''' </summary>
    Function InfeedClampPart(CurrentPos As Single, StockLength As Single) As Boolean
        On Error GoTo ErrorHandler

        'If not going to use Roll In to clamp part... just return
        If Demo Then Return True

        Dim Cur_Pos As Single
        Dim VelToUse As Double
        Dim BoardSawMovedRecently = True

        If Mfg.ToUpper.Contains("TORROLIO") And RhinoVersion = RV.v145_Sigma7 Then Return True
        ' An output index of -1 means no clamp roller exists for the group, so the function
        ' succeeds without moving. The same three machine groups choose the output switched on at
        ' BypassMove.
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 _
        Or RhinoVersion = RV.v145_Sigma7Brivatia Or RhinoVersion = RV.v214 Or RhinoVersion = RV.v345 Then
            If ROLL_S_IN = -1 Then Return True
        ElseIf (RhinoVersion = RV.v1400 And Not bIs3_0) OrElse RhinoVersion = RV.v100 OrElse RhinoVersion = RV.v100_Sigma5 Then
            If TENSION_ROLLER_IN = -1 Then Return True
        Else
            If ROLL_F_IN = -1 Then Return True
        End If

        'Set the Target Position based on what machine it is...
        If CurScreen = ShowScreenTypes.Fab6FabJob Then
            CurctlFab6FabJob.lblStatus.Text = "MOVING IN FOR ROLLER CLAMP"
        ElseIf CurScreen = ShowScreenTypes.Manual Then
            CurctlManualCutting.lblStatusBar.Text = "MOVING IN FOR ROLLER CLAMP"
        ElseIf CurScreen = ShowScreenTypes.CalibrateDrills Then
            CurctlCalibrateDrills.lblStatus.Text = "MOVING IN FOR ROLLER CLAMP"
        ElseIf CurScreen = ShowScreenTypes.CalibrateMiterSaw Then
            CurctlCalibrateMiterSaw.lblStatus.Text = "MOVING IN FOR ROLLER CLAMP"
        ElseIf CurScreen = ShowScreenTypes.CalibrateBevelSaw Then
            CurctlCalibrateBevelSaw.lblStatus.Text = "MOVING IN FOR ROLLER CLAMP"
        End If

        ' The target sits a few units behind the passed position. With CurrentPos 150 it is 146
        ' for this group, 145 on 3.0 machines and 148 otherwise. Door mode instead uses
        ' SawToHFabIn plus the part length minus 2.
        Select Case RhinoVersion
            Case RV.v214, RV.v545, RV.v545_2, RV.v345, RV.v145_Sigma7Brivatia
                MASTER_POSITION(0) = CurrentPos - 4
            Case Else
                If FabRun.DoorMachineMode = DoorMode.Door Then
                    MASTER_POSITION(0) = SawToHFabIn + FabRun.CurrentPartLength - 2
                Else
                    If bIs3_0 Then
                        MASTER_POSITION(0) = CurrentPos - 5
                    Else
                        MASTER_POSITION(0) = CurrentPos - 2
                    End If
                End If
        End Select


' Retries jump here and re-read the pusher position, but the target computed above is kept.
BackToInfeedSet:
TryAgain:


        If SystemHalt Then
            SystemHalt = False
        End If

        Dim StartTime As Single = Microsoft.VisualBasic.Timer
        CurrentPos = Yas1.SMPosition(mPusher, False)

        ' This test setting skips the move, the velocity waits and the eye check, and goes
        ' straight to clamping.
        If TestSettings.bSkipPusherMoves Then GoTo BypassMove

        ' Door machines move at half the normal pusher velocity.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
            VelToUse = Vel(mPusher) / 2
        Else
            VelToUse = MeasureVelocity
        End If

        If bMeasureStock Then
            'We measured stock, we are going to skip this move. As we can't have BD3 against the material and it's currenlty against the material.
            'Lets go the commanded pos get the up to velocity, instead of an unattted move.
            Yas1.SMVelMove(MASTER_POSITION(0), mPusher, VelToUse * AXIS_DIR(mPusher), False, False, -1)
            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Return False
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo BackToInfeedSet
            End If
        Else
            ' Completion is judged by polling the velocity below rather than by the return of this
            ' call.
            Yas1.Y_UnattendedMove(mPusher, CSng(MASTER_POSITION(0)), CSng(VelToUse * AXIS_DIR(mPusher)), False)
            Wait(0.125)
            If Stop_Button(0) Then
                Yas1.StopAllOilers()
                Return False
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo BackToInfeedSet
            End If

            Dim Count As Integer = 0

            ' Waits until the speed exceeds 0.035. It gives up after 51 polls of 0.05 s, about 2.5
            ' s, and the position check then decides the outcome.
            If Abs(Yas1.YasReadVelocity(mPusher)) < 0.035 Then
                Do While Abs(Yas1.YasReadVelocity(mPusher)) < 0.035 'We want the velocity to go over 0.035 inches an second. 
                    If Stop_Button(0) Then Return False

                    If SystemHalt Then
                        SystemHalt = False
                        GoTo BackToInfeedSet
                    End If
                    Wait(0.05)
                    Count = Count + 1
                    If Count > 50 Then
                        Exit Do
                    End If
                Loop
            End If

            'Now wait for the velocity to go back to 0.

            Count = 0
            ' Waits for the pusher to stop. The limit is 501 polls, roughly 25 s, after which the
            ' position is checked anyway.
            Do While Abs(Yas1.YasReadVelocity(mPusher)) > 0.035
                If Stop_Button(0) Then Return False

                If SystemHalt Then
                    SystemHalt = False
                    GoTo BackToInfeedSet
                End If
                Wait(0.05)

                Count = Count + 1
                If Count > 500 Then
                    Exit Do
                End If
            Loop

            Cur_Pos = Yas1.SMPosition(mPusher, False)
            ' A miss larger than three times the axis tolerance (0.03 when Tol is 0.01) gets one
            ' second to settle before the position is read again.
            If Abs(MASTER_POSITION(0) - Cur_Pos) > Tol(mPusher) * 3 Then
                'Do these checks to be sure there is not any limping or slop issue with roll in.
                Wait(1.0)
            End If
            Cur_Pos = Yas1.SMPosition(mPusher, False)

            If Abs(MASTER_POSITION(0) - Cur_Pos) > Tol(mPusher) * 3 Then
                '***SPECIAL NOTE*** If BoardSawMovedRecently is True this if() is always true
                If BoardSawMovedRecently Then
                    ' On the first miss, the servo is cycled and the move retried. A second miss
                    ' halts the pusher and asks the operator, and Retry re-arms this first-miss
                    ' path.
                    BoardSawMovedRecently = False

                    'Reset Motor (Jog when turning on usually unlimps motor) Then try
                    Yas1.YasServoON(mPusher, False)
                    Wait(0.25)
                    Yas1.YasServoON(mPusher, True)
                    Wait(0.25)
                    GoTo TryAgain
                Else
                    If Yas1.SMStop(0, False) Then
                        Yas1.StopAllOilers()
                        Return False
                    End If

                    'Flag to start engine
                    If SystemHalt Then
                        SystemHalt = False
                        GoTo BackToInfeedSet
                    End If
                    Yas1.SMHalt(mPusher, False)
                    If MsgBox(AXIS_NAME(mPusher) & " DRIVE MOTOR STOPPED - CHECK RAIL - TARGET POSITION: " & MASTER_POSITION(0) & " ACTUAL POSITION: " & Cur_Pos, MsgBoxStyle.RetryCancel, "ERROR - NOT AT POSITION") = MsgBoxResult.Retry Then
                        BoardSawMovedRecently = True

                        ' The stop flag is cleared so the retried move is not aborted by the
                        ' earlier stop.
                        Stop_Button(0) = False

                        ' When YasReadStatus reports 0 the servo is switched on, and a drive error
                        ' is cleared by cycling the servo.
                        If Yas1.YasReadStatus(mPusher) = 0 Then
                            Yas1.YasServoON(mPusher, True)
                            Wait(0.125)
                        End If

                        If Yas1.motor_drive_error(mPusher) Then
                            Yas1.YasServoON(mPusher, False)
                            Wait(0.125)
                            Yas1.YasServoON(mPusher, True)
                            Wait(0.125)
                        End If

                        GoTo TryAgain
                    Else
                        Return False
                    End If
                End If
            End If
        End If

        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Return False
        End If

        If Yas1.SMStop(0, False) Then
            Halt_ALL_Runs()
            Return False
        Else
            If SystemHalt Then GoTo BackToInfeedSet

            Dim bCheckEyeMade As Boolean

            ' The infeed eye is not checked on RhinoStop machines, on machines with a door
            ' cabinet, in demo or test runs, or when the eye already sees material.
            If RhinoVersion <> RV.vRhinoStop_1 AndAlso RhinoVersion <> RV.vRhinoStop_2 AndAlso Not bHasDoorMachineCabinet Then
                If Demo OrElse TestSettings.bTestRun OrElse Yas1.EyeFABIN_MADE Then
                    bCheckEyeMade = False
                Else
                    bCheckEyeMade = True
                End If
            Else
                bCheckEyeMade = False
            End If

            If bCheckEyeMade Then
                If Not OptYesNo("NO PART SEEN AT INFEED EYE, WOULD YOU LIKE TO CONTINUE?", True, 0) Then
                    ' Declining resets EngineProcess(0) and the loader flags before failing.
                    EngineProcess(0) = 1
                    AUTO_LOADER_LOADED = False
                    LOADER_TURNED_ON = False
                    Return False
                End If
            End If
        End If

BypassMove:

        'Not Running FAB 'Switch to Roll S In or Shuttle to actaully clamp the material in place. 
        If RhinoVersion = RV.v545 OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v145 OrElse RhinoVersion = RV.v145_Sigma7 OrElse _
              RhinoVersion = RV.v145_Sigma7Brivatia OrElse RhinoVersion = RV.v214 OrElse RhinoVersion = RV.v345 Then
            ' This engages the clamp on the output group that was selected at the top of the
            ' function.
            Yas1.TurnOnOutput(ROLL_S_IN)
        ElseIf (RhinoVersion = RV.v1400 And Not bIs3_0) OrElse RhinoVersion = RV.v100 OrElse RhinoVersion = RV.v100_Sigma5 Then
            Yas1.TurnOnOutput(TENSION_ROLLER_IN)
        Else
            Yas1.TurnOnOutput(ROLL_F_IN)
        End If


        ' A half-second settle is added everywhere except on door machines.
        If RhinoVersion <> RV.vDoorMachine AndAlso RhinoVersion <> RV.vDoorMachineFS AndAlso FabRun.DoorMachineMode <> DoorMode.Door Then
            Wait(0.5)
        End If

        NEXT_MOVE_SLOW = False
        If Stop_Button(0) Then
            Halt_ALL_Runs()
            Return False
        End If
        If Yas1.SMStop(0, False) Then
            Halt_ALL_Runs()
            Return False
        End If

        ' A halt raised during clamping repeats the whole move and clamp sequence.
        If SystemHalt Then GoTo BackToInfeedSet

        Return True

' Errors show their description and return False. The Resume is never reached.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return False
        Resume
    End Function

    ''' <summary>
    ''' Returns True after one completed slow move, or False on a stop or an error. CurrentPos is a
    ''' Short, so the Single pusher position assigned to it is rounded to a whole number.
    ''' </summary>
    Function MoveSlow(ByVal CurrentPos As Short, ByVal LAngle As Short) As Boolean
        On Error GoTo ErrorHandler

        ' The slow-zone distance is 8 by default, 17 on the 1100 and 1400_30 variants, and 12 on
        ' v545.
        Dim SlowPos As Single = 8
        If RhinoVersion = RV.v1100 OrElse RhinoVersion = RV.v1100_Sigma7 OrElse RhinoVersion = RV.v1400_30 Then SlowPos = 17
        If RhinoVersion = RV.v545 Then SlowPos = 12
        Dim bDoNoHaltMove As Boolean

        'Start off slow: if leadtrim is less than 2 and angle is 90 use the no halt move. 
        bDoNoHaltMove = False
        ' The loop exists only so a SystemHalt can retry through Continue Do. Exit Do leaves after
        ' the first uninterrupted pass.
        Do
            If SystemHalt Then
                SystemHalt = False
            End If


            If CurScreen = ShowScreenTypes.Fab6FabJob Then
                ' A no-halt positioning move is used for the first pattern row on a miter machine
                ' with lead trim under 2 at a square angle. Off that screen, the flag keeps its
                ' last value.
                If bHasMiter AndAlso CurctlFab6FabJob.fgPatternDetails.Row = 1 AndAlso FabRun.LeadTrim < 2 AndAlso LAngle = 90 Then
                    bDoNoHaltMove = True
                Else
                    bDoNoHaltMove = False
                End If
            End If

            Dim dif = (TrimPosition - MASTER_POSITION(0))
            ' When the target is within SlowPos of TrimPosition, the pusher crawls at 1.25 to the
            ' target itself, dust extraction is switched off, and the next move is marked slow.
            If dif < SlowPos Then
                Yas1.TurnOffOutput(DUST)
                If bDoNoHaltMove Then
                    Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)
                Else
                    Yas1.SMVelMove(MASTER_POSITION(0), mPusher, 1.25 * AXIS_DIR(mPusher), False, False, -1)
                End If

                If Stop_Button(0) Then
                    Halt_ALL_Runs()
                    Return False
                End If

                If SystemHalt Then
                    Continue Do
                Else
                    NEXT_MOVE_SLOW = True
                End If
            Else
                CurrentPos = Yas1.SMPosition(mPusher, False)

                If bDoNoHaltMove Then
                    ' The target works out to 2*CurrentPos - TrimPosition - SlowPos. With
                    ' CurrentPos 100, TrimPosition 110 and SlowPos 8, this is 100 - (8 - 10) =
                    ' 102.
                    Yas1.SMMove(CurrentPos - (SlowPos - (TrimPosition - CurrentPos)), mPusher, False, False, 0, False, False, 0)
                Else
                    Yas1.SMVelMove(CurrentPos - (SlowPos - (TrimPosition - CurrentPos)), mPusher, 1.25 * AXIS_DIR(mPusher), False, False, -1)
                End If


                If Stop_Button(0) Then
                    Halt_ALL_Runs()
                    Return False
                End If

                If SystemHalt Then
                    Continue Do
                Else
                    NEXT_MOVE_SLOW = False
                    ' TrimPosition takes the position read before the move, which is 100 in the
                    ' example above.
                    TrimPosition = CurrentPos
                End If
            End If
            Exit Do
        Loop

        Return True

ErrorHandler:
        ' Errors show their description and return False. The Resume is never reached.
        SafelyDisplayError(Err.Description, "")
        Return False
        Resume
    End Function

#End Region

#Region "Fab Functions"

#End Region

End Module
