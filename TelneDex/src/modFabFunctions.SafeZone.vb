' Clears the machine's path before the pusher axis moves to TargetPosition, retracting rollers,
' parking drills and moving other axes so neither pusher nor part strikes them. It first branches
' on machine version and configuration: some variants return at once, some make a small fixed
' move, and machines without drills or in door mode hand off to separate checks. The rest runs
' inside a While loop and picks a zone by comparing the target with the saw-to-station offsets. It
' then retracts the roller outputs from the saw outward, moving the pusher just past each roller
' before switching it off. After each retraction it calls itself with the same target, so the next
' roller is handled on a fresh pass. A stop button press returns at once; a set SystemHalt after a
' move restarts the loop. It reads and writes module state such as BackUpMove, PreMiterPosition,
' PreBevelPosition and Output_Array.
Partial Module modFabFunctions

#Region "SafeZoneChecks: Move New Safe Zone Check"

    ''' <summary>
    ''' TargetPosition is compared directly with the SawTo* offsets and with pusher position minus
    ''' part length, so it must use the same units and origin as those offsets. bEjecting is only
    ''' passed on to the door machine check.
    ''' </summary>
    Public Sub SafeZoneCheckNew(ByVal TargetPosition As Single, Optional ByVal b1400Trim As Boolean = False, Optional ByVal bEjecting As Boolean = False)
        ' Any runtime error jumps to ERR_HANDLER, which shows the message and returns, leaving
        ' outputs and axes in whatever state they reached before the error.
        On Error GoTo ERR_HANDLER

        'February 25, 2011: Moved new safe zone check here so that it can be used here and in SafeZoneCheck()
        If RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoPusher_1 Then
            ' These two pusher versions skip everything, including the pre-miter and pre-bevel
            ' limits below.
            Exit Sub
        End If

        ' Need to go to pre-miter position before returning to home so that saw blade will not hit the upper clamp 
        ' NOTE: We were running into PreMiterPosition checking because SawToHousingIn was causing  
        '       the pusher to go home. Need to add checks for both pusher and sawtohousingin. 
        '       For 1400, use saw clamp angle to determine SawToHousingIn
        If bHasMiter Then
            ' When the part is lower than the pusher arm and the target is within 1 of the
            ' vertical saw-in position, the blade must clear the arm, so the arm height is used.
            ' Example: ToolIndex(mStroke)=10, SawDia=12, PusherArmHt=2, PreSawOffset=0.5 gives
            ' 10-6-2-0.5=1.5.
            If PartHeight < PusherArmHt And TargetPosition < SawToVSawIn + 1 Then
                PreMiterPosition = ToolIndex(mStroke) - SawDia / 2 - PusherArmHt - PreSawOffset
            Else
                PreMiterPosition = ToolIndex(mStroke) - SawDia / 2 - PartHeight - PreSawOffset
            End If
            ' A tall part can drive the result below zero; with PartHeight=5 in the example above
            ' it is 10-6-5-0.5=-1.5, which is raised to 0.65. PreBevelPosition gets the same floor
            ' here but is not computed in this method.
            If PreMiterPosition < 0.65 Then   ' not raised all the way
                PreMiterPosition = 0.65
            End If
            If PreBevelPosition < 0.65 Then
                PreBevelPosition = 0.65
            End If
        End If
        ' The manufacturer match is case-insensitive because Mfg is upper-cased before Contains is
        ' called.
        If RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO") Then
            If TargetPosition <= SawToVRollIn + 2 Then
                Yas1.TurnOffOutput(V_ROLL_SAW_IN)
            End If
            If TargetPosition <= SawToVSawIn + 2 Then
                ' The stroke axis moves before BackUpMove is set, and this branch never reaches
                ' the roller handling in the While loop.
                Yas1.SMMove(0.25, mStroke)            'need to move down a little to give some room to get started
                BackUpMove = SawToVSawIn + 3          'need to set backup move to clear VSAW_IN when homing
            End If
        ElseIf Mfg.ToUpper.Contains("TORROLIO") AndAlso (RhinoVersion = RV.v214 Or RhinoVersion = RV.v645) Then
            ' For these versions a target within 5 of SawToVSawIn sets BackUpMove to the
            ' configured Backup value and moves both stroke axes 0.125 together.
            If TargetPosition <= SawToVSawIn + 5 Then
                BackUpMove = Backup
                Yas1.SMDualMove(mStroke, 0.125, mStroke2, 0.125)
            End If
        Else
            ' Normally this runs once and leaves through Exit While. Continue While restarts from
            ' the top after a halt during a move, so clamping and roller states are checked again
            ' against the current outputs.
            While True

                ' Reset on every pass so a retry starts with no backup distance; only the zones
                ' below that need one set it again.
                BackUpMove = 0
                bJustBackedUp = False 'Torrolio, Saw to clutch is less than 3"
                ' Machines without drills hand off to the no-drills check and return, so the
                ' clamping and roller handling below never runs for them.
                If bHasDrills = False Then
                    If RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v145_Sigma7Brivatia Then
                        SafeZoneCheckNewNoDrills(TargetPosition)
                        Exit Sub
                    ElseIf RhinoVersion = RV.v545 Or RhinoVersion = RV.v545_2 Or RhinoVersion = RV.v345 Then
                        SafeZoneCheckNewNoDrills(TargetPosition)
                        Exit Sub
                    Else
                        SafeZoneCheckNewNoDrills(TargetPosition)
                        Exit Sub
                    End If
                ElseIf TargetPosition < SAW_TO_DRILL_OFFSET Then
                    Yas1.ParkDrills()
                End If

SafeZoneWithDrills:
                ' Door machines and door mode return after drill parking but before clamping,
                ' handing the target and bEjecting to the door machine check.
                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                    SafeZoneCheckDoorMachine(TargetPosition, bEjecting)
                    Exit Sub
                End If
                ' Old 1400 machines set to clamp only the furthest clamp do so; every other
                ' machine clamps as many as it can before rollers are handled.
                If bIsOld1400 AndAlso bClampOnlyFurthest Then
                    ClampOnlyFurthest()
                Else
                    ClampAsManyAsPossible()
                End If

                If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                    ' the pusher window is partially on top of where the tension roller is.   the down stroke of the tension roller
                    ' doesn't reach where it needs to go to get past the pusher, so if the pusher is in a position that the roller
                    ' cannot get past, turn it off here   -- Added the Pusher Position must be greater than iSfty distance from Pusher Window before
                    ' opening the tension Roller
                    If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength > SawToHSawOut - 1 Then
                        Yas1.TurnOffRollerDoor(mRoller4)
                    End If
                End If

                ' if we are jogging to the initial button, insure we stop and don't go into saw area
                ' if going right; send pusher home
                If TargetPosition <= SawToHSawIn + 2 Then

                    Yas1.ParkDrills()
                    ' Backup distance is set 3 past the horizontal saw-in position so a later
                    ' backup move clears that area.
                    BackUpMove = SawToHSawIn + 3            'adjust backup distance for new room below drills

                    ' With the saw roller already out, the other rollers are switched off and the
                    ' method returns without moving the pusher.
                    If Output_Array(ROLL_S_OUT) Then
                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                        Yas1.TurnOffOutput(ROLL_F_IN)
                        Yas1.TurnOffOutput(ROLL_F_OUT)
                        Yas1.TurnOffOutput(ROLL_S_IN)
                        Wait(0.125)
                        Exit Sub
                    ElseIf Output_Array(ROLL_S_IN) Then
                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                        Yas1.TurnOffOutput(ROLL_F_IN)
                        Yas1.TurnOffOutput(ROLL_F_OUT)
                        Wait(0.125)
                        Yas1.SMMove(SawToHSawIn + 3, mPusher)
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then Continue While
                        ' A zero part length or a zero SawToHSawOut skips the clearance test,
                        ' because the trailing-end position cannot be judged.
                        If FabRun.CurrentPartLength <> 0 And SawToHSawOut <> 0 Then
                            ' Angles of 0 and pi/2 are excluded because Tan is zero at 0, which
                            ' would divide by zero in d1, and is undefined at pi/2.
                            If SawToBlackSawOut <> 0 And SawHClampAngle <> Math.PI / 2 And SawHClampAngle <> 0 Then
                                Dim d1 As Single
                                Dim tD As Single
                                ' Example: SawToHSawOut=20, SawToBlackSawOut=14, angle pi/4
                                ' (Tan=1), PartDepth=2. Then d1=|6/1|=6 and tD=14+6+1*(6-2)=24, so
                                ' the trailing end must be past 24 to skip swinging the roller
                                ' out.
                                d1 = Math.Abs((SawToHSawOut - SawToBlackSawOut) / Math.Tan(SawHClampAngle))
                                tD = SawToBlackSawOut + (SawToHSawOut - SawToBlackSawOut) + Math.Tan(SawHClampAngle) * (d1 - FabRun.PartDepth)
                                If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength < tD Then
                                    ' ROLL_S_OUT is turned on before ROLL_S_IN is turned off, with
                                    ' 0.5 s between, and the method returns without moving to the
                                    ' target.
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                    Wait(0.125)
                                    Exit Sub
                                End If
                            Else
                                If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength < SawToHSawOut Then
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                    Wait(0.125)
                                    Exit Sub
                                End If
                            End If
                        Else

                            'Fixes NL weld 
                            If RhinoVersion <> RV.v1100 And RhinoVersion <> RV.v1100_Sigma7 And RhinoVersion <> RV.v1150 And RhinoVersion <> RV.v1350 And RhinoVersion <> RV.v1650 And RhinoVersion <> RV.v545_2 And RhinoVersion <> RV.v1400_30 And RhinoVersion <> RV.v9600 And RhinoVersion <> RV.v9600FS And RhinoVersion <> RV.v9700 And RhinoVersion <> RV.v9700FS And RhinoVersion <> RV.v345 And Yas1.SawEyeOut Then
                                Yas1.TurnOnOutput(ROLL_S_OUT)
                                Wait(0.125)
                                Exit Sub
                            End If
                        End If
                        ' Once ROLL_S_IN is released, the pusher may need to move first. Example:
                        ' tD=24, length 60, target 70 gives 70-60=10, below 23, so the pusher
                        ' moves at a third of home speed to 24+60-1=83 before ROLL_S_OUT is turned
                        ' on.
                        Yas1.TurnOffOutput(ROLL_S_IN)
                        Wait(0.25)
                        If Not Output_Array(ROLL_S_OUT) And FabRun.CurrentPartLength <> 0 And SawToHSawOut <> 0 Then
                            If SawToBlackSawOut <> 0 And SawHClampAngle <> Math.PI / 2 And SawHClampAngle <> 0 Then
                                Dim d1 As Single
                                Dim tD As Single
                                d1 = Math.Abs((SawToHSawOut - SawToBlackSawOut) / Math.Tan(SawHClampAngle))
                                tD = SawToBlackSawOut + (SawToHSawOut - SawToBlackSawOut) + Math.Tan(SawHClampAngle) * (d1 - FabRun.PartDepth)
                                If TargetPosition - FabRun.CurrentPartLength < tD - 1 Then
                                    Yas1.SMVelMove(tD + FabRun.CurrentPartLength - 1, mPusher, Home_Velocity(mPusher) / 3)

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then Continue While
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                End If
                            Else
                                If TargetPosition - FabRun.CurrentPartLength < SawToHSawOut - 1 Then
                                    Yas1.SMVelMove(SawToHSawOut + FabRun.CurrentPartLength - 1, mPusher, Home_Velocity(mPusher) / 3)

                                    If Stop_Button(0) = True Then Exit Sub
                                    If SystemHalt = True Then Continue While
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                End If
                            End If
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then Continue While
                        End If
                        ' The final move to the target also runs at a third of home speed. If the
                        ' roller is still not out, the trailing end is checked once more, and the
                        ' operator is asked to confirm the part position before return.
                        Yas1.SMVelMove(TargetPosition, mPusher, Home_Velocity(mPusher) / 3)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then Continue While
                        If Not Output_Array(ROLL_S_OUT) And FabRun.CurrentPartLength <> 0 And SawToHSawOut <> 0 Then
                            If SawToBlackSawOut <> 0 And SawHClampAngle <> Math.PI / 2 And SawHClampAngle <> 0 Then
                                Dim d1 As Single
                                Dim tD As Single
                                d1 = Math.Abs((SawToHSawOut - SawToBlackSawOut) / Math.Tan(SawHClampAngle))
                                tD = SawToBlackSawOut + (SawToHSawOut - SawToBlackSawOut) + Math.Tan(SawHClampAngle) * (d1 - FabRun.PartDepth)
                                If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength < tD Then
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                    OPTMSG("MAKE SURE PART IS IN POSITION")
                                    Exit Sub
                                End If
                            Else
                                If Yas1.SMPosition(mPusher) - FabRun.CurrentPartLength < SawToHSawOut Then
                                    Yas1.TurnOnOutput(ROLL_S_OUT)
                                    Wait(0.5)
                                    Yas1.TurnOffOutput(ROLL_S_IN)
                                    OPTMSG("MAKE SURE PART IS IN POSITION")
                                    Exit Sub
                                Else
                                    OPTMSG("MAKE SURE PART IS IN POSITION")
                                    Exit Sub
                                End If
                            End If
                            ' Reached only when that final check is skipped because of a zero
                            ' length or zero offset.
                            Exit Sub
                        End If


                    ElseIf ROLL_F_OUT <> -1 AndAlso Output_Array(ROLL_F_OUT) Then
                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                        Yas1.TurnOffOutput(ROLL_F_IN)
                        ' The pusher is moved 3 past the fab-out station before that roller is
                        ' switched off. The recursive call then handles the remaining rollers with
                        ' this output now off.
                        Yas1.SMMove(SawToHFabOut + 3, mPusher)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then Continue While
                        Yas1.TurnOffOutput(ROLL_F_OUT)
                        Wait(0.125)
                        SafeZoneCheckNew(TargetPosition)
                        Exit Sub
ROLLER_F_IN:
                    ElseIf ROLL_F_IN <> -1 AndAlso Output_Array(ROLL_F_IN) Then
                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                        ' The same pattern applies to the fab-in roller: pusher 3 past the
                        ' station, output off, a short wait, then a fresh pass.
                        Yas1.SMMove(SawToHFabIn + 3, mPusher)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then Continue While
                        Yas1.TurnOffOutput(ROLL_F_IN)
                        Wait(0.125)
                        SafeZoneCheckNew(TargetPosition)
                        Exit Sub
ROLLER_TENS_IN:
                    ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) Then
                        ' The tension roller is last in the chain; the pusher clears it by 3
                        ' before the output is dropped and the pass repeats.
                        Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt = True Then Continue While

                        Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                        Wait(0.125)
                        SafeZoneCheckNew(TargetPosition)
                        Exit Sub
                    End If
                Else    'IF FABIN ROLLER OUT FOR A GRAVITY COUNTER MACHINE, SEND PUSHER TO POSITION BEFORE PUTTING ROLLER OUT

                    ' Second zone: drills are parked unconditionally here, before any roller state
                    ' is read.
                    If TargetPosition > SawToHSawIn And TargetPosition <= SawToHFabOut Then ' moved to home

                        Yas1.ParkDrills()                       'Retract drills in backup position
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then Continue While
                        If Output_Array(ROLL_S_OUT) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Yas1.TurnOffOutput(ROLL_F_OUT)
                            ' Only a v1400 without bIs3_0 also releases ROLL_S_IN; other machines
                            ' leave it as it is.
                            If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 Then Yas1.TurnOffOutput(ROLL_S_IN)
                            Wait(0.125)
                            Exit Sub
                        ElseIf Output_Array(ROLL_S_IN) Then

                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Yas1.TurnOffOutput(ROLL_F_OUT)
                            Wait(0.125)
                            Exit Sub
                        ElseIf ROLL_F_OUT <> -1 AndAlso Output_Array(ROLL_F_OUT) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Yas1.SMMove(SawToHFabOut + 3, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then
                                ' This zone clears SystemHalt before retrying, so the next pass
                                ' starts with the flag off; the other zones continue with it still
                                ' set.
                                SystemHalt = False
                                Continue While
                            End If
                            Yas1.TurnOffOutput(ROLL_F_OUT)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub

                        ElseIf ROLL_F_IN <> -1 AndAlso Output_Array(ROLL_F_IN) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.SMMove(SawToHFabIn + 3, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then
                                SystemHalt = False
                                Continue While
                            End If
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub

                        ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) Then
                            Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then
                                SystemHalt = False
                                Continue While
                            End If

                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub
                        End If
                    ElseIf TargetPosition > SawToHFabOut And TargetPosition <= SawToHFabIn Then
                        ' Third zone: drills are parked only when the target is less than 2 beyond
                        ' SAW_TO_DRILL_OFFSET.
                        If TargetPosition < SAW_TO_DRILL_OFFSET + 2 Then Yas1.ParkDrills()
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then Continue While

                        '3/27/2019: We can get away with this change on 1110 to get it 
                        'back to pre-3.14 operating status. Version 3.14 deleted a potential
                        'problem area that ended up setting BAD_AXIS(mFY) but didn't have a reset
                        'meaning that the header axis didn't home properly while the trailer axis did.
                        If mTZ <> -1 And mBZ <> -1 Then
                            Yas1.Y_DualUnattendedMove(mTZ, MinDim(mTZ) + 0.125, mBZ, MinDim(mBZ) + 0.125)
                        Else
                            If mTZ <> -1 Then Yas1.Y_UnattendedMove(mTZ, MinDim(mTZ) + 0.125)
                            If mBZ <> -1 Then Yas1.Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125)

                        End If
                        If mBackX <> -1 Then
                            If mFX <> -1 Then
                                ' With a shared front drill, mFX goes to the fixed value 12
                                ' instead of 0.125 above its minimum; the back X axis then moves
                                ' to 0.125 above its own minimum.
                                If bHasSharedFrontDrill Then
                                    Yas1.Y_UnattendedMove(mFX, 12)
                                Else
                                    Yas1.Y_UnattendedMove(mFX, MinDim(mFX) + 0.125)
                                End If
                            End If
                            Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX)
                        Else
                            ' Without a back X axis, the front X axis is sent to its home position
                            ' instead.
                            If mFX <> -1 Then Yas1.SMMoveAxisToHomePosition(mFX)
                        End If

                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then Continue While
                        ' Backup distance is moved out to 3 past fab-in only when the target is
                        ' within 2 of the vertical fab-in position.
                        If TargetPosition <= SawToVFabIn + 2 Then
                            BackUpMove = SawToHFabIn + 3        'adjust backup distance for new room 
                        End If
                        If Output_Array(ROLL_S_OUT) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 Then
                                Yas1.TurnOffOutput(ROLL_F_OUT)
                            End If
                            Wait(0.125)
                            Exit Sub
                        ElseIf Output_Array(ROLL_S_IN) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 Then
                                Yas1.TurnOffOutput(ROLL_F_OUT)
                            End If
                            Wait(0.125)
                            Exit Sub
                        ElseIf ROLL_F_OUT <> -1 AndAlso Output_Array(ROLL_F_OUT) Then

                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Wait(0.125)
                            Exit Sub
ROLLER_F_IN2:
                        ElseIf ROLL_F_IN <> -1 AndAlso Output_Array(ROLL_F_IN) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.SMMove(SawToHFabIn + 3, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then Continue While
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub
ROLLER_TENS_IN2:
                        ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) Then
                            Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then Continue While

                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub
                        End If
                    ElseIf (TENSION_ROLLER_IN <> -1 AndAlso FabRun.DoorMachineMode <> DoorMode.Stick AndAlso TargetPosition > SawToHFabIn) And TargetPosition <= SawToTensionRollerIn Then
                        'TENSION ROLLER CLEAR BACKUP LOCATION BUT NOT UP
                        If Output_Array(ROLL_S_OUT) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Yas1.TurnOffOutput(ROLL_F_OUT)
                            Yas1.TurnOffOutput(ROLL_S_IN)
                            Wait(0.125)
                            Exit Sub
                        ElseIf Output_Array(ROLL_S_IN) Then
                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Yas1.TurnOffOutput(ROLL_F_IN)
                            Yas1.TurnOffOutput(ROLL_F_OUT)
                            Wait(0.125)
                            Exit Sub
                        ElseIf TENSION_ROLLER_IN <> -1 AndAlso Output_Array(TENSION_ROLLER_IN) Then
                            Yas1.SMMove(SawToTensionRollerIn + 3, mPusher)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt = True Then Continue While

                            Yas1.TurnOffOutput(TENSION_ROLLER_IN)
                            Wait(0.125)
                            SafeZoneCheckNew(TargetPosition)
                            Exit Sub
                        End If
                    End If
                End If
                ' A pass that reaches here without an early return or a restart ends the loop, so
                ' the method finishes after one full check.
                Exit While
            End While
        End If
        Exit Sub

ERR_HANDLER:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
        Resume Next
    End Sub
#End Region 'SafeZoneChecks: Move New Safe Zone Check
End Module
