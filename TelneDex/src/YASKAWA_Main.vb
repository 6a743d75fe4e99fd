' Drives machine outputs and the door-machine roller motors. TurnOnOutput and TurnOffOutput filter
' each request by machine version, door or stick mode, skip flags and part position, then write it
' through MXTurnOnOutput/MXTurnOffOutput when MoxaIO is set, or through Yas_WriteOutput otherwise.
' When bHasDoorMachineCabinet is set, output numbers above 100 name a roller motor plus 100 and
' are routed to TurnOnRollerDoor or TurnOffRollerDoor. Those routines record the roller state in
' Output_Array at motor + 100 and in InRollerTorqueMove. A roller closes with a torque-limited
' move to ToolIndex minus FabRun.PartDepth and opens by backing off dPreRollerClampOffset or going
' to near MinDim. Errors are shown through SafelyDisplayError and are not thrown.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Threading
Partial Public Class YASKAWA
	
	
	''' <summary>
	''' Returns the gap between roller 1's tool index and its current position. For example,
	''' ToolIndex 40 with the roller at 36.5 gives 3.5. Any error returns -1.
	''' </summary>
	Public Function MeasureDoorDepth() As Double
		On Error GoTo ERROR_HANDLER
		
		MeasureDoorDepth = ToolIndex(mRoller1) - SMPosition(mRoller1)
		
		Exit Function
