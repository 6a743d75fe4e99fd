Partial Module modFabFunctions

    Public Sub SafeZoneCheckNewNoDrills(ByVal TargetPosition As Single)
On Error GoTo SaveMe
        Dim target As Single
        Dim laz As Single
RepeatTarget:
        ' Every pass clears the halt flag before clamping and re-evaluating from the top,
        ' including each GoTo RepeatTarget after a halt.
        If SystemHalt = True Then SystemHalt = False
        ClampAsManyAsPossible()
        Wait(0.125)
        ' On v100 with a saw clamp and no ROLL_S_OUT output, nothing is moved and only BackUpMove
        ' is set. It is reset to 0 first so a value from an earlier call is not reused.
        If RhinoVersion = RV.v100 AndAlso CLAMP_SAW <> -1 AndAlso ROLL_S_OUT = -1 Then
            BackUpMove = 0.0
            If TargetPosition <= SawToHSawIn Then BackUpMove = SawToHSawIn + 3
            Exit Sub
        End If
        If TargetPosition <= SawToHSawIn + 2 Then
            'must retract
            BackUpMove = SawToHSawIn + 3
            ' A -1 output index means the output is not fitted. AndAlso keeps Output_Array from
            ' being read at -1.
            If ROLL_S_OUT <> -1 AndAlso Output_Array(ROLL_S_OUT) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                Yas1.TurnOffOutput(ROLL_S_IN)
                Wait(0.125) 'wait for pressure relief
                Exit Sub
            ElseIf Yas1.SMPosition(mPusher) > SawToTensionRollerIn + 2 Then
                'pusher must retract
                Yas1.SMMove(SawToTensionRollerIn + 1.75, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                If RhinoVersion = RV.v214 Then
                    'need to retract roller up so tension rooler can retract as low as we will allow it to, due to mechanical conflict
                    Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                    Wait(0.125) 'wait for pressure relief
                End If
                ' The pusher now sits at SawToTensionRollerIn + 1.75, under the + 2 limit above,
                ' so the re-check takes the pusher-is-ok branch instead of retracting again.
                SafeZoneCheckNewNoDrills(TargetPosition) 'check again
                Exit Sub
            Else
                'pusher is ok
                If ROLL_S_OUT <> -1 AndAlso Output_Array(ROLL_S_OUT) = False And FabRun.CurrentPartLength <> 0 And SawToHSawOut <> 0 Then
                    ' Zero and a right angle are excluded because tan(0) = 0 would divide by zero
                    ' in laz, and tan(π/2) has no finite value.
                    If SawToBlackSawOut <> 0 And SawHClampAngle <> Math.PI / 2 And SawHClampAngle <> 0 Then
                        ' laz is the run of the angled clamp face, |(SawToHSawOut -
                        ' SawToBlackSawOut) / tan(SawHClampAngle)|. Example: 20 and 10 at 45° give
                        ' laz = 10, and a part depth of 4 then gives target = 10 + 10 + 1 × (10 -
                        ' 4) = 26.
                        laz = Math.Abs((SawToHSawOut - SawToBlackSawOut) / Math.Tan(SawHClampAngle))
                        target = SawToBlackSawOut + ((SawToHSawOut - SawToBlackSawOut)) + (Math.Tan(SawHClampAngle) * (laz - FabRun.PartDepth))
                        ' TargetPosition minus the part length is where the trailing end of the
                        ' part will land, so this tests whether that end would stop short of the
                        ' clamp target.
                        If TargetPosition - FabRun.CurrentPartLength < target - 1 Then
                            'dont forget saw offset drilling
                            Yas1.SMVelMove(target + FabRun.CurrentPartLength - 1, mPusher, Home_Velocity(mPusher) / 3, , , -1)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo RepeatTarget
                            ' The rollers switch only after the move has finished without a stop
                            ' or halt. ROLL_S_OUT is turned on before ROLL_S_IN is released.
                            Yas1.TurnOnOutput(ROLL_S_OUT)
                            Yas1.TurnOffOutput(ROLL_S_IN)
                        End If
                    Else
                        If TargetPosition - FabRun.CurrentPartLength < SawToHSawOut - 1 Then
                            ' This parks the pusher so the trailing end of the part stops 1 short
                            ' of SawToHSawOut. Example: SawToHSawOut 20 and a part length of 50
                            ' give a pusher position of 69.
                            Yas1.SMVelMove(SawToHSawOut + FabRun.CurrentPartLength - 1, mPusher, Home_Velocity(mPusher) / 3, , , -1)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then GoTo RepeatTarget
                            Yas1.TurnOnOutput(ROLL_S_OUT)
                            Yas1.TurnOffOutput(ROLL_S_IN)
                        End If
                    End If
                End If
                ' All pusher moves with a set velocity in this check run at a third of the
                ' pusher's home velocity.
                Yas1.SMVelMove(TargetPosition, mPusher, Home_Velocity(mPusher) / 3, , , -1)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                If ROLL_S_OUT <> -1 AndAlso Output_Array(ROLL_S_OUT) = False And FabRun.CurrentPartLength <> 0 And SawToHSawOut <> 0 Then
                    ' If the part still ended inside SawToHSawOut with the roller not out, the
                    ' roller is switched and the operator is asked to confirm the part before
                    ' anything else moves.
                    If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength < SawToHSawOut Then
                        Yas1.TurnOnOutput(ROLL_S_OUT)
                        Yas1.TurnOffOutput(ROLL_S_IN)
                        OPTMSG("MAKE SURE PART IS IN POSITION")
                        Exit Sub
                    End If
                End If
            End If
        ElseIf (TargetPosition > SawToHSawIn And TargetPosition <= SawToHFabOut) Then
            'check if safe with H saw drills and insert
            Yas1.ParkDrills()
            ' Each branch releases one roller stage and exits, so the pusher is not sent to
            ' TargetPosition here.
            If ROLL_S_OUT <> -1 AndAlso Output_Array(ROLL_S_OUT) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                ' Only v1400 machines without bIs3_0 also release ROLL_S_IN here.
                If RhinoVersion = RV.v1400 AndAlso bIs3_0 = False Then
                    Yas1.TurnOffOutput(ROLL_S_IN)
                End If
                Wait(0.125)
                Exit Sub
            ElseIf ROLL_S_IN <> -1 AndAlso Output_Array(ROLL_S_IN) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                Wait(0.125)
                Exit Sub
            ElseIf (TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) = True) Then
                Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                SafeZoneCheckNewNoDrills(TargetPosition)
                Exit Sub
            End If
        ElseIf TargetPosition > SawToHSawIn And TargetPosition <= SawToTensionRollerIn And TENSION_ROLLER_IN <> -1 Then
            'we are switching clamps
            If Output_Array(ROLL_S_OUT) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                Yas1.TurnOffOutput(ROLL_S_IN)
                Wait(0.125)
                Exit Sub
            ElseIf ROLL_S_IN <> -1 AndAlso Output_Array(ROLL_S_IN) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                Wait(0.125)
                Exit Sub
            ElseIf (TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) = True) Then
                Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                SafeZoneCheckNewNoDrills(TargetPosition)
                Exit Sub
            End If
        End If
        Exit Sub
