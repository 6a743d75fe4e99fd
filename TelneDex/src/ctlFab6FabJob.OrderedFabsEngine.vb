' Runs one ordered fabrication job on the machine. For each test run, and for each pattern from
' the current one to the last, it loads that pattern's fab list. It then walks the list in
' descending pusher position, moves the pusher to each distinct position, performs the cuts and
' trims found there and then the drilling. Finally it saves the fab log and advances to the next
' pattern. When every pattern is done it parks the tools, squares the miter, backs the pusher out
' and resets the start button. State is shared through fields such as FabRun, MASTER_POSITION(0),
' dvFabList, Stop_Button(0) and SystemHalt, which the motion and dialog calls set while they run.
' After most motion calls a pressed stop goes to GoToEstop and leaves the method, while a halt
' alone jumps back to REPEAT_THIS_WHOLE_FAB_CALL to restart, or to TOPOFLOOP1 to redo the current
' pusher position.
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    ''' <summary>
    ''' Takes no arguments. The job is read from the pattern text boxes, the pattern grid, FabRun
    ''' and dvFabList. Progress is written back into dvFabList (StartTime, EndTime and IsComplete),
    ''' into FabRun and into the EStopResume structure, so callers and later runs see it through
    ''' that shared state.
    ''' </summary>
    Public Sub OrderedFabsEngine()
        ' Any runtime error jumps to ErrorHandler at the end, which shows Err.Description and
        ' leaves the method. Flags such as bEngineRunning and bFabRunning, and any motion already
        ' commanded, are left as they were at that moment.
        On Error GoTo ErrorHandler
        Dim I As Integer
        Dim dvCutList As DataView
        ' Holds the result of dvFabList.Find, so it is an index into dvFabList while that view is
        ' sorted by FabID, not by pusher position.
        Dim iIndex As Integer = 0
        Dim dTrol As Double
        Dim dAngle As Double
        Dim bAlreadyGot As Boolean
        Dim bShow As Boolean
        Dim bHasPriority As Boolean
        Dim StockSize As Single
        Dim oRange As C1.Win.C1FlexGrid.CellRange
        Dim j As Integer
        Dim iEndRow As Integer
        Dim sBlockFilter As String
        Dim dvFabsInPosition As DataView
        Dim Collection As System.Windows.Forms.FormCollection
        Dim TopLst(), BtmLst(), FntLst(), BackLst() As Integer
        Dim a As Integer
        Dim P1 As Integer
        Dim P2 As Integer
        Dim dvTop As DataView
        Dim dvBottom As DataView
        Dim dvFront As DataView
        Dim dvBack As DataView
        Dim intersectionFound As Boolean
        Dim TimerWasReset As Boolean
        Dim K As Short
        Dim dvNextPart As DataView
        Dim Process As Integer
        Dim NextPS As Single
        Dim CurOrderID As Single
        Dim DefaultVelocity, SPos, iPrevCount, VelocityFeedback, MinPartLength As Integer
        Dim CurPatternPosition As Single
        Dim Cancel As Boolean
        Dim Param(), DCol(), CMDParam() As String
        Dim DrillStartRPM, tAngle As Double
        Dim UMove As Single
        Dim UMoveFB As Single
        Dim MaxAngle As Double
        Dim LeadCutList As Boolean = False
        Dim TransmitStr As String
        Dim CollidedList As String
        Dim VelOffset As Single
        Dim BlockLookahead As Integer
        Dim iFabQty As Integer
        Dim bStack As Boolean
        Dim PartDepth As Single
        Dim iNewFabID As Long
        Dim AddToLayup As Boolean
        Dim FirstFab As Boolean
        Dim Timer As New Stopwatch
        Dim h As Integer
        Dim ColList As String
        Dim dvSelect As DataView
        Dim LastPartToBeCut As String
        Dim dFillRate As Double
        Dim NumberOfPartsInFabList As Integer
        Dim PartsFilledInDBSet As Integer
        Dim bAbortNormally As Boolean = False
        Dim ExitLoop As Boolean = False
        Dim x As Integer
        Dim SpotsAvailable As Integer
        Dim BlockIndex As Integer
        Dim PriorityListArray As String
        Dim dvPriorityCheck As DataView
        Dim PriorityFilter As String
        Dim iTestRuns As Integer
        Dim TrailPosition As Integer
        Dim objThread As System.Threading.Thread
        Dim bStop As Boolean
        Dim bSkipRunAll As Boolean
        Dim bPusherCheck As Boolean
        Dim bLeadingEdgeCheck As Boolean
        bStop = False