ERROR_HANDLER: 
		SafelyDisplayError(Err.Description)
		MeasureDoorDepth = -1
	End Function
	
    Public Sub TurnOffRollerDoor(ByVal MotorNumber As Integer, Optional ByVal CompletelyOFF As Boolean = False, Optional ByVal bUnattendedMove As Boolean = True)
        On Error GoTo ERROR_HANDLER
		
        ' Door machines with roller type 0 use the older back-off routine instead.
        If ((RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS) And DoorRollerType = 0) Then
            TurnOffRollerDoorOld(MotorNumber, CompletelyOFF)
            Exit Sub
        End If

		' The loop runs once and ends at Exit Do. Continue Do repeats the whole sequence with a
		' fresh CurPos when SystemHalt is raised during the move.
		Do While True
			
			Dim CurPos As Double
            Dim OpenCloseIndex As Integer
			Dim Screw_Dia As Double
			Dim TorqueMoveOffset As Double
			Dim RollerOFF_Position As Single
			
            ' SystemHalt is cleared on every pass, so only a halt raised during this pass causes a
            ' retry.
            SystemHalt = False
			SyncLock SyncObjectTurnOffRollerDoor
				If MotorNumber = - 1 Then Exit Sub
				
				' Accepts either form of the number. 103 gives motor 3 with flag index 103, and 3
				' gives flag index 103. On a retry MotorNumber is already reduced, so the same
				' index results.
				If MotorNumber > 100 Then
					OpenCloseIndex = MotorNumber
					MotorNumber = MotorNumber - 100
				Else
					OpenCloseIndex = MotorNumber + 100
				End If
				CurPos = SMPosition(MotorNumber)
				
				If Demo Then
					Output_Array(OpenCloseIndex) = False
					InRollerTorqueMove(MotorNumber) = False
					Exit Sub
				End If
				
				If TestSettings.bTestRun Then
					Output_Array(OpenCloseIndex) = False
					InRollerTorqueMove(MotorNumber) = False
					Exit Sub
				End If
				
				' A faulted or disabled drive is power-cycled, with a 0.3 s wait after each
				' change, before any move is commanded.
				If motor_drive_error(MotorNumber) = True Or motor_enabled(MotorNumber) = False Then
					completed = YasServoON(MotorNumber, False)
					Wait(0.3)
					completed = YasServoON(MotorNumber, True)
					Wait(0.3)
				End If
				
				' Clears the torque limit left by TurnOnRollerDoor so the position moves below run
				' at normal strength.
				ResetTorqueMove(MotorNumber)
				
                ' While the door table lift output is on in door mode, roller 1 is not moved. Only
                ' its flags are cleared.
                If MotorNumber = mRoller1 And DOOR_TABLE_LIFT > -1 AndAlso FabRun.DoorMachineMode = DoorMode.Door AndAlso Output_Array(DOOR_TABLE_LIFT) Then
                    Output_Array(OpenCloseIndex) = False
                    InRollerTorqueMove(MotorNumber) = False
                    Exit Sub
                End If

                ' A position under 1 is treated as already open, so only the flags are cleared.
                If CurPos < 1 Then
					Output_Array(OpenCloseIndex) = False
					InRollerTorqueMove(MotorNumber) = False
					Exit Sub
				End If
				
				' Backing off by dPreRollerClampOffset from here would go below zero, so the
				' roller goes fully open instead.
				If CurPos < dPreRollerClampOffset Then CompletelyOFF = True
				
				Screw_Dia = FabRun.PartDepth
				' TorqueMoveOffset equals the position TurnOnRollerDoor clamps to, ToolIndex minus
				' part depth.
				TorqueMoveOffset = ToolIndex(MotorNumber) - Screw_Dia
				
				If CompletelyOFF Then
					' Full open goes to 0.125 above MinDim. An unattended move at speed 30 returns
					' at once, while SMMove waits.
					RollerOFF_Position = MinDim(MotorNumber) + 0.125
                    If bUnattendedMove Then
                        Y_UnattendedMove(MotorNumber, RollerOFF_Position, 30)
                    Else
                        SMMove(RollerOFF_Position, MotorNumber)
                    End If
                    Screw_Dia = 0
					Wait(0.25)
				Else
                    ' Backs off from the clamp position, capped at 3.5 below ToolIndex, and the
                    ' cap forces a waited move. For example, ToolIndex 40, depth 2 and offset 1
                    ' give 37, which is capped to 36.5.
                    RollerOFF_Position = TorqueMoveOffset - dPreRollerClampOffset
                    If RollerOFF_Position > ToolIndex(MotorNumber) - 3.5 Then
                        RollerOFF_Position = ToolIndex(MotorNumber) - 3.5
                        bUnattendedMove = False
                    End If

                    ' When the Output_Array entry at the motor index is set, the target must be at
                    ' least offset + 0.1 below the current position. For example, at 36.8 with
                    ' offset 1 the threshold is 35.7, so a target of 36.5 becomes 35.8.
                    If Output_Array(MotorNumber) AndAlso RollerOFF_Position > SMPosition(MotorNumber) - dPreRollerClampOffset - 0.1 Then
                        RollerOFF_Position = SMPosition(MotorNumber) - dPreRollerClampOffset
                    End If

					' Keeps the target 0.25 inside the travel limits.
					If RollerOFF_Position > MaxDim(MotorNumber) Then RollerOFF_Position = MaxDim(MotorNumber) - 0.25
					If RollerOFF_Position < MinDim(MotorNumber) Then RollerOFF_Position = MinDim(MotorNumber) + 0.25
					
					If Output_Array(MotorNumber) AndAlso RollerOFF_Position > SMPosition(MotorNumber) Then
						'roller is not in position
						'move to strokes current location first and try again
                        If SMPosition(MotorNumber) > MinDim(MotorNumber) + 0.25 Then
                            Dim dx As Single = SMPosition(MotorNumber) - 0.125
                            SMMove(dx, MotorNumber, , , 20)
                        Else
                            Dim dx As Single = SMPosition(MotorNumber) + 0.125
                            SMMove(dx, MotorNumber, , , 20)
                        End If
                        InRollerTorqueMove(MotorNumber) = False
						Output_Array(OpenCloseIndex) = False
						Exit Sub
					End If
					
					' The roller only moves when the target is below its position. This routine
					' never drives it back toward the part.
					If RollerOFF_Position < SMPosition(MotorNumber) Then
                        If bUnattendedMove Then
                            Y_UnattendedMove(MotorNumber, RollerOFF_Position, 40)
                            Wait(0.4)
                        Else
                            SMMove(RollerOFF_Position, MotorNumber)
                        End If
                    End If
				End If
				
				' A pressed stop button ends the routine at once and leaves both flags as they
				' are.
				If Stop_Button(0) Then Exit Sub
                If SystemHalt Then Continue Do

                If bUnattendedMove Then
                    ' Fallback for an unattended move that never started. If a move of more than
                    ' 0.2 was needed but the roller is still within 0.1 of CurPos after a further
                    ' 0.04 s check, a waited SMMove at speed 40 is issued.
                    If Math.Abs(CurPos - RollerOFF_Position) > 0.2 Then
                        If Math.Abs(SMPosition(MotorNumber) - CurPos) < 0.1 Then
                            Wait(0.04)
                            If Math.Abs(SMPosition(MotorNumber) - CurPos) < 0.1 Then
                                SMMove(RollerOFF_Position, MotorNumber, , , 40)
                            End If
                        End If
                    End If
                End If

                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then Continue Do

                ' Clearing InRollerTorqueMove and the open/close flag marks the roller as open.
                InRollerTorqueMove(MotorNumber) = False 'end of unattended move
                Output_Array(OpenCloseIndex) = False
				
			End SyncLock
			Exit Do
		Loop 
		
		Exit Sub
		
