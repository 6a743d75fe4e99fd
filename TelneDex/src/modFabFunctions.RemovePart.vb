' RemovePart runs after each cut. It frees the cut piece, decides whether the operator or the
' unloader must clear it from the outfeed, records the cut in the CUTLIST table and prints labels
' for it. It handles two screens: on the job screen it reads the selected row of the
' pattern-details grid (lengths, quantities, CutListID, PKey), and on the manual screen it reads
' cut length, angles, depth and repeat count from text boxes. The caller keeps a running outfeed
' total in OutFeedCuts. This function adds part lengths to that total and sets it back to 0
' whenever a part is cleared, so each call's decision depends on the calls before it. Machine
' actions go through Yas1 outputs and axis moves, and the path taken depends on RhinoVersion,
' FabRun settings, the unloader flags and the test settings. Stop requests, a suspected duplicate
' cut and any runtime error all end the call with False.
Imports C1.Win.C1FlexGrid

Partial Module modFabFunctions
#Region "NEW Fab 6 Operations"

    ''' <summary>
    ''' Returns True when the part was handled. Returns False when a stop, a halt, a suspected
    ''' duplicate cut or a runtime error ends the call early. OutFeedCuts is ByRef so the outfeed
    ''' total survives between calls, and its default of 0 makes a call start a fresh total.
    ''' </summary>
    Public Function RemovePart(Optional ByRef OutFeedCuts As Single = 0) As Boolean

        ' Every runtime error after this point jumps to err_handler and ends the call with False.
        ' That covers Yas1 calls, SQL calls, grid reads and failed conversions such as CInt on a
        ' label digit or CSng on a text box.
        On Error GoTo err_handler

        ' The three cart fields are filled from the cutlist row further down. Only the tag routine
        ' in the last label branch uses them, and they stay empty on every other path.
        Dim strMaterialFlow As String = ""
        Dim strCartNumber As String = ""
        Dim strCartRow As String = ""
        ' dv holds the cutlist row, first for the parent lookup and later for the duplicate check
        ' and label data. dv3 is used only to find unfinished rows of the same door.
        Dim dv As DataView
        Dim dv3 As DataView
        Dim strSQL As String
        Dim sMsg As String
        Dim rmvPart As Boolean
        ' intCutListMainID is set to -1 before use and changes only when a frame job's cutlist row
        ' is found. Every parent-row update and parent label lookup below checks for -1 first.
        Dim intCutListMainID As Integer

        ' Both door machine versions leave the tension roller as it is, and every other machine
        ' turns its output off. This happens before the screen is checked, so it also runs when
        ' CurScreen is neither of the two screens handled below; in that case the call just
        ' returns True.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then

        Else
            Yas1.TurnOffOutput(TENSION_ROLLER_OUT)
        End If

        ' The job-screen path works from the selected row of fgPatternDetails. Lengths, quantities
        ' and keys are read from that row, and the next row is read only to forecast the outfeed
        ' load.
        If CurScreen = ShowScreenTypes.Fab6FabJob Then

            CurctlFab6FabJob.LogCutToExtServer()

            ' The QC counter rises by one per call only when QC is enabled and QCType reads PARTS
            ' in any letter case. Other QC types are not counted here.
            If bQCEnabled AndAlso QCType.ToUpper = "PARTS" Then
                CurQCAmount = CurQCAmount + 1
            End If

            CurctlFab6FabJob.lblStatus.Text = "RELEASING CLAMPS"

            ' Door machines and door mode leave ROLL_S_OUT and the tension roller alone here, and
            ' all other machines turn both off. rmvPart is set True only for the 9600 and 9700
            ' versions and their FS variants.
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
            Else
                If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                    'THIS IS A HED
                    rmvPart = True
                End If
                Yas1.TurnOffOutput(ROLL_S_OUT)
                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then 'Door Machine
                Else
                    Yas1.TurnOffOutput(TENSION_ROLLER_OUT)
                End If
            End If

            ' The unloader test (OffloaderSystem And bUseUnloader And FabRun.UseUnloader And
            ' FabRun.PartDepth <= 9.75) recurs throughout this function. When it holds, only
            ' CLAMP_SAW_IN is turned off; otherwise ClampSawOff is called. Because And does not
            ' short-circuit, all four terms are evaluated even when an early one is False.
            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then

                Yas1.TurnOffOutput(CLAMP_SAW_IN)
            Else
                Yas1.ClampSawOff() 'OPEN THE CLAMP/SAW - USED FOR ADDING THIN PARTS DURING LIVE OPERATIONS

            End If

            CurctlFab6FabJob.lblStatus.Text = "REMOVE PART"

            ' Unloader runs show yellow. All other runs turn yellow off and green on, and green is
            ' turned off again once the removal steps finish.
            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                Yas1.TurnOnOutput(YELLOW_LIGHT)
            Else
                Yas1.TurnOffOutput(YELLOW_LIGHT)
                Yas1.TurnOnOutput(GREEN_LIGHT)
            End If
            Dim CutPartsListID As Integer
            intCutListMainID = -1
            ' For a frame job, the grid row's CutListID finds a Cutlist row, and that row's LinkID
            ' is kept in intCutListMainID. Quantities and labels are then also posted to that
            ' linked row. If the row is not found, the key stays -1 and only the part's own row is
            ' used.
            If FabRun.IsFrameJob Then
                CutPartsListID = modDbsUtils.NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID"))
                dv = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutPartsListID.ToString, DataDB, , True)
                If dv.Count > 0 Then
                    intCutListMainID = CInt(dv.Item(0)("LinkID"))
                End If
            End If


            'THIS WILL BLOCK PARTS THAT ARE TOO SHORT TO RELEASE - IN THIS CASE THE SAW WILL STILL BE LOWERED
            If Not (Mfg.ToUpper.Contains("TORROLIO") And RhinoVersion = RV.v145_Sigma7 And bRemoveEachPart = False) AndAlso (RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2) Then

                ' This block runs unless the machine is one of the four pusher/stop versions, or
                ' Mfg holds the listed name on v145_Sigma7 with bRemoveEachPart off; those cases
                ' only post quantities in the Else further down. With bRemoveEachPart set, the
                ' total is forced above OutfeedTableLength * 12, and the steps below keep it
                ' there, so every part counts as overflowing.
                If bRemoveEachPart Then
                    OutFeedCuts = OutfeedTableLength * 12 + 5
                End If
                'IF THE OUTFEED ROLLER TABLE OD FTHIS AND LATER PARTS WILL NOT FIT THEN REMOVE PART BEFORE PROCEEDING
                If OutFeedCuts = 0 Then
                    'ADD THIS INTO SUM AS FIRST PART
                    OutFeedCuts = OutFeedCuts + NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH"), 0)  'ADD LENGTH OF CURRENT PART TO SUM
                Else
                    ' A nonzero total already includes the current part, because the previous call
                    ' added it as that call's next row. The current length is therefore added
                    ' again only on row 1, the first part row, which no earlier row of this grid
                    ' could have counted.
                    If CurctlFab6FabJob.fgPatternDetails.Row = 1 Then 'THIS IS THE CURRENT PART BECAUSE LAST PART WAS REMOVED
                        OutFeedCuts = OutFeedCuts + NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH"), 0)  'ADD LENGTH OF CURRENT PART TO SUM
                    End If
                End If

                'CHECK IF THIS IS LAST PART, IF IT IS ADD 5 TO COMPLETE SUM
                If (CurctlFab6FabJob.fgPatternDetails.Row + 1) <> CurctlFab6FabJob.fgPatternDetails.Rows.Count Then
                    'NOT LAST, SIMPLY ADD LENGTH
                    OutFeedCuts = OutFeedCuts + NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row + 1, "LENGTH"), 0)
                Else
                    ' On the last row the total is forced to OutfeedTableLength * 12 + 5, just
                    ' over the limit, so the last part always counts as overflowing. Example with
                    ' OutfeedTableLength 10 (limit 120). First call, row 1: the total goes from 0
                    ' to 40 for this part, plus 50 for row 2, giving 90, so nothing is cleared.
                    ' Second call, row 2: 90 plus row 3's 45 gives 135, which is over 120, so the
                    ' part is cleared and the total returns to 0.
                    OutFeedCuts = OutfeedTableLength * 12 + 5
                End If

                ' A part is short when its length is below SawToHSawOut - 2. For example, with
                ' SawToHSawOut 20 a 17.5 part is short and an 18 part is not. Short parts only
                ' ever get a stop-and-remove prompt; they never go to the unloader or the wait on
                ' Yas1.SawEyeOut.
                If NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "LENGTH"), 0) < SawToHSawOut - 2 Then

                    'PART IS TOO SHORT TO CHECK WITH HSAW, MIGHT SMASH
                    If bHasMiter Then 'REMOVE PARTS THAT ARE SHORT BUT OUTFEED TABLE IS OPEN
                        ' With a miter, a short part on any row is cleared whenever the total is
                        ' over the limit. Before the saws stop, the stroke axis moves to 0.25 and
                        ' any bevel stroke moves to 0.125; an mBevelStroke of -1 skips the bevel
                        ' move.
                        If OutFeedCuts > OutfeedTableLength * 12 Then

                            Yas1.SMMove(0.25, mStroke, False, False, 0)
                            'REMOVE BEVEL
                            If mBevelStroke <> -1 Then
                                Yas1.SMMove(0.125, mBevelStroke, False, False, 0)
                            End If
                            ' The prompt is skipped only when bTestRun and bSkipRemovePart are
                            ' both True. Any other combination stops the saws and asks for the
                            ' part, including a test run without the skip flag.
                            If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                                ' If the saws do not report a complete stop, Stop_Button(0) is
                                ' set, SystemHalt is cleared and the call returns False before any
                                ' message or quantity update.
                                If Not Yas1.StopSawsWaitForCompleteStop Then
                                    Stop_Button(0) = True
                                    SystemHalt = False
                                    Return False
                                End If
                                sMsg = "REMOVE SMALL PART"
                                OPTMSG(sMsg)
                            End If
                            ' A total of 0 tells the next call that the outfeed is empty, so that
                            ' call starts a new total with its own current part.
                            OutFeedCuts = 0

                        End If
                    Else

                        ' Without a miter, short parts are cleared only on the last row. The last
                        ' row has already forced the total over the limit, so the inner test
                        ' always passes there. The last short part is therefore always cleared,
                        ' while earlier short parts are left to build up in the total.
                        If CurctlFab6FabJob.fgPatternDetails.Row = CurctlFab6FabJob.fgPatternDetails.Rows.Count - 1 Then 'LAST PART, IS THIS THE LAST PART THEN CALC NEED TO REMOVE

                            If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 Then
                                If OutFeedCuts > OutfeedTableLength * 12 Then

                                    If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                                        If Not Yas1.StopSawsWaitForCompleteStop Then
                                            Stop_Button(0) = True
                                            SystemHalt = False
                                            Return False
                                        End If
                                        sMsg = "REMOVE SMALL PART"
                                        OPTMSG(sMsg)
                                    End If
                                    OutFeedCuts = 0
                                End If
                            End If
                        End If
                    End If
                Else

                    ' A part of normal length is handled only when the total is over the limit.
                    ' Otherwise nothing moves, the total is kept for the next call and only the
                    ' green light is turned off below.
                    If OutFeedCuts > OutfeedTableLength * 12 Then

                        ' Outside door mode, when Yas1.SawEyeOut returns True, the part goes to
                        ' the unloader or the polling wait. Door mode, or a False reading, takes
                        ' the Else path, which retracts the axes and may eject the part with the
                        ' pusher.
                        If Not FabRun.DoorMachineMode = DoorMode.Door AndAlso Yas1.SawEyeOut Then

                            'ADDED FOR DOOR MACHINE TO AVIOD SPRING BACK
                            If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) AndAlso DoorRollerType = 1 OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                                ' AndAlso binds tighter than OrElse, so the test reads (door
                                ' machine version AndAlso DoorRollerType = 1) OrElse door mode.
                                ' Door mode is already ruled out in this branch, so AllClampsOff
                                ' runs only on door machines with roller type 1.
                                Yas1.AllClampsOff()
                            End If

                            ' Unloader parts at least MinUnloaderPart long are handed to Unloader,
                            ' together with the row's PKey and the current pattern text.
                            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) >= MinUnloaderPart Then
                                Dim PieceKey As Integer = NullCheckNum(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "PKey"), 0)
                                Unloader(PieceKey, CurctlFab6FabJob.txtCurrentPattern.Text)
                            Else
                                ' Unloader parts longer than 3 but shorter than MinUnloaderPart
                                ' cannot be gripped. CLAMP_SAW_OUT is turned off, the stroke axis
                                ' goes to its minimum, the saw is turned off and the operator is
                                ' asked to remove the piece. Parts of 3 or less get no prompt
                                ' here.
                                If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) < MinUnloaderPart And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > 3.0! Then
                                    'PART IS TOO SHORT and not too short
                                    Yas1.TurnOffOutput(CLAMP_SAW_OUT)
                                    Yas1.SMMove(MinDim(mStroke), mStroke, False, False, 0)
                                    Yas1.TurnOffSaw()
                                    sMsg = "PART IS TOO SHORT TO BE GRIPPED BY UNLOADER, PLEASE REMOVE PART BEFORE CONTINUING."
                                    OPTMSG(sMsg)

                                End If

                                ' When the unloader test holds, the wait is skipped and the shared
                                ' NEXT_MOVE_SLOW flag is set for a later move.
                                If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                                    'IT IS ALREADY LOWERED
                                    'THIS IS ALL DONE IN UNLOADER SUB
                                    NEXT_MOVE_SLOW = True
                                Else
                                    ' Without the unloader, the total is reset and the call
                                    ' blocks, polling every 0.25. It leaves the loop when
                                    ' Yas1.SawEyeOut goes False or ReturnKeyStr reads NO, and
                                    ' returns False at once if Stop_Button(0) is set.
                                    sMsg = "WAITING FOR PART TO BE REMOVED"
                                    SetOptMsg(sMsg)
                                    OutFeedCuts = 0

                                    While Yas1.SawEyeOut

                                        If ReturnKeyStr = "NO" Then Exit While
                                        If Stop_Button(0) Then
                                            Return False
                                        End If

                                        Wait(0.25)
                                    End While
                                    ' The message form is disposed and its default instance set to
                                    ' Nothing, so the next message builds a new form. The test
                                    ' reads the backing field m_frmOPTMSG, which avoids creating a
                                    ' form just to check it.
                                    If Not My.Forms.m_frmOPTMSG Is Nothing Then
                                        My.Forms.frmOPTMSG.Dispose()
                                        My.Forms.frmOPTMSG = Nothing
                                    End If
                                End If
                            End If
                        Else

                            ' This Else covers door mode and a False Yas1.SawEyeOut. Outside a
                            ' test run, a miter machine moves its stroke axis to 0.25, and any
                            ' bevel stroke moves to 0.125 before the part is released.
                            If bHasMiter And Not TestSettings.bTestRun Then

                                Yas1.SMMove(0.25, mStroke, False, False, 0)

                            End If
                            'REMOVE BEVEL
                            If mBevelStroke <> -1 Then
                                Yas1.SMMove(0.125, mBevelStroke, False, False, 0)
                            End If

                            'OPEN GREEN LIGHT IF ENABLED
                            Yas1.TurnOnOutput(GREEN_LIGHT)

                            ' FabOnly runs ask whether to eject the part, while other runs go
                            ' straight to the unloader-or-prompt logic under GetUnloader. In a
                            ' test run with bSkipEjectDrop set, FabOnly runs skip the question and
                            ' jump there too.
                            If FabOnly Then
                                If TestSettings.bTestRun AndAlso TestSettings.bSkipEjectDrop Then GoTo GetUnloader
                                sMsg = "EJECT PART?"
                                ' A yes answer pushes the part out in this order: the saws stop;
                                ' door machines run SafeZoneCheckNew; the stroke and bevel axes
                                ' retract; drills park if fitted; the trap door may open; the
                                ' pusher moves; then all four roller doors are turned off.
                                If OptYesNo(sMsg) Then
                                    If Not Yas1.StopSawsWaitForCompleteStop Then
                                        Stop_Button(0) = True
                                        SystemHalt = False
                                        Return False
                                    End If

                                    If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then 'Door Machine
                                        SafeZoneCheckNew(MinDim(mPusher), False, True) 'BUG FIX FOR NEW SAFETY ZONE CODE
                                    End If

                                    If bHasMiter And Not TestSettings.bTestRun Then

                                        Yas1.SMMove(0.25, mStroke, False, False, 0)

                                    End If
                                    'REMOVE BEVEL
                                    If mBevelStroke <> -1 Then
                                        Yas1.SMMove(0.125, mBevelStroke, False, False, 0)
                                    End If

                                    If bHasDrills Then Yas1.ParkDrills()

                                    'BUG FIX FOR 4/23/08 INCIDENT ON 1400
                                    If MASTER_POSITION(0) < 16 And MASTER_POSITION(0) > 2.5 And ((RhinoVersion = RV.v1400 And Not bIs3_0) Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7Brivatia) Then 'ALL 14.5 AND 1400
                                        Wait(0.5)
                                        Yas1.TurnOnOutput(TRAP_DOOR)
                                    End If
                                    'CHECK FOR NEGATIVE DIRECTION MOVE
                                    If MinDim(mPusher) < 0 Then
                                        'NEGATIVE DIRECTION MOVE

                                        'DETERMINE IF BENCH STOP IS THERE OR TO GO PAST TRAP DOOR JAMB
                                        'FURTHER DETERMINE IF DOOR IS DOWN OR UP

                                        If FabRun.DoorMachineMode = DoorMode.Door Then
                                            'DOOR
                                            'THE MOVE NEGATIVE WITH DOOR DOWN

                                            Yas1.TurnOffRollerDoor(mRoller1)

                                            ' When the pusher minimum is negative, door mode turns
                                            ' roller door 1 off and moves the pusher to 8, while
                                            ' part mode moves it to 0, both at Home_Velocity. On
                                            ' v1400 without bIs3_0, a further move to MinDim +
                                            ' 0.125 follows.
                                            Yas1.SMMove(8, mPusher, False, False, Home_Velocity(mPusher), False, False)

                                        Else

                                            'PART
                                            'PARTS ARE GRABBED BY UNLOADER AND ROLLERS ARE OFF
                                            Yas1.SMMove(0, mPusher, False, False, Home_Velocity(mPusher))

                                        End If

                                        'NEGATIVE PUSHING
                                        If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 Then
                                            'FINAL SLOW SAFETY MOVE
                                            Yas1.SMMove(MinDim(mPusher) + 0.125, mPusher, False, False, Home_Velocity(mPusher))
                                        End If

                                    Else

                                        If FabRun.DoorMachineMode = DoorMode.Door Then

                                            ' When the minimum is 0 or more, the pusher goes to
                                            ' MinDim in part mode or to MinDim + 8 in door mode.
                                            ' For example, MinDim 1.5 gives 1.5 or 9.5.
                                            Yas1.SMMove(MinDim(mPusher) + 8, mPusher, False, False, Home_Velocity(mPusher))
                                        Else

                                            Yas1.SMMove(MinDim(mPusher), mPusher, False, False, Home_Velocity(mPusher))

                                        End If

                                    End If

                                    ' Stop and halt are checked after the pusher move and again
                                    ' after the unloader step. A stop during either returns False
                                    ' before any quantity is posted.
                                    If Stop_Button(0) Then
                                        Return False
                                    End If

                                    If SystemHalt Then Return False

                                    Yas1.TurnOffRollerDoor(mRoller1)
                                    Yas1.TurnOffRollerDoor(mRoller2)
                                    Yas1.TurnOffRollerDoor(mRoller3, True, False)
                                    Yas1.TurnOffRollerDoor(mRoller4, True, False)

                                    'MOVE BACK TO CATCH PART IF UNLOADER
                                    If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > MinUnloaderPart Then
                                        Dim PieceKey As Integer = NullCheckNum(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "PKey"), 0)
                                        Unloader(PieceKey, CurctlFab6FabJob.txtCurrentPattern.Text)
                                    ElseIf OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) < MinUnloaderPart And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > 4.0! Then
                                        'PART IS TOO SHORT and not too short
                                        Yas1.TurnOffOutput(CLAMP_SAW_OUT)
                                        Yas1.SMMove(MinDim(mStroke), mStroke, False, False, 0)
                                        Yas1.TurnOffSaw()
                                        sMsg = "PART IS TOO SHORT TO BE GRIPPED BY UNLOADER, PLEASE REMOVE PART BEFORE CONTINUING"
                                        OPTMSG(sMsg)
                                    End If
                                    If Stop_Button(0) Then
                                        Return False
                                    End If

                                    If SystemHalt Then Return False

                                Else

                                    ' A no answer on a door machine or in door mode only turns the
                                    ' roller doors off. Other machines go on to the
                                    ' unloader-or-prompt logic, except the pusher/stop versions
                                    ' and test runs.
                                    If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then 'Door Machine

                                        Yas1.TurnOffRollerDoor(mRoller1)
                                        Yas1.TurnOffRollerDoor(mRoller2)
                                        Yas1.TurnOffRollerDoor(mRoller3, True, False)
                                        Yas1.TurnOffRollerDoor(mRoller4, True, False)

                                    Else

                                        If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And Not TestSettings.bTestRun Then

                                            If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then

                                                ' Before Unloader runs, the pusher is repositioned
                                                ' in two exact Single comparisons. If it is not at
                                                ' CurrentPartLength + SawToHSawOut, it moves to one
                                                ' less than that and ROLL_S_OUT comes on. Then, if
                                                ' it is not at CurrentPartLength -
                                                ' SawtoGripperOutOffset, ROLL_S_OUT is turned on and
                                                ' the pusher returns to 0.
                                                If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > MinUnloaderPart Then

                                                    If Yas1.SMPosition(mPusher) <> FabRun.CurrentPartLength + SawToHSawOut Then
                                                        Yas1.SMMove(FabRun.CurrentPartLength + SawToHSawOut - 1, mPusher, False, False, 0)
                                                        Yas1.TurnOnOutput(ROLL_S_OUT)
                                                    End If

                                                    If Yas1.SMPosition(mPusher) <> FabRun.CurrentPartLength - SawtoGripperOutOffset Then
                                                        Yas1.TurnOnOutput(ROLL_S_OUT)
                                                        Yas1.SMMove(0, mPusher, False, False, 0)
                                                    End If

                                                    Dim PieceKey As Integer = NullCheckNum(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "PKey"), 0)
                                                    Unloader(PieceKey, CurctlFab6FabJob.txtCurrentPattern.Text)
                                                Else
                                                    ' This is the same too-short prompt as after an
                                                    ' eject, with 4 as the lower bound.
                                                    If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) < MinUnloaderPart And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > 4.0! Then
                                                        'PART IS TOO SHORT and not too short
                                                        Yas1.TurnOffOutput(CLAMP_SAW_OUT)
                                                        Yas1.SMMove(MinDim(mStroke), mStroke, False, False, 0)
                                                        Yas1.TurnOffSaw()
                                                        sMsg = "PART IS TOO SHORT TO BE GRIPPED BY UNLOADER, PLEASE REMOVE PART BEFORE CONTINUING"
                                                        OPTMSG(sMsg)

                                                    End If

                                                    ' Unloader runs that did not qualify above set
                                                    ' NEXT_MOVE_SLOW. Runs without the unloader ask the
                                                    ' operator to remove the part, unless both test
                                                    ' flags skip the prompt.
                                                    If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                                                        'IT IS ALREADY LOWERED
                                                        'THIS IS ALL DONE IN UNLOADER SUB
                                                        NEXT_MOVE_SLOW = True
                                                    Else

                                                        If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                                                            sMsg = "REMOVE PART"
                                                            OPTMSG(sMsg)
                                                        End If

                                                    End If
                                                End If

                                            End If
                                        End If

                                    End If
                                End If

                                ' After either answer, door machines and door mode turn roller
                                ' doors 4 and 3 off again. Roller 3 is given False, True instead
                                ' of the True, False used earlier.
                                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then 'Door Machine
                                    Yas1.TurnOffRollerDoor(mRoller4, True, False)
                                    Yas1.TurnOffRollerDoor(mRoller3, False, True)
                                End If

                            Else
' GetUnloader is reached by the non-FabOnly path and by the test-run GoTo. Its first test requires
' Not bTestRun, so a jump from a test run falls straight through to the green light and total
' reset.
GetUnloader:
                                If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And Not TestSettings.bTestRun Then
                                    'THIS IS NEED TO MAKE SURE PART DROPS AFTER STOP

                                    If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then

                                        ' Non-FabOnly parts longer than MinUnloaderPart go to
                                        ' Unloader. Parts between 3 and MinUnloaderPart get the
                                        ' too-short prompt. The rest either set NEXT_MOVE_SLOW or
                                        ' get a remove prompt.
                                        If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > MinUnloaderPart Then
                                            Dim PieceKey As Integer = NullCheckNum(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "PKey"), 0)
                                            Unloader(PieceKey, CurctlFab6FabJob.txtCurrentPattern.Text)
                                        Else
                                            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) < MinUnloaderPart And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "Length"), 0) > 3.0! Then
                                                'PART IS TOO SHORT and not too short
                                                Yas1.TurnOffOutput(CLAMP_SAW_OUT)
                                                Yas1.SMMove(MinDim(mStroke), mStroke, False, False, 0)
                                                Yas1.TurnOffSaw()
                                                sMsg = "PART IS TOO SHORT TO BE GRIPPED BY UNLOADER, PLEASE REMOVE PART BEFORE CONTINUING"
                                                OPTMSG(sMsg)

                                            End If

                                            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                                                'IT IS ALREADY LOWERED
                                                'THIS IS ALL DONE IN UNLOADER SUB
                                                NEXT_MOVE_SLOW = True
                                            Else

                                                If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                                                    sMsg = "REMOVE PART"
                                                    OPTMSG(sMsg)
                                                End If

                                            End If
                                        End If

                                    End If
                                End If
                            End If 'not fab only

                            ' However the part was released in this branch, green goes off and the
                            ' total is cleared, so the next call counts only from its own part.
                            Yas1.TurnOffOutput(GREEN_LIGHT)

                            'RESET OUTFEED DISTANCE
                            OutFeedCuts = 0

                        End If

                    End If

                End If

                ' Quantities are posted after the removal logic, whether or not a part was cleared
                ' on this call. For frame jobs, both the linked row and the part's own row rise by
                ' the grid row's QTY; for example, QTY 2 adds 2 to each.
                Yas1.TurnOffOutput(GREEN_LIGHT)

                'UPDATE THE NUMBER OF PIECES CUT

                If FabRun.IsFrameJob AndAlso intCutListMainID <> -1 Then
                    strSQL = "UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & intCutListMainID
                    ExecuteSQL(strSQL, DataDB)
                End If
                ' The part's own row is updated for every job type, frame or not.
                strSQL = "UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString

                ExecuteSQL(strSQL, DataDB)

            Else

                ' This branch runs for TorroLio on 145_Sigma7 without bRemoveEachPart,
                ' and for the pusher/stop versions. TorroLio adds the row's QTY. The
                ' pusher/stop versions add 1 per call.
                If Mfg.ToUpper.Contains("TORROLIO") And RhinoVersion = RV.v145_Sigma7 Then

                    ' These are the same two updates as on the main path, each adding the row's
                    ' QTY.
                    If FabRun.IsFrameJob AndAlso intCutListMainID <> -1 Then
                        strSQL = "UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & intCutListMainID
                        ExecuteSQL(strSQL, DataDB)
                    End If
                    strSQL = "UPDATE CUTLIST SET QTY_CUT = QTY_CUT + " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "QTY")).ToString & " WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString
                    ExecuteSQL(strSQL, DataDB)

                Else

                    ' Pusher/stop versions count one piece per call whatever the row's QTY. For
                    ' example, a row with QTY 3 needs three calls to add 3.
                    If FabRun.IsFrameJob AndAlso intCutListMainID <> -1 Then
                        ExecuteSQL("UPDATE CUTLIST SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & intCutListMainID, DataDB)
                    End If
                    strSQL = "UPDATE CUTLIST SET QTY_CUT = QTY_CUT + 1 WHERE PKey = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID")).ToString
                    ExecuteSQL(strSQL, DataDB)

                End If

            End If


            ' CurRow keeps the grid row so the label calls below all read the same row.
            CurctlFab6FabJob.lblStatus.Text = ""

            'PRINT LABELS IF SET UP
            'GATHER CUTLIST INFORMATION
            Dim CurRow As Integer
            CurRow = CurctlFab6FabJob.fgPatternDetails.Row
            If FabRun.IsFrameJob AndAlso intCutListMainID <> -1 Then
                ' Frame jobs read the linked row first and fall back to the part's own row when it
                ' is missing; other jobs read the own row. The check after this re-reads the own
                ' row if the result is still empty.
                dv = modDbsUtils.GetDataView("SELECT * FROM CUTLIST WHERE PKEY = " & intCutListMainID, DataDB, , True)
                If dv.Count = 0 Then
                    strSQL = "SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID"))
                    dv = modDbsUtils.GetDataView(strSQL, DataDB, , True)
                End If
            Else

                strSQL = "SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID"))
                dv = modDbsUtils.GetDataView(strSQL, DataDB, , True)

            End If

            If dv.Count = 0 Then
                strSQL = "SELECT * FROM CUTLIST WHERE PKEY = " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurctlFab6FabJob.fgPatternDetails.Row, "CutListID"))
                dv = modDbsUtils.GetDataView(strSQL, DataDB, , True)
            End If

            ' QTY_CUT was raised just above, so a row now showing more cuts than its QTY is
            ' treated as a possible duplicate. For example, QTY 4 with QTY_CUT 5 gives -1: the
            ' operator is told, Stop_Button(0) is set and the call returns False before any label
            ' prints. For frame jobs this checks the linked row.
            If dv(0)("QTY") - dv(0)("QTY_CUT") < 0 Then  'UPDATE CUT AMOUNT AND REMOVE ITEM OT LIST
                sMsg = "A DUPLICATE CUT MAY HAVE BEEN CREATED FOR STICK ID " _
                                & dv(0)("StickID") & ". CURRENT OPERATION WILL BE CANCELLED. PLEASE RETURN TO MAIN MENU AND TRY AGAIN."
                OPTMSG(sMsg)
                Stop_Button(0) = True
                Return False
            End If

            'IF IT IS A DOOR MACHINE LOOKING FOR DOORS TO BE COMPLETE THEN PRINT DOOR LABEL
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then 'Door Machine

                ' A door counts as complete when no Cutlist row with the same DoorGUID still has
                ' QTY_CUT below QTY. Single quotes in the GUID are doubled for the SQL literal.
                ' Only this branch sets bPrintFabOnlyLabels, so on other machines the flag keeps
                ' whatever value it already held.
                dv3 = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & dv(0)("DoorGUID").ToString().Replace("'", "''") & "' AND QTY_CUT < QTY", DataDB, , True)
                If dv3.Count = 0 Then
                    'DOOR IS READY TO SHIP SO PRINT LABEL
                    bPrintFabOnlyLabels = True
                Else
                    bPrintFabOnlyLabels = False
                End If

            End If

            'PRINT AT END OF CUTTING PART
            If Print_Tags And (FabOnly = False Or (FabOnly And bPrintFabOnlyLabels)) Then

                ' Labels print only when Print_Tags is on and the run is either not FabOnly, or
                ' FabOnly with bPrintFabOnlyLabels set. When Mfg holds either of two names, the
                ' standard-label routine is called; any other value reads the cutlist row and
                ' picks a routine below.
                If Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Then

                    'CHECK TO SEE IF DOUBLE LABELS IS ENABLED
                    'THIS IS AN EXCEPTION
                    'LABEL PRINT REQUESTED ON EACH PIECE IN JOB, EACH PECE IS DECREMENTED BY 1 UNTIL ONLY SINGLE
                    'NON-MULTIPLIED QUANTITY NEEDS PRINTED

                    Dim iLabels As Integer = CInt(FabRun.LabelQuantity)
                    ' iLabels starts at LabelQuantity. A quantity of 1 with DoubleLabels gives 2,
                    ' any other positive quantity gives 1, and 0 or less leaves the loop empty.
                    ' For example, LabelQuantity 5 prints one label, not five.
                    If DoubleLabels = True And FabRun.LabelQuantity = 1 Then
                        iLabels = 2
                    ElseIf FabRun.LabelQuantity > 0 Then
                        iLabels = 1
                    End If

                    ' this is for label quantity of 2's
                    For i As Integer = 1 To iLabels
                        ' Frame jobs label the linked row and other jobs label the row's own
                        ' CutListID.
                        If FabRun.IsFrameJob AndAlso intCutListMainID <> -1 Then
                            PrintStandardEvletiaLabel(intCutListMainID)
                        Else
                            PrintStandardEvletiaLabel(NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutListID")))
                        End If

                    Next
                Else

                    Dim stickID As String = ""
                    Dim Remarks As String = ""
                    ' When the cutlist row is found, the remark text, cart fields and stick id are
                    ' gathered for the label routines. When it is missing, an error is shown, no
                    ' label prints and the call carries on.
                    If dv.Count > 0 Then
                        Remarks = NullCheckStr(dv(0)("REMARKS"))

                        'GET CART INFO 10/21/09
                        strMaterialFlow = NullCheckStr(dv(0)("MaterialFlow"))

                        strCartNumber = NullCheckStr(dv(0)("CartNumber"))

                        strCartRow = NullCheckStr(dv(0)("CartRow"))
                        ' Remarks that already hold a caret are used as stored. Otherwise a
                        ' caret-separated list is built: order name, frame set, frame name, two
                        ' zero fields, part function, stick id and an empty field. For example:
                        ' O1^S^F^0^0^HEAD^ST5^^.
                        If Not Remarks.Contains("^") Then
                            Remarks = NullCheckStr(dv(0)("OrderName")) & "^"
                            Remarks = Remarks & NullCheckStr(dv(0)("FRAMESET")) & "^"
                            Remarks = Remarks & NullCheckStr(dv(0)("FRAMENAME")) & "^"
                            Remarks = Remarks & "0^" '1525
                            Remarks = Remarks & "0^" '1525
                            Remarks = Remarks & NullCheckStr(dv(0)("PartFunction")) & "^"

                            Remarks = Remarks & NullCheckStr(dv(0)("STICKID")) & "^"
                            Remarks = Remarks & "^"  '1525
                        End If
                        ' stickID joins STICKID and Barcode with an underscore; for example, ST5
                        ' and 123 give ST5_123. The tag and miter label routines use it.
                        stickID = NullCheckStr(dv(0)("STICKID")) & "_" & NullCheckStr(dv(0)("Barcode"))
                        ' Manufacturer checks apply ToUpper and Contains, so any Mfg text holding
                        ' the name in any letter case matches, and the first branch that matches
                        ' wins.
                        If Mfg.ToUpper.Contains("CORNERSTONE") Then 'PRINT REDESIGNED WINDOWS LABELS


                            PrintCornerstonePartLabel100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("MaterialFlow").ToString, dv(0)("ProjectName").ToString, dv(0)("OrderLineWindow").ToString, NullCheckStr(dv(0)("PartFunction")))  'NullCheckStr DOESNT WORK

                        Else

                            If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then

                                ' For the two names tested here, v100, v145_Sigma7 (with the first
                                ' name) and all other versions each get their own label routine.
                                If RhinoVersion = RV.v100 Then


                                    If Mfg.ToUpper.Contains("TORROLIO JAC") Then
                                        '8 INCH LABELS

                                        If DoubleLabels And FabRun.PartName.Contains("_") Then   'double labels added 5/30/2013

                                            'FIRST WE PRINT JAMBS RIGHT AND LEFTS:
                                            If dv(0)("PartFunction") = "LEFT JAMB" AndAlso (FabRun.PartName.Contains("1062") Or FabRun.PartName.Contains("1188") Or FabRun.PartName.Contains("1344") Or FabRun.PartName.Contains("1191")) Then 'RIGHT JAMB SO NO 8 LABEL
                                                ' With DoubleLabels and an underscore in PartName,
                                                ' an extra label prints first. On that extra label,
                                                ' a LEFT JAMB whose PartName holds one of the four
                                                ' listed number strings is labelled RIGHT JAMB. The
                                                ' label after this block prints in every case, so
                                                ' double labels give two labels and single gives
                                                ' one.
                                                PrintTorroLioPartLabelJac100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, "RIGHT JAMB", dv(0)("QASetting2").ToString) 'NullCheckStr DOESNT WORK
                                            Else
                                                PrintTorroLioPartLabelJac100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, NullCheckStr(dv(0)("PartFunction")), dv(0)("QASetting2").ToString) 'NullCheckStr DOESNT WORK
                                            End If

                                        End If
                                        PrintTorroLioPartLabelJac100(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, NullCheckStr(dv(0)("PartFunction")), dv(0)("QASetting2").ToString) 'NullCheckStr DOESNT WORK

                                    Else

                                        ' Other names on v100 print the v100 label with batch and
                                        ' frame fields and an empty last argument.
                                        PrintTorroLioRhino100(NullCheckStr(FabRun.PartName), NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, NullCheckStr(dv(0)("BIN_INFO")), Remarks, NullCheckStr(dv(0)("PartFunction")), NullCheckStr(dv(0)("BATCH")), NullCheckStr(dv(0)("FRAMESET")), NullCheckStr(dv(0)("FRAMENAME")), "") 'NullCheckStr DOESNT WORK

                                    End If


                                ElseIf RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO") Then


                                    'Print the number of labels requested for the cut process
                                    'Check to see if the value is 0
                                    'If value is 0 then set to 1
                                    'Print that number of labels
                                    If FabRun.LabelQuantity = 0 Then
                                        ' A LabelQuantity of 0 is raised to 1 and written back to
                                        ' FabRun, so the change stays for later calls.
                                        FabRun.LabelQuantity = 1
                                    End If


                                    '4625
                                    If FabRun.Multiplier > 1 And NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY"), 0) > 1 Then
                                        ' When Multiplier and the row QTY both exceed 1, the label
                                        ' count becomes Multiplier. For example, Multiplier 3 with
                                        ' QTY 2 prints three labels, while QTY 1 keeps
                                        ' LabelQuantity.
                                        FabRun.LabelQuantity = FabRun.Multiplier
                                    End If
                                    'End 4625


                                    For i As Integer = 1 To CInt(FabRun.LabelQuantity)

                                        PrintTorroLioRhino145(FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, NullCheckStr(dv(0)("BIN_INFO")), NullCheckStr(dv(0)("ToolingCode")), NullCheckStr(dv(0)("ProductLine")), NullCheckStr(dv(0)("ReinforcementCode")), NullCheckStr(dv(0)("PartDescription")), NullCheckStr(dv(0)("PartRouting")), NullCheckStr(dv(0)("OrderLineWindow")))

                                    Next

                                    'New label print added 5/19/2014
                                    If dv(0)("MaterialFlow").ToString().ToUpper = "SCREEN ONLY" Then
                                        ' Rows whose MaterialFlow reads SCREEN ONLY, in any letter
                                        ' case, get one extra label after the loop.
                                        PrintTorroLioRhino145SO(FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, NullCheckStr(dv(0)("BIN_INFO")), NullCheckStr(dv(0)("ToolingCode")), NullCheckStr(dv(0)("ProductLine")), NullCheckStr(dv(0)("ReinforcementCode")), NullCheckStr(dv(0)("PartDescription")), NullCheckStr(dv(0)("PartRouting")), NullCheckStr(dv(0)("OrderLineWindow")))
                                    End If


                                Else

                                    ' RhinoStop_2 is tested before the Elvovio, 645 and
                                    ' generic branches, so it always gets the standard part
                                    ' label.
                                    If RhinoVersion = RV.vRhinoStop_2 Then 'THIS MUST BE ABOVE GENERAL

                                        PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)

                                    ElseIf Mfg.ToUpper.Contains("ELVOVIO") And RhinoVersion = RV.v1400 And Not bIs3_0 Then '1400 REDESIGN
                                        ' This routine applies only when Mfg holds the second
                                        ' name, the machine is v1400 and bIs3_0 is off. Other 1400
                                        ' setups fall through to the generic labels.
                                        PrintTorroLioPartLabelElvovio1400(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, dv(0)("ReinforcementCode").ToString, dv(0)("PartDescription").ToString, dv(0)("PartRouting").ToString, dv(0)("Barcode").ToString)
                                    ElseIf RhinoVersion = RV.v645 Then '645 LABELS
                                        Dim tmpPartDesc As String
                                        ' The 645 description joins ReinforcementCode and
                                        ' PartDescription with a comma. It appends NO SPREAD when
                                        ' ProductLine contains the lower-case text nospread;
                                        ' Contains is case-sensitive, so NoSpread does not match.
                                        tmpPartDesc = dv(0)("ReinforcementCode").ToString & "," & dv(0)("PartDescription").ToString
                                        If dv(0)("ProductLine").ToString.Contains("nospread") Then
                                            tmpPartDesc = tmpPartDesc & "     NO SPREAD"
                                        End If

                                        If FabRun.LabelQuantity = 0 Then
                                            FabRun.LabelQuantity = 1
                                        End If

                                        ' InStr is 1-based and Substring is 0-based, so
                                        ' Substring(InStr(PartName, "-"), 1) is the one character
                                        ' right after the first dash. For A-2B that is 2, so two
                                        ' labels print. A P there keeps LabelQuantity. Any other
                                        ' non-digit, or a dash at the very end, raises an error
                                        ' that goes to err_handler.
                                        If FabRun.PartName.Contains("-") Then
                                            If FabRun.PartName.Substring(InStr(FabRun.PartName, "-"), 1) <> "P" Then
                                                FabRun.LabelQuantity = CInt(FabRun.PartName.Substring(InStr(FabRun.PartName, "-"), 1))
                                            End If
                                        End If


                                        For i As Integer = 1 To CInt(FabRun.LabelQuantity)
                                            'SWITCH ENABLEDLABELS TO DOUBLE LABELS
                                            PrintTorroLioPartLabel645(FabRun.PartName, FabRun.OrderName, Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length")).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, tmpPartDesc, dv(0)("QASetting2").ToString)

                                        Next
                                    Else ' generic labels

                                        Dim dv2 As System.Data.DataView 'ADDED PARTFUNCTION
                                        ' The Options table decides, per part function, whether a
                                        ' part label, a welder label or both print. The table is
                                        ' read a second time when the RJambLabel column is absent.
                                        dv2 = modDbsUtils.GetDataView("SELECT * FROM Options", DataDB, , True)

                                        If Not dv2.Table.Columns.Contains("RJambLabel") Then 'REMOVED UPDATE OPTION PROGRAM MECHANICS FOR PROGRAMMING
                                            dv2.Dispose()
                                            dv2 = Nothing

                                            dv2 = modDbsUtils.GetDataView("SELECT * FROM Options", DataDB, , True) 'TRYING TO FIX CORRUPT OPTIONS PERFORMANCE CUTLINE
                                        End If

                                        ' LEFT JAMB, HEAD, RIGHT JAMB and SILL each have their own
                                        ' Options column. If the column is missing, both labels
                                        ' print. Otherwise PART in the value prints the part label
                                        ' and WELDER prints the welder label, so PART WELDER
                                        ' prints both and a value with neither prints none. Any
                                        ' other part function prints nothing here.
                                        Select Case dv(0)("PartFunction").ToString ' STARTS A FUNCTION LIST TO SELECT FROM
                                            Case "LEFT JAMB"
                                                If Not dv2.Table.Columns.Contains("LJambLabel") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1"), strCartRow)
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                Else
                                                    ' dv2(0) expects the Options table to hold at least
                                                    ' one row.
                                                    If dv2(0)("LJambLabel").ToString.Contains("PART") Then
                                                        PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    End If
                                                    If dv2(0)("LJambLabel").ToString.Contains("WELDER") Then
                                                        PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                    End If
                                                End If
                                            Case "HEAD"
                                                If Not dv2.Table.Columns.Contains("HeadLabel") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                Else
                                                    If dv2(0)("HeadLabel").ToString.Contains("PART") Then
                                                        PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    End If
                                                    If dv2(0)("HeadLabel").ToString.Contains("WELDER") Then
                                                        PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                    End If
                                                End If
                                            Case "RIGHT JAMB"
                                                If Not dv2.Table.Columns.Contains("RJambLabel") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                Else
                                                    If dv2(0)("RJambLabel").ToString.Contains("PART") Then
                                                        PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    End If
                                                    If dv2(0)("RJambLabel").ToString.Contains("WELDER") Then
                                                        PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                    End If
                                                End If
                                            Case "SILL"
                                                If Not dv2.Table.Columns.Contains("SillLabel") Then
                                                    PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                Else
                                                    If dv2(0)("SillLabel").ToString.Contains("PART") Then
                                                        PrintTorroLioPartLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("QASetting1").ToString, strCartRow)
                                                    End If
                                                    If dv2(0)("SillLabel").ToString.Contains("WELDER") Then
                                                        PrintTorroLioWelderLabel(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, dv(0)("BIN_INFO").ToString, Remarks, CurctlFab6FabJob.txtFinish.Text, dv(0)("ProductLine").ToString, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), dv(0)("PartFunction").ToString, -1, dv(0)("ToolingCode").ToString, dv(0)("OrderLineWindow").ToString, strCartRow)
                                                    End If
                                                End If
                                        End Select
                                        'END SELECT FOR PART FUNCTION
                                        dv2.Dispose()
                                        dv2 = Nothing
                                    End If
                                End If
                            Else

                                ' The fallback tag uses the CutLength column rather than Length
                                ' and passes the pattern text and the cutlist PKey. With
                                ' DoubleLabels on, a second identical tag prints.
                                PrintZebraTag(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks, CurctlFab6FabJob.txtFinish.Text, CurctlFab6FabJob.txtCurrentPattern.Text, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), 0, NullCheckLong(dv(0)("PKey")), strMaterialFlow, strCartNumber, strCartRow) '8/18/09 changed from -1, printing proper quantity

                                If DoubleLabels Then PrintZebraTag(FabRun.PartName, FabRun.OrderName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks, CurctlFab6FabJob.txtFinish.Text, CurctlFab6FabJob.txtCurrentPattern.Text, NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "QTY")), 0, NullCheckLong(dv(0)("Pkey")), strMaterialFlow, strCartNumber, strCartRow) '8/18/09 changed from -1, printing proper quantity

                            End If

                        End If

                        'LABEL CUT LENGHT AND ANGLES ON ANY NON-LABELED RHINO BOARD
                        If bPrintMiterLabel Then
                            ' funct is the upper-cased text that TEXTRACT returns for Remarks, 14
                            ' and the caret, and only the BEVEL test below reads it. sMsg is
                            ' reused here to hold the caret.
                            Dim Func_dv As Integer = 14
                            sMsg = "^"
                            Dim funct As String = UCase(TEXTRACT(Remarks, Func_dv, sMsg))

                            ' On the listed 900, 950 and 1250 versions, any part whose lead or
                            ' trail angle, read with Val, is not 90 gets a miter label with the
                            ' cut length.
                            If (RhinoVersion = RV.v900_2 Or RhinoVersion = RV.v900_3 Or RhinoVersion = RV.v900_2_5 Or RhinoVersion = RV.v950 Or RhinoVersion = RV.v1250 Or RhinoVersion = RV.v900_Sigma7) And (Not Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle")) = 90 Or Not Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) = 90) Then

                                PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks)

                                If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks)
                            ElseIf funct = "BEVEL" AndAlso (RhinoVersion = RV.v1100 Or RhinoVersion = RV.v1100_Sigma7 Or RhinoVersion = RV.v1150 Or RhinoVersion = RV.v9600) And (Not Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle")) = 90 Or Not Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) = 90) Then

                                PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks)

                                If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutLength"), 0).ToString, stickID, Remarks)

                            End If

                            ' Separately, any angle outside MinDim(mMiter) to MaxDim(mMiter) adds
                            ' a miter label with the Length value, and an mMiter of -1 skips this
                            ' test. The tests are independent, so one part can get several labels;
                            ' for example, a lead angle of 80 on v950 with a range of 85 to 95
                            ' prints two.
                            If (mMiter <> -1 AndAlso (NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle"), 0) > MaxDim(mMiter) Or NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle"), 0) < MinDim(mMiter) Or Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) < MinDim(mMiter) Or Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) > MaxDim(mMiter))) Then

                                PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, stickID, Remarks)

                                If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, stickID, Remarks)

                            End If

                            ' The bevel axis range MinDim(mBevel) to MaxDim(mBevel) is checked the
                            ' same way, and the check is skipped when mBevel is -1.
                            If (mBevel <> -1 AndAlso (NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle"), 0) > MaxDim(mBevel) Or NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "LeadAngle"), 0) < MinDim(mBevel) Or Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) < MinDim(mBevel) Or Val(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "TrailAngle")) > MaxDim(mBevel))) Then

                                PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, stickID, Remarks)

                                If DoubleLabels Then PrintMiterLabel(FabRun.OrderName, FabRun.PartName, NullCheckSingle(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "Length"), 0).ToString, stickID, Remarks)

                            End If

                        End If    '3/17/08 END RHINO TAG PRINT

                    Else
                        SafelyDisplayError("COULD NOT FIND CUTLIST ITEM WHEN PRINTING LABEL, CUTLIST ID: " & NullCheckLong(CurctlFab6FabJob.fgPatternDetails.Item(CurRow, "CutListID")).ToString, "")
                        Remarks = ""
                    End If

                    dv.Dispose()
                    dv = Nothing

                End If
            End If

            ' With the unloader, a row divider label prints after the last part of each group of
            ' PatternDetails rows that share a PartIDRow in the current pattern. The pattern text
            ' is converted with CSng for the query.
            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then

                'prints a single row divider between piece layout parts
                Dim dv2 As DataView = modDbsUtils.GetDataView("SELECT PartIDRow, PatternNumber, Pkey FROM PatternDetails WHERE PatternNumber = " & CSng(CurctlFab6FabJob.txtCurrentPattern.Text) & "", DataDB, , True)

                ' Grid row N is read as dv2 row N - 1, which expects one grid row above the parts
                ' and PatternDetails rows in grid order. The last row always gets a divider.
                If CurctlFab6FabJob.fgPatternDetails.Row = CurctlFab6FabJob.fgPatternDetails.Rows.Count - 1 Then

                    PrintUnloaderRowDivider(NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row - 1)("PatternNumber")), NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row - 1)("PartIDRow")))

                Else

                    ' On other rows, a divider prints when the next row's PartIDRow differs. For
                    ' PartIDRow values 1, 1, 2, grid row 2 compares dv2 rows 1 and 2, finds 1 and
                    ' 2, and prints a divider.
                    If NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row - 1)("PartIDRow")) <> NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row)("PartIDRow")) Then

                        PrintUnloaderRowDivider(NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row - 1)("PatternNumber")), NullCheckLong(dv2(CurctlFab6FabJob.fgPatternDetails.Row - 1)("PartIDRow")))

                    End If

                End If

                dv2.Dispose()
                dv2 = Nothing

            End If

            ' On the last row, green is turned off and True is returned here. Other rows reach the
            ' same True at the end without this extra output change.
            If CurctlFab6FabJob.fgPatternDetails.Row = CurctlFab6FabJob.fgPatternDetails.Rows.Count - 1 Then
                Yas1.TurnOffOutput(GREEN_LIGHT) 'THIS IS ADDED TO PREVENT SMASHES BUT MIGHT CAUSE A DELAY IN UNLOADING
                Return True
            End If

        ElseIf CurScreen = ShowScreenTypes.Manual Then

            ' The manual screen reads from text boxes and never touches OutFeedCuts or the
            ' cutlist. It always turns ROLL_S_OUT off, opens the clamp the same way as the job
            ' path and turns green on.
            CurctlManualCutting.lblStatusBar.Text = "RELEASING CLAMPS"

            Yas1.TurnOffOutput(ROLL_S_OUT)

            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                Yas1.TurnOffOutput(CLAMP_SAW_IN)
            Else
                Yas1.ClampSawOff() 'OPEN THE CLAMP/SAW - USED FOR ADDING THIN PARTS DURING LIVE OPERATIONS
            End If

            CurctlManualCutting.lblStatusBar.Text = "REMOVE PART"

            'OPEN GREEN LIGHT IF ENABLED
            Yas1.TurnOnOutput(GREEN_LIGHT)

            'THIS WILL BLOCK PARTS THAT ARE TOO SHORT TO RELEASE - IN THIS CASE THE SAW WILL STILL BE LOWERED
            If NullCheckSingle(CurctlManualCutting.txtCutLength.Text, 0) < SawToHSawOut - 2 Then

                'PART IS TOO SHORT TO CHECK WITH HSAW, MIGHT SMASH
                If bHasMiter Then

                    'NORMAL OPERATIONS
                    If Not TestSettings.bTestRun Then
                        ' Short manual parts on a miter machine are always cleared. Outside a test
                        ' run the stroke moves to 0.25; then, unless both test flags skip it, the
                        ' saws stop and the operator is prompted.
                        Yas1.SMMove(0.25, mStroke, False, False, 0)
                    End If

                    If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                        If Not Yas1.StopSawsWaitForCompleteStop Then
                            Stop_Button(0) = True
                            SystemHalt = False
                            Return False
                        End If
                        sMsg = "REMOVE SMALL PART"
                        OPTMSG(sMsg)
                    End If
                Else

                    ' Without a miter, a short manual part is cleared only when txtRepeat converts
                    ' to 0. When repeats are pending, no prompt is given.
                    If NullCheckSingle(CurctlManualCutting.txtRepeat.Text, 0) = 0 Then

                        If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                            If Not Yas1.StopSawsWaitForCompleteStop Then
                                Stop_Button(0) = True
                                SystemHalt = False
                                Return False
                            End If
                            sMsg = "REMOVE SMALL PART"
                            OPTMSG(sMsg)
                        End If
                    End If
                End If
            Else

                ' A longer manual part with Yas1.SawEyeOut True goes to GripperDropoff and
                ' StackingParts when the unloader test holds and the length exceeds
                ' MinUnloaderPart. Otherwise it sets NEXT_MOVE_SLOW or enters the same polling
                ' wait as the job path.
                If Yas1.SawEyeOut Then

                    If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then

                        'RUN UNLOADER ROUTINE FOR NON-TITAN SYSTEM ONLY
                        If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso CSng(CurctlManualCutting.txtCutLength.Text) > MinUnloaderPart Then

                            ' GripperDropoff receives the cut length, then the AngleCutAdd results
                            ' for the trail angle and then the lead angle (each with the depth),
                            ' then 0.125. CSng on non-numeric cut length text raises an error that
                            ' ends in err_handler.
                            GripperDropoff(0, CurctlManualCutting.txtCutLength.Text, AngleCutAdd(CurctlManualCutting.txtTAngle.Text, CurctlManualCutting.txtDepth.Text), AngleCutAdd(CurctlManualCutting.txtLAngle.Text, CurctlManualCutting.txtDepth.Text), 0.125)
                            StackingParts(CurctlManualCutting.txtCutLength.Text.ToString, "STANDARD")

                        Else

                            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then

                                'IT IS ALREADY LOWERED
                                'THIS IS ALL DONE IN UNLOADER SUB
                                NEXT_MOVE_SLOW = True

                            Else

                                sMsg = "WAITING FOR PART TO BE REMOVED"
                                SetOptMsg(sMsg)

                                While Yas1.SawEyeOut

                                    If ReturnKeyStr = "NO" Then Exit While
                                    If Stop_Button(0) Then
                                        Return False
                                    End If

                                    Wait(0.25)
                                End While
                                If Not My.Forms.m_frmOPTMSG Is Nothing Then
                                    My.Forms.frmOPTMSG.Dispose()
                                    My.Forms.frmOPTMSG = Nothing
                                End If
                            End If
                        End If
                    End If
                Else

                    ' When Yas1.SawEyeOut is False, the miter stroke retracts to 0.25 outside a
                    ' test run and green comes on. Then, on machines other than the pusher/stop
                    ' versions and outside a test run, the unloader or a remove prompt follows.
                    If bHasMiter And Not TestSettings.bTestRun Then

                        Yas1.SMMove(0.25, mStroke, False, False, 0)

                    End If

                    'OPEN GREEN LIGHT IF ENABLED
                    Yas1.TurnOnOutput(GREEN_LIGHT)

                    If RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoPusher_2 And RhinoVersion <> RV.vRhinoStop_2 And Not TestSettings.bTestRun Then

                        If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then

                            'NORMAL OPERATIONS

                            If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 AndAlso CSng(CurctlManualCutting.txtCutLength.Text) > MinUnloaderPart Then

                                GripperDropoff(0, CurctlManualCutting.txtCutLength.Text.ToString, AngleCutAdd(CurctlManualCutting.txtTAngle.Text, CurctlManualCutting.txtDepth.Text), AngleCutAdd(CurctlManualCutting.txtLAngle.Text, CurctlManualCutting.txtDepth.Text), 0.125)
                                StackingParts(CurctlManualCutting.txtCutLength.Text.ToString, "STANDARD")

                            Else

                                If OffloaderSystem And bUseUnloader And FabRun.UseUnloader And FabRun.PartDepth <= 9.75 Then
                                    'IT IS ALREADY LOWERED
                                    'THIS IS ALL DONE IN UNLOADER SUB
                                    NEXT_MOVE_SLOW = True

                                Else

                                    If Not TestSettings.bTestRun Or Not TestSettings.bSkipRemovePart Then
                                        'MANUAL CUTTING OFF
                                        sMsg = "REMOVE PART"
                                        OPTMSG(sMsg)
                                    End If

                                End If
                            End If

                        End If
                    End If

                    Yas1.TurnOffOutput(GREEN_LIGHT)

                End If

            End If

            ' Green is turned off on every manual path that does not return early.
            Yas1.TurnOffOutput(GREEN_LIGHT)

        End If

        ' Any screen other than the two handled, and any job row that is not the last, ends here
        ' with True.
        Return True

err_handler:
        ' err_handler shows Err.Description tagged RemovePart and returns False, leaving machine
        ' outputs as they were when the error occurred.
        SafelyDisplayError(Err.Description, "RemovePart")
        Return False
        Resume

    End Function

#End Region

End Module