' Restart point for the whole job. It is jumped to when a halt without a stop happens while
' parking drills, in the priority prompt or while loading the fab list. Everything below reruns,
' including drill parking, reading the part depth, loading tool data and resetting the priority
' flag.
REPEAT_THIS_WHOLE_FAB_CALL:

        ' Clears the halt on every entry, so a halt that caused the jump back here does not
        ' immediately trigger another restart.
        SystemHalt = False
        ' Each pass through the restart point re-checks the screen, so once another screen has
        ' been shown the job ends here instead of running on.
        If CurScreen <> ShowScreenTypes.Fab6FabJob Then Exit Sub

        ' Unused drills are parked first. If parking fails, a pressed stop ends in an estop and a
        ' halt restarts the job. If neither is set, the run carries on despite the failed park.
        If bHasDrills Then
            If Not ParkUnusedDrills() Then
                If Stop_Button(0) = True Then
                    GoToEstop()
                    Exit Sub
                End If
                If SystemHalt Then GoTo REPEAT_THIS_WHOLE_FAB_CALL
            End If
        End If
        FabRun.bOrderedFabs = True
        ' GetPartDepth returns -1 as its failure value, which is treated like a stop. The depth
        ' itself is not used further in this method.
        PartDepth = GetPartDepth(FabRun.PartName)
        If PartDepth = -1 Then
            GoToEstop()
            Exit Sub
        End If

        Yas1.ClearAllEyes()
        ' Set for the whole job. The only place it is set back to False is the normal end of the
        ' method, after GET_NEXT_PART_TO_CUT.
        bEngineRunning = True
        ' The slow pusher velocity is a fraction of the pusher home velocity, rounded to two
        ' decimals. It is one fifth for the listed versions and one third otherwise. Example: a
        ' home velocity of 30 gives 6.00 on the listed versions and 10.00 on the others.
        If RhinoVersion = RV.v950 Or RhinoVersion = RV.v900_Sigma7 Or RhinoVersion = RV.v1250 Then
            SlowMoveVelocity = Math.Round(Home_Velocity(mPusher) / 5, 2)
        Else
            SlowMoveVelocity = Math.Round(Home_Velocity(mPusher) / 3, 2)
        End If

        ' Loads data for the four tool slots by their drill names. Slot numbers 1 to 4 match
        ' tool(1) to tool(4), whose DrillRPM values are used when the drills are switched on
        ' before and during drilling.
        Call GetFabData(tool(1).DrillName, 1)
        Call GetFabData(tool(2).DrillName, 2)
        Call GetFabData(tool(3).DrillName, 3)
        Call GetFabData(tool(4).DrillName, 4)

        ' Drill type 2 gets its heat exchanger started for the job. It is switched off again after
        ' the last pattern, and UPDATE_DRILL_TEMPS is called after each position for this type.
        If DrillType = 2 Then
            Yas1.TURN_HEAT_EXCHANGER_ON()
        End If

        Dim bCheckForPriority As Boolean
        ' Reset on every restart because this line follows the restart label. Once a pattern
        ' without any priority frame has been checked, the flag stays True and no later pattern in
        ' this call is checked again.
        bCheckForPriority = False

        ' The outer loop repeats the whole pattern range iTestRunQty times. The inner bounds are
        ' read once when the loop starts: from the current pattern number to the total pattern
        ' count.
        For iTestRuns = 1 To iTestRunQty
            For TrailPosition = Val(txtCurrentPattern.Text) To txtTotalPatterns.Text
                ' Cleared per pattern. It is set to the commanded pusher position each time a
                ' position is processed, so after the pattern it holds the last position reached.
                FabRun.LastPartTrailPosition = 0
                ' The fab list is only loaded when the pattern number differs from the last one
                ' loaded. If the pattern number did not change since the previous pass, this pass
                ' skips straight to advancing the pattern.
                If Val(txtCurrentPattern.Text) <> iPrevPattern Then
                    ' The priority check only runs when priority frames exist, they are not being
                    ' ignored, and no earlier pattern in this call was found free of them.
                    If Not FabRun.bIgnorePriority AndAlso FabRun.lPriorityFrames.Count > 0 AndAlso Not bCheckForPriority Then
                        bCheckForPriority = True
                        ' If any row of the current pattern uses a priority frame, the pattern
                        ' still has priority work. The flag drops back to False so the next new
                        ' pattern is checked again.
                        For I = 0 To dvPatternDetails.Count - 1
                            If FabRun.lPriorityFrames.Contains(dvPatternDetails(I).Item("FrameName")) Then
                                bCheckForPriority = False
                                Exit For
                            End If
                        Next
                        If bCheckForPriority Then
                            ' Reached only when this pattern has no priority frame. It looks in
                            ' Cutlist for rows of this order in the priority frames whose Qty is
                            ' still above Qty_Cut, using an IN list built from
                            ' FabRun.lPriorityFrames.
                            PriorityListArray = CALTENIX.GetStringFromListOfString(FabRun.lPriorityFrames)
                            dvPriorityCheck = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Qty > Qty_Cut AND FrameName IN " & PriorityListArray, DataDB)
                            If dvPriorityCheck.Count > 0 Then
                                ' If such rows exist and the operator answers yes, the job is
                                ' abandoned in favour of the cut list. If the operator answers no,
                                ' the current pattern is loaded and run as usual.
                                If OptYesNo("YOU HAVE CUT THE LAST PRIORITY FRAME PART. WOULD YOU LIKE TO SELECT A NEW PART?") Then
                                    ' The screen stack is rebuilt as MainMenu, Fab1Job,
                                    ' Fab2CutList so that going back from the cut list passes
                                    ' through the job screen to the main menu.
                                    ScreenStack.Clear() : ScreenStack.Push(ShowScreenTypes.MainMenu)
                                    ScreenStack.Push(ShowScreenTypes.Fab1Job) : ScreenStack.Push(ShowScreenTypes.Fab2CutList)
                                    ShowScreen(ShowScreenTypes.Fab2CutList, True)
                                    ' After the cut list screen returns, a stop gives an estop. A
                                    ' halt restarts the job with bSkipRunAll cleared. Otherwise
                                    ' the method simply ends.
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    End If
                                    If SystemHalt Then
                                        bSkipRunAll = False
                                        GoTo REPEAT_THIS_WHOLE_FAB_CALL
                                    Else
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The pattern number is recorded before loading, so a restart or a later pass
                    ' over the same pattern does not load it again.
                    iPrevPattern = Val(txtCurrentPattern.Text)
                    ' GetFabListAndLoad returns False on failure. A stop then gives an estop, a
                    ' halt restarts the job, and any other failure ends the method with no estop.
                    If GetFabListAndLoad(bSkipRunAll) = False Then
                        If Stop_Button(0) = True Then
                            GoToEstop()
                            Exit Sub
                        Else
                            If SystemHalt Then
                                GoTo REPEAT_THIS_WHOLE_FAB_CALL
                            Else
                                Exit Sub
                            End If
                        End If
                    Else
                        'Run Fabs on List
                        bPusherCheck = False
                        bLeadingEdgeCheck = False
                        ' The miter position at the start of the pattern is kept and passed to
                        ' every ExecuteCutorTrim call in this pattern.
                        CurPatternPosition = Yas1.SMPosition(mMiter)
                        oRange = Nothing
                        Load_Defaults(True)

                        ' Descending pusher position makes the loop visit positions from the
                        ' largest to the smallest. Several rows can share one position, and all
                        ' their work is done when the first of them is reached.
                        dvFabList.Sort = "[Pusher Position] DESC"
                        ' Seeded with the last commanded pusher position, so rows at the position
                        ' the pusher already holds are skipped by the tolerance test below.
                        CurOrderID = MASTER_POSITION(0)
                        ' Index 0 is never a driving row for an iteration. Its work is only done
                        ' when a later row shares its pusher position, because the per-position
                        ' views below select rows by position, not by index.
                        For I = 1 To dvFabList.Count - 1
                            FabRun.FrontDrillMode = DrillMode.None
                            If Math.Abs(CurOrderID - dvFabList(I).Item("Pusher Position")) < 0.0005 Then
                                If I > 1 AndAlso dvFabList(I - 1).Item("TYPE") <> "CUT" And dvFabList(I).Item("TYPE") = "CUT" Then
                                Else
                                    Continue For
                                End If
                            End If

                            If Yas1.SMStop() Then
                                GoToEstop()
                                Exit Sub
                            End If
                            If Stop_Button(0) = True Then
                                GoToEstop()
                                Exit Sub
                            Else
                                ' A halt here only falls through to TOPOFLOOP1 on the next line,
                                ' where it is cleared.
                                If SystemHalt Then GoTo TOPOFLOOP1
                            End If

