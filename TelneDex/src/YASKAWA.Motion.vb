' Commands the machine's servo axes through drive calls. Y_UnattendedMove and Y_DualUnattendedMove
' run guard checks, load position, acceleration, velocity and (single-axis) torque into the drive,
' and trigger the move without waiting for it. SMDrillMove and RoutSlot make sure the head's
' spindle is at speed before the drill move is handed to DrillMove. The rout routines first clear
' the axis pair's path queue and set its feed, then add line and arc segments relative to where
' the spindle stands, then run the queue until the drive reports it finished. Every routine reads
' the shared Demo flag, which records targets in DEMO_POSITIONS instead of moving, and most also
' read the stop state in Stop_Button(0), SMStop and SystemHalt.
Option Strict Off
Option Explicit On
Partial Public Class YASKAWA

    ''' <summary>
    ''' Runs a chain of guards, each of which can drop the move without a message. It then loads the
    ''' move into the drive and triggers it, returning at once rather than waiting for the axis to
    ''' arrive.
    ''' </summary>
    Sub Y_UnattendedMove(ByVal Motor As Integer, ByVal Position As Single, Optional ByVal Velocity As Single = 0,Optional byval CURRENTLY_FABING as boolean=false)
        On Error GoTo Err_
        If Motor = mFX Or Motor = mBX Then
            Dim x = 0
        End If


        ' Applies outside a fab run on a machine with a shared front drill. A request to move the
        ' X or Y axis of the head that is not in use is replaced by raising that head's Z to 1/8,
        ' and the requested move is dropped. The recursive call targets a Z axis, so it does not
        ' come back into this branch.
        If Not CURRENTLY_FABING Then
            If bHasSharedFrontDrill Then
                If FabRun.FrontDrillMode = DrillMode.Front And (Motor = mBY Or Motor = mBX) Then
                    Y_UnattendedMove(mBZ, 1 / 8, 0, False)
                    Exit Sub
                End If
                If FabRun.FrontDrillMode = DrillMode.AllDrillsButFront And (Motor = mFY Or Motor = mFX) Then
                    Y_UnattendedMove(mFZ, 1 / 8, 0, False)
                    Exit Sub
                End If
            End If
        End If


        ' Bevel moves, and stroke moves to 0.3 or beyond, need the bevel gate lowered first. When
        ' MoveBevelGateDown reports failure, the move is abandoned.
        If BEVEL_GATE <> -1 Then
            If (Motor = mBevelStroke And Position >= 0.3) Or Motor = mBevel Then
                If Not MoveBevelGateDown(Motor, False) Then
                    Exit Sub
                End If

            End If
        End If

        ' On these Rhino versions, an outward stroke (more than 0.02 past the present position,
        ' target above 0.125 and not exactly 180) is refused when the bevel angle read from the
        ' drive is outside 40 to 320, or lies between 90 and 270 with a 0.02 margin. For example,
        ' 100 is refused because 99.98 > 90 and 100.02 < 270; 30 is refused because it is below
        ' 40; 60 passes.
        If (Not Demo) Then
            If (RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS) Then
                If Motor = mBevelStroke Then
                    If Position > SMPosition(Motor, False) + 0.02 Then
                        If Position <> 180 Then
                            If Position > 0.125 Then
                                Dim Y = YasReadPosition(mBevel, False)
                                If (Y > 320 Or Y < 40) Then
                                    MessageBox.Show("The bevel saw cannot move to this angle.")
                                    Exit Sub
                                End If
                                If (Y - 0.02 > 90) And (Y + 0.02 < 270) Then
                                    MessageBox.Show("The bevel saw cannot move to this angle.")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' Logging comes before the demo check, so demo moves are logged as well.
        CALTENIX.MotionLogDataView(Motor, Position, False)
        If (Demo) Then
            ' Only indices 1 through Count-1 are recorded; motor 0 and indices out of range are
            ' silently not stored.
            If (Motor > 0 And Motor < DEMO_POSITIONS.Count) Then
                DEMO_POSITIONS(Motor) = Position
            End If
            Exit Sub
        End If

        If Stop_Button(0) Then Exit Sub
        If SMStop(0, False) Then
            Exit Sub
        End If

        ' On this Sigma7 build with a matching MFG, the miter accepts only 45, 90 or 135, each
        ' within 0.01. Any other angle shows a message and sets Stop_Button(0), so later moves in
        ' the sequence stop as well.
        If (Motor = mMiter And RhinoVersion = RV.v145_Sigma7 And MFG.ToUpper.Contains("TORROLIO")) Then
            If Math.Abs(Position - 90) > 0.01 And Math.Abs(Position - 45) > 0.01 And Math.Abs(Position - 135) > 0.01 Then
                Dim ERR_MESSAGE = "ANGLE CAN ONLY BE 45, 90, OR 135"
                CALTENIX.OPTMSG(ERR_MESSAGE, False)
                Stop_Button(0) = True
                Exit Sub
            End If
        End If

        If Motor = mPusher Then
            CheckRollerClamps()
        End If

        ' Before a roller is repositioned, any torque move on it is ended, its torque flag is
        ' cleared, and its output at Motor+100 is switched off. The code then waits 20 ms before
        ' the new move is loaded.
        If Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4 Then
            ResetTorqueMove(Motor)
            If Motor > -1 Then InRollerTorqueMove(Motor) = False
            Output_Array(Motor + 100) = False
            CALTENIX.Wait(0.02)
        End If
        If Motor = mPusher Then
            If (bHasMiter) Then
                If (Position <= 8) Then
                    ' The stroke has to clear the saw in two cases. The first is when the miter is
                    ' at 90 (within 0.1) and the pusher target is at or under 1. The second is
                    ' when the miter is off 90 and the target is above 1 and up to 8.
                    If ((Math.Abs(SMPosition(mMiter, False) - 90) <= 0.1) AndAlso Position <= 1) OrElse (Math.Abs(SMPosition(mMiter, False) - 90) > 0.1 AndAlso Position > 1 AndAlso Position <= 8) Then
                        ' Retract point is the stroke's tool index less half the saw diameter less
                        ' 4, floored at 1/8. For example, index 20 and saw 14 give 20 - 7 - 4 = 9;
                        ' with the stroke at 12 it moves back to 9, and with the stroke at 8
                        ' nothing moves.
                        Dim NewStrokePos = ToolIndex(mStroke) - SawDia / 2 - 4
                        If NewStrokePos < 1 / 8 Then NewStrokePos = 1 / 8
                        If NewStrokePos < SMPosition(mStroke, False) Then
                            SMMove(NewStrokePos, mStroke, False, False, 0, False, False, 0)
                            If SystemHalt Then Exit Sub
                            If (Stop_Button(0)) Then Exit Sub
                            If SMStop(0, False) Then Exit Sub
                        End If
                    End If
                End If
            End If
        End If


        ' When the pusher moves back with both its present and target positions inside
        ' SawToHFabIn, and the target is below SAW_TO_DRILL_OFFSET, the drills are parked first.
        If (Motor = mPusher And Position < SMPosition(mPusher, False)) Then
            If SMPosition(mPusher, False) < SawToHFabIn Then
                If Position < SawToHFabIn Then
                    If bHasDrills And Position < SAW_TO_DRILL_OFFSET Then
                        ParkDrills("")
                    End If
                End If
            End If
        End If

        ' Vertical clamps are released before the skip-pusher test setting is read, so they come
        ' off even when that setting then drops the move.
        If Motor = mPusher Then
            VerticalClampsOff()
        End If

        If (TestSettings.bSkipPusherMoves And Motor = mPusher) Then
            Exit Sub
        End If

        ' A target outside MinDim..MaxDim is dropped with no message, so the caller sees no sign
        ' that the axis did not move.
        If Position < MinDim(Motor) Then
            Exit Sub
        End If

        If Position > MaxDim(Motor) Then
            Exit Sub
        End If

        ' The trigger is disarmed first, with 40 ms settles on each side, so the new target takes
        ' effect only when it is re-armed at the end. completed keeps only the result of the last
        ' drive call.
        CheckMotorIsEnabled(Motor)
        CALTENIX.Wait(0.04)
        completed = YasTriggerAbsoluteState(Motor, False)
        CALTENIX.Wait(0.04)

        completed = YasSetPositionAbsolute(Motor, Position)

        completed = YasSetAccelerationAbsolute(Motor, accel(Motor))
        ' A Velocity of 0 selects the axis's configured speed Vel(Motor); any other value is used
        ' as given.
        If Velocity = 0 Then
            completed = YasSetVelocityAbsolute(Motor, Vel(Motor))
        Else
            completed = YasSetVelocityAbsolute(Motor, Velocity)
        End If

        completed = YasSetTorqueLimit(Motor, Move_Strength(Motor))

        completed = YasTriggerAbsoluteState(Motor, True)

        Exit Sub
' Any runtime error is shown through SafelyDisplayYasError for this motor, and the move is
' abandoned.
Err_:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True in demo, after a halt, when the axis is already within tolerance, or when
    ''' DrillMove succeeds. A plain Exit Function returns the Boolean default False, so an ignored
    ''' motor, a stop, a skipped head or an out-of-limit target all read as failure.
    ''' </summary>
    Function SMDrillMove(ByVal Motor As Integer, ByVal Position As Single, ByVal FeedRate As Single, ByVal DrillRPM As Single, Optional ByVal Drill_Motor As Integer = -1, Optional skip_tolerance As Boolean = False, Optional ByVal AXIS_MOTOR As Integer = -1, Optional ByVal skip_oil As Boolean = False) As Boolean
        On Error GoTo ErrHandler

        If Motor = -1 Then 'ignore
            Exit Function
        End If

        CALTENIX.MotionLogDataView(Motor, Position, False)
        If (Demo) Then
            If (Motor > 0 And Motor < DEMO_POSITIONS.Count) Then
                DEMO_POSITIONS(Motor) = Position
            End If
            Return True
        End If

        If Stop_Button(0) Then Exit Function

        If SMStop(0, False) Then
            Exit Function
        End If
        If SystemHalt Then Return True
        If SMStop(0, False) Or Stop_Button(0) Then Exit Function
        If Demo Or SystemHalt Then Return True

        Dim t1 As Date

        ' An axis already within Tol(Motor) still gets an unattended nudge at FeedRate, then 100
        ' ms to settle. If it is still within tolerance the spindle check and drill move are
        ' skipped; otherwise the full drill move follows.
        If skip_tolerance = False Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then
                If Math.Abs(Position - SMPosition(Motor, False)) < Tol(Motor) Then
                    'hit Y_UnattendedMove to bypass local override
                    Y_UnattendedMove(Motor, Position, FeedRate, True)
                    CALTENIX.Wait(0.1)
                    If Math.Abs(Position - SMPosition(Motor, False)) < Tol(Motor) Then Return True
                End If
            Else
                If Math.Abs(SMPosition(Motor, False) - Position) < Tol(Motor) Then

                    'hit Y_UnattendedMove to bypass local override
                    Y_UnattendedMove(Motor, Position, FeedRate, True)
                    CALTENIX.Wait(0.1)
                    If Math.Abs(SMPosition(Motor, False) - Position) < Tol(Motor) Then Return True

                End If
            End If
        End If

        ' Moves of heads switched off by the SkipTopFab1, SkipFrontFab1 and SkipBottomFab1 flags
        ' return False without moving.
        If SkipTopFab1 Then
            If Motor = mTX Or Motor = mTZ Or Motor = mTY Then Exit Function
        End If
        If SkipFrontFab1 Then
            If Motor = mFX Or Motor = mFZ Or Motor = mFY Then Exit Function
        End If
        If SkipBottomFab1 Then
            If Motor = mBX Or Motor = mBZ Or Motor = mBY Then Exit Function
        End If

        ' The lower limit is checked only for front X on a shared front drill; every axis gets the
        ' upper-limit check below.
        If bHasSharedFrontDrill AndAlso Motor = mFX Then
            If Position < MinDim(Motor) Then
                Dim MOVE_ERR As String = "DRILL MOVE is too Large! -- " & GetMotorNameFromIndex(Motor) & " - " & Format(Position, UoMformat)
                CALTENIX.OPTMSG(MOVE_ERR, True)
                Exit Function
            End If
        End If


        If Position > MaxDim(Motor) Then
            Dim MOVE_ERR As String = "DRILL MOVE is too Large! -- " & GetMotorNameFromIndex(Motor) & " - " & Format(Position, UoMformat)
            CALTENIX.OPTMSG(MOVE_ERR, True)
            Exit Function
        End If

        If Demo Then
            If Motor > 0 And Motor < DEMO_POSITIONS.Count Then
                DEMO_POSITIONS(Motor) = Position
            End If
            Return True
        End If