ERROR_HANDLER: 
		' Clears the torque limit and both flags so the roller is not left marked as clamped.
		SafelyDisplayError(Err.Description)
		ResetTorqueMove(MotorNumber)
		InRollerTorqueMove(MotorNumber) = False
		Output_Array(MotorNumber + 100) = False
	End Sub
	
    ''' <summary>
    ''' Older back-off used for roller type 0. It checks that the roller sits at the expected
    ''' backed-off position, then moves it open.
    ''' </summary>
    Public Sub TurnOffRollerDoorOld(ByVal MotorNumber As Integer, Optional ByVal CompletelyOFF As Boolean = False)
        Dim PartLength As Double
        Dim CurPos As Double
        Dim OpenCloseIndex As Integer
        Dim Screw_Dia As Double

        On Error GoTo ERROR_HANDLER

        If Demo Then Exit Sub
        If TestSettings.bTestRun Then Exit Sub
        If MotorNumber = -1 Then Exit Sub

        Do While True

            SyncLock SyncObjectTurnOffRollerDoor

                If MotorNumber > 100 Then
                    OpenCloseIndex = MotorNumber
                    MotorNumber = MotorNumber - 100
                Else
                    ' String concatenation gives the same result as adding 100 for motors 0 to 99.
                    ' For example, "10" & 3 is 103 and "1" & 12 is 112. Option Strict Off makes
                    ' the conversion implicit.
                    If MotorNumber < 10 Then
                        OpenCloseIndex = "10" & MotorNumber
                    Else
                        OpenCloseIndex = "1" & MotorNumber
                    End If
                End If

                CurPos = SMPosition(MotorNumber)
                If CurPos < 1 Then Exit Sub
			
                If CurPos < dPreRollerClampOffset Then CompletelyOFF = True
				
                Screw_Dia = FabRun.PartDepth

                If Screw_Dia > 0 And CompletelyOFF = False Then
                    ' Expected backed-off position is MaxDim - depth + 0.25, plus 2 for rollers 2
                    ' and 3. For example, MaxDim 40 and depth 2 give 38.25. A roller at 37 with
                    ' offset 1 is 1.25 short, which is more than 0.5, so the routine leaves.
                    PartLength = MaxDim(MotorNumber) - Screw_Dia + 0.25
                    If MotorNumber = mRoller2 Or MotorNumber = mRoller3 Then PartLength = PartLength + 2
                    If PartLength - SMPosition(MotorNumber) > dPreRollerClampOffset / 2 Then
                        'roller not in backed off position
                        Output_Array(OpenCloseIndex) = False
                        Exit Sub
                    End If
                End If
				
                If CompletelyOFF = True Then
                    ResetTorqueMove(MotorNumber)
                    Y_UnattendedMove(MotorNumber, MinDim(MotorNumber) + 0.25)
                    Wait(0.25)
                Else
                    ResetTorqueMove(MotorNumber)
                    ' Backs off by the offset from the current position. When the roller is too
                    ' close to zero for that, it goes to 0.25 above MinDim instead.
                    If CurPos > dPreRollerClampOffset Then
                        Y_UnattendedMove(MotorNumber, CurPos - dPreRollerClampOffset)
                    Else
                        Y_UnattendedMove(MotorNumber, MinDim(MotorNumber) + 0.25)
                    End If
                    Wait(0.4)
                End If

                If Stop_Button(0) = True Then
                    Exit Sub
                End If

                If SystemHalt Then
                    Continue Do
                End If

                If Screw_Dia > 0 Then
                    ' While the roller is still within half the offset of PartLength, the whole
                    ' back-off is repeated.
                    If Math.Abs(SMPosition(MotorNumber) - PartLength) < dPreRollerClampOffset / 2 Then
                        'roller didn't move and the part isn't stuck
                        Continue Do
                    End If
                End If

                If MotorNumber > -1 Then
                    InRollerTorqueMove(MotorNumber) = False 'end of unattended move
                End If
                Output_Array(OpenCloseIndex) = False

            End SyncLock

            Exit Do

        Loop

        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description)
    End Sub
	
	
	
    Public Sub TurnOnOutput(ByVal Output As Integer)
        On Error GoTo ERROR_HANDLER

        ' -1 is treated as "no output" and ignored, as in the other routines here.
        If Output = -1 Then Exit Sub

        ' On this version, skip flags suppress the infeed vertical roller, the oilers and the
        ' blow-off/dust outputs.
        If RhinoVersion = RV.v214 Then
            If Output = TENSION_ROLLER_IN And bSkipInfeedVertRoller Then Exit Sub
            Select Case Output
                Case OIL_SAW, OIL_SAW2, OIL_Bevel, OIL_TOP, OIL_FNT, OIL_BTM, OIL_BACK
                    'oils
                    If bSkipOil Then Exit Sub
                Case AIR_KNIFE, DUST, DUST_FAB, DUST_BEVEL
                    If bSkipBlowOff Then Exit Sub
            End Select
        End If

        ' On these versions, turning the bevel gate on while the bevel stroke is above 0.4 calls
        ' MoveBevelGateDown instead. The Exit Sub only runs in that case.
        If Output = BEVEL_GATE And (RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS) And BEVEL_GATE <> -1 Then If SMPosition(mBevelStroke) > 0.4 Then MoveBevelGateDown(, True) : Exit Sub

        If RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9600FS Or RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
            ' During a run outside the I/O test screen, each mode blocks the clamps and lift that
            ' belong to the other mode.
            If bFabRunning AndAlso CurScreen <> ShowScreenTypes.IOTesting Then 'cant let user turn these outputs on randomly
                If FabRun.DoorMachineMode = DoorMode.Door Then
                    If Output = CLAMP_F_IN_S Then Exit Sub
                    If Output = CLAMP_F_OUT_S Then Exit Sub
                    If Output = OUTFEED_LIFT Then Exit Sub
                ElseIf FabRun.DoorMachineMode = DoorMode.Stick Then
                    If Output = CLAMP_F_IN Then Exit Sub
                    If Output = CLAMP_F_OUT Then Exit Sub
                    If Output = DOOR_TABLE_LIFT Then Exit Sub
                End If
            End If
        End If

        ' Substring(1) drops the leading digit, so 105 gives "05", which is motor 5. The flag is
        ' set after the roller move is started.
        If bHasDoorMachineCabinet And Output > 100 Then
            Dim Index As Integer = 0
            Index = CInt(Output.ToString.Substring(1))
            TurnOnRollerDoor(Index)
            Output_Array(Output) = True
            Exit Sub
        End If

        ' Demo records the state and continues. Unlike TurnOffOutput, it does not return here.
        If Demo Then Output_Array(Output) = True

        ' On the listed machine names during a test run, dust collector outputs are not turned on.
        If My.Computer.Name.ToUpper = "DEVBOX-A" OrElse My.Computer.Name.ToUpper = "DEVBOX-B" OrElse _
        My.Computer.Name.ToUpper = "DEVBOX-C" OrElse My.Computer.Name.ToUpper = "DEVBOX-D" Then
            If TestSettings.bTestRun = True AndAlso (Output = DUST OrElse Output = DUST_BEVEL OrElse Output = DUST_FAB OrElse Output = DUST_MITER) Then
                Exit Sub
            End If
        End If

        'beacon lights
        If Output = YELLOW_LIGHT Then TurnOffOutput(GREEN_LIGHT)
        If Output = GREEN_LIGHT Then TurnOffOutput(YELLOW_LIGHT)
				
        ' Numbers outside 0 to Max_Outputs are not written.
        If Output >= 0 And Output <= Max_Outputs Then

            ' Pinch-roller outputs only turn on while the part spans the roller, meaning the
            ' roller lies between MASTER_POSITION(0) minus the part length and MASTER_POSITION(0).
            ' For example, with MASTER 120, length 50 and roller at 100, the span 70 to 120
            ' includes it. With MASTER 90, the output is skipped.
            If Not FabRun.CurrentPartLength = 0 Then
                Dim Modified_Position As Single
                Dim PartOffset As Single

                Select Case Output
                    Case ROLL_F_IN
                        If Not FabRun.CurrentPartLength = 0 And SawToHFabIn <> 0 Then
                            If MASTER_POSITION(0) - FabRun.CurrentPartLength > SawToHFabIn Or MASTER_POSITION(0) < SawToHFabIn Then Exit Sub
                        End If
                    Case ROLL_F_OUT
                        If Not FabRun.CurrentPartLength = 0 And SawToHFabOut <> 0 Then
                            If MASTER_POSITION(0) - FabRun.CurrentPartLength > SawToHFabOut Or MASTER_POSITION(0) < SawToHFabOut Then Exit Sub
                        End If
                    Case ROLL_S_IN
                        If Not FabRun.CurrentPartLength = 0 And SawToHSawIn <> 0 Then
                            ' When the clamp angle is neither 0 nor PI/2 radians, the roller point
                            ' shifts with part depth along the angle. The formula reduces to
                            ' SawToBlackSawIn + tan(angle) * depth. For example, Black 100, tan 1
                            ' and depth 2 give 102.
                            If SawToBlackSawIn <> 0 And SawHClampAngle <> (Math.PI / 2) And SawHClampAngle <> 0 Then
                                PartOffset = (SawToHSawIn - SawToBlackSawIn) / Math.Tan(SawHClampAngle)
                                Modified_Position = SawToHSawIn - (Math.Tan(SawHClampAngle) * (PartOffset - FabRun.PartDepth))
                                If MASTER_POSITION(0) - FabRun.CurrentPartLength > Modified_Position Or MASTER_POSITION(0) < Modified_Position Then Exit Sub
                            Else
                                If MASTER_POSITION(0) - FabRun.CurrentPartLength > SawToHSawIn Or MASTER_POSITION(0) < SawToHSawIn Then Exit Sub
                            End If
                        End If
                    Case ROLL_S_OUT
                        If Not FabRun.CurrentPartLength = 0 And SawToHSawOut <> 0 Then
                            If SawToBlackSawOut <> 0 And SawHClampAngle <> (Math.PI / 2) And SawHClampAngle <> 0 Then
                                ' For the out roller only the part's trailing end is checked. For
                                ' example, H 110, Black 100, tan 1 and depth 2 give PartOffset 10
                                ' and a position of 100 + 10 + 8 = 118.
                                PartOffset = Math.Abs((SawToHSawOut - SawToBlackSawOut) / Math.Tan(SawHClampAngle))
                                Modified_Position = SawToBlackSawOut + (SawToHSawOut - SawToBlackSawOut) + (Math.Tan(SawHClampAngle) * (PartOffset - FabRun.PartDepth))
                                If MASTER_POSITION(0) - FabRun.CurrentPartLength > Modified_Position Then Exit Sub
                            Else
                                If MASTER_POSITION(0) - FabRun.CurrentPartLength > SawToHSawOut Then Exit Sub
                            End If
                        End If
                End Select
            End If


            ' On the Fab6 job screen, named threads write under the dvFabList lock.
            If CurScreen = ShowScreenTypes.Fab6FabJob AndAlso CurctlFab6FabJob IsNot Nothing AndAlso Not Thread.CurrentThread.Name Is Nothing Then
                SyncLock CurctlFab6FabJob.dvFabList
                    ' On this model and manufacturer, any saw clamp output drives both the in and
                    ' out clamps together.
                    If RhinoVersion = RV.v545 And Mfg.ToUpper.Contains("KT") And (Output = CLAMP_SAW_IN Or Output = CLAMP_SAW_OUT Or Output = CLAMP_SAW) Then
                        Yas_WriteOutput(CLAMP_SAW_OUT, True)
                        Yas_WriteOutput(CLAMP_SAW_IN, True)
                        Exit Sub
                    End If
                    If MoxaIO Then MXTurnOnOutput(Output) Else Yas_WriteOutput(Output, True)
                End SyncLock
            Else
                If RhinoVersion = RV.v545 And Mfg.ToUpper.Contains("KT") And (Output = CLAMP_SAW_IN Or Output = CLAMP_SAW_OUT Or Output = CLAMP_SAW) Then
                    Yas_WriteOutput(CLAMP_SAW_OUT, True)
                    Yas_WriteOutput(CLAMP_SAW_IN, True)
                    Exit Sub
                End If
                If MoxaIO Then MXTurnOnOutput(Output) Else Yas_WriteOutput(Output, True)
            End If
        End If

        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description)
    End Sub
	
    Public Sub TurnOffOutput(ByVal Output As Integer)
        On Error GoTo ERROR_HANDLER

        If Output = -1 Then Exit Sub

        If RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9600FS Or RhinoVersion = RV.v9700FS Then
            ' In door mode on these versions, ROLL_S_IN is never turned off through this routine.
            If FabRun.DoorMachineMode = DoorMode.Door AndAlso Output = ROLL_S_IN Then Exit Sub
        End If

        If RhinoVersion = RV.v9600 Or RhinoVersion = RV.v9600FS Or RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
            ' During a run, door mode keeps the door table lift on. Stick mode keeps the outfeed
            ' lift on unless an offloader with the unloader is in use.
            If bFabRunning AndAlso CurScreen <> ShowScreenTypes.IOTesting Then 'cant let user turn these outputs on randomly
                If FabRun.DoorMachineMode = DoorMode.Door Then
                    If Output = DOOR_TABLE_LIFT Then Exit Sub

                ElseIf FabRun.DoorMachineMode = DoorMode.Stick Then
                    If Not (OffloaderSystem AndAlso bUseUnloader) Then
                        If Output = OUTFEED_LIFT Then Exit Sub
                    End If
                End If
            End If
        End If

        ' Here the motor index is Output - 100, which matches the Substring form used in
        ' TurnOnOutput for 101 to 199.
        If bHasDoorMachineCabinet And Output > 100 Then
            Dim Index As Integer = Output - 100
            TurnOffRollerDoor(Index, False, True)
            Output_Array(Output) = False
            Exit Sub
        End If

        ' Demo only clears the stored state and never writes hardware.
        If Demo Then Output_Array(Output) = False : Exit Sub


        If CurScreen = ShowScreenTypes.Fab6FabJob AndAlso CurctlFab6FabJob IsNot Nothing AndAlso Not Thread.CurrentThread.Name Is Nothing Then
            'this is fab6, these individual i.o. changes cause problems for my thread management
            SyncLock CurctlFab6FabJob.dvFabList
                ' The paired clamp writes also clear both Output_Array entries directly.
                If RhinoVersion = RV.v545 And Mfg.ToUpper.Contains("KT") And (Output = CLAMP_SAW_IN Or Output = CLAMP_SAW_OUT) Then
                    Yas_WriteOutput(CLAMP_SAW_OUT, False)
                    Yas_WriteOutput(CLAMP_SAW_IN, False)
                    Output_Array(CLAMP_SAW_OUT) = False
                    Output_Array(CLAMP_SAW_IN) = False
                    Exit Sub
                End If
                If Output >= 0 And Output <= Max_Outputs Then
                    If MoxaIO Then
                        MXTurnOffOutput(Output)
                    Else
                        Yas_WriteOutput(Output, False)
                    End If
                End If
            End SyncLock
        Else
            'this is Fab4
            If RhinoVersion = RV.v545 And Mfg.ToUpper.Contains("KT") And (Output = CLAMP_SAW_IN Or Output = CLAMP_SAW_OUT) Then
                Yas_WriteOutput(CLAMP_SAW_OUT, False)
                Yas_WriteOutput(CLAMP_SAW_IN, False)
                Output_Array(CLAMP_SAW_OUT) = False
                Output_Array(CLAMP_SAW_IN) = False
                Exit Sub
            End If
            If Output >= 0 And Output <= Max_Outputs Then
                If MoxaIO Then
                    MXTurnOffOutput(Output)
                Else
                    Yas_WriteOutput(Output, False)
                End If
            End If
        End If

        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Turns every output off. With SaveStates (e-stop shutdown) the states are kept first, so
    ''' ResetClamps can turn the same outputs back on after a retry.
    ''' </summary>
    Public Sub TurnOffAllOutput(Optional ByVal SaveStates As Boolean = False)
        Dim x As Integer
        ' States must be saved before the loop below clears them.
        If SaveStates Then SaveOutputs()
        For x = 0 To Max_Outputs
            TurnOffOutput(x)
        Next
    End Sub

    ''' <summary>
    ''' Closes a door-machine roller on the part: the roller (motor index, or its output index
    ''' motor + 100) moves to ToolIndex - part depth with its torque limited to Move_Strength, so it
    ''' presses on the part and holds. bUnattendedMove returns without waiting for the move.
    ''' The reverse of TurnOffRollerDoor.
    ''' </summary>
    Public Sub TurnOnRollerDoor(ByVal MotorNumber As Integer, Optional ByVal bUnattendedMove As Boolean = True)
        On Error GoTo ERROR_HANDLER
        Dim OpenCloseIndex As Integer
        Dim RollerON_Position As Single
        If MotorNumber = -1 Then Exit Sub
        If MotorNumber > 100 Then
            OpenCloseIndex = MotorNumber
            MotorNumber = MotorNumber - 100
        Else
            OpenCloseIndex = MotorNumber + 100
        End If
        ' Uses its own lock object, separate from the one TurnOffRollerDoor holds.
        SyncLock SyncObjectRollerDoor
            ' The flag is set before the demo and test exits, so the roller reads as closed in
            ' those modes too.
            Output_Array(OpenCloseIndex) = True
            If Demo Or TestSettings.bTestRun Then Exit Sub

            If motor_drive_error(MotorNumber) = True Or motor_enabled(MotorNumber) = False Then
                completed = YasServoON(MotorNumber, False)
                Wait(0.3)
                completed = YasServoON(MotorNumber, True)
                Wait(0.3)
            End If

            ' Target clamped to the travel limits with no margin. For example, ToolIndex 40 and
            ' depth 2 give 38, and with MaxDim 37 the target is 37.
            RollerON_Position = ToolIndex(MotorNumber) - FabRun.PartDepth
            If RollerON_Position > MaxDim(MotorNumber) Then RollerON_Position = MaxDim(MotorNumber)
            If RollerON_Position < MinDim(MotorNumber) Then RollerON_Position = MinDim(MotorNumber)

            ' Set before the move starts. TurnOffRollerDoor clears it when the roller backs off.
            InRollerTorqueMove(MotorNumber) = True
            Y_Move(RollerON_Position, MotorNumber, False, 0, bUnattendedMove, 0, Move_Strength(MotorNumber))
        End SyncLock
        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description)
        ' Only the torque flag is cleared here. The open/close flag set above stays on.
        InRollerTorqueMove(MotorNumber) = False
    End Sub
End Class
