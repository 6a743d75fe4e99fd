' Finishes a stock piece after its last cut, deciding what happens to the leftover drop. It
' corrects the recorded pusher position for an angled last cut and decides whether the drop is
' stored and whether it is ejected. It can trim an angled end square, parks drills and stroke
' axes, and pushes or unloads the piece. On the fab-job screen it records the drop and yield, then
' backs the pusher off for the next bar. The routine shares module-level state (MASTER_POSITION,
' SystemHalt, Stop_Button, RhinoVersion, FabRun) and uses two restart labels: a halt early on
' reruns everything from LoopBack, while a halt during the eject section reruns only from
' TheDoorCode.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Module modFabFunctions

    ''' <summary>
    ''' Returns True only when it reaches the trap-door shutoff at the end; every Exit Function path
    ''' returns the Boolean default False. DropLength 0 means "use MASTER_POSITION(0)", and
    ''' LastCutAngle 90 means a square cut. bStoreDrop is only a request and can be cleared by the
    ''' rack check.
    ''' </summary>
    Function ManageDrop(bStoreDrop As Boolean, Optional bEjectDrop As Boolean = True, Optional DropLength As Single = 0, Optional LastCutAngle As Double = 90, Optional CutType As String = "MITER") As Boolean

        ' Any runtime error jumps to dbErr, which shows the message and returns False.
        On Error GoTo dbErr

        ' Runs once, before LoopBack, so a halt restart does not log the stock a second time.
        If CurScreen = ShowScreenTypes.Fab6FabJob Then CurctlFab6FabJob.LogStockToExtServer()

