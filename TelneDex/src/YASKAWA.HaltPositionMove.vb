' Stops, reads and moves YASKAWA-driven axes, with SMMove as the main entry point. SMMove first
' applies machine-specific guards: shared front drill redirection, bevel gate and bevel angle
' limits, gripper clamping and roller torque reset. It then checks the target against
' MinDim/MaxDim and hands absolute moves to Y_Move. Relative moves it drives itself, by setting
' position, velocity and acceleration, triggering, and polling velocity until motion starts and
' stops. SMPosition turns raw readings into carousel stations and folded bevel angles. The halt
' routines and pull_drills_out share the flags Stop_Button(0) and SystemHalt, Demo and the result
' holder completed.
Option Strict Off
Option Explicit On

Partial Public Class YASKAWA
	''' <summary>
	''' Holds the most recent velocity sampled while SMMove waits for a relative move to decelerate.
	''' </summary>
	Dim curr_vel As Single
	
	''' <summary>
	''' Status word of an axis that is enabled and holds its place: the enabled bit alone.
	''' </summary>
	Private Enum YASKAWA_TP_STATUS
		''' <summary>
		''' Compared with YasReadStatus when a move ends off target, to decide whether MotorHalt
		''' should be called before retrying.
		''' </summary>
		HOLDING = 1
	End Enum
	
	''' <summary>
	''' Decelerates the axis with a stop value of 200, stops it, and turns its servo off, followed
	''' by a 0.125 wait. SMMove calls it when an axis ends off target while reporting HOLDING.
	''' Errors go to SafelyDisplayYasError.
	''' </summary>
	Public Sub MotorHalt(ByVal Motor As Integer)
		
		On Error GoTo whoa
		
		' An axis index of -1 marks an axis that is not fitted, so nothing is sent to the drive.
		If Motor = - 1 Then Exit Sub
		completed = YasSetAccelerationStop(Motor,  200)
        completed = YasMotorStop(Motor)
        completed = YasServoON(Motor, False)
        CALTENIX.Wait(0.125)
		Exit Sub
		
Whoa: 
		SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume Next
    End Sub
	
	''' <summary>
	''' Stops an axis and leaves its servo enabled. JOG_MODE also releases the jog trigger after the
	''' stop.
	''' </summary>
	Public Sub SMHalt(ByVal Ax As Integer, Optional ByVal JOG_MODE As Boolean = False)
		
		On Error GoTo whoa
		
		If Ax = - 1 Then Exit Sub
		
		Dim axis As Integer = Ax
		' With a shared front drill, the front X and Y commands act on the back X and Y drives, so
		' halting mFX or mFY stops mBX or mBY.
		If bHasSharedFrontDrill AndAlso axis = mFX Then axis = mBX
		If bHasSharedFrontDrill AndAlso axis = mFY Then axis = mBY
		' Demo is tested after remapping, so demo runs make no drive calls at all.
		If Demo Then Exit Sub
		
		' The absolute-move trigger is released before the stop command is issued.
		completed = YasTriggerAbsoluteState(axis, False)
		
		
		completed = YasSetAccelerationStop(axis, 200)
		
        completed = YasMotorStop(axis)
		If JOG_MODE Then completed = YasTriggerJog(axis,  False)
		' If the drive reports it is not enabled, its servo is cycled off and then on, with a
		' 0.125 wait after each step.
		If Not motor_enabled(axis) Then
            completed = YasServoON(axis, False)
            CALTENIX.Wait(0.125)
            completed = YasServoON(axis, True)
            CALTENIX.Wait(0.125)
        End If
		' The stroke, second stroke and pusher axes get their absolute trigger released a second
		' time after the stop.
		If axis = mStroke Or axis = mStroke2 Or axis = mPusher Then completed = YasTriggerAbsoluteState(axis,  False)
		
		Exit Sub
		
Whoa: 
		SafelyDisplayYasError(Err.Description, axis)
        Exit Sub
        Resume Next
    End Sub
	
	''' <summary>
	''' Returns 0 for an absent axis, for the Y axes on 600 machines, and in Demo for indices
	''' outside 1 to DEMO_POSITIONS.Count - 1. Otherwise it returns the demo value or the drive
	''' reading, converted for the carousel and the bevel.
	''' </summary>
	Public Function SMPosition(ByVal Motor As Integer, Optional ByVal ReadPusherMotorPos As Boolean = False) As Single
		On Error GoTo whoa
		If Motor = -1 Then Exit Function
		If Is600 Then
			If Motor = mTY Or Motor = mFY Or Motor = mBY Then
				Exit Function
			End If
		End If
		SMPosition = 0
		If Demo Then
			If Motor > 0 AndAlso Motor < DEMO_POSITIONS.Count Then
				' Formatting with "0.####" and converting back rounds to four decimals, so
				' 12.345678 becomes 12.3457.
				SMPosition = CSng(DEMO_POSITIONS(Motor).ToString("0.####"))
				Exit Function
			Else
				Exit Function
			End If
        End If
        SMPosition = YasReadPosition(Motor, ReadPusherMotorPos)
        ' Carousel degrees become a 1-based station: 54 \ 18 = 3, plus 1 gives station 4. This is
        ' the inverse of the conversion at the start of SMMove.
        If Motor = mCarousel Then SMPosition = (SMPosition \ 18) + 1
        If Motor = mBevel Then
			' On v9700 machines, readings between 180 and 360 are mirrored (350 becomes 10) and
			' readings from 0 to 90 become 180 minus the reading (30 becomes 150). Other machines
			' subtract 180 from the upper half, so 200 becomes 20.
			If RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
				If SMPosition > 180 And SMPosition < 360 Then
					SMPosition = 360 - SMPosition
				ElseIf SMPosition > 0 And SMPosition <= 90 Then
					SMPosition = 90 + (90 - SMPosition)
				End If
			Else
				If SMPosition > 180 And SMPosition < 360 Then
					SMPosition = SMPosition - 180
				End If
			End If
		End If
		Exit Function