' Retry point for the current row after a halt. From here the views are rebuilt, the extra
' retracts are recomputed and redone, and the pusher move is issued again.
TOPOFLOOP1:
                            If SystemHalt = True Then SystemHalt = False

                            'close all optmsg
                            Collection = Application.OpenForms
                            'displayed messages
                            For J = Collection.Count - 1 To 0 Step -1
                                If Collection.Item(J).Name = frmOPTMSG.Name Or Collection.Item(J).Name = frmConveyorMSG.Name Then
                                    'close them
                                    Collection.Item(J).Close()
                                End If
                            Next
                            'set last fab action to run
                            SystemHalt = False

                            ' Cut and trim rows at this pusher position, ordered by YShift
                            ' descending and then XPosition. Code below treats index 0 specially
                            ' for backcuts, so this order decides which cut counts as the first.
                            dvNextPart = New DataView(dvFabList.Table, "([Pusher Position] = " & dvFabList(I).Item("Pusher Position") & ") AND (TYPE = 'CUT' OR TYPE = 'TRIM')", "YShift DESC, XPosition", DataViewRowState.CurrentRows)
                            ' Every row at this pusher position, ordered first by SortOrder. This
                            ' order drives the drilling loop further down.
                            dvFabsInPosition = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position"), "SortOrder, ZPosition DESC, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)

                            ' Per-face views for the collision check and for choosing which drills
                            ' to start. Top runs from the highest Z down, bottom from the lowest Z
                            ' up, front from the largest X down, and back from the smallest X up.
                            ' Their filters are narrowed again before drilling.
                            dvTop = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'TOP'", "ZPosition DESC, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
                            dvFront = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'FRONT'", " XPosition DESC, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)
                            dvBottom = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'BOTTOM'", "ZPosition, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
                            dvBack = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'BACK'", "XPosition, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)

                            'Check if there is a cut at this pusher position.
                            If dvNextPart.Count > 0 Then
                                bCutting = True
                            Else
                                bCutting = False
                            End If

                            'Set extra retract back to 0.
                            dExtraRetract(1) = 0
                            dExtraRetract(2) = 0
                            dExtraRetract(3) = 0
                            dExtraRetract(4) = 0

                            ' When this position has a cut, the drills are switched off on
                            ' machines without a miter and no collision check is done. Only
                            ' positions without cuts run the intermediate collision check.
                            If dvNextPart.Count > 0 Then
                                If Not bHasMiter Then Yas1.AllDrillsOff()
                            Else
                                CheckForCollisionsIntermediate(dvTop, dvFront, dvBottom, dvBack, True)
                            End If

                            'If dExtraRetract(1) > 0 then must have collided.
                            If mTZ <> -1 AndAlso dExtraRetract(1) > 0 Then
                                If Yas1.SMPosition(mTZ) - dExtraRetract(1) < MinDim(mTZ) Then
                                    Yas1.SMMove(MinDim(mTZ), mTZ)
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    Else
                                        If SystemHalt Then
                                            SystemHalt = False
                                            GoTo TOPOFLOOP1
                                        End If
                                    End If
                                Else
                                    Yas1.SMMove(Yas1.SMPosition(mTZ) - dExtraRetract(1), mTZ)
                                End If
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then
                                        SystemHalt = False
                                        GoTo TOPOFLOOP1
                                    End If
                                End If
                            End If

                            ' Same clamped retract for the bottom Z axis, using extra retract slot
                            ' 2.
                            If mBZ <> -1 AndAlso dExtraRetract(2) > 0 Then
                                If Yas1.SMPosition(mBZ) - dExtraRetract(2) < MinDim(mBZ) Then
                                    Yas1.SMMove(MinDim(mBZ), mBZ)
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    Else
                                        If SystemHalt Then
                                            SystemHalt = False
                                            GoTo TOPOFLOOP1
                                        End If
                                    End If
                                Else
                                    Yas1.SMMove(Yas1.SMPosition(mBZ) - dExtraRetract(2), mBZ)
                                End If
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then
                                        SystemHalt = False
                                        GoTo TOPOFLOOP1
                                    End If
                                End If
                            End If

                            ' The front X axis normally retracts by subtracting, clamped to MinDim
                            ' like the Z axes. With a shared front drill the retract adds instead.
                            ' If the added result were still below MinDim, the axis is sent home
                            ' rather than moved.
                            If mFX <> -1 AndAlso dExtraRetract(3) > 0 Then
                                If bHasSharedFrontDrill Then 'special case where the front drill is actually a back drill.
                                    If Yas1.SMPosition(mFX) + dExtraRetract(3) < MinDim(mFX) Then
                                        Yas1.SMMoveAxisToHomePosition(mFX)
                                    Else
                                        Yas1.SMMove(Yas1.SMPosition(mFX) + dExtraRetract(3), mFX)
                                    End If
                                Else
                                    If Yas1.SMPosition(mFX) - dExtraRetract(3) < MinDim(mFX) Then
                                        Yas1.SMMove(MinDim(mFX), mFX)
                                        If Stop_Button(0) = True Then
                                            GoToEstop()
                                            Exit Sub
                                        Else
                                            If SystemHalt Then
                                                SystemHalt = False
                                                GoTo TOPOFLOOP1
                                            End If
                                        End If
                                    Else
                                        Yas1.SMMove(Yas1.SMPosition(mFX) - dExtraRetract(3), mFX)
                                    End If
                                End If
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then
                                        SystemHalt = False
                                        GoTo TOPOFLOOP1
                                    End If
                                End If
                            End If

                            ' Same clamped retract for the back X axis, using extra retract slot
                            ' 4.
                            If mBackX <> -1 AndAlso dExtraRetract(4) > 0 Then
                                If Yas1.SMPosition(mBackX) - dExtraRetract(4) < MinDim(mBackX) Then
                                    Yas1.SMMove(MinDim(mBackX), mBackX)
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    Else
                                        If SystemHalt Then
                                            SystemHalt = False
                                            GoTo TOPOFLOOP1
                                        End If
                                    End If
                                Else
                                    Yas1.SMMove(Yas1.SMPosition(mBackX) - dExtraRetract(4), mBackX)
                                End If
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then
                                        SystemHalt = False
                                        GoTo TOPOFLOOP1
                                    End If
                                End If
                            End If
                            iEndRow = I
                            Do While dvFabList(iEndRow).Item("Pusher Position") = dvFabList(I).Item("Pusher Position")
                                iEndRow += 1 'will find next part not at this pusher position.
                                If iEndRow = dvFabList.Count Then Exit Do
                            Loop
                            ' The grid rows are offset by one from the view indices. Rows I+1 to
                            ' iEndRow highlight the block at this position. In the example above
                            ' that is grid rows 4 to 6.
                            oRange.r1 = I + 1
                            oRange.r2 = iEndRow
                            fgFabList.Select(oRange)
                            ' Lets the grid selection repaint before the motion calls that follow.
                            My.Application.DoEvents()
                            ' The yellow light stays on for the whole job and is switched off only
                            ' on the normal finish path.
                            Yas1.TurnOnOutput(YELLOW_LIGHT)
                            'There is an issue with Cuts on the next pass not using turned position when the previous part was turned
                            'Probably an issue of rotation after the first time the ID of the clamp does not match the rotated position of the tube.

                            'Set NextPS here so when checking for collisions it compares to the next location rather than the next board.
                            If bJustBackedUp Then
                                Yas1.SMMove(CurOrderID + 0.1, mPusher)
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then
                                        SystemHalt = False
                                        GoTo TOPOFLOOP1
                                    End If
                                End If
                                bJustBackedUp = False
                            End If 'just backed up

                            'This is where I send the data to the controller.
                            NextPS = CurOrderID
                            ' From here CurOrderID is this row's position, which the same-position
                            ' test at the top of the loop compares later rows against.
                            CurOrderID = CSng(dvFabList(I).Item("Pusher Position"))

                            ' MASTER_POSITION(0) is the commanded pusher target for this position.
                            ' The end-of-job length and drop logic and
                            ' FabRun.LastPartTrailPosition all read it.
                            MASTER_POSITION(0) = CSng(dvFabList(I).Item("Pusher Position"))
                            BackUpMove = 0
                            ' With pusher moves skipped in the test settings, the safe zone check
                            ' and the move are both bypassed. The rest of the position is still
                            ' processed at whatever pusher position the machine holds.
                            If Not TestSettings.bSkipPusherMoves Then

                                ' The safe zone check runs against the target before any pusher
                                ' move is issued.
                                SafeZoneCheckNew(MASTER_POSITION(0))
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                Else
                                    If SystemHalt Then GoTo TOPOFLOOP1
                                End If 'stop button true.

                                'Check for the Pusher in Position before issuing the move.
                                bPusherInPosition = False
                                ' On these machine settings both outfeed rollers are lowered
                                ' before the pusher moves.
                                If RhinoVersion = RV.v1400 AndAlso Not bIs3_0 AndAlso bClampOnlyFurthest Then
                                    ' I added this so I could eliminate the conditional drop logic. If I need to add back then I'll just need to look for the whole ROLLER_F_IN & ROLLER_F_OUT,
                                    ' lines and add back an else statement to move those again.
                                    Yas1.TurnOffOutput(ROLL_F_IN)   'Need to lower since it is used to load that position before it lifts for short parts.
                                    Yas1.TurnOffOutput(ROLL_F_OUT)   'Need to lower since it is used to load that position before it lifts for short parts.
                                End If
                                ' NEXT_MOVE_SLOW is set after trims on machines without a miter. A
                                ' move shorter than 8.5 runs entirely at the slow velocity.
                                ' Example: pusher at 20, target 14, slow velocity 6 gives a
                                ' distance of 6 and a timeout of 1.0.
                                If NEXT_MOVE_SLOW Then
                                    If Yas1.SMPosition(mPusher) - MASTER_POSITION(0) < 8.5 Then
                                        'this is an issue if difference is less than 6 inches
                                        dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / SlowMoveVelocity
                                        Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), SlowMoveVelocity)
                                    Else
                                        ' Longer moves cover only the first 8.5 at the slow
                                        ' velocity, then go on at the normal velocity. Example:
                                        ' from 40 to 20 it crawls to 31.5, then runs the remaining
                                        ' 11.5 with a timeout of 11.5 / Vel(mPusher). A stop
                                        ' during the crawl calls Halt_ALL_Runs instead of
                                        ' GoToEstop.
                                        Yas1.SMVelMove(Yas1.SMPosition(mPusher) - 8.5, mPusher, SlowMoveVelocity)
                                        If Stop_Button(0) = True Then
                                            Halt_ALL_Runs()
                                            Exit Sub
                                        Else
                                            If SystemHalt Then GoTo TOPOFLOOP1
                                        End If

                                        dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / Vel(mPusher)
                                        SafeZoneCheckNew(MASTER_POSITION(0))
                                        Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0))
                                    End If
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    Else
                                        If SystemHalt Then
                                            GoTo TOPOFLOOP1
                                        End If
                                    End If
                                    ' Only cleared after the slow move finished without stop or
                                    ' halt, so a retry after a halt moves slowly again.
                                    NEXT_MOVE_SLOW = False
                                Else
                                    ' The timeout is the remaining distance over the pusher
                                    ' velocity. Example: 12 to go at a velocity of 24 gives 0.5.
                                    dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / Vel(mPusher)
                                    Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0))
                                End If

                                'AT THIS POINT THE NEW POSITION IS BEING SENT TO THE PLC
                                'NOW BACK IN CONVTRL. WE NEED TO WAIT FOR THE NEW POSITION TO BE REACHED
                                'BEFORE WE CAN START A CUT OR DRILL.
                            End If 'if test run
                            ' Recorded even when pusher moves are skipped, so it holds the
                            ' commanded position rather than a measured one.
                            FabRun.LastPartTrailPosition = MASTER_POSITION(0)
                            bFabRunning = True

                            ' The plunger adjustment and plunged flag start fresh at each pusher
                            ' position.
                            PlungerAdjustment = 0
                            bPlunged = False

                            If dvNextPart.Count > 0 Then
                                'Run the Cut List
                                For J = 0 To dvNextPart.Count - 1
                                    ' Cut rows already finished are skipped. This is what keeps a
                                    ' retry after a halt from cutting the same row twice at this
                                    ' position.
                                    If dvNextPart(J).Item("IsComplete") = True Then GoTo NextRecord1
                                    ' These pusher-only versions do not run the saw here. Each cut
                                    ' is handled as a manual step: the part is removed, the
                                    ' operator continues, and the next record is selected.
                                    If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Then
                                        If Yas1.SMStop() Then
                                            GoToEstop()
                                            Exit Sub
                                        End If
                                        If Stop_Button(0) = True Then
                                            GoToEstop()
                                            Exit Sub
                                        Else
                                            If SystemHalt Then GoTo TOPOFLOOP1
                                        End If
                                        ' Find needs the view sorted on the key it searches, so
                                        ' dvFabList is re-sorted by FabID. It stays in FabID order
                                        ' until it is set back to pusher-position order after
                                        ' drilling.
                                        dvFabList.Sort = "FabID"
                                        iIndex = dvFabList.Find(NullCheckLong(dvNextPart(J).Item("FabID")))
                                        ' StartTime and EndTime are stored as text in
                                        ' month/day/year 24-hour form.
                                        dvFabList(iIndex).Item("StartTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                                        If dvNextPart(J).Item("Type") <> "TRIM" Then
                                            ' Trims are not removed. A failed removal gives an
                                            ' estop if stop is pressed, and otherwise retries the
                                            ' position even when no halt was raised.
                                            If Not RemovePart(OutfeedCuts) Then
                                                If Stop_Button(0) = True Then
                                                    GoToEstop()
                                                    Exit Sub
                                                Else
                                                    GoTo TOPOFLOOP1
                                                End If
                                            End If
                                            QCCheck()
                                        End If
                                        lblStatus.Text = "PRESS CONTINUE TO MOVE TO NEXT CUT POSITION"
                                        lblStatus.Refresh()
                                        FindContinue()
                                        If Stop_Button(0) = True Then
                                            GoToEstop()
                                            Exit Sub
                                        Else
                                            If SystemHalt Then GoTo TOPOFLOOP1
                                        End If
                                        ' On the last row of the list the code waits for the part
                                        ' to drop. On any other row a non-trim advances the record
                                        ' through btnNextRecord_Click and then clears
                                        ' Stop_Button(0), so a stop flag left by that handler is
                                        ' not read as an operator stop below.
                                        If I = dvFabList.Count - 1 Then 'This is the last part Wait for it to drop.
                                            If Not ManageDrop(True, False, Val(txtDrop.Text), dvNextPart(J).Item("Angle"), dvNextPart(J).Item("Location")) Then
                                                If Stop_Button(0) = True Then
                                                    GoToEstop()
                                                    Exit Sub
                                                Else
                                                    GoTo TOPOFLOOP1
                                                End If
                                            End If
                                        Else
                                            If dvNextPart(J).Item("Type") <> "TRIM" Then
                                                btnNextRecord_Click(Nothing, Nothing)
                                                Stop_Button(0) = False
                                            End If
                                        End If

                                        ' Marking the row complete here is what lets a retry skip
                                        ' it.
                                        dvFabList(dvFabList.Find(dvNextPart(J).Item("FabID"))).Item("EndTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                                        dvFabList(dvFabList.Find(dvNextPart(J).Item("FabID"))).Item("IsComplete") = True
                                    Else
                                        ' Other versions check the pusher position before cutting.
                                        ' The cut or trim is then done with ExecuteCutorTrim.
                                        Yas1.CheckPusherPosition()
                                        If Stop_Button(0) = True Then
                                            GoToEstop()
                                            Exit Sub
                                        Else
                                            If SystemHalt Then GoTo TOPOFLOOP1
                                        End If
                                        dvFabList.Sort = "FabID"
                                        iIndex = dvFabList.Find(NullCheckLong(dvNextPart(J).Item("FabID")))
                                        dvFabList(iIndex).Item("StartTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")

                                        'New code for multi-drill offset. 
                                        ' Need to get it to work for a bevel that is not full-length.
                                        Dim dAddToCut As Double = 0
                                        If NullCheckStr(dvNextPart(J).Item("Location")) = "BEVEL" AndAlso
                                            NullCheckStr(dvNextPart(J).Item("StickEnd")) = "LEAD" AndAlso NullCheckNum(dvNextPart(J).Item("Angle"), 0) <> 90 Then
                                            dAngle = NullCheckNum(dvNextPart(J).Item("Angle"), 0)
                                        Else
                                            If dAngle > 0 Then dAddToCut = AngleCutAdd(dAngle, FabRun.PartHeight, True)
                                            dAngle = 0
                                        End If

                                        ' Trims on machines without a miter make the next pusher
                                        ' move slow, through the split move above.
                                        If dvNextPart(J).Item("Type") = "TRIM" Then
                                            If Not bHasMiter Then
                                                NEXT_MOVE_SLOW = True 'This was a bug. Added this to fix issue and it works.
                                            End If
                                            ' Trims pass True as the third argument. The fourth
                                            ' argument is True only for the first row under a
                                            ' backcut. On any failed call a stop gives an estop
                                            ' and anything else retries the position.
                                            If bBackcut And J = 0 Then
                                                If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, True, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                    If Stop_Button(0) = True Then
                                                        GoToEstop()
                                                        Exit Sub
                                                    Else
                                                        GoTo TOPOFLOOP1
                                                    End If
                                                End If
                                            Else
                                                If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, True, False, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                    If Stop_Button(0) = True Then
                                                        GoToEstop()
                                                        Exit Sub
                                                    Else
                                                        GoTo TOPOFLOOP1
                                                    End If
                                                End If

                                                'Adding this in to clear the top collision flag for the bevel.
                                                If (dvNextPart(J).Item("Location") = "BEVEL") And mBevel <> -1 Then
                                                    If FabRun.LeadTrim > 3 Then
                                                        If Not Yas1.SMMove(MinDim(mBevelStroke) + 0.125, mBevelStroke) Then Exit Sub
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            If SystemHalt Then
                                                                SystemHalt = False
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                        If Not Yas1.StopSawsWaitForCompleteStop() Then
                                                            Stop_Button(0) = False
                                                            SystemHalt = False
                                                            Exit Sub
                                                        End If
                                                        Yas1.TurnOnOutput(GREEN_LIGHT)
                                                        If Not TestSettings.bTestRun Then OPTMSG("REMOVE SMALL PART", False)
                                                        Yas1.TurnOffOutput(GREEN_LIGHT)
                                                    End If
                                                Else
                                                    'This threw the drop on a normal lead trim collision.
                                                    If bHasMiter AndAlso Not FEED_LEFT_TO_RIGHT And dvNextPart(J).Item("Angle") - 90 < -0.001 Then 'Trailing trim is not at a 90 for Miter cut.
                                                        Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            If SystemHalt Then
                                                                SystemHalt = False
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                        If Not Yas1.StopSawsWaitForCompleteStop() Then
                                                            Stop_Button(0) = False
                                                            SystemHalt = False
                                                            Exit Sub
                                                        End If
                                                        Yas1.TurnOnOutput(GREEN_LIGHT)
                                                        If Not TestSettings.bTestRun Then OPTMSG("REMOVE SMALL PART", False)
                                                        Yas1.TurnOffOutput(GREEN_LIGHT)
                                                    ElseIf bHasMiter AndAlso FEED_LEFT_TO_RIGHT And dvNextPart(J).Item("Angle") - 90 > 0.001 Then 'Trailing trim is not at a 90 for Miter cut.
                                                        Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            If SystemHalt Then
                                                                SystemHalt = False
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                        If Not Yas1.StopSawsWaitForCompleteStop() Then
                                                            Stop_Button(0) = False
                                                            SystemHalt = False
                                                            Exit Sub
                                                        End If
                                                        Yas1.TurnOnOutput(GREEN_LIGHT)
                                                        If Not TestSettings.bTestRun Then OPTMSG("REMOVE SMALL PART", False)
                                                        Yas1.TurnOffOutput(GREEN_LIGHT)
                                                    End If
                                                End If
                                            End If
                                        Else
                                            ' For the first cut under a backcut, the call passes
                                            ' False and then True whatever the stick end or feed
                                            ' direction.
                                            If bBackcut And J = 0 Then
                                                If dvNextPart(J).Item("StickEnd") = "LEAD" Then
                                                    If FEED_LEFT_TO_RIGHT Then
                                                        If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                            If Stop_Button(0) = True Then
                                                                GoToEstop()
                                                                Exit Sub
                                                            Else
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                    Else
                                                        If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                            If Stop_Button(0) = True Then
                                                                GoToEstop()
                                                                Exit Sub
                                                            Else
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            GoTo TOPOFLOOP1
                                                        End If
                                                    End If
                                                End If
                                            Else
                                                ' For lead-end cuts the previous pattern row's
                                                ' TrailAngle is compared with this row's LeadAngle.
                                                ' Feeding left to right, a difference below 0.001
                                                ' gives True, True, otherwise False, True. Example:
                                                ' previous trail 45 and lead 90 give -45, which is
                                                ' True, True. Previous trail 90 and lead 45 give 45,
                                                ' which is False, True.
                                                If dvNextPart(J).Item("StickEnd") = "LEAD" Then
                                                    If FEED_LEFT_TO_RIGHT Then
                                                        If Val(fgPatternDetails.Item(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails.Item(fgPatternDetails.Row, "LeadAngle")) < 0.001 Then
                                                            If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, True, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop()
                                                                    Exit Sub
                                                                Else
                                                                    GoTo TOPOFLOOP1
                                                                End If
                                                            End If
                                                        Else
                                                            If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop()
                                                                    Exit Sub
                                                                Else
                                                                    GoTo TOPOFLOOP1
                                                                End If
                                                            End If
                                                        End If
                                                    Else
                                                        ' Feeding right to left the test is mirrored: a
                                                        ' difference above 0.001 selects True, True,
                                                        ' otherwise False, True.
                                                        If Val(fgPatternDetails.Item(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails.Item(fgPatternDetails.Row, "LeadAngle")) > 0.001 Then
                                                            If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, True, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop()
                                                                    Exit Sub
                                                                Else
                                                                    GoTo TOPOFLOOP1
                                                                End If
                                                            End If
                                                        Else
                                                            If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, True, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop()
                                                                    Exit Sub
                                                                Else
                                                                    GoTo TOPOFLOOP1
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    ' Trailing-end cuts pass False for both flags.
                                                    If ExecuteCutorTrim(dvNextPart(J).Item("Angle"), CurPatternPosition, False, False, dvNextPart(J).Item("Location"), dAddToCut, NullCheckStr(dvNextPart(J).Item("StickEnd")), dvNextPart(J).Item("Pusher Position")) = False Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            GoTo TOPOFLOOP1
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' CurrentPartLength follows the end just cut. A lead bevel
                                        ' above 90 adds the angle cut length, minus the angled
                                        ' kerf, plus the bevel adjustment, minus the bevel stroke
                                        ' offset. Other lead bevels add the adjustment plus the
                                        ' offset. A trailing bevel takes the pattern row LENGTH
                                        ' and the angled kerf off the running value. Example: 120
                                        ' with LENGTH 30 gives 90 minus the kerf.
                                        If dvNextPart(J).Item("Location") = "BEVEL" Then
                                            If dvNextPart(J).Item("StickEnd") = "LEAD" Then
                                                'Added line in to fix Miter Bevel length error.
                                                If dvNextPart(J).Item("Angle") > 90 Then
                                                    FabRun.CurrentPartLength = MASTER_POSITION(0) + (AngleCutAdd(dvNextPart(J).Item("Angle"), FabRun.PartHeight, False) - AngleKerf(dvNextPart(J).Item("Angle"), BevelKerf) + BevelAdjust(dvNextPart(J).Item("Angle")) - YOffset(mBevelStroke))
                                                Else
                                                    'Added line in to fix Miter Bevel length error.
                                                    FabRun.CurrentPartLength = MASTER_POSITION(0) + BevelAdjust(dvNextPart(J).Item("Angle")) + YOffset(mBevelStroke)
                                                End If
                                            Else
                                                'need to verify whether or not the value is already updated with the previous part's cut.
                                                'Added in kerf because it was a bug that the bevel ends don't have kerf added.
                                                FabRun.CurrentPartLength = FabRun.CurrentPartLength - Val(fgPatternDetails.Item(fgPatternDetails.Row, "LENGTH")) - AngleKerf(dvNextPart(J).Item("Angle"), BevelKerf)
                                            End If
                                        Else
                                            ' Any cut that is not a bevel sets the length to the
                                            ' commanded pusher position. Example: a pusher
                                            ' position of 36.5 gives 36.5.
                                            FabRun.CurrentPartLength = MASTER_POSITION(0)
                                        End If

                                        ' After a lead-end cut on a miter machine, the miter is
                                        ' sent ahead to this row's trailing angle. This only
                                        ' happens when the trailing type is MITER and the angle is
                                        ' strictly inside MinDim and MaxDim. Example: with limits
                                        ' 45 and 135, an angle of 60 moves and 45 does not.
                                        If dvNextPart(J).Item("StickEnd") = "LEAD" Then
                                            'Move to trailing trim after bevel trim
                                            If bHasMiter Then
                                                'Moving to trailing trim before lead cut for miter trims
                                                If (fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngleType") = "MITER" AndAlso Val(fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngle")) > MinDim(mMiter)) And
                                                    Val(fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngle")) < MaxDim(mMiter) Then
                                                    Yas1.Y_UnattendedMove(mMiter, Val(fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngle")))
                                                End If

                                                ' When the trailing type differs from the head just
                                                ' used, the head is switched. Going to MITER stops
                                                ' the bevel drive, retracts the bevel stroke to
                                                ' 0.125 and turns the bevel axis to 180. Going to
                                                ' BEVEL stops the saw motor jog and sends the stroke
                                                ' to 0.125.
                                                If mBevel <> -1 AndAlso dvNextPart(J).Item("Location") <> fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngleType") Then
                                                    If fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngleType") = "MITER" Then
                                                        'Added line in to fix Miter Bevel ability to return to center.
                                                        Yas1.SMJog(mBevelDrive, 0, 0)

                                                        If Not Yas1.SMMove(0.125, mBevelStroke) Then Exit Sub
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            If SystemHalt Then
                                                                SystemHalt = False
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                        Yas1.Y_UnattendedMove(mBevel, 180)
                                                    ElseIf fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngleType") = "BEVEL" Then
                                                        Yas1.YasTriggerJog(SAW_MOTOR, False)
                                                        Yas1.Y_UnattendedMove(mStroke, 0.125)
                                                    End If
                                                End If

                                                'Check for backcut
                                                If bBackcut And dvNextPart(J).Item("Type") <> "TRIM" Then
                                                    If Not RemovePart(OutfeedCuts) Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            GoTo TOPOFLOOP1
                                                        End If
                                                    End If
                                                    QCCheck()
                                                    If I = dvFabList.Count - 2 Then 'This is the last part Wait for it to drop.
                                                        If Not ManageDrop(True, True, Val(txtDrop.Text), dvNextPart(J).Item("Angle"), dvNextPart(J).Item("Location")) Then
                                                            If Stop_Button(0) = True Then
                                                                GoToEstop()
                                                                Exit Sub
                                                            Else
                                                                GoTo TOPOFLOOP1
                                                            End If
                                                        End If
                                                    End If
                                                    btnNextRecord_Click(Nothing, Nothing)
                                                    Stop_Button(0) = False
                                                Else

                                                    'The miter isn't properly getting on to the saw. The trail trims don't work properly either from what I can tell.
                                                    If fgPatternDetails.Row <> 1 Then 'If not the beginning then 
                                                        If FEED_LEFT_TO_RIGHT Then
                                                            If Val(fgPatternDetails.Item(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails.Item(fgPatternDetails.Row, "LeadAngle")) < 0.001 Then
                                                                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop()
                                                                    Exit Sub
                                                                Else
                                                                    If SystemHalt Then
                                                                        SystemHalt = False
                                                                        GoTo TOPOFLOOP1
                                                                    End If
                                                                End If
                                                                If Not Yas1.StopSawsWaitForCompleteStop() Then
                                                                    GoToEstop()
                                                                    SystemHalt = False
                                                                    Exit Sub
                                                                End If
                                                                Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                If Not TestSettings.bTestRun Then OPTMSG("REMOVE SMALL PART", False)
                                                                Yas1.TurnOffOutput(GREEN_LIGHT)
                                                            End If
                                                        Else
                                                            If Val(fgPatternDetails.Item(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails.Item(fgPatternDetails.Row, "LeadAngle")) > 0.001 Then
                                                                ' Feeding right to left, a lead angle of the BEVEL
                                                                ' type skips the retract and the removal prompt.
                                                                If fgPatternDetails.Item(fgPatternDetails.Row, "LeadAngleType") = "BEVEL" Then
                                                                Else
                                                                    Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                                    If Stop_Button(0) = True Then
                                                                        GoToEstop()
                                                                        Exit Sub
                                                                    Else
                                                                        If SystemHalt Then
                                                                            SystemHalt = False
                                                                            GoTo TOPOFLOOP1
                                                                        End If
                                                                    End If
                                                                    If Not Yas1.StopSawsWaitForCompleteStop() Then
                                                                        GoToEstop()
                                                                        SystemHalt = False
                                                                        Exit Sub
                                                                    End If
                                                                    Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                    If Not TestSettings.bTestRun Then OPTMSG("REMOVE SMALL PART", False)
                                                                    Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                End If
                                                            End If
                                                        End If 'in front of backblade.
                                                    End If
                                                End If 'backcut
                                            End If 'bhasmiter
                                        Else 'If dvNextPart Is Lead Cuts
                                            ' After a trailing cut on a miter machine, if this is
                                            ' not the last pattern row, the miter and bevel head
                                            ' are set up for the next row's lead angle and lead
                                            ' type. The same limits and head-switch steps are used
                                            ' as for the lead end.
                                            If bHasMiter Then
                                                If fgPatternDetails.Row + 1 <> fgPatternDetails.Rows.Count Then 'not last click.
                                                    If (dvNextPart(J).Item("Location") = "MITER" AndAlso Val(fgPatternDetails.Item(fgPatternDetails.Row + 1, "LeadAngle")) > MinDim(mMiter)) And
                                                        Val(fgPatternDetails.Item(fgPatternDetails.Row + 1, "LeadAngle")) < MaxDim(mMiter) Then
                                                        Yas1.Y_UnattendedMove(mMiter, Val(fgPatternDetails.Item(fgPatternDetails.Row + 1, "LeadAngle")))
                                                    End If

                                                    If mBevel <> -1 AndAlso dvNextPart(J).Item("Location") <> fgPatternDetails.Item(fgPatternDetails.Row + 1, "LeadAngleType") Then
                                                        If dvNextPart(J).Item("Location") = "MITER" Then
                                                            'Added line in to fix Miter Bevel ability to return to center.
                                                            Yas1.SMJog(mBevelDrive, 0, 0)

                                                            If Not Yas1.SMMove(0.125, mBevelStroke) Then Exit Sub
                                                            If Stop_Button(0) = True Then
                                                                GoToEstop()
                                                                Exit Sub
                                                            Else
                                                                If SystemHalt Then
                                                                    SystemHalt = False
                                                                    GoTo TOPOFLOOP1
                                                                End If
                                                            End If
                                                            Yas1.Y_UnattendedMove(mBevel, 180)
                                                        ElseIf dvNextPart(J).Item("Location") = "BEVEL" Then
                                                            ' This switch uses SMJog on the saw motor, where the
                                                            ' lead-end switch used YasTriggerJog.
                                                            Yas1.SMJog(SAW_MOTOR, 0, 0)
                                                            Yas1.Y_UnattendedMove(mStroke, 0.125)
                                                        End If
                                                    End If
                                                End If 'not last click

                                            End If 'hasmiter

                                            'Check for backcut
                                            If bBackcut = False OrElse Val(fgPatternDetails.Item(fgPatternDetails.Row, "TrailAngle")) = 90 Then
                                                If Not RemovePart(OutfeedCuts) Then
                                                    If Stop_Button(0) = True Then
                                                        GoToEstop()
                                                        Exit Sub
                                                    Else
                                                        GoTo TOPOFLOOP1
                                                    End If
                                                End If
                                                QCCheck()

                                                If I = dvFabList.Count - 1 Then 'This is the last part Wait for it to drop.
                                                    If Not ManageDrop(True, True, Val(txtDrop.Text), dvNextPart(J).Item("Angle"), dvNextPart(J).Item("Location")) Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            GoTo TOPOFLOOP1
                                                        End If
                                                    End If
                                                Else
                                                    btnNextRecord_Click(Nothing, Nothing)
                                                    Stop_Button(0) = False
                                                End If
                                            Else
                                                ' With a backcut at another angle, only the last row
                                                ' waits for the drop here.
                                                If bBackcut = True And I = dvFabList.Count - 1 Then 'This is the last part Wait for it to drop.
                                                    If Not ManageDrop(True, True, Val(txtDrop.Text), dvNextPart(J).Item("Angle"), dvNextPart(J).Item("Location")) Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop()
                                                            Exit Sub
                                                        Else
                                                            GoTo TOPOFLOOP1
                                                        End If
                                                    End If
                                                Else
                                                    ' Cut gets done on the collision detection code.
                                                End If
                                            End If 'backcut = False OrElse ...
                                        End If 'If dvNextPart(J).Item("StickEnd") = "LEAD" Then

                                        ' Re-sorted by FabID so that Find locates this row for its
                                        ' EndTime and IsComplete.
                                        dvFabList.Sort = "FabID"

                                        dvFabList(dvFabList.Find(dvNextPart(J).Item("FabID"))).Item("EndTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                                        dvFabList(dvFabList.Find(dvNextPart(J).Item("FabID"))).Item("IsComplete") = True
                                    End If

NextRecord1:
                                Next J
                            Else
                                ' With no cut at this position the view is still put in FabID
                                ' order, so both paths reach drilling with the same sort.
                                dvFabList.Sort = "FabID"
                            End If 'IF CUT

                            '*************** HERE   FABRICATE ALL FAB LIST PARTS IN SENT ORDER

                            'New code is to try and load all the parts at once then just run a loop for the Fabs.

NextPS1:
                            Dim TrailAngle As Double
                            Dim rs As DataView
                            ' Before drilling, the face views are narrowed to rows without a
                            ' collision and that are not RECTANGLE. Only their counts are used: to
                            ' decide which drills to start.
                            dvTop.RowFilter = "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'TOP' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                            dvFront.RowFilter = "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'FRONT' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                            dvBottom.RowFilter = "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'BOTTOM' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                            dvBack.RowFilter = "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND Location = 'BACK' AND HasCollision = 0 AND Type <> 'RECTANGLE'"

                            bTopRunning = False
                            bFrontRunning = False
                            bBottomRunning = False
                            bBackRunning = False

                            ' Maps each face with remaining work and a present axis (-1 marks an
                            ' absent axis) to the RPM of its tool slot. The map is then used to
                            ' switch those drills on together.
                            Dim dvDrills As New Dictionary(Of Integer, Integer)

                            If dvTop IsNot Nothing AndAlso dvTop.Count > 0 AndAlso mTZ <> -1 Then dvDrills.Add(DRILL_TOP, tool(1).DrillRPM)
                            If dvBottom IsNot Nothing AndAlso dvBottom.Count > 0 AndAlso mBZ <> -1 Then dvDrills.Add(DRILL_BTM, tool(2).DrillRPM)
                            If dvFront IsNot Nothing AndAlso dvFront.Count > 0 AndAlso mFX <> -1 Then dvDrills.Add(DRILL_FNT, tool(3).DrillRPM)
                            If dvBack IsNot Nothing AndAlso dvBack.Count > 0 AndAlso mBackX <> -1 Then dvDrills.Add(DRILL_BACK, tool(4).DrillRPM)

                            ' The drills are started in advance only when this is not a test run
                            ' and drills are not switched off between sets. Each drilling step
                            ' below switches its own drill on again in any case.
                            If Not TestSettings.bTestRun And Not bTurnOffDrillsBetweenSets Then
                                Yas1.DrillsON(dvDrills)
                            End If 'turn drills on and set RPM Value

                            Collection = Application.OpenForms
                            'displayed messages
                            For K = Collection.Count - 1 To 0 Step -1
                                If Collection.Item(K).Name = frmOPTMSG.Name Or Collection.Item(K).Name = frmConveyorMSG.Name Then
                                    'close them
                                    Collection.Item(K).Close()
                                End If
                            Next


                            ' Drills each row at this position in SortOrder order. Each row gets
                            ' its own view narrowed to its FabID. That view does not filter on
                            ' HasCollision, unlike the face views. Rows whose Location is not one
                            ' of the four faces match no case and do nothing.
                            For J = 0 To dvFabsInPosition.Count - 1 'For Drilling

                                rs = New DataView(dvFabsInPosition.Table, "[Pusher Position] = " & dvFabList(I).Item("Pusher Position") & " AND FabID = " & dvFabsInPosition(J).Item("FabID"), "", DataViewRowState.CurrentRows)

                                Select Case dvFabsInPosition(J).Item("Location")
                                    Case "TOP"
                                        If mTZ <> -1 Then
                                            Yas1.Drill_ON(1, tool(1).DrillRPM)
                                            Yas1.RunTopFabs(rs)
                                        End If
                                    Case "BOTTOM"
                                        If mBZ <> -1 Then
                                            Yas1.Drill_ON(2, tool(2).DrillRPM)
                                            Yas1.RunBottomFabs(rs)
                                        End If
                                    Case "FRONT"
                                        If mFX <> -1 Then
                                            Yas1.Drill_ON(3, tool(3).DrillRPM)
                                            Yas1.RunFrontFabs(rs)
                                        End If
                                    Case "BACK"
                                        If mBackX <> -1 Then
                                            Yas1.Drill_ON(4, tool(4).DrillRPM)
                                            Yas1.RunBackFabs(rs)
                                        End If
                                End Select
                                ' A stop here calls GoToEstop and leaves the method at once.
                                If Stop_Button(0) = True Then
                                    GoToEstop()
                                    Exit Sub
                                End If
                                ' A halt parks the drills and retries the position. Drilling rows
                                ' are never marked IsComplete, so the retry runs all drilling at
                                ' this position again, while finished cuts are skipped.
                                If SystemHalt Then
                                    SystemHalt = False
                                    Yas1.ParkDrills()
                                    GoTo TOPOFLOOP1
                                End If
                            Next J

                            'LOWER THE OUTFEED CLMP.
                            If CLAMP_F_IN <> -1 And CLAMP_F_OUT <> -1 Then
                                If Output_Array(CLAMP_F_IN) OrElse Output_Array(CLAMP_F_OUT) Then 'if on turn off since will continue to move.
                                    If dvFabList.Count - 1 <> I AndAlso (dvFabList.Count - 1 = I OrElse NullCheckSingle(dvFabList(I).Item("Pusher Position"), 0) = NullCheckSingle(dvFabList(I + 1).Item("Pusher Position"), 0)) Then
                                        'don't drop
                                    Else
                                        Yas1.TurnOffOutput(CLAMP_F_OUT)
                                        Yas1.TurnOffOutput(CLAMP_F_IN)
                                        Wait(0.5)
                                    End If
                                End If
                            End If

                            ' Drill temperatures are refreshed after each position for drill type
                            ' 2.
                            If DrillType = 2 Then UPDATE_DRILL_TEMPS()
                            If Yas1.SMStop() Then
                                GoToEstop()
                                Exit Sub
                            End If
                            If Stop_Button(0) = True Then
                                GoToEstop()
                                Exit Sub
                            Else
                                If SystemHalt Then GoTo TOPOFLOOP1
                            End If

                            If Stop_Button(0) = True Then
                                GoToEstop()
                                Exit Sub
                            Else
                                If SystemHalt Then GoTo TOPOFLOOP1
                            End If

                            dvFabList.Sort = "[Pusher Position] DESC"
                            ' Cleared once the position is finished. It is set again when the next
                            ' position's pusher move has been issued.
                            bFabRunning = False
                            ' If stop is still pressed and the stop check returns False, the
                            ' drills are parked and the position is retried. Otherwise a pressed
                            ' stop gives an estop, and a halt parks the drills, refreshes
                            ' temperatures and retries.
                            If Stop_Button(0) = True Then
                                If Not Yas1.SMStop() Then
                                    SystemHalt = False
                                    Yas1.ParkDrills()
                                    GoTo TOPOFLOOP1
                                Else
                                    If Stop_Button(0) = True Then
                                        GoToEstop()
                                        Exit Sub
                                    Else
                                        If SystemHalt Then
                                            SystemHalt = False
                                            Yas1.ParkDrills()
                                            If DrillType = 2 Then
                                                UPDATE_DRILL_TEMPS()
                                            End If
                                            GoTo TOPOFLOOP1
                                        End If
                                    End If 'stop_button 
                                End If
                            End If

NextOrderedFab:
                            ' In fab-only mode the part leaves at the end of the list: either on
                            ' the last row or at the last block of positions. All clamps are
                            ' released, the part is removed with an argument of 0, and it is added
                            ' to quality control.
                            If FabOnly AndAlso (I = dvFabList.Count - 1 OrElse iEndRow = dvFabList.Count) Then
                                Yas1.AllClampsOff()
                                RemovePart(0)
                                QCCheck() 'add to quality control since is complete.
                            End If
                        Next I 'Next fab in list.
                        '*************** HERE   FABRICATE ALL FAB LIST PARTS IN SENT ORDER

                        Stop_Button(0) = False 'added this so we can past manual cut without a stop message
                        'Save Fab Data
                        SaveFabLog(dvFabList, FabRun.PartName, FabRun.Finish, FabRun.OrderName, FabRun.Batch)
                        'Just adding this in so can get a better idea where extra movement is coming from.
                        If bMotionLog Then SaveMotionLog()
                    End If 'if no parts or load them
                End If 'if not the same pattern reload.

                ' More patterns remain, so the estop-resume data is wiped and the next pattern is
                ' loaded. The loop bounds are fixed, so each pass relies on btnNextPattern_Click
                ' having changed the current pattern number. If it did not, the next pass skips
                ' loading because of the pattern check at the top.
                If TrailPosition < Val(txtTotalPatterns.Text) Then  'Update the EStop Struct
                    FabRun.EstopResume = False
                    ' The fields are cleared one by one, and then the whole value is replaced by
                    ' this freshly constructed structure.
                    Dim AdditionalStructure As New modFenveTra.EStopRecovery
                    'Added line as reset prior to filling in the new values.
                    With EStopResume
                        .CurrentPartLength = 0
                        .dvFabList = Nothing
                        .dvPatternDetails = Nothing
                        .dvPatterns = Nothing
                        .Finish = ""
                        .iPatternDetailsID = -1
                        .iPatternRow = -1
                        .iPatternNumber = 0
                        .OrderID = -1
                        .PartName = ""
                    End With 'Paired with with EStopResume
                    EStopResume = AdditionalStructure
                    ' Passing "RUNNING" as the sender lets the click handler tell this call apart
                    ' from a button press.
                    btnNextPattern_Click("RUNNING", Nothing)  'and load the next pattern
                End If 'trail pos is less than the number of patterns in this group.

            Next TrailPosition

        Next iTestRuns

        ' Past all test runs: fab threads still alive are aborted and the list is emptied, so the
        ' next job starts with no threads.
        bFabRunning = False
        For a = 0 To FabThreads.Count - 1
            If FabThreads(a).IsAlive Then
                FabThreads(a).Abort()
            End If
        Next
        FabThreads.Clear()
        MDR(0) = False
        lblStatus.Text = "PATTERN Complete"

        lblStatus.Text = "PATTERN COMPLETE -- EMPTY MACHINE "

        'Added line as reset prior to filling in the new values.
        With EStopResume
            .CurrentPartLength = 0
            .dvFabList = Nothing
            .dvPatternDetails = Nothing
            .dvPatterns = Nothing
            .Finish = ""
            .iPatternDetailsID = -1
            .iPatternRow = -1
            .iPatternNumber = 0
            .OrderID = -1
            .PartName = ""
        End With 'Paired with with EStopResume

        'ready to start fabricating
        FabRun.EstopResume = False

        ' Pairs with the heat exchanger being switched on at the start of the job.
        If DrillType = 2 Then
            Yas1.TURN_HEAT_EXCHANGER_OFF()
        End If

        ' A stop pressed outside demo mode halts all runs before the estop. The parking and backup
        ' below are then skipped.
        If Stop_Button(0) = True And Not Demo Then
            Halt_ALL_Runs()
            GoToEstop()
            Exit Sub
        End If

        ' Parking sequence: the drills are pulled out, the stroke goes to 0.25, the miter goes to
        ' 90 and the second stroke goes to 0.25. A halt on the second stroke ends the method
        ' before the pusher backs up.
        If bHasDrills Then Yas1.pull_drills_out()
        If mStroke <> -1 Then
            Yas1.SMMove(0.25, mStroke)
            If Stop_Button(0) = True Then
                'BACK ON SUB ORDERED FABS AFTER THIS CALL
                GoToEstop()
                Exit Sub
            Else
                If SystemHalt Then SystemHalt = False
            End If
        End If


        If mMiter <> -1 Then


            Yas1.Y_UnattendedMove(mMiter, 90)
            If Stop_Button(0) = True Then
                'BACK ON SUB ORDERED FABS AFTER THIS CALL
                GoToEstop()
                Exit Sub
            Else
                If SystemHalt Then SystemHalt = False
            End If
        End If

        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2)
            If Stop_Button(0) = True Then
                'BACK ON SUB ORDERED FABS AFTER THIS CALL
                GoToEstop()
                Exit Sub
            Else
                If SystemHalt Then
                    SystemHalt = False
                    Exit Sub
                End If
            End If
        End If

        If Stop_Button(0) = True Then
            'BACK ON SUB ORDERED FABS AFTER THIS CALL
            GoToEstop()
            Exit Sub
        Else
            If SystemHalt Then SystemHalt = False
        End If

        ' The pusher backs up to the stock size plus Backup. It uses dBackupVelocity when that is
        ' above 1, and otherwise 1.75 times the pusher velocity. Example: stock 240, Backup 6 and
        ' a velocity of 20 give a move to 246 at 35.
        If dBackupVelocity > 1 Then
            Yas1.SMMove(Val(txtStockSize.Text) + Backup, mPusher, False, False, dBackupVelocity)
        Else
            Yas1.SMMove(Val(txtStockSize.Text) + Backup, mPusher, False, False, Vel(mPusher) * 1.75)
        End If

        If Stop_Button(0) = True Then
            'BACK ON SUB ORDERED FABS AFTER THIS CALL
            GoToEstop()
            Exit Sub
        Else
            If SystemHalt Then
                SystemHalt = False
                Exit Sub
            End If
        End If

        ' On the normal finish the yellow light goes off, the start button reads START on red, the
        ' mill size can be changed again and the loader flags are cleared.
        Yas1.TurnOffOutput(YELLOW_LIGHT)

        btnStart.BackColor = Color.Red
        btnStart.Text = "START"
        btnChangeMillSize.Enabled = True
        LOADER_TURNED_ON = False
        AUTO_LOADER_LOADED = False

        If DrillType = 2 Then UPDATE_DRILL_TEMPS()
        If Stop_Button(0) = True And Not Demo Then
            Halt_ALL_Runs()
            GoToEstop()
            Exit Sub
        End If

        ' The next part to cut is looked up, and the engine flag is cleared only on this path.
        GET_NEXT_PART_TO_CUT(0)
        bEngineRunning = False
        Exit Sub

' Reached only through On Error. The error text is shown and the method ends, without an estop or
' any motion cleanup.
ErrorHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

End Class