' The retry loop comes back here, so the 18000 cap is applied again on each pass. Each head's
' branch asks the operator on a slow spindle. Retrying restarts the spindle and waits 250 ms
' before checking again; declining returns False.
TRYDRILLSPINDLESAGAIN:
        If (DrillRPM > 18000) Then
            DrillRPM = 18000
        End If

        t1 = Date.Now

        If Motor = mTX Or Motor = mTY Or Motor = mTZ Then
            If CheckDrillVelocity(1, DrillRPM) = False Then
                Dim ERR_out = ((("TOP SPINDLE UNABLE TO GET TO SPEED, WOULD YOU LIKE TO RETRY? TARGET RPM: " & DrillRPM) + " CURRENT RPM: ") & YasReadVelocity(DRILL_TOP))
                If CALTENIX.OptRetry(ERR_out, False, False, 0) Then
                    Drill_ON(1, DrillRPM, True, False)
                    CALTENIX.Wait(0.25)
                    GoTo TRYDRILLSPINDLESAGAIN
                Else
                    Return False
                End If
            End If
            ' For the four heads, Drill_Motor is replaced by that head's spindle drive; for any
            ' other axis the caller's Drill_Motor is passed on unchanged.
            Drill_Motor = DRILL_TOP
        ElseIf Motor = mBX Or Motor = mBY Or Motor = mBZ Then
            If CheckDrillVelocity(2, DrillRPM) = False Then
                Dim ERR_out As String
                ERR_out = "BOTTOM SPINDLE UNABLE TO GET TO SPEED, WOULD YOU LIKE TO RETRY? TARGET RPM: " & DrillRPM & " CURRENT RPM: " & YasReadVelocity(DRILL_BTM)
                If CALTENIX.OptRetry(ERR_out, False, False, 0) Then
                    Drill_ON(2, DrillRPM, True, False)
                    CALTENIX.Wait(0.25)
                    GoTo TRYDRILLSPINDLESAGAIN
                Else
                    Return False
                End If
            End If
            Drill_Motor = DRILL_BTM
        ElseIf Motor = mFX Or Motor = mFY Or Motor = mFZ Then
            If CheckDrillVelocity(3, DrillRPM) = False Then
                Dim ERR_out As String
                ERR_out = "FRONT SPINDLE UNABLE TO GET TO SPEED, WOULD YOU LIKE TO RETRY? TARGET RPM: " & DrillRPM & " CURRENT RPM: " & YasReadVelocity(DRILL_FNT)
                If CALTENIX.OptRetry(ERR_out, False, False, 0) Then
                    Drill_ON(3, DrillRPM, True, False)
                    CALTENIX.Wait(0.25)
                    GoTo TRYDRILLSPINDLESAGAIN
                Else
                    Return False
                End If
            End If
            Drill_Motor = DRILL_FNT
        ElseIf Motor = mBackX Or Motor = mBackY Or Motor = mBackZ Then
            If CheckDrillVelocity(4, DrillRPM) = False Then
                Dim ERR_out As String
                ERR_out = "BACK SPINDLE UNABLE TO GET TO SPEED, WOULD YOU LIKE TO RETRY? TARGET RPM: " & DrillRPM & " CURRENT RPM: " & YasReadVelocity(DRILL_BACK)
                If CALTENIX.OptRetry(ERR_out, False, False, 0) Then
                    Drill_ON(4, DrillRPM, True, False)
                    CALTENIX.Wait(0.25)
                    GoTo TRYDRILLSPINDLESAGAIN
                Else
                    Return False
                End If
            End If
            Drill_Motor = DRILL_BACK
        End If


        t1 = Date.Now

        ' DrillMove performs the feed itself, and its failure is passed back as False.
        If DrillMove(Position, Motor, FeedRate, DrillRPM, False, True, Drill_Motor, skip_oil) = False Then Return False

        ' A stop or halt raised during the feed turns every drill off. A stop then returns False
        ' and a halt returns True.
        If Stop_Button(0) Or SystemHalt Or SMStop(0, False) Then
            AllDrillsOff(False)
        End If
        If Stop_Button(0) Then Exit Function
        If SystemHalt Then Return True

        Return True