Whoa: 
		' After an error the function returns whatever SMPosition held at that point.
		SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume Next
    End Function
	
	''' <summary>
	''' Returns True when the axis ends at the target, or when SystemHalt ends a relative move. Any
	''' guard that refuses the move returns False.
	''' </summary>
	Public Function SMMove(ByVal Position As Single, ByVal Motor As Integer, Optional ByVal Relative As Boolean = False, Optional ByVal NoStop As Boolean = False, Optional ByVal new_feed_rate As Single = 0, Optional ByVal unattend As Boolean = False, Optional ByVal DontLog As Boolean = False, Optional ByVal new_acceleration As Double = 0) As Boolean
		
		On Error GoTo whoa
		
		Dim tmp As Boolean
		Dim VAL As Integer
		
		Dim HOLD_AXIS_ONE As Boolean
		Dim HOLD_AXIS_TWO As Boolean
		Dim forgotten_slave As Integer
		Dim kount As Integer
		Dim stroke_pos As Single
		Dim bevel_ang As Single
		Dim target_pos As Single
		
		SMMove = False
		
        If Motor = mFZ Then
            forgotten_slave = 0
        End If
        If Motor = mCarousel Then
            ' Station n is sent to the drive as (n - 1) * 18 degrees, so station 4 becomes 54.
            Position = ((Position - 1) * 18)
        End If
        If bHasSharedFrontDrill Then
            ' In front-only drill mode, back X/Y moves are replaced by sending mBZ to 0.125, and
            ' the reverse holds for front X/Y in the other mode. Both cases return False.
            If FabRun.FrontDrillMode = DrillMode.Front AndAlso (Motor = mBY OrElse Motor = mBX) Then
                Y_UnattendedMove(mBZ, 0.125, 0, False)
                Return SMMove
            ElseIf FabRun.FrontDrillMode = DrillMode.AllDrillsButFront AndAlso (Motor = mFY OrElse Motor = mFX) Then
                Y_UnattendedMove(mFZ, 0.125, 0, False)
                Return SMMove
            End If
		End If
		
		
		' BEVEL_GATE = -1 means there is no gate. A stroke to 0.3 or beyond, or any bevel
		' rotation, must first get MoveBevelGateDown to succeed.
		If BEVEL_GATE <> - 1 Then
			' If the bevel gate is down, this may be a critical case.
			' We may have just moved past the bevel gate. Move it back.
			If (Motor = mBevelStroke And Position >= 0.3) OrElse Motor = mBevel Then ' stroke past gate
				If Not MoveBevelGateDown(Motor, False) Then
					Exit Function
				End If
			End If
		End If
		
		
		' On v9700 machines, a forward stroke beyond 0.125 is refused when the raw bevel angle is
		' above 320, below 40, or roughly 90.1 to 269.9. A raw angle of 60 or 300 passes, while 10
		' or 180 is refused.
		If (RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS) AndAlso Motor = mBevelStroke AndAlso Position > SMPosition(Motor) + 0.02 AndAlso Position <> 180 AndAlso Position > 0.125 Then
			bevel_ang = YasReadPosition(mBevel, False)
			If bevel_ang > 320 OrElse bevel_ang < 40 Then
				MessageBox.Show("The bevel saw cannot move to this angle.")
				Exit Function
			ElseIf bevel_ang - 0.1 > 90 AndAlso bevel_ang + 0.1 < 270 Then
				MessageBox.Show("The bevel saw cannot move to this angle.")
				Exit Function
			End If
		End If
		
		If Motor = mPusher Then CheckRollerClamps()
		' An absolute gripper move inside GripperOutsidePos clamps the material first. On
		' door-cabinet machines with a miter, roller 4 is pulled back to 40 beforehand if it is
		' further out.
		If Motor = mGripper And Position < GripperOutsidePos And Not Relative Then
			' grab hold of material prior to moving gripper
			Call Turn_On_GripperVClamp()
			If bHasMiter Then
				Call TurnOnOutput(BACKFENCE_STOPPER)
				Call TurnOffOutput(ROLL_S_OUT)
				If bHasDoorMachineCabinet AndAlso SMPosition(mRoller4) > 40 Then Call SMMove(40, mRoller4)
			End If
		End If
		
		' A roller move clears its torque-move state and its output at 100 + Motor, so the roller
		' is not held by a torque trip.
		If Motor = mRoller1 Or Motor = mRoller2 Or Motor = mRoller3 Or Motor = mRoller4 Then
			ResetTorqueMove(Motor)
			If Motor > -1 Then InRollerTorqueMove(Motor) = False
			Output_Array(100 + Motor) = False
			'clear rollr torque tripping n ( so rollers can move
			CALTENIX.Wait(0.02)
		End If
		
        If Motor = -1 Then
            Return SMMove
        End If
		
		' bJustBackedUp survives only a pusher move to exactly BackUpMove that is not also
		' MASTER_POSITION(0). Any other pusher target clears it.
		If Motor = Pusher AndAlso Math.Abs(Position - MASTER_POSITION(0)) < 0.001 Then bJustBackedUp = False
		If Motor = Pusher AndAlso Math.Abs(Position - BackUpMove) > 0.001 Then bJustBackedUp = False
		
        ' Outside door mode, roller 1 is never moved backward: a target below its current position
        ' returns False.
        If Motor = mRoller1 AndAlso FabRun.DoorMachineMode <> DoorMode.Door AndAlso SMPosition(Motor) > Position Then
            Return SMMove
        End If

        ' An absolute target already within 0.003 is reissued unattended and checked again after
        ' 0.1. If it still matches, the trigger is released and the function returns True.
        ' Otherwise the trigger is released and the full move proceeds.
        If Not Relative AndAlso Math.Abs(SMPosition(Motor) - Position) < 0.003 Then
            Y_UnattendedMove(Motor, Position, 0, False)
            CALTENIX.Wait(0.1)
            If Math.Abs(SMPosition(Motor) - Position) < 0.003 Then
                YasTriggerAbsoluteState(Motor, False)
                SMMove = True
                Exit Function
            Else
                YasTriggerAbsoluteState(Motor, False)
            End If
        End If
        My.Application.DoEvents()
		
		' On v545 machines, axis indices above 4 return False without moving.
		If RhinoVersion = RV.v545 And RhinoVersion <> RV.v145 And RhinoVersion <> RV.v145_Sigma7 Then
            If Motor > 4 Then
                Return SMMove
            End If
        End If
		
		If Not Relative Then
			'30372 Please do not extend stroke past 90 degree line on scale if pusher is backed up more than 1"
			If Motor = mPusher AndAlso bHasMiter AndAlso Position <= 8 Then 'Sigma4LF-BevelandMiterRails-Mi-ter-30369-30373 limit to 8" because 30397 now has a rail on pusher backup
				' AndAlso binds tighter than OrElse. The test is therefore either the miter at 90
				' ± 0.1 with a pusher target up to 1, or the miter off 90 with a target above 1
				' and up to 8. In either case the stroke is retracted to ToolIndex - SawDia/2 - 4,
				' floored at 0.125. For example, 20 - 8 - 4 = 8.
				If (Math.Abs(SMPosition(mMiter) - 90) <= 0.1) AndAlso Position <= 1 OrElse (Math.Abs(SMPosition(mMiter) - 90) > 0.1) AndAlso Position > 1 AndAlso Position <= 8 Then
					stroke_pos = ToolIndex(mStroke) - SawDia / 2 - 4
					If stroke_pos < 0.125 Then stroke_pos = 0.125
					If stroke_pos < SMPosition(mStroke) Then
						SMMove(stroke_pos, mStroke)
						If SystemHalt Then Exit Function
						If Stop_Button(0) Then Exit Function
						If SMStop(0, False) Then Exit Function
					End If
				End If
			End If
		End If
		
		' On v1400 machines that are not 3.0 and clamp only the furthest roller, both ROLL_F
		' outputs are released before a pusher move.
		If Motor = mPusher And RhinoVersion = RV.v1400 And Not bIs3_0 And bClampOnlyFurthest Then
			Call TurnOffOutput(ROLL_F_IN)
			Call TurnOffOutput(ROLL_F_OUT)
        End If

        If Is600 Then
            If Motor = mTY Or Motor = mFY Or Motor = mBY Then
                Exit Function
            End If
        End If

        If DontLog = False Then MotionLogDataView(Motor, Position, False)
		
		' For relative moves the range check uses the current position plus the offset.
		' mConveyorUL is exempt. Out of range sets Stop_Button(0) (except in Demo), stops the
		' oilers and returns False.
		target_pos = Position
		If Relative Then target_pos = SMPosition(Motor) + Position
		If Motor <> mConveyorUL AndAlso target_pos < MinDim(Motor) Then
			OPTMSG("TARGET POSITION: " & Format(Position, UoMformat) & " IS BELOW THE MINIMUM DIMENSION FOR THE " & GetMotorNameFromIndex(Motor) & " MOTOR: " & Format(MinDim(Motor), UoMformat), True)
			If Demo = False Then Stop_Button(0) = True
			StopAllOilers()
			Exit Function
		ElseIf Motor <> mConveyorUL AndAlso target_pos > MaxDim(Motor) Then 
			OPTMSG("TARGET POSITION: " & Format(Position, UoMformat) & " IS GREATER THAN THE MAXIMUM DIMENSION FOR THE " & GetMotorNameFromIndex(Motor) & " MOTOR: " & Format(MaxDim(Motor), UoMformat), True)
			If Demo = False Then Stop_Button(0) = True
			StopAllOilers()
			Exit Function
        End If
		
		' Absolute moves are fully delegated to Y_Move, whose result becomes the return value.
		If Not Relative Then
			
			If Y_Move(Position, Motor, Relative, new_feed_rate, unattend, new_acceleration, 0) Then
				
				If bIsOld1400 Then
					If HOLD_AXIS_ONE Then Call TurnOnOutput(ROLL_F_IN)
                    If HOLD_AXIS_TWO Then If Not bIs3_0 Then Call TurnOnOutput(ROLL_F_OUT)
                End If
				SMMove = True
				Exit Function
            Else
                If bIsOld1400 Then
                    If HOLD_AXIS_ONE Then Call TurnOnOutput(ROLL_F_IN)
                    If HOLD_AXIS_TWO Then Call TurnOnOutput(ROLL_F_OUT)

                End If
                SMMove = False
                Exit Function
            End If
			
        Else
			
			kount = 0
			
			' In Demo the offset is added to the stored position, skipping index 0, and the move
			' counts as done.
			If Demo Then
				If Motor > 0 AndAlso Motor < DEMO_POSITIONS.Count Then
					DEMO_POSITIONS(Motor) = DEMO_POSITIONS(Motor) + Position
				End If
				SMMove = True
				Exit Function
			End If
			
			
            ' SystemHalt returns True, while Stop_Button(0) and SMStop return False.
            If SystemHalt Then
                SMMove = True
                Exit Function
            End If
			
            If Stop_Button(0) Then
                Exit Function
            End If
            If SMStop(0, False) Then
                Exit Function
            End If
			
			If SkipTopFab1 Then
                If Motor = mTX Or Motor = mTZ Or Motor = mTY Then
                    Exit Function
                End If
            End If
			
			If SkipFrontFab1 Then
                If Motor = mFX Or Motor = mFZ Or Motor = mFY Then
                    Exit Function
                End If
            End If
			
			If SkipBottomFab1 Then
                If Motor = mBX Or Motor = mBZ Or Motor = mBY Then
                    Exit Function
                End If
            End If
			
            ' Before a negative pusher offset, the vertical clamps are released and given 0.2 to
            ' open.
            If Motor = mPusher And Position < 0 Then
                VerticalClampsOff()
                CALTENIX.Wait(0.2)
            End If
			
			If Motor <> mConveyorUL AndAlso target_pos < MinDim(Motor) Then
				OPTMSG("TARGET POSITION: " & Format(Position, UoMformat) & " IS BELOW THE MINIMUM DIMENSION FOR THE " & GetMotorNameFromIndex(Motor) & " MOTOR: " & Format(MinDim(Motor), UoMformat), True)
				Stop_Button(0) = True
				Exit Function
			ElseIf Motor <> mConveyorUL AndAlso target_pos > MaxDim(Motor) Then 
				OPTMSG("TARGET POSITION: " & Format(Position, UoMformat) & " IS GREATER THAN THE MAXIMUM DIMENSION FOR THE " & GetMotorNameFromIndex(Motor) & " MOTOR: " & Format(MaxDim(Motor), UoMformat), True)
				Stop_Button(0) = True
				StopAllOilers()
				Exit Function
            End If
			
			If Not Relative Then If Math.Abs(Position - SMPosition(Motor)) < Tol(Motor) Then Exit Function
			
			' The conveyor axes get a stop deceleration of 205 instead of the usual 200.
			If Motor = mConveyor Or Motor = mConveyorUL Then
				completed = YasSetAccelerationStop(Motor, 205)
            End If
			
			tmp = True
			
			' Bi-directional motor, may not be on. Stop any excessive drift
			CheckMotorIsEnabled(Motor)
			