LoopBack:

        Yas1.AllDrillsOff(False)
        Yas1.AllClampsOff()

        ' Only an angle more than 0.005 from 90 changes MASTER_POSITION(0), so the drop length
        ' accounts for the extra material or kerf lost at the angled end.
        If Abs(LastCutAngle - 90#) > 0.005 Then
            If CutType = "MITER" Then
                ' For miters, the extra AngleCutAdd over PartDepth is subtracted only when the
                ' angle leans toward the remaining stock (right-to-left above 90, or left-to-right
                ' below 90). Otherwise only the angled kerf is removed.
                If (Not FEED_LEFT_TO_RIGHT And LastCutAngle > 90) Or (FEED_LEFT_TO_RIGHT And LastCutAngle < 90) Then
                    MASTER_POSITION(0) = MASTER_POSITION(0) - AngleCutAdd(LastCutAngle, PartDepth, False) - AngleKerf(LastCutAngle, -1)
                Else
                    MASTER_POSITION(0) = MASTER_POSITION(0) - AngleKerf(LastCutAngle, -1)
                End If
            Else
                ' Any CutType other than "MITER" is treated as a bevel and uses PartHeight.
                ' Left-to-right feeding only adjusts for angles below 90.
                If FEED_LEFT_TO_RIGHT Then
                    If LastCutAngle < 90 Then
                        MASTER_POSITION(0) = MASTER_POSITION(0) - AngleCutAdd(LastCutAngle, PartHeight, False) + BevelAdjust(LastCutAngle) - AngleKerf(LastCutAngle, -1)
                    End If
                Else
                    ' The sign of BevelAdjust2 picks the formula. Example: AngleCutAdd 2, kerf
                    ' 0.1, BevelAdjust2 -0.5 gives 2+0.1-0.5=1.6>0, so the position drops by
                    ' (2-0.5)+0.2=1.7; a positive 0.5 would instead drop it by 2.5+0.2=2.7.
                    If bUseNewOptimization Then
                        'Bevel new positive algorithim from Jun 2010 and adjusted for right/left
                        If BevelAdjust2(LastCutAngle, False) < 0 Then
                            If (AngleCutAdd(LastCutAngle, PartHeight, False) + AngleKerf(LastCutAngle, -1) - Abs(BevelAdjust2(LastCutAngle, False))) > 0 Then
                                MASTER_POSITION(0) = MASTER_POSITION(0) - (AngleCutAdd(LastCutAngle, PartHeight, False) - Abs(BevelAdjust2(LastCutAngle, False))) - AngleKerf(LastCutAngle, -1) * 2
                            End If
                        Else
                            MASTER_POSITION(0) = MASTER_POSITION(0) - (AngleCutAdd(LastCutAngle, PartHeight, False) + Abs(BevelAdjust2(LastCutAngle, False))) - AngleKerf(LastCutAngle, -1) * 2
                        End If
                    Else
                        ' The older bevel path adjusts right-to-left feeding only for angles above
                        ' 90.
                        If LastCutAngle > 90 Then
                            MASTER_POSITION(0) = MASTER_POSITION(0) - AngleCutAdd(LastCutAngle, PartHeight, False) + BevelAdjust(LastCutAngle) - AngleKerf(LastCutAngle, -1)
                        End If
                    End If
                End If
            End If
        End If
        ' dummy carries the drop length used later for the backout, the eject decision, the
        ' displayed drop and rack storage.
        Dim dummy As Single

        If DropLength = 0 Then
            dummy = MASTER_POSITION(0)
        Else
            dummy = DropLength
        End If

        ' The rack check can downgrade a store request to False. That result also gates the
        ' backout trim and the fab-job recording below.
        If bStoreDrop Then bStoreDrop = CheckForUsableDropNewRacks(dummy, 1, FabRun.PartName, FabRun.Finish)

        '---For G2C machine we will not be doing an ejectdrop action
        If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Then
            ' Pusher variants start with ejection off; only the manufacturer-specific branch
            ' further down can force it back on.
            bEjectDrop = False
        End If

        ' Clears a leftover halt so it does not send the halt checks below straight back to
        ' LoopBack; each pass through LoopBack also passes here.
        If SystemHalt = True Then SystemHalt = False

        Dim BackoutNeeded As Integer = 0
        ' Backout applies only to miter machines storing a drop whose position is above 24. The
        ' Integer 1 acts as True when it is And-ed with the Booleans on the next line.
        If bHasMiter Then If bStoreDrop Then If MASTER_POSITION(0) > 24 Then BackoutNeeded = 1

        ' The tolerance here is 0.03, wider than the 0.005 used for the position correction, so a
        ' near-square cut is corrected but not re-trimmed.
        If BackoutNeeded And (Abs(LastCutAngle - 90#) > 0.03) And Not bBackcut Then
            ' --- Backout Part and drop
            Select Case CurScreen
                Case ShowScreenTypes.Fab6FabJob
                    CurctlFab6FabJob.lblStatus.Text = "MOVING TO TRIM DROP"
                Case ShowScreenTypes.Manual
                    If CurctlManualCutting IsNot Nothing Then CurctlManualCutting.lblStatusBar.Text = "MOVING TO TRIM DROP"
                    If CurctlManualCuttingStop IsNot Nothing Then CurctlManualCuttingStop.lblStatusBar.Text = "MOVING TO TRIM DROP"
            End Select

            ' Checks the safe zone before the pusher is driven to the drop position.
            SafeZoneCheckNew(MASTER_POSITION(0), False, False)

            Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)
            bJustBackedUp = False
            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Return False
            End If
            ' The halt flag is not cleared here; the reset after LoopBack clears it on the rerun.
            If SystemHalt Then GoTo LoopBack

            ' --- Move Back
            If BackUpMove <> 0 Then
                Yas1.SMMove(BackUpMove, mPusher, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Halt_ALL_Runs()
                    Return False
                End If
                If SystemHalt Then GoTo LoopBack
            End If

            ' --- Wait for anti sway
            Wait(0.2)

            ' --- Trim
            ExecuteCutorTrim(90, 90, False, False, "MITER", 0, "", -99, False)     '--- End Part without Trap Door
            ' After the square trim, MASTER_POSITION(0) reflects the trimmed drop, so it replaces
            ' dummy.
            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Return False
            End If
            If SystemHalt Then GoTo LoopBack

            dummy = MASTER_POSITION(0)

            If Stop_Button(0) Then Return False
            If SystemHalt Then GoTo LoopBack

        Else ' --- Just drop part
            ' During a backcut the feed travels toward the saw. For right-to-left feeding with an
            ' angle over 0.03 from square, the angled length over FenceOffset is taken off the
            ' position.
            If bBackcut Then '--- Reverse cases of feed travelling towards the saw for a backcut
                If DropLength = 0 Then
                    dummy = MASTER_POSITION(0)
                    If Not FEED_LEFT_TO_RIGHT And Abs(LastCutAngle - 90#) > 0.03 Then
                        dummy -= AngleCutAdd(LastCutAngle, FenceOffset, False)
                    End If
                Else
                    dummy = DropLength
                End If
            Else ' --- Normal Dropoff
                ' Stop-type machines take DropLength as given, even when it is 0, instead of
                ' falling back to the position.
                If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
                    dummy = DropLength
                Else
                    If DropLength = 0 Then
                        dummy = MASTER_POSITION(0)
                    Else
                        dummy = DropLength
                    End If
                End If
            End If
        End If

        ' Door machines and door mode release only the vertical clamps; every other setup clears
        ' all clamps.
        If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Or FabRun.DoorMachineMode = DoorMode.Door Then
            Yas1.VerticalClampsOff()
        Else
            Yas1.ClearAllClamps()
        End If

        ' Each parking move checks Stop, which exits with False. It also checks halt, which clears
        ' the flag and restarts from LoopBack. The BackX step does the same.
        If bHasDrills Then
            ' --- Move Back and safely Inside Limits
            Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0) ' --- Lower Vertical Drills on Saw Fence
            ' Exit Function here returns False without parking the remaining axes.
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If
            Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0) ' --- Lower Top Drill
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If
            Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0) ' --- Pre-Position BackX
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If
            ' The front drill goes to its home position with 0.125 rather than to an absolute
            ' target.
            Yas1.SMMoveAxisToHomePosition(mFX, 0.125) ' --- Pre-Position Front Drill so that that the Amada gap clears the packer fence
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If
            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0) ' --- Lower Top Drill
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If

            ' When the front drill is shared, the vertical drills are not homed separately.
            If bHasSharedFrontDrill = False Then
                Yas1.SMMoveAxisToHomePosition(mBX, 0) ' --- Pre-Position Vertical Drills to the Left close to Saw Fence
                If Stop_Button(0) Then Exit Function
                If SystemHalt Then
                    SystemHalt = False
                    GoTo LoopBack
                End If
            End If

            Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0) ' --- Lower Front Vertical Shim Drill
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                GoTo LoopBack
            End If

        End If
        ' The stop and halt checks after this move run even when there is no miter stroke to move.
        If bHasMiter Then Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
        If Stop_Button(0) Then Exit Function
        If SystemHalt = True Then
            SystemHalt = False
            GoTo LoopBack
        End If

        ' mStroke2 set to -1 means there is no second stroke axis.
        If mStroke2 <> -1 Then Yas1.SMMove(0.25, mStroke2, False, False, 0, False, False, 0) '--- New 4/3/2014 for dual strokes on Stop3
        If Stop_Button(0) Then Exit Function
        If SystemHalt = True Then
            SystemHalt = False
            GoTo LoopBack
        End If

        ' A test run with the skip flag clears both the operator prompt and ejection.
        Dim bDoTest As Boolean = False
        If TestSettings.bTestRun Then
            bDoTest = (TestSettings.bSkipEjectDrop = True)
        End If

        If bDoTest Then
            bAskToEjectDrop = False
            bEjectDrop = False
        End If

        ' For this manufacturer on Sigma7 with no prompt requested, the drop is always ejected,
        ' overriding the test and pusher settings above.
        If Mfg.ToUpper.Contains("TORROLIO") AndAlso RhinoVersion = RV.v145_Sigma7 AndAlso Not bAskToEjectDrop Then
            bEjectDrop = True
        Else
            '--- Skip EjectDrop based on Part Length
            If bEjectDrop = True Then
                ' A requested eject is re-decided in order: the unloader handles parts at most
                ' 9.75 deep; drops longer than Backup or flagged for a prompt ask the operator
                ' (never in a test run, so they stay un-ejected); miter drops under 7 stay on the
                ' end fence; the rest are ejected. Example: a 5-long drop is kept on a miter
                ' machine but ejected on one without a miter.
                bEjectDrop = False
                If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                    bEjectDrop = True
                ElseIf dummy > Backup Or bAskToEjectDrop Then
                    If TestSettings.bTestRun = False Then
                        If OptYesNo("EJECT DROP?", False, 0) = True Then bEjectDrop = True
                    End If
                ElseIf bHasMiter AndAlso dummy < 7 Then
                    '--- Normal Drop on End Fence
                    bEjectDrop = False
                Else
                    bEjectDrop = True
                End If
            End If
        End If


        ' Drop storage and yield are recorded only on the fab-job screen.
        If bStoreDrop And CurScreen = ShowScreenTypes.Fab6FabJob Then

            Dim TempYield As Single

            CurctlFab6FabJob.txtDrop.Text = Format(dummy - Offset(0) / 2, UoMformat)
            If Val(CurctlFab6FabJob.txtDrop.Text) < 0 Then CurctlFab6FabJob.txtDrop.Text = "0"

            ' Parts per cut come from the QTY column of the first pattern-detail row.
            Dim tPartsPerCut As Integer = NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(1, "QTY"))
            If StoreDropNewRacks(dummy, tPartsPerCut, "", "") Then
                ' Example: drop 20, min length 100, STrim 1, 3 detail rows, kerf 0.125 gives
                ' (120-1-0.5)/120 = 0.9875, which "00.0%" formats as 98.8%.
                CurctlFab6FabJob.txtYield.Text = Format(((Val(CurctlFab6FabJob.txtDrop.Text) + Val(CurctlFab6FabJob.txtMinLength.Text) - STrim - (CurctlFab6FabJob.dvPatternDetails.Count + 1) * Saw_Kerf) / (Val(CurctlFab6FabJob.txtDrop.Text) + Val(CurctlFab6FabJob.txtMinLength.Text))), "00.0%")
            Else
                ' When the drop is not stored, yield is used stock over trimmed stock. Example:
                ' stock 240, STrim 1, drop 10 gives 229/239, about 95.8%.
                Dim TempTotalStock As Single = CSng(Val(CurctlFab6FabJob.txtStockSize.Text)) - STrim
                TempYield = (TempTotalStock - CSng(Val(CurctlFab6FabJob.txtDrop.Text))) / (TempTotalStock)
                CurctlFab6FabJob.txtYield.Text = Format(TempYield, "00.0%")
            End If
            If FabRun.MatchPart <> "" Then
                ' The match lists are pipe-separated and paired by index. Each matched part stores
                ' the same drop length, and the finish list needs at least as many entries as the
                ' part list.
                Dim matchParts() As String = FabRun.MatchPart.Split("|"c)
                Dim matchFinish() As String = FabRun.MatchFinish.Split("|"c)
                Dim matchMult() As String = FabRun.MatchMultiplier.Split("|"c)
                For I As Integer = 0 To matchParts.Count - 1
                    tPartsPerCut = NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(1, "QTY"))
                    StoreDropNewRacks(dummy, tPartsPerCut, matchParts(I), matchFinish(I))
                Next
            End If
            ' Strips the trailing percent sign and divides by 100, so "98.8%" becomes 0.988.
            TempYield = Val(Left(CurctlFab6FabJob.txtYield.Text, Len(CurctlFab6FabJob.txtYield.Text) - 1)) / 100
        End If