ErrHandler:
        SafelyDisplayYasError(Err.Description,Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Makes two drill moves in turn, A then B; a slot is the path between them. A target of 0 or
    ''' less is not moved. A negative target also shows a message but does not block the other move.
    ''' Both present positions are read before the error handler is set, so a fault in that read is
    ''' not caught here.
    ''' </summary>
    Function RoutSlot(ByVal motorA As Integer, ByVal PositionA As Single, ByVal FeedRateA As Single, ByVal DrillSpeedA As Single, ByVal Drill_MotorA As Integer, Optional ByVal motorB As Integer = 0, Optional ByVal PositionB As Single = 0, Optional ByVal FeedRateB As Single = 0, Optional ByVal drillSpeedB As Single = 0, Optional ByVal Drill_MotorB As Integer = 0, Optional ByVal skip_tolerance As Boolean = False) As Boolean
        Dim tempApos = SMPosition(motorA, False)
        Dim tempBPos = SMPosition(motorB, False)

        On Error GoTo ErrHandler

        If PositionA < 0 Then
            Dim MOVE_ERR As String = "ERROR MOVE TOO SMALL: " & GetMotorNameFromIndex(motorA) & " - " & PositionA
            CALTENIX.OPTMSG(MOVE_ERR, False)
        End If
        If PositionB < 0 Then
            Dim MOVE_ERR As String = "ERROR MOVE TOO SMALL: " & GetMotorNameFromIndex(motorB) & " - " & PositionB
            CALTENIX.OPTMSG(MOVE_ERR, False)
        End If


        If PositionA > 0 Then
            If Not SMDrillMove(motorA, PositionA, FeedRateA, DrillSpeedA, Drill_MotorA, skip_tolerance, -1, False) Then Return False
        End If

        ' A halt after move A returns True without making move B.
        If SystemHalt Then Return True

        If PositionB > 0 Then
            If Not SMDrillMove(motorB, PositionB, FeedRateB, drillSpeedB, Drill_MotorB, skip_tolerance, -1, False) Then Return False
        End If


        Return True
ErrHandler:
        ' On an error, drills are turned off if SMStop is set, and the message is shown only when
        ' no stop or halt is active. The function returns False in either case.
        If SMStop(0, False) Then
            AllDrillsOff(False)
        End If

        If Stop_Button(0) Or SystemHalt Then Exit Function

        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Slotting Error!")

    End Function

    ''' <summary>
    ''' A motor of -1 means no axis: both -1 does nothing, and one -1 becomes a single Y_Move of the
    ''' other axis. Attended pairs go through Y_DualMove. Unattended pairs are triggered together,
    ''' and the caller is then held for an estimated travel time instead of watching the drives.
    ''' </summary>
    Function SMDualMove(ByVal motorA As Integer, ByVal PositionA As Single, ByVal motorB As Integer, ByVal PositionB As Single, Optional ByVal unattented As Boolean = False, Optional ByVal velocityA As Double = 0, Optional ByVal velocityB As Double = 0, Optional skip_miter_offset_wait As Boolean = False, Optional Coordinated_Move As Boolean = False) As Boolean
        Dim x As Integer

        ' In demo both targets are recorded, subject to the same 1..Count-1 index range, and True
        ' is returned.
        If Demo Then
            If motorA > 0 And motorA < DEMO_POSITIONS.Count Then
                DEMO_POSITIONS(motorA) = PositionA
            End If
            If motorB > 0 And motorB < DEMO_POSITIONS.Count Then
                DEMO_POSITIONS(motorB) = PositionB
            End If
            Return True
        End If

        Dim Dist As Single
        Dim slope As Single
        If motorA = mFX Or motorB = mBX Then x = 0
        If motorA = -1 And motorB = -1 Then 'ignore
            Return True
        ElseIf motorA = -1 Then
            CALTENIX.MotionLogDataView(motorB, PositionB, True)
            If Not Y_Move(PositionB, motorB, False, velocityB, False, 0, 0) Then Return False
        ElseIf motorB = -1 Then
            CALTENIX.MotionLogDataView(motorA, PositionA, True)
            If Not Y_Move(PositionA, motorA, False, velocityA, False, 0, 0) Then Return False
        Else
            CALTENIX.MotionLogDataView(motorA, PositionA, True)
            CALTENIX.MotionLogDataView(motorB, PositionB, True)
            If Not unattented Then
                If Not Y_DualMove(motorA, PositionA, motorB, PositionB, velocityA, velocityB, skip_miter_offset_wait) Then Return False

            Else
                Dim StartA = SMPosition(motorA, False)
                Dim StartB = SMPosition(motorB, False)
                ' velocityA is passed as the feed with a slope ratio of 1, so both axes get the
                ' same speed.
                Y_DualUnattendedMove(motorA, PositionA, motorB, PositionB, velocityA, 1)
                ' The wait is estimated from the travel distance of each axis, with both axes run at
                ' velocityA. For example, travels of 3 and 4 give 5, and at velocityA 10 the wait is
                ' 0.5.
                Dist = Math.Sqrt(Math.Pow(Math.Abs(PositionA - StartA), 2) + Math.Pow(Math.Abs(PositionB - StartB), 2))
                ' With velocityA 0, the time is taken from motorA's configured speed, matching the
                ' speed the axes were given.
                If velocityA = 0 Then
                    slope = Dist / Vel(motorA) 'this variable now hold time (distance / velocity = time)
                    CALTENIX.Wait(slope)
                Else
                    slope = Dist / velocityA 'this variable now hold time (distance / velocity = time)
                    CALTENIX.Wait(slope)
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Either target outside its limits drops both moves with no message. Unlike the single move,
    ''' no torque limit is set and the trigger is not disarmed first. Both axes are triggered back
    ''' to back and the routine returns without waiting.
    ''' </summary>
    Sub Y_DualUnattendedMove(ByVal motorA As Integer, ByVal PositionA As Single, ByVal motorB As Integer, ByVal PositionB As Single, Optional ByVal feedRate As Single = 0, Optional ByVal slopeRatio As Single = 1)
        On Error GoTo ErrHandler
        If motorA = mFX Or motorB = mBX Then
            Dim x = 0
        End If

        If Demo Then
            If motorA > 0 And motorA < DEMO_POSITIONS.Count Then
                DEMO_POSITIONS(motorA) = PositionA
            End If
            If motorB > 0 And motorB < DEMO_POSITIONS.Count Then
                DEMO_POSITIONS(motorB) = PositionB
            End If
            Exit Sub
        End If
        If (Stop_Button(0)) Then Exit Sub
        If SMStop(0, False) Then
            Exit Sub
        End If

        If PositionA < MinDim(motorA) Or PositionB < MinDim(motorB) Then
            Exit Sub
        End If
        If PositionA > MaxDim(motorA) Or PositionB > MaxDim(motorB) Then
            Exit Sub
        End If

        CheckMotorIsEnabled(motorA)
        CheckMotorIsEnabled(motorB)
        CALTENIX.MotionLogDataView(motorA, PositionA, True)
        CALTENIX.MotionLogDataView(motorB, PositionB, True)

        ' A feedRate of 0 gives each axis its own configured speed. Otherwise the slope ratio
        ' divides the feed between the axes: feed 10 with ratio 2 gives A 5 and B 10, and ratio
        ' 0.5 gives A 10 and B 5.
        If feedRate = 0 Then
            completed = YasSetVelocityAbsolute(motorA, Vel(motorA))
            completed = YasSetVelocityAbsolute(motorB, Vel(motorB))
        Else
            If slopeRatio > 1 Then
                completed = YasSetVelocityAbsolute(motorA, feedRate * (1 / slopeRatio))
                completed = YasSetVelocityAbsolute(motorB, feedRate)
            Else
                completed = YasSetVelocityAbsolute(motorA, feedRate)
                completed = YasSetVelocityAbsolute(motorB, feedRate * slopeRatio)
            End If
        End If

        completed = YasSetPositionAbsolute(motorA, PositionA)
        completed = YasSetAccelerationAbsolute(motorA, accel(motorA))

        completed = YasSetPositionAbsolute(motorB, PositionB)
        completed = YasSetAccelerationAbsolute(motorB, accel(motorB))

        completed = YasTriggerAbsolute(motorA)
        completed = YasTriggerAbsolute(motorB)

        Exit Sub
ErrHandler:
        SafelyDisplayYasError(Err.Description,motorA)
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Makes sure Motor stands at Position after an unattended move; if it is off by more than
    ''' its tolerance it is moved there again.
    ''' </summary>
    Public Function CheckMotorPosition(ByVal Motor As Integer, ByVal Position As Single) As Boolean
        ' Motor -1 or demo counts as in place. The tolerance test here includes the limit itself;
        ' otherwise the result of the corrective SMMove is returned.
        If Motor = -1 Or Demo Then Return True
        If Math.Abs(SMPosition(Motor, False) - Position) <= Tol(Motor) Then Return True
        Return SMMove(Position, Motor, False, False, 0, False, False, 0)
    End Function

    ''' <summary>
    ''' Makes sure the pusher stands at its master position MASTER_POSITION(0).
    ''' </summary>
    Public Sub CheckPusherPosition()
        ' The result of the position check is not passed on to the caller.
        CheckMotorPosition(mPusher, MASTER_POSITION(0))
    End Sub

    ''' <summary>
    ''' An absolute move of Motor at FeedRate whose drive torque is held to TorqueLimit.
    ''' </summary>
    Public Function Y_TorqueLimitMove(ByVal Position As Single, ByVal Motor As Integer, ByVal TorqueLimit As Single, Optional ByVal FeedRate As Single = 0) As Boolean
        Return Y_Move(Position, Motor, False, FeedRate, False, 0, TorqueLimit)
    End Function

    ''' <summary>
    ''' Finds the calibration fixture with a torque-limited find (SMFindPartNew). When the surface
    ''' is not found within MaxDistance of the start, the operator is told and a stop is raised.
    ''' </summary>
    Public Sub SMFindPartForCalibration(ByVal Motor As Integer, ByVal FeedRate As Single, ByRef FoundPosition As Single, _
                                        ByVal FindTorque As Single, ByVal UseNewFindPart As Boolean, ByVal MaxDistance As Single)
        ' The start is read before the find, so MaxDistance is measured from where the search
        ' began. For example, a start of 10, a find at 12.5 and MaxDistance 2 give 2.5 > 2, which
        ' raises the stop.
        Dim StartPosition As Single = SMPosition(Motor, False)
        SMFindPartNew(Motor, FeedRate, FoundPosition, FindTorque, UseNewFindPart)
        If Demo Or Stop_Button(0) Or SystemHalt Then Exit Sub
        If Math.Abs(FoundPosition - StartPosition) > MaxDistance Then
            OPTMSG(AXIS_NAME(Motor).ToUpper & " DID NOT FIND THE FIXTURE WITHIN " & MaxDistance, False)
            Stop_Button(0) = True
        End If
    End Sub

    ''' <summary>
    ''' Path-queue axis pair (X of the pair) and spindle number of a drill head.
    ''' </summary>
    Private Function GetRoutMotorset(ByVal Location As String, ByRef Spindle As Integer) As Integer
        ' The match ignores case. Front and back pairs begin at their Z axis, and the path-queue
        ' routines drive motorset and motorset + 1 together. An unknown location gives -1 and
        ' spindle 0, which StartRoutQueue and RoutCircle turn into False and RunPattern turns into
        ' no work.
        Select Case Location.ToUpper
            Case "TOP" : Spindle = 1 : Return mTX
            Case "BOTTOM" : Spindle = 2 : Return mBX
            Case "FRONT" : Spindle = 3 : Return mFZ
            Case "BACK" : Spindle = 4 : Return mBackZ
        End Select
        Spindle = 0
        Return -1
    End Function

    ''' <summary>
    ''' Runs the filled path queue of motorset at FeedRate and waits until the controller reports
    ''' the interpolated move complete (status bit 1024). A stop or halt stops the axes and
    ''' returns False.
    ''' </summary>
    Private Function RunPathQueueToEnd(ByVal motorset As Integer) As Boolean
        ' Drives that are not Sigma7 need the queue built by a trigger and 100 ms of settling
        ' before the run starts.
        If Not bIsSigma7 Then
            If Not YasControl2.xWriteMotionTriggerBuildQueue(motorset) Then Return False
            Wait(0.1)
        End If
        If Not YasRunPathQueue(motorset, True) Then Return False
        Wait(0.1)
        ' Polls every 20 ms. The loop ends only on the completion bit or on a stop or halt, after
        ' which the run flag is cleared.
        Do While (YasReadStatus(motorset) And 1024L) = 0
            If PathStoppedByStopOrHalt(motorset) Then Return False
        Loop
        YasRunPathQueue(motorset, False)
        Return True
    End Function

    ''' <summary>
    ''' One look, while the path queue of motorset runs, for a stop or halt: on one, the queue run
    ''' is switched off, both axes stop and True is returned; else it waits 20 ms.
    ''' </summary>
    Private Function PathStoppedByStopOrHalt(ByVal motorset As Integer) As Boolean
        ' DoEvents lets the screen's stop controls register while the queue is being polled.
        Application.DoEvents()
        If SMStop(0, False) Or Stop_Button(0) Or SystemHalt Then
            YasRunPathQueue(motorset, False)
            motor_stop(motorset)
            motor_stop(motorset + 1)
            Return True
        End If
        Wait(0.02)
        Return False
    End Function

    ''' <summary>
    ''' Clears the queue of motorset and sets its interpolated feed; the spindle is brought to RPM
    ''' first when it is not already turning at it.
    ''' </summary>
    Private Function StartRoutQueue(ByVal motorset As Integer, ByVal Spindle As Integer, ByVal FeedRate As Single, ByVal RPM As Single) As Boolean
        ' An RPM of 0 or less skips the spindle check, so the path runs with the spindle as it is.
        ' The queue is cleared last, after feed and acceleration are set, so the caller's segments
        ' go into an empty queue.
        If motorset = -1 Then Return False
        If RPM > 0 AndAlso Not CheckDrillVelocity(Spindle, RPM) Then
            If Not Drill_ON(Spindle, RPM, True, False) Then Return False
        End If
        If Not YasSetInterpolateVelocity(motorset, FeedRate) Then Return False
        If Not YasSetInterpolateAccel(motorset, accel(motorset)) Then Return False
        Return YasClearPathQueue(motorset)
    End Function

    ''' <summary>
    ''' Routs an arc of TraverseAngle degrees (-360 a full circle) of Radius around the spindle's
    ''' present position, starting at angle 0.
    ''' </summary>
    Public Function RoutCircle(ByVal motorset As Integer, ByVal Radius As Single, ByVal FeedRate As Single, ByVal TraverseAngle As Single) As Boolean
        ' Leaves the spindle as it is, so the caller must have it running. Feed and acceleration
        ' are set and the queue is cleared before the single arc is added.
        If motorset = -1 Then Return False
        If Demo Then Return True
        If Not YasSetInterpolateVelocity(motorset, FeedRate) Then Return False
        If Not YasSetInterpolateAccel(motorset, accel(motorset)) Then Return False
        If Not YasClearPathQueue(motorset) Then Return False
        If Not YasAddPathQueueArc(motorset, Radius, 0, TraverseAngle, False) Then Return False
        Return RunPathQueueToEnd(motorset)
    End Function

    ''' <summary>
    ''' Routs a Width by Height rectangle starting at its corner where the spindle stands, and
    ''' returns to that corner.
    ''' </summary>
    Public Function RoutRectangle(ByVal Location As String, ByVal Width As Single, ByVal Height As Single, ByVal FeedRate As Single, ByVal RPM As Single, Optional ByVal Rounded As Boolean = False, Optional ByVal Radius As Single = 0) As Boolean
        ' Passes every argument straight to RoutRectangleNew.
        Return RoutRectangleNew(Location, Width, Height, FeedRate, RPM, Rounded, Radius)
    End Function

    ''' <summary>
    ''' As RoutRectangle; with Rounded the corners are arcs of Radius (at most half the shorter
    ''' side). Path coordinates are relative to the start corner.
    ''' </summary>
    Public Function RoutRectangleNew(ByVal Location As String, ByVal Width As Single, ByVal Height As Single, ByVal FeedRate As Single, ByVal RPM As Single, Optional ByVal Rounded As Boolean = False, Optional ByVal Radius As Single = 0) As Boolean
        Dim Spindle As Integer
        Dim motorset As Integer = GetRoutMotorset(Location, Spindle)
        If Demo Then Return True
        If Not StartRoutQueue(motorset, Spindle, FeedRate, RPM) Then Return False
        ' An unrounded rectangle uses radius 0, and a radius larger than half the shorter side is
        ' reduced to it. For example, width 6, height 4 and radius 3 give radius 2.
        If Not Rounded Then Radius = 0
        If Radius > Math.Min(Width, Height) / 2 Then Radius = Math.Min(Width, Height) / 2
        ' With square corners, the four sides run from the start corner and close back at 0,0.
        If Radius <= 0 Then
            If Not YasAddPathQueueLine(motorset, Width, 0) Then Return False
            If Not YasAddPathQueueLine(motorset, Width, Height) Then Return False
            If Not YasAddPathQueueLine(motorset, 0, Height) Then Return False
            If Not YasAddPathQueueLine(motorset, 0, 0) Then Return False
        Else
            ' The start corner stands Radius in from each side, so each arc ends where the next
            ' side begins.
            If Not YasAddPathQueueLine(motorset, Width - 2 * Radius, 0) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 270, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, Width - Radius, Height - Radius) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 0, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, 0, Height) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 90, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, -Radius, Radius) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 180, 90) Then Return False
        End If
        Return RunPathQueueToEnd(motorset)
    End Function

    ''' <summary>
    ''' As RoutRectangleNew, but the spindle stands at the rectangle's centre: it goes out to a
    ''' corner, around, and back to the centre.
    ''' </summary>
    Public Function RoutRectangleCenter(ByVal Location As String, ByVal Width As Single, ByVal Height As Single, ByVal FeedRate As Single, ByVal RPM As Single, Optional ByVal Rounded As Boolean = False, Optional ByVal Radius As Single = 0) As Boolean
        Dim Spindle As Integer
        Dim motorset As Integer = GetRoutMotorset(Location, Spindle)
        If Demo Then Return True
        If Not StartRoutQueue(motorset, Spindle, FeedRate, RPM) Then Return False
        If Not Rounded Then Radius = 0
        If Radius > Math.Min(Width, Height) / 2 Then Radius = Math.Min(Width, Height) / 2
        ' The first segment runs from the centre down to the bottom edge, Radius in from the left
        ' corner. For example, width 6, height 4 and radius 1 give (-2, -2); with no radius it is
        ' the corner (-3, -2).
        Dim X0 As Single = -Width / 2 + Radius
        Dim Y0 As Single = -Height / 2
        If Not YasAddPathQueueLine(motorset, X0, Y0) Then Return False
        If Radius <= 0 Then
            If Not YasAddPathQueueLine(motorset, Width / 2, Y0) Then Return False
            If Not YasAddPathQueueLine(motorset, Width / 2, Height / 2) Then Return False
            If Not YasAddPathQueueLine(motorset, -Width / 2, Height / 2) Then Return False
            If Not YasAddPathQueueLine(motorset, -Width / 2, Y0) Then Return False
        Else
            If Not YasAddPathQueueLine(motorset, Width / 2 - Radius, Y0) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 270, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, Width / 2, Height / 2 - Radius) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 0, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, -Width / 2 + Radius, Height / 2) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 90, 90) Then Return False
            If Not YasAddPathQueueLine(motorset, -Width / 2, Y0 + Radius) Then Return False
            If Not YasAddPathQueueArc(motorset, Radius, 180, 90) Then Return False
        End If
        ' After the outline, the spindle returns to the centre it started from.
        If Not YasAddPathQueueLine(motorset, 0, 0) Then Return False
        Return RunPathQueueToEnd(motorset)
    End Function

    ''' <summary>
    ''' Clears a Width by Height pocket from its start corner: outlines the rectangle, then cuts
    ''' back and forth in steps of half the tool diameter, along the side that Pocket (the fab's
    ''' pocket column, "Width" or "Height") names.
    ''' </summary>
    Public Function RoutRectanglePocket(ByVal Location As String, ByVal Width As Single, ByVal Height As Single, ByVal Pocket As String, ByVal FeedRate As Single, ByVal RPM As Single) As Boolean
        Dim Spindle As Integer
        Dim motorset As Integer = GetRoutMotorset(Location, Spindle)
        Dim StepOver As Single = 0
        Dim Y As Single
        Dim bRight As Boolean = True
        ' Pocket is compared case-sensitively with "Height", and any other value cuts the passes
        ' along the width.
        Dim bAlongHeight As Boolean = (Pocket = "Height")
        If Demo Then Return True
        ' The step-over is half the spindle's tool diameter. An unknown head or a zero diameter
        ' falls back to 0.125.
        If Spindle > 0 Then StepOver = tool(Spindle).DrillDia / 2
        If StepOver <= 0 Then StepOver = 0.125
        If Not StartRoutQueue(motorset, Spindle, FeedRate, RPM) Then Return False
        If Not YasAddPathQueueLine(motorset, Width, 0) Then Return False
        If Not YasAddPathQueueLine(motorset, Width, Height) Then Return False
        If Not YasAddPathQueueLine(motorset, 0, Height) Then Return False
        If Not YasAddPathQueueLine(motorset, 0, 0) Then Return False
        Y = 0
        ' Passes stop short of the far edge, which the outline has already cut. For example, a
        ' height of 1 with step 0.25 gives passes at 0.25, 0.5 and 0.75. bRight swaps the
        ' direction each pass, so each pass starts where the previous one ended.
        Do While Y + StepOver < If(bAlongHeight, Width, Height)
            Y += StepOver
            If bAlongHeight Then
                If Not YasAddPathQueueLine(motorset, Y, If(bRight, 0, Height)) Then Return False
                If Not YasAddPathQueueLine(motorset, Y, If(bRight, Height, 0)) Then Return False
            Else
                If Not YasAddPathQueueLine(motorset, If(bRight, 0, Width), Y) Then Return False
                If Not YasAddPathQueueLine(motorset, If(bRight, Width, 0), Y) Then Return False
            End If
            bRight = Not bRight
        Loop
        ' The spindle returns to the start corner before the queue is run.
        If Not YasAddPathQueueLine(motorset, 0, 0) Then Return False
        Return RunPathQueueToEnd(motorset)
    End Function

    ''' <summary>
    ''' Cuts a pattern fab (FabCode "PA") with the head named in its FabLocation: the drill goes in
    ''' to ZDepth, then one step deeper (StepDepth) for each further pass of Steps, and at each
    ''' depth the head follows PatternData (PATTERN_FILE_CUT) from XStart, YStart. The drill is
    ''' taken back to ZStart at the end.
    ''' </summary>
    Public Sub RunPattern(ByVal drvFab As DataRowView, ByVal ZStart As Single, ByVal ZDepth As Single, ByVal XStart As Single, ByVal YStart As Single, ByVal Steps As Integer, ByVal StepDepth As Single)
        ' Top and bottom heads plunge on Z, while front and back plunge on their X axis. An
        ' unknown FabLocation does nothing.
        Dim Spindle As Integer
        Dim ZMotor, DrillMotor As Integer
        Dim i As Integer
        GetRoutMotorset(NCStr(drvFab.Item("FabLocation")), Spindle)
        Select Case Spindle
            Case 1 : ZMotor = mTZ : DrillMotor = DRILL_TOP
            Case 2 : ZMotor = mBZ : DrillMotor = DRILL_BTM
            Case 3 : ZMotor = mFX : DrillMotor = DRILL_FNT
            Case 4 : ZMotor = mBackX : DrillMotor = DRILL_BACK
            Case Else : Exit Sub
        End Select
        ' Steps below 1 become one pass. Pass i goes to ZDepth + (i - 1) * StepDepth; for example,
        ' ZDepth 1, StepDepth 0.25 and Steps 3 give depths 1, 1.25 and 1.5.
        If Steps < 1 Then Steps = 1
        For i = 1 To Steps
            If Not SMDrillMove(ZMotor, ZDepth + (i - 1) * StepDepth, tool(Spindle).DrillFeed, tool(Spindle).DrillRPM, DrillMotor) Then Exit For
            ' A stop or halt leaves the routine with the drill where it is. A failed plunge or cut
            ' only ends the loop, so the retract below still runs.
            If Stop_Button(0) Or SystemHalt Then Exit Sub
            If Not PATTERN_FILE_CUT(Spindle, NCStr(drvFab.Item("PatternData")), tool(Spindle).DrillDia, XStart, YStart, 0, 0, 0, XStart, YStart, XStart, YStart) Then Exit For
            If Stop_Button(0) Or SystemHalt Then Exit Sub
        Next
        ' Takes the depth axis back to ZStart once all passes are done, or after a pass fails.
        SMMove(ZStart, ZMotor, False, False, 0, False, False, 0)
    End Sub
End Class