' Re-entered through GoTo after a stalled axis has its servo cycled, so the whole command is
' reissued.
loop1:
			Do 
				System.Windows.Forms.Application.DoEvents()
				CALTENIX.Wait(0.01)
				If SMStop(0, False) Then Exit Function
				
				' The axis must be nearly still, below 0.035, before a new command. Stops are
				' repeated every 0.05 until it is.
				Do While Math.Abs(YasReadVelocity(Motor)) > 0.035
					completed = YasSetAccelerationStop(Motor, 200)
                    completed = YasMotorStop(Motor)
					CALTENIX.Wait(0.05)
				Loop 
				
				' Each command sets position, velocity (new_feed_rate when non-zero, otherwise
				' Vel), and acceleration, then fires the trigger.
				If Not Relative Then
                    completed = YasSetPositionAbsolute(Motor, Position)
                    completed = YasSetAccelerationAbsolute(Motor, accel(Motor))
                    If new_feed_rate <> 0 Then
                        completed = YasSetVelocityAbsolute(Motor, new_feed_rate)
                    Else
                        completed = YasSetVelocityAbsolute(Motor, Vel(Motor))
                    End If
                    completed = YasTriggerAbsolute(Motor)
                Else
                    completed = YasSetPositionRelative(Motor, Position)
                    If new_feed_rate <> 0 Then
                        completed = YasSetVelocityRelative(Motor, new_feed_rate)
                    Else
                        completed = YasSetVelocityRelative(Motor, Vel(Motor))
                    End If
                    completed = YasSetAccelerationRelative(Motor, accel(Motor))
                    completed = YasTriggerRelative(Motor)

                End If
				
				' Unattended callers get control back, with False, right after the trigger.
				If unattend Then Exit Function
				CALTENIX.Wait(0.125)
				
				' Waits for motion to start and leaves early if the axis is already within Tol of
				' target_pos. After 100 idle polls of 0.125, about 12.5 in total, the servo is
				' cycled and the command is sent again.
				Do While Math.Abs(YasReadVelocity(Motor)) < 0.005
					
					If Math.Abs(target_pos - SMPosition(Motor)) < Tol(Motor) Then
						Exit Function
					End If
					If Stop_Button(0) OrElse SMStop(0, False) Then Exit Function
					If SystemHalt Then
						SMMove = True
						Exit Function
					End If
					
					kount = kount + 1
					CALTENIX.Wait(0.125)
					
					If kount > 100 Then
						If Math.Abs(target_pos - SMPosition(Motor)) < Tol(Motor) Then
							Exit Function
						End If
                        completed = YasServoON(Motor, False)
                        CALTENIX.Wait(0.125)

                        completed = YasServoON(Motor, True)
                        CALTENIX.Wait(0.125)

                        kount = 0
                        GoTo loop1
                    End If
                Loop 
				
				' Waits out the move while velocity stays above 0.035, checking the stop flags
				' every 0.125.
				Do While Math.Abs(YasReadVelocity(Motor)) > 0.035
					curr_vel = YasReadVelocity(Motor)
					CALTENIX.Wait(0.125)
					If Stop_Button(0) Then Exit Function
                    If SMStop(0, False) Then Exit Function
                    If SystemHalt Then
                        SMMove = True
                        Exit Function
                    End If
                Loop 
				
				' Makes at least one further 0.125 wait, then repeats until the velocity has
				' dropped below 0.035.
				Do
					CALTENIX.Wait(0.125)
					If Stop_Button(0) Then Exit Function
					If SystemHalt Then
						SMMove = True
						Exit Function
					End If
				Loop Until Math.Abs(YasReadVelocity(Motor)) < 0.035
				
				' If the axis ends off target, the first miss (tmp True) halts it when it reports
				' HOLDING, waits 0.5 and retries. Later misses ask the operator to retry or
				' cancel.
				If Not Relative AndAlso Math.Abs(Position - SMPosition(Motor)) > Tol(Motor) Then
                    If tmp Then
                        tmp = Not tmp
                        VAL = YasReadStatus(Motor)
                        If VAL = YASKAWA_TP_STATUS.HOLDING Then
                            MotorHalt(Motor)
                        End If
                        CALTENIX.Wait(0.5)
                    Else
                        If SMStop(0, False) Then Exit Function
                        If Stop_Button(0) Then Exit Function
                        If SystemHalt Then
                            ' A raised SystemHalt is cleared here and the command is sent again
                            ' without asking the operator.
                            SystemHalt = False
                        Else
                            If MsgBox(AXIS_NAME(Motor) & " DRIVE MOTOR STOPPED - CHECK RAIL - TARGET POSITION: " & Position & " ACTUAL POSITION: " & SMPosition(Motor), vbRetryCancel, "ERROR - NOT AT POSITION") = MsgBoxResult.Retry Then
                                tmp = True
                                Stop_Button(0) = False
                                ' On Retry, a status of 0 re-enables the servo, and a reported
                                ' drive error cycles it off and on before the command is resent.
                                If YasReadStatus(Motor) = 0 Then
                                    completed = YasServoON(Motor, True)
                                    CALTENIX.Wait(0.125)
                                End If
                                If motor_drive_error(Motor) Then
                                    completed = YasServoON(Motor, False)
                                    CALTENIX.Wait(0.125)
                                    completed = YasServoON(Motor, True)
                                    CALTENIX.Wait(0.125)
                                End If
                            Else
                                Exit Do
                            End If
                        End If
                    End If
                Else
                    Exit Do
                End If

            Loop
        End If
        Exit Function