' A halt in the eject section returns here, skipping the position correction and the drop storage
' so they are not repeated.
TheDoorCode:    '--- New 9/15/15 to isolate all doors logic and use different gripper code for doors only.

        ' Clears the flag on every entry so the check below reacts only to a halt raised since
        ' then.
        SystemHalt = False

        If Stop_Button(0) Then Exit Function
        If SystemHalt = True Then
            SystemHalt = False
            GoTo LoopBack
        End If

        If bEjectDrop Then
            ' Drops shorter than 17 wait for the saws to stop fully; a failed wait is turned into
            ' a Stop.
            If dummy < 17 Then If Yas1.StopSawsWaitForCompleteStop = False Then Stop_Button(0) = True
            If Stop_Button(0) = True Then
                SystemHalt = False
                Exit Function
            End If

            ' --- Close Stroke Segments at Fence End to Avoid Contact with Locked Drill
            If bHasMiter Then
                Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            End If

            '--- No matter what turn off the front clamps so that they don't get in the way of the door
            If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Then
                'Nothing needed here for door machine
            ElseIf FabRun.DoorMachineMode <> DoorMode.Door Then  '--- Door gets it all done before operator gets back from unload
                Yas1.AllClampsOff()
            End If
            If bHasDrills Then Yas1.ParkDrills("")
            ' The trap door opens only for positions strictly between 3 and 16 on the listed
            ' versions; it is turned off again just before the successful return.
            If TRAP_DOOR <> -1 AndAlso MASTER_POSITION(0) < 16 AndAlso MASTER_POSITION(0) > 3 Then
                If RhinoVersion = RV.v1400 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia Then
                    Wait(0.5)
                    Yas1.TurnOnOutput(TRAP_DOOR)
                    Wait(0.25)
                End If
            End If
            Dim UnloadPartLen As Single
            ' The loop is entered only when the part is longer than |SawToHSawOut|+2. It moves the
            ' pusher to the part position, advances it by SawToHSawOut-2, then raises the conveyor
            ' and leaves. A halt at either move repeats the loop, and Stop starts the outfeed
            ' conveyor program before exiting.
            If OffloaderSystem And bUseUnloader Then
                UnloadPartLen = MASTER_POSITION(0)
                Do Until UnloadPartLen <= Abs(SawToHSawOut) + 2
                    Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
                        Exit Function
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                    Else
                        Yas1.SMMove(Yas1.SMPosition(mPusher, False) + (SawToHSawOut - 2), mPusher, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then
                            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
                            Exit Function
                        End If
                        If SystemHalt = True Then
                            SystemHalt = False
                        Else
                            Yas1.TurnOnOutput(ROLL_S_OUT) 'Raise Conveyor
                            Exit Do
                        End If
                    End If
                Loop
            End If
            ' Door setups check the safe zone before the pusher retracts toward MinDim.
            If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Or FabRun.DoorMachineMode = DoorMode.Door Then
                SafeZoneCheckNew(MinDim(mPusher), False, False)
            End If
            ' With a negative minimum, the retract target depends on the machine. Example: an
            ' unloader part between 12.325 and 26 backs the pusher off by SawtoGripperOutOffset
            ' but not below MinDim(mPusher).
            If MinDim(mPusher) < 0 Then

                If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 Then
                    Yas1.SMMove(MinDim(mPusher) + 0.125, mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                ElseIf RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO") Then
                    Yas1.SMMove(MinDim(mPusher), mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                ElseIf FabRun.DoorMachineMode = DoorMode.Door Then
                    Yas1.TurnOffRollerDoor(mRoller1, True, True)
                    Yas1.SMMove(8, mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                ElseIf OffloaderSystem And bUseUnloader And FabRun.UseUnloader And UnloadPartLen < MinUnloaderPart Then
                    Yas1.SMMove(MinDim(mPusher), mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                ElseIf OffloaderSystem And bUseUnloader And FabRun.UseUnloader And UnloadPartLen > 12.325 And UnloadPartLen < 26 Then
                    If Yas1.SMPosition(mPusher, False) >= MASTER_POSITION(0) Then Yas1.SMMove(MASTER_POSITION(0), mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                    If (Yas1.SMPosition(mPusher, False) - SawtoGripperOutOffset < MinDim(mPusher)) Then
                        Yas1.SMMove(MinDim(mPusher), mPusher, False, False, 0, False, False, 0)
                    Else
                        Yas1.SMMove(Yas1.SMPosition(mPusher, False) - SawtoGripperOutOffset, mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                    End If
                Else
                    Yas1.SMMove(0, mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                End If

                If Stop_Button(0) Then Exit Function

                ' A halt during the retract reruns the whole eject section from TheDoorCode.
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo TheDoorCode
                End If

            Else
                If FabRun.DoorMachineMode = DoorMode.Door Then
                    Yas1.SMMove(MinDim(mPusher) + 8, mPusher, False, False, Home_Velocity(mPusher), False, False, 0)   '--- Open up Pusher for Door Parts Only
                Else
                    ' --- Push Part Back to Start in the X-Y Table
                    Yas1.SMMove(MinDim(mPusher), mPusher, False, False, Home_Velocity(mPusher), False, False, 0)
                End If
            End If
            If Stop_Button(0) Then Return False
            If SystemHalt = True Then GoTo TheDoorCode

            ' With the unloader in use, the gripper drops the piece as scrap unless the current
            ' pattern defines a positive usable dropoff location.
            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader Then
                Yas1.AllClampsOff()

                If Not (CurctlFab6FabJob IsNot Nothing AndAlso CurScreen = ShowScreenTypes.Fab6FabJob) Then
                    GripperDropScrap(UnloadPartLen, 0.125, False, 0)
                Else
                    ' The query result is read at row 0, so the current pattern number must exist
                    ' in Patterns or the error handler runs.
                    Dim dts As DataView = GetDataView("SELECT PKey,UsableDropoffLocation FROM Patterns WHERE PatternNumber = " & CInt(CurctlFab6FabJob.txtCurrentPattern.Text) & "", DataDB, "", True)
                    Dim dropOff As Single
                    If NullCheckSingle(dts(0)("UsableDropoffLocation"), 0) > 0 Then
                        dropOff = dts(0)("UsableDropoffLocation")
                        If Abs(LastCutAngle - 90#) > 0.03 Then
                            'if beveled shift drop by 1 to the right to keep bottom face of stock right
                            dropOff += 1
                        End If
                    End If

                    ' No dropoff location sends any part longer than MinUnloaderPart to the
                    ' default gripper drop. A location is used only when the part is longer than
                    ' MinUnloaderPart. Shorter parts were already handled by the retract above.
                    If UnloadPartLen > MinUnloaderPart And UnloadPartLen < MaxUnloaderScrapSize And dropOff <= 0 Then
                        Call GripperDropScrap(UnloadPartLen, 0.125, False, 0)
                    ElseIf UnloadPartLen > MinUnloaderPart And dropOff > 0 Then
                        Call GripperDropScrap(UnloadPartLen, 0.125, True, dropOff) 'use drop location if part is barracade worthy
                    ElseIf UnloadPartLen > MaxUnloaderScrapSize And dropOff <= 0 Then
                        Call GripperDropScrap(UnloadPartLen, 0.125, False, 0) 'otherwise drop on conveyor
                    ElseIf UnloadPartLen < MinUnloaderPart Then
                        'do nothing tar tar has already been moved earlier
                    End If
                End If
            End If
        End If

        '--- Open Front Clamps
        Yas1.AllClampsOff()

        ' The roller-door call for mRoller4 gets a different first argument in Stick mode than in
        ' other modes.
        If bHasDoorMachineCabinet Then
            Yas1.TurnOffRollerDoor(mRoller3, False, True)
            If FabRun.DoorMachineMode = DoorMode.Stick Then
                Yas1.TurnOffRollerDoor(mRoller4, False, False)
            Else
                Yas1.TurnOffRollerDoor(mRoller4, True, False)
            End If
        End If

        ' --- Move Back All Axes Closer to HOME so that the next part can be moved FWD & INSIDE Limits
        If bHasDrills Or (RhinoVersion = RV.v100) Or
                           (RhinoVersion = RV.v100_Sigma5) Or
                           (RhinoVersion = RV.v145) Or
                           (RhinoVersion = RV.v145_Sigma7) Or
                           (RhinoVersion = RV.v145_Sigma7Brivatia) Then

            ' On the fab-job screen the back-up target becomes the current pattern's length plus
            ' Backup. The Patterns rows are sorted by PatternNumber and indexed by the current
            ' pattern value, and only when that index is within the row count.
            Dim tBackupTemp As Double = Backup
            If CurScreen = ShowScreenTypes.Fab6FabJob Then
                Dim dt As DataView
                dt = GetDataView("SELECT * FROM Patterns", DataDB, "", True)
                dt.Sort = "PatternNumber"
                If dt.Count > Val(CurctlFab6FabJob.txtCurrentPattern.Text) Then
                    tBackupTemp = dt(CInt(Val(CurctlFab6FabJob.txtCurrentPattern.Text)))("PatternLength") + Backup
                End If
            End If

            ' The pusher moves only when it is behind Backup, and it goes to the possibly longer
            ' tBackupTemp.
            If Yas1.SMPosition(mPusher, False) < Backup Then
                Yas1.Y_UnattendedMove(mPusher, tBackupTemp, dBackupVelocity, False)
            End If
            If Stop_Button(0) Then
                Exit Function
            End If
            ' A halt here reruns the eject section rather than the whole routine.
            If SystemHalt = True Then
                GoTo TheDoorCode
            End If
        End If

        ' The trap door is turned off on every successful path, whether or not it was opened.
        Yas1.TurnOffOutput(TRAP_DOOR)
        Return True

' Shows the error description and returns False; the Resume after Exit Function is never reached.
dbErr:        ' --- Error occured.

        SafelyDisplayError(Err.Description, "")

        Exit Function
        Resume

    End Function


End Module