SaveMe:
        ' Any runtime error is shown and the sub exits without retrying any step.
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
        Resume Next
    End Sub

    Public Sub SafeZoneCheckDoorMachine(ByVal TargetPosition As Single, Optional ByVal bEjecting As Boolean = False)
        'called by all moves to make sure offsets are respected
On Error GoTo SaveMe
RepeatTarget:
        ClampAsManyAsPossible(bEjecting)
        ' Only the 9600 and 9700 models and their FS variants get the retract step. Other models
        ' go straight to the door-zone checks.
        If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
            If TargetPosition <= SawToHSawIn + 2 Then
                'must retract
                Yas1.ParkDrills()
                BackUpMove = SawToHSawIn + 3
                ' Greater than -1 means the same as not -1 elsewhere: the output is fitted.
                If ROLL_S_OUT > -1 AndAlso Output_Array(ROLL_S_OUT) = True Then
                    Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                    Yas1.TurnOffOutput(ROLL_F_IN)
                    Yas1.TurnOffOutput(ROLL_F_OUT)
                    Yas1.TurnOffOutput(ROLL_S_IN)
                    Wait(0.125) 'wait for pressure relief
                    Exit Sub
                ElseIf FabRun.DoorMachineMode = DoorMode.Door AndAlso bEjecting = True Then
                    'yes bring back door
                    Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                    Yas1.TurnOffRollerDoor(mRoller1, True, True)
                    ' The pusher goes to SawToHFabIn + 3, just past the top of the door zone
                    ' tested below, before ROLL_S_OUT is turned on.
                    Yas1.SMMove(SawToHFabIn + 3, mPusher)
                    Yas1.TurnOnOutput(ROLL_S_OUT)
                    Yas1.TurnOffOutput(ROLL_F_IN)
                    Yas1.TurnOffOutput(ROLL_F_OUT)
                    Wait(0.125) 'wait for pressure relief
                    Exit Sub
                End If
            End If
        End If
        ' The door zone excludes SawToHFabOut itself and includes SawToHFabIn.
        If TargetPosition > SawToHFabOut And TargetPosition <= SawToHFabIn Then 'we are moving with the door
            'check if we need to move vert drills
            If TargetPosition < SAW_TO_DRILL_OFFSET + 2 Then
                'drills need to be moved
                Yas1.ParkDrills()
            End If
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo RepeatTarget
            ' When both verticals are fitted they are retracted in one combined move; otherwise
            ' each fitted axis moves on its own. Each axis stops 0.125 past its minimum.
            If (Not mTZ = -1) And (Not mBZ = -1) Then
                'dual verticals
                Yas1.Y_DualUnattendedMove(mTZ, MinDim(mTZ) + 0.125, mBZ, MinDim(mBZ) + 0.125)
            Else
                If (Not mTZ = -1) Then
                    Yas1.Y_UnattendedMove(mTZ, MinDim(mTZ) + 0.125)
                End If
                If (Not mBZ = -1) Then
                    Yas1.Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125)
                End If
            End If
            If (Not mBackX = -1) Then
                'we have horizontal drills
                If Not mFX = -1 Then
                    If bHasSharedFrontDrill Then
                        Yas1.Y_UnattendedMove(mFX, 12) 'move drill out of way IF we have a shared drill
                    Else
                        Yas1.Y_UnattendedMove(mFX, MinDim(mFX) + 0.125)
                    End If
                End If
                'move back drills in out of way
                Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX)
            Else
                'move in front drill out of way, and skip move
                If (Not mFX = -1) Then Yas1.SMMoveAxisToHomePosition(mFX)
            End If
            If Stop_Button(0) = True Then Exit Sub
            If SystemHalt = True Then GoTo RepeatTarget
            'we are moving pusher with the door
            If TargetPosition <= SawToVFabIn + 2 Then
                BackUpMove = SawToHFabIn + 3
            End If
            ' The first roller state found decides the action. Each branch ends the sub, so at
            ' most one state is handled per call.
            If TENSION_ROLLER_OUT <> -1 AndAlso Output_Array(TENSION_ROLLER_OUT) = True Then
                Yas1.TurnOnOutput(ROLL_F_OUT)
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                Yas1.TurnOffRollerDoor(mRoller2, True, True)
                Exit Sub
            ElseIf ROLL_F_OUT <> -1 AndAlso Output_Array(ROLL_F_OUT) = True Then
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                    'old trick, we must move part so door does not touch tension roller thats closing onto part
                    'but we do not move door with saw, so part must go to two different locations
                    'if the door would be detected as blocking the closing ten roll from in to out
                    If TargetPosition - FabRun.CurrentPartLength < SawToTensionRollerOut - 2 Then
                        ' Roller door 2 is closed first only when the staging position lies below
                        ' SawToHFabIn.
                        If SawToTensionRollerOut + FabRun.CurrentPartLength - 2 < SawToHFabIn Then
                            'since SawToHSawOut is a pot target we need to wait for tension roller to clear first
                            Yas1.TurnOffRollerDoor(mRoller2, True, True)
                        End If
                        ' The pusher is only ever moved back here, never forward, because the move
                        ' runs only when the pusher is beyond the staging position. Example:
                        ' SawToTensionRollerOut 30 and a part of 50 stage the pusher at 78, with
                        ' the trailing end at 28.
                        If SawToTensionRollerOut + FabRun.CurrentPartLength - 2 < Yas1.SMPosition(mPusher) Then
                            'move pusher out of the way of wheel before relieving pressure
                            Yas1.SMMove(SawToTensionRollerOut + FabRun.CurrentPartLength - 2, mPusher)
                        End If
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then
                            SystemHalt = False
                            GoTo RepeatTarget
                        End If
                        'start out rool move
                        Yas1.TurnOnOutput(TENSION_ROLLER_OUT)
                    End If
                Else
                    If TargetPosition - FabRun.CurrentPartLength < SawToHSawOut - 2 Then
                        If SawToHSawOut + FabRun.CurrentPartLength - 2 < SawToHFabIn Then
                            'since SawToHSawOut is a pot target we need to wait for tension roller to clear first
                            Yas1.TurnOffRollerDoor(mRoller2, True, True)
                        End If
                        If SawToHSawOut + FabRun.CurrentPartLength - 2 < Yas1.SMPosition(mPusher) Then
                            'move pusher out of the way of wheel before relieving pressure
                            Yas1.SMMove(SawToHSawOut + FabRun.CurrentPartLength - 2, mPusher)
                        End If
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then
                            SystemHalt = False
                            GoTo RepeatTarget
                        End If
                        'start out rool move
                        Yas1.TurnOnOutput(ROLL_S_OUT)
                    Else
                        'we are close never mind
                        'and its safe to move to out position
                    End If
                End If
                ' Roller door 2 is closed on every path through this branch, including when no
                ' staging move was needed.
                Yas1.TurnOffRollerDoor(mRoller2, True, True)
                Exit Sub
            ElseIf ROLL_F_IN <> -1 AndAlso Output_Array(ROLL_F_IN) = True Then
                If TargetPosition - FabRun.CurrentPartLength < SawToHFabOut - 2 Then
                    ' The tension roller in output is released early only when the staging
                    ' position is more than 1 below SawToTensionRollerIn.
                    If SawToHFabOut + FabRun.CurrentPartLength - 2 < SawToTensionRollerIn - 1 Then
                        'clear the way to prevent tension roller door from bumping into each other
                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                    End If
                    Yas1.SMMove(SawToHFabOut + FabRun.CurrentPartLength - 2, mPusher)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = True Then GoTo RepeatTarget
                    Yas1.TurnOnOutput(ROLL_F_OUT)
                End If
                Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                    'new trick, while we wait for the door to reset on its close requested, we must prep roller from in to out now
                    'if the door would be detected as blocking the closing ten roll from in to out
                    If SawToHFabIn + 3 - FabRun.CurrentPartLength < SawToTensionRollerOut - 3 Then
                        ' This guard keeps the staging position above SawToHFabIn + 3, which is
                        ' where the pusher is moved next.
                        If SawToTensionRollerOut - 3 + FabRun.CurrentPartLength > SawToHFabIn + 3 Then 'we dont harm ourselves
                            Yas1.SMMove(SawToTensionRollerOut - 3 + FabRun.CurrentPartLength, mPusher) 'move to fourtyfive
                            Yas1.TurnOnOutput(TENSION_ROLLER_OUT)
                        End If
                    End If
                Else
                    'do nothing
                End If
                Yas1.SMMove(SawToHFabIn + 3, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                Yas1.TurnOffRollerDoor(mRoller2, True, True)
                ' Once the pusher is past the door zone, the rest of the check is handed to
                ' SafeZoneCheckNew with the same target.
                SafeZoneCheckNew(TargetPosition)
                Exit Sub
            ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) = True Then
                'bringing tension roller in to make clamp on pusher closes
                Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                Yas1.TurnOffRollerDoor(mRoller1, True, True)
                SafeZoneCheckNew(TargetPosition)
                Exit Sub
            End If
        ElseIf TargetPosition > SawToHFabIn And TargetPosition <= SawToTensionRollerIn And TENSION_ROLLER_IN <> -1 Then
            'bringing tension roller out from in to make clamp on pusher opens
            If TENSION_ROLLER_OUT <> -1 AndAlso Output_Array(TENSION_ROLLER_OUT) = True Then
                ' With the tension roller out, ROLL_F_OUT is turned on and both roller doors are
                ' closed without moving the pusher.
                Yas1.TurnOnOutput(ROLL_F_OUT)
                Yas1.TurnOffRollerDoor(mRoller1, True, True)
                Yas1.TurnOffRollerDoor(mRoller2, True, True)
                Exit Sub
            ElseIf Output_Array(ROLL_F_OUT) = True Then
                Yas1.TurnOffRollerDoor(mRoller1, True, True)
                'we are out or going out
                If TargetPosition <= SawToTensionRollerIn Then
                    Yas1.TurnOffOutput(ROLL_F_IN)
                    If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                        'new trick, while we wait for the door to reset on its close requested, we must prep roller from in to out now
                        'if the door would be detected as blocking the closing ten roll from in to out
                        'old trick, we must move part so door does not touch tension roller thats closing onto part
                        'but we do not move door with saw, so part must go to two different locations
                        'if the door would be detected as blocking the closing ten roll from in to out
                        If TargetPosition - FabRun.CurrentPartLength < SawToTensionRollerOut - 2 Then
                            ' This stages the pusher so the trailing end sits 2 short of
                            ' SawToTensionRollerOut before that roller is switched out.
                            Yas1.SMMove(SawToTensionRollerOut + FabRun.CurrentPartLength - 2, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then
                                SystemHalt = False
                                GoTo RepeatTarget
                            End If
                            Yas1.TurnOnOutput(TENSION_ROLLER_OUT)
                            Yas1.TurnOffRollerDoor(mRoller2, True, True)
                        End If
                    Else
                        If TargetPosition - FabRun.CurrentPartLength < SawToHSawOut - 2 Then
                            Yas1.SMMove(SawToHSawOut + FabRun.CurrentPartLength - 2, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then
                                SystemHalt = False
                                GoTo RepeatTarget
                            End If
                            Yas1.TurnOnOutput(TENSION_ROLLER_OUT)
                            Yas1.TurnOffRollerDoor(mRoller2, True, True)
                        Else
                            'pressure needs to be relieved and its a little late to back up if we go past the roller
                            'the safest move once pressure is relieved would be to back up the roller forcing the part
                            'to soft land on the tension roller out_FULL, if the roller goes past ( the part) the roller door wont detect the part
                        End If
                    End If
                    Exit Sub
                End If
                'we are out or going out
            ElseIf Output_Array(ROLL_F_IN) = True Then
                ' bring tension roller in
                If TargetPosition <= SawToTensionRollerIn Then 'tension roller needs to be in the way in order to get past it with the door
                    If TargetPosition - FabRun.CurrentPartLength < SawToHFabOut - 2 Then
                        'well clear the way for roller door
                        If SawToHFabOut + FabRun.CurrentPartLength - 2 < SawToTensionRollerIn Then
                            'since SawToHSawOut is a pot target we need to wait for tension roller to clear first
                            'note we will only reach this due to the if statement right before this surronding the if above
                            Yas1.TurnOffRollerDoor(mRoller1, True, True)
                        End If
                        ' This uses the same staging as above, measured against SawToHFabOut,
                        ' before ROLL_F_OUT is turned on.
                        Yas1.SMMove(SawToHFabOut + FabRun.CurrentPartLength - 2, mPusher)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then
                            SystemHalt = False
                            GoTo RepeatTarget
                        End If
                        Yas1.TurnOnOutput(ROLL_F_OUT)
                        Yas1.TurnOffRollerDoor(mRoller1, True, True)
                        Exit Sub
                    End If
                End If
            ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) = True Then
                Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                If Stop_Button(0) = True Then Exit Sub
                If SystemHalt = True Then GoTo RepeatTarget
                Yas1.TurnOffRollerDoor(mRoller1, True, True)
                SafeZoneCheckNew(TargetPosition)
                Exit Sub
            End If
        End If
        'raise safezone just in case? not needed i think
        Exit Sub
SaveMe:
        ' Errors are shown and the sub exits without retrying.
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
        Resume Next
    End Sub

End Module