Whoa:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume Next

    End Function
	
	''' <summary>
	''' Retracts the drills in a fixed order: top Z, bottom Z, front X home, then back X, each Z and
	''' X to MinDim + 0.125. If SystemHalt is raised after a step, it is cleared and the sequence
	''' restarts from top Z. Stop_Button(0) ends it at once.
	''' </summary>
	Public Sub pull_drills_out()
		On Error GoTo whoa
		If Not bHasDrills Then Exit Sub
		Do 
			If Stop_Button(0) Then Exit Sub
			If RhinoVersion = RV.v545 Then
                Exit Sub
            End If

			SMMove(MinDim(mTZ) + 0.125, mTZ)
			If Stop_Button(0) Then Exit Sub
			' After top Z, a raised SystemHalt skips the remaining steps so the loop starts over.
			If SystemHalt = True Then
				SystemHalt = False
			Else
				If mBZ <> - 1 Then
					SMMove(MinDim(mBZ) + 0.125, mBZ)
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then
						SystemHalt = False
						Continue Do
					End If
                End If
				
                If mFX <> -1 Then
                    SMMoveAxisToHomePosition(mFX, 0)

                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                End If
				
				' Back X is the last step. Finishing it, or having no back X axis, ends the
				' sequence.
				If mBackX <> - 1 Then
					SMMove(MinDim(mBackX) + 0.125, mBackX)
					If Stop_Button(0) Then Exit Sub
					If SystemHalt Then
						SystemHalt = False
					Else
						Exit Do
					End If
				Else
					Exit Do
                End If
            End If
			
		Loop 
		Exit Sub
Whoa: 
		SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume Next
    End Sub
	
End Class
