' Runs one fab job on the machine, end to end. For each test-run repetition, and for each pattern
' from the one in txtCurrentPattern to the total, it loads the fab list and walks its rows from
' the largest pusher position down. At each position it can do robot or manual tool changes, move
' the pusher, run the cuts and trims, and drill on the top, bottom, front and back heads. A
' pressed stop button ends in GoToEstop and returns. SystemHalt either retries the current pass
' through Continue Do or restarts everything at RunEngines. dvFabList's sort is switched between
' pusher position descending and FabID, and row indexes and DataView.Find depend on which sort is
' in effect.
Imports System.Threading
Imports System.Math
Imports C1.Win.C1FlexGrid

Partial Public Class ctlFab6FabJob
    Inherits BaseUC

    ''' <summary>
    ''' Returns when the pattern loop and cleanup finish, on any estop path, on a halt during the
    ''' final pusher backup, or through Err_Handler. It reads and writes many shared members of the
    ''' control, including FabRun, EStopResume, dvFabList, fgFabList, fgPatternDetails, the spindle
    ''' tool names and the motion flags. dvFabList and the grids are used right after
    ''' GetFabListAndLoad returns True.
    ''' </summary>
    Sub SingleThreadEngine()
        '---------------------------------------------------------------------------------------
        ' Procedure   : SingleThreadEngine
        ' DateTime    : 5/25/2007 10:34
        ' Purpose     : RUNS A SINGLE FACE MACHINE
        '---------------------------------------------------------------------------------------
        On Error GoTo Err_Handler

        Dim i As Integer
        Dim iPattern As Integer
        ' Counts test-run repetitions, from 1 to iTestRunQty; each repetition walks the patterns
        ' again.
        Dim curFabs As Integer
        ' Has two uses: first as an index over dvPatternDetails in the priority check, then as the
        ' FabLevel of the current tool-change set, which the drill view filters compare against.
        Dim iCounts As Integer
        ' Holds DataView.Find results, where -1 means not found. It also carries the carousel slot
        ' between FIND_TOOL_IN_CAROUSEL and LoadToolFromRobot.
        Dim iTempToolPosition As Integer
        ' Ends one past the last dvFabList row that shares the current pusher position; it feeds
        ' both the grid selection and the final-drop test.
        Dim iCurrentPosition As Integer
        ' The number of tool-change passes at the current position; it is forced to at least 1.
        Dim cRowEnd As Integer
        ' Robot status read back after tool changes; any value other than 43 leads to
        ' RobotProblemExitProgram.
        Dim sMoveStatus As Integer

        Dim PartHeight As Double
        ' The last pusher position handled; rows within 0.0005 of it are normally skipped by the
        ' position loop.
        Dim CurrentPusherPosition As Single
        ' Miter axis position captured once per loaded pattern and passed unchanged to every
        ' ExecuteCutorTrim call for that pattern.
        Dim dCurrentMiterAngle As Single
        ' Extra offset passed to miter and bevel cuts. It is nonzero only on the cut that follows
        ' a lead bevel cut at an angle other than 90.
        Dim dLastCutPosition As Double
        ' Carries a lead bevel angle from one cut to the next. It is declared for the whole
        ' method, so the value also carries across pusher positions and patterns.
        Dim dAngle As Double

        ' Tool counts, filled only when FabRun.UseRobot is set. It stays Nothing otherwise and is
        ' disposed at the end of the run.
        Dim QRYtools As DataView
        ' Tool-change sets for the current position, one row per pass. Each row gives a tool name
        ' under TOP, BOTTOM, FRONT and BACK plus a FabLevel.
        Dim dvToolChange As DataView
        ' CUT and TRIM rows at the current position, ordered by YShift descending and then
        ' XPosition.
        Dim dvCuts As DataView
        ' Each face has its own drill-row view. Its filter is rebuilt or changed several times
        ' during one pass at a position.
        Dim dvTopFabs As DataView
        Dim dvBottomFabs As DataView
        Dim dvFrontFabs As DataView
        Dim dvBackFabs As DataView

        ' Turns True once no pattern-detail row belongs to a priority frame. After that the
        ' priority check is skipped, until a restart at RunEngines sets it back to False.
        Dim bValid As Boolean
        ' Passed to GetFabListAndLoad; the only assignment in this method sets it to False, so
        ' every call here passes False.
        Dim bContinueFab As Boolean

        ' Tool names wanted for the current pass, one per face. A blank name means the spindle
        ' keeps whatever tool it holds.
        Dim NewTopTool As String
        Dim NewBottomTool As String
        Dim NewFrontTool As String
        Dim NewBackTool As String

        ' The non-robot path never assigns these names, so they stay blank there and the per-face
        ' tool checks below never stop a non-robot run.
        NewTopTool = ""
        NewBottomTool = ""
        NewFrontTool = ""
        NewBackTool = ""

        ' Starts as Nothing so the dispose checks before each position and at the end work even if
        ' no tool-change view was ever built.
        dvToolChange = Nothing

' Restart point after a halt. Everything below is done again: screen check, drill parking, part
' depth, fab data and carousel load. bValid is reset, and the pattern loop starts again from the
' value in txtCurrentPattern.
RunEngines:

        ' The halt flag is cleared on entry and on each restart, so the checks below do not see
        ' the halt that caused the restart.
        SystemHalt = False

        ' Leaves quietly when the control is no longer the active job screen; this also applies
        ' after a GoTo restart.
        If CurScreen <> ShowScreenTypes.Fab6FabJob Then
            Exit Sub
        End If

        'CHECK IF WE HAVE UPDATED THE PARKED DRILL POSITIONS.
        If bHasDrills = True Then
            ' When parking fails, a pressed stop button ends in an estop and a halt restarts from
            ' RunEngines. Any other failure is ignored and the run continues.
            If ParkUnusedDrills() = False Then
                If Stop_Button(0) = True Then
                    GoToEstop(False)
                    Exit Sub
                ElseIf SystemHalt = True Then
                    GoTo RunEngines
                End If
            End If
        End If

        'CLEAR THE OrderFab FLAG. WHEN ITEMS ARE ORDERED WITHIN THE ORDER, THIS IS SET TO TRUE
        FabRun.bOrderedFabs = False

        ' A part depth of -1 is treated as a failed lookup, and the run stops through the estop
        ' path before any motion.
        PartHeight = GetPartDepth(FabRun.PartName)
        If PartHeight = -1 Then
            GoToEstop(False)
            Exit Sub
        End If
        Yas1.ClearAllEyes()
        ' Set True here; only the normal end of the method sets it back to False.
        bEngineRunning = True

        ' The slow pusher speed is the pusher home velocity divided by 5 on the listed versions
        ' and by 3 elsewhere, rounded to two places. For example, a home velocity of 7 gives 1.4
        ' or 2.33.
        If RhinoVersion = RV.v950 Or RhinoVersion = RV.v900_Sigma7 Or RhinoVersion = RV.v1250 Then
            SlowMoveVelocity = System.Math.Round(Home_Velocity(mPusher) / 5, 2)
        Else
            SlowMoveVelocity = System.Math.Round(Home_Velocity(mPusher) / 3, 2)
        End If

        ' Loads fab data for drill slots 1 to 4 from the tools they hold now. The slots pair with
        ' top, bottom, front and back, as in the per-face calls further down.
        GetFabData(tool(1).DrillName, 1, "")
        GetFabData(tool(2).DrillName, 2, "")
        GetFabData(tool(3).DrillName, 3, "")
        GetFabData(tool(4).DrillName, 4, "")
        ' With DrillType 2 the heat exchanger is switched on here, drill temperatures are
        ' refreshed throughout the run, and it is switched off after the pattern loop.
        If DrillType = 2 Then
            Yas1.TURN_HEAT_EXCHANGER_ON()
        End If

        ' Reset on every start and restart, so the priority-frame check runs at least once.
        bValid = False

        ' The carousel data must be loaded before any tool lookup. The tool counts are only
        ' needed, and only read, when the robot does the tool changes.
        LOAD_CAROUSEL() 'LOAD THE CAROUSEL DATA FOR MATCHING UP TOOL CHANGES
        If FabRun.UseRobot Then QRYtools = GetToolCounts() 'GET TOOL COUNTS THAT ALSO MATCH TO THE CAROUSEL POSITION.

        ' Each repetition restarts the inner loop from whatever number txtCurrentPattern holds at
        ' that moment.
        For curFabs = 1 To iTestRunQty

            ' The upper bound is txtTotalPatterns' text, converted implicitly and read once when
            ' the loop starts. For example, current 3 and total 5 give iterations 3, 4 and 5.
            For iPattern = Val(txtCurrentPattern.Text) To txtTotalPatterns.Text
                ' Cleared at the start of each pattern; each pusher position later sets it to the
                ' pusher target.
                FabRun.LastPartTrailPosition = 0
                ' When the pattern shown equals iPrevPattern, nothing is loaded or run for it;
                ' only the parking and next-pattern steps at the bottom of this loop happen.
                ' iPrevPattern is set just before loading, so a pattern number that was already
                ' started is not run again.
                If Val(txtCurrentPattern.Text) = iPrevPattern Then
                Else
                    ' The priority check runs only when priority is not ignored, at least one
                    ' priority frame exists, and no earlier check has already passed.
                    If FabRun.bIgnorePriority = False AndAlso FabRun.lPriorityFrames.Count > 0 AndAlso bValid = False Then
                        'CHECK IF ALL OF THE PRIORITY FRAME PIECES HAVE BEEN CUT, IF IT IS, SCREEN BACK TO CUTLIST TO ENSURE THAT PRIORITY FRAME PIECE IS NOT REPEATED
                        bValid = True
                        ' Any pattern-detail row whose FrameName is a priority frame means
                        ' priority pieces remain in this pattern, so bValid goes back to False and
                        ' the scan stops.
                        For iCounts = 0 To dvPatternDetails.Count - 1
                            If FabRun.lPriorityFrames.Contains(NullCheckStr(dvPatternDetails.Item(iCounts).Item("FrameName"))) Then
                                bValid = False
                                Exit For
                            End If
                        Next
                        'END OF CHECKING PRIORITY FRAME PIECES
                        If bValid Then
                            'CHECK IF LOT DATA HAS PRIORITY FRAME PIECE STILL -- IF HAS, ISSUE PIECE TO LOT
                            Dim sFrames As String
                            ' The priority frame names are turned into text placed directly after
                            ' IN in the query below.
                            sFrames = GetStringFromListOfString(FabRun.lPriorityFrames)
                            Dim dvPriority As DataView
                            ' Finds cut-list rows of this order for priority frames that still
                            ' have pieces left to cut, that is, where Qty is greater than Qty_Cut.
                            dvPriority = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Qty > Qty_Cut AND FrameName IN " & sFrames, DataDB, "", True)
                            If dvPriority.Count > 0 Then
                                ' If the operator agrees, the screen stack is rebuilt as main
                                ' menu, job, cut list, and the part-selection screen is shown. The
                                ' run then never continues here: it ends in an estop, restarts on
                                ' a halt, or exits. If the operator declines, the current pattern
                                ' runs as usual.
                                If OptYesNo("YOU HAVE CUT THE LAST PRIORITY FRAME PART. WOULD YOU LIKE TO SELECT A NEW PART?", False, 0) = True Then
                                    ScreenStack.Clear()
                                    ScreenStack.Push(ShowScreenTypes.MainMenu)
                                    ScreenStack.Push(ShowScreenTypes.Fab1Job)
                                    ScreenStack.Push(ShowScreenTypes.Fab2CutList)
                                    ShowScreen(ShowScreenTypes.Fab3SelectPart, True, False, True)
                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        bContinueFab = False
                                        GoTo RunEngines
                                    Else
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Recorded before the load is tried, so this pattern number is treated as
                    ' started even if loading fails.
                    iPrevPattern = Val(txtCurrentPattern.Text)
                    ' A failed load becomes an estop if the stop button is set, a full restart on
                    ' a halt, and a plain exit otherwise.
                    If GetFabListAndLoad(bContinueFab) = False Then
                        If Stop_Button(0) = True Then
                            GoToEstop(False)
                            Exit Sub
                        ElseIf SystemHalt = True Then
                            GoTo RunEngines
                        Else
                            Exit Sub
                        End If
                    Else
                        ' Read once per loaded pattern, before any cut moves the miter.
                        dCurrentMiterAngle = Yas1.SMPosition(mMiter)
                        Dim ra As CellRange = Nothing
                        ' Load_Defaults(True) is called after a successful load and before the fab
                        ' list is sorted and walked.
                        Load_Defaults(True)

                        ' The position loop walks from the largest pusher position down. Indexes i
                        ' and iCurrentPosition assume this sort, which the end of each pass sets
                        ' again after the cut steps switch it to FabID.
                        dvFabList.Sort = "[Pusher Position] DESC"
                        ' Seeded from the current master pusher position, so a first row already
                        ' at that position is treated like a repeat by the closeness test.
                        CurrentPusherPosition = MASTER_POSITION(0)

                        'SETUP MOTION LOG VIEWS IF NEEDED.
                        If bMotionLog Then
                            ' The per-face log views from the previous pattern are disposed, so
                            ' each pattern starts fresh logs.
                            If Not dvMotionLogTop Is Nothing Then
                                dvMotionLogTop.Dispose()
                                dvMotionLogTop = Nothing
                            End If
                            If Not dvMotionLogBottom Is Nothing Then
                                dvMotionLogBottom.Dispose()
                                dvMotionLogBottom = Nothing
                            End If
                            If Not dvMotionLogFront Is Nothing Then
                                dvMotionLogFront.Dispose()
                                dvMotionLogFront = Nothing
                            End If
                            If Not dvMotionLogBack Is Nothing Then
                                dvMotionLogBack.Dispose()
                                dvMotionLogBack = Nothing
                            End If
                            ' The main log view is created only once and kept across patterns.
                            If dvMotionLogMain Is Nothing Then
                                dvMotionLogMain = GetDataView("SELECT * FROM MotionLog WHERE ID = -1", DataDB, "", True)
                            End If

                            ' Template view of MotionLog filtered on ID -1. Each face whose
                            ' DRILL_TOOLS entry is set (not Nothing, not "NONE", not blank) gets
                            ' its own table copy through ToTable, so the four logs never share
                            ' rows.
                            Dim dvMotionLog As DataView = GetDataView("SELECT * FROM MotionLog WHERE ID = -1", DataDB, "", True)
                            If DRILL_TOOLS(1) IsNot Nothing AndAlso DRILL_TOOLS(1) <> "NONE" AndAlso DRILL_TOOLS(1).Trim() <> "" Then
                                dvMotionLogTop = New DataView(dvMotionLog.ToTable())
                            End If
                            If DRILL_TOOLS(2) IsNot Nothing AndAlso DRILL_TOOLS(2) <> "NONE" AndAlso DRILL_TOOLS(2).Trim() <> "" Then
                                dvMotionLogBottom = New DataView(dvMotionLog.ToTable())
                            End If
                            If DRILL_TOOLS(3) IsNot Nothing AndAlso DRILL_TOOLS(3) <> "NONE" AndAlso DRILL_TOOLS(3).Trim() <> "" Then
                                dvMotionLogFront = New DataView(dvMotionLog.ToTable())
                            End If
                            If DRILL_TOOLS(4) IsNot Nothing AndAlso DRILL_TOOLS(4) <> "NONE" AndAlso DRILL_TOOLS(4).Trim() <> "" Then
                                dvMotionLogBack = New DataView(dvMotionLog.ToTable())
                            End If
                            ' The template is disposed once the per-face copies exist; the copies
                            ' are separate tables.
                            dvMotionLog.Dispose()
                            dvMotionLog = Nothing

                        End If

                        ' On the three listed versions, roller door mRoller4 is switched off once
                        ' the pattern has loaded.
                        If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                            Yas1.TurnOffRollerDoor(mRoller4)
                        End If

                        ' Walks view rows from index 1 upward, so pusher positions decrease.
                        ' Several rows can share a position; one pass of the Do loop below handles
                        ' the whole group, and the closeness test skips the rest.
                        For i = 1 To dvFabList.Count - 1 'CYCLE THROUGH PUSHER POSITIONS
                            ' The front drill mode is reset for each row, before any drilling at
                            ' that position sets it again.
                            FabRun.FrontDrillMode = DrillMode.None
                            ' A row within 0.0005 of the last handled position is skipped, unless
                            ' i is above 1 and it is a CUT directly after a non-CUT row. For
                            ' example, with 42.0 handled, a non-CUT row at 42.0003 is skipped, but
                            ' a CUT row at 42.0003 after a non-CUT row is run.
                            If Abs(CurrentPusherPosition - dvFabList.Item(i).Item("Pusher Position")) < 0.0005 Then
                                'IF THE PUSHER POSITION IS TOO CLOSE TO THE LAST ITEM AND IT IS NOT A CUT, SKIP IT
                                If i > 1 AndAlso dvFabList.Item(i - 1).Item("TYPE") <> "CUT" And dvFabList.Item(i).Item("TYPE") = "CUT" Then
                                Else
                                    Continue For
                                End If
                            End If

                            '''''''''''''''''''''''''''''''''''''
                            'END THE PROGRAM IF A STOP CONDITION HAS BEEN MET.
                            '''''''''''''''''''''''''''''''''''''
                            If Yas1.SMStop = True Then
                                GoToEstop(False)
                                Exit Sub
                            End If
                            If Stop_Button(0) Then
                                GoToEstop(False)
                                Exit Sub
                            End If
                            ' Default of one pass, used when there is no robot or no tool-change
                            ' set.
                            cRowEnd = 1

                            ' The previous position's tool-change view is released before a new
                            ' one is built.
                            If Not dvToolChange Is Nothing Then
                                dvToolChange.Dispose()
                                dvToolChange = Nothing
                            End If

                            If FabRun.UseRobot Then
                                'CREATE A DATAVIEW TO BE USED TO FIND TOOL CHANGES -- SORT BY LOCATION, TOP, BACK, FRONT, BOTTOM -- THIS IS THE PRIORITY ORDER FOR ROBOT
                                Dim dvToolChanges As DataView = New DataView(dvFabList.Table.Copy, "([Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & ") AND (TYPE <> 'CUT') AND (TYPE <> 'TRIM')", "XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                If dvToolChanges.Count > 0 Then
                                    'GET THE TOOLS TOOLCHANGE LIST FOR THE ROBOT.
                                    dvToolChange = GetToolChangeList(dvToolChanges, QRYtools)
                                    ' Widened to every row at this position and sorted by FabID,
                                    ' because DataView.Find searches on the sort key and the
                                    ' lookups below are by FabID.
                                    dvToolChanges.RowFilter = "([Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & ")"
                                    dvToolChanges.Sort = "FabID"

                                    'MANAGE FABLEVEL FROM ROBOT TABLE TO THE XML DATA
                                    For j = 1 To fgFabList.Rows.Count - 1
                                        iTempToolPosition = dvToolChanges.Find(NullCheckLong(fgFabList(j, "FabID")))
                                        If iTempToolPosition > -1 Then
                                            fgFabList(j, "FabLevel") = NullCheckLong(dvToolChanges(iTempToolPosition).Item("FabLevel"))
                                        End If
                                    Next

                                    ' The same copy into dvFabList itself, so the FabLevel filters
                                    ' on the drill views below see the robot's levels.
                                    For j = 0 To dvFabList.Count - 1
                                        iTempToolPosition = dvToolChanges.Find(NullCheckLong(dvFabList(j).Item("FabID")))
                                        If iTempToolPosition > -1 Then
                                            dvFabList.Item(j).Item("FabLevel") = NullCheckLong(dvToolChanges(iTempToolPosition).Item("FabLevel"))
                                        End If
                                    Next

                                    ' Repaints the grid once after all the cell changes.
                                    fgFabList.BeginUpdate()
                                    fgFabList.Refresh()
                                    fgFabList.EndUpdate()
                                    If Not dvToolChanges Is Nothing Then
                                        dvToolChanges.Dispose()
                                        dvToolChanges = Nothing
                                    End If

                                    ' One pass per tool-change set; for example, three sets give
                                    ' three passes of the cRow loop.
                                    cRowEnd = dvToolChange.Count

                                    'FIRST MAKE SURE WE WANT TO ALLOW WHAT ROBOT WANTS TO DO
                                    Dim dvFabListTemp As DataView = New DataView(dvFabList.Table.Copy, "([Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & ") AND (TYPE <> 'CUT') AND (TYPE <> 'TRIM')", "XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                    For q = 0 To dvFabListTemp.Count - 1
                                        Dim bFoundIt As Boolean = False
                                        For v = 0 To dvToolChange.Count - 1
                                            Select Case NullCheckStr(dvFabListTemp.Item(q).Item("Location")).ToUpper.Trim
                                                Case "TOP"
                                                    If NullCheckStr(dvToolChange.Item(v).Item("TOP")).ToUpper.Trim = NullCheckStr(dvFabListTemp.Item(q).Item("Tool")).ToUpper.Trim Then
                                                        If NullCheckLong(dvToolChange.Item(v).Item("FabLevel")) = NullCheckLong(dvFabListTemp.Item(q).Item("FabLevel")) Then
                                                            bFoundIt = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Case "BOTTOM"
                                                    If NullCheckStr(dvToolChange.Item(v).Item("BOTTOM")).ToUpper.Trim = NullCheckStr(dvFabListTemp.Item(q).Item("Tool")).ToUpper.Trim Then
                                                        If NullCheckLong(dvToolChange.Item(v).Item("FabLevel")) = NullCheckLong(dvFabListTemp.Item(q).Item("FabLevel")) Then
                                                            bFoundIt = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Case "FRONT"
                                                    If NullCheckStr(dvToolChange.Item(v).Item("FRONT")).ToUpper.Trim = NullCheckStr(dvFabListTemp.Item(q).Item("Tool")).ToUpper.Trim Then
                                                        If NullCheckLong(dvToolChange.Item(v).Item("FabLevel")) = NullCheckLong(dvFabListTemp.Item(q).Item("FabLevel")) Then
                                                            bFoundIt = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Case "BACK"
                                                    If NullCheckStr(dvToolChange.Item(v).Item("BACK")).ToUpper.Trim = NullCheckStr(dvFabListTemp.Item(q).Item("Tool")).ToUpper.Trim Then
                                                        If NullCheckLong(dvToolChange.Item(v).Item("FabLevel")) = NullCheckLong(dvFabListTemp.Item(q).Item("FabLevel")) Then
                                                            bFoundIt = True
                                                            Exit For
                                                        End If
                                                    End If
                                            End Select
                                        Next
                                        ' A single unmatched row shows the tool-change message and
                                        ' leaves the method directly, without the estop path, the
                                        ' fab log save or the end-of-run cleanup.
                                        If bFoundIt = False Then
                                            'FABLIST IS RUNNING A TOOL THAT IS NOT ON THE TOOLCHANGELIST.
                                            OPTMSG("THERE IS A MISSING TOOL CHANGE." & vbNewLine & "PLEASE CONTACT SOLTALIN GROUP FOR ASSISTANCE WITH THIS ISSUE.", False)
                                            Exit Sub
                                        End If
                                    Next
                                    dvFabListTemp.Dispose()
                                    dvFabListTemp = Nothing
                                End If
                            Else
                                'NO ROBOT - PC TOOL CHANGE ROUTINE
                                cRowEnd = 1
                            End If

                            ' Kept at least 1, so a position whose tool-change view is empty still
                            ' gets one pass for its cuts.
                            If cRowEnd < 1 Then cRowEnd = 1

                            ' One pass per tool-change set. Cuts are run only in the first pass
                            ' (cRow 0); later passes only drill.
                            For cRow = 0 To cRowEnd - 1
                                ' One Do iteration is one attempt at this set. Continue Do after a
                                ' halt retries it from the top, and Exit Do ends it. Cuts already
                                ' marked IsComplete are skipped on a retry.
                                Do
                                    ' Any halt left from the previous attempt is cleared before
                                    ' retrying.
                                    If SystemHalt = True Then
                                        SystemHalt = False
                                    End If
                                    'KILL THE OPTIMIZE MESSAGEBOX
                                    Dim oForms As FormCollection
                                    oForms = Application.OpenForms
                                    ' Walks backward because Close removes the form from
                                    ' OpenForms; walking forward would skip the entry after each
                                    ' closed form.
                                    For iForms = oForms.Count - 1 To 0 Step -1
                                        If oForms(iForms).Name = frmOPTMSG.Name Or oForms(iForms).Name = frmConveyorMSG.Name Then
                                            oForms(iForms).Close()
                                        End If
                                    Next

                                    SystemHalt = False
                                    If FabRun.UseRobot Then
                                        ' Reads set cRow's tool for each face and its FabLevel.
                                        ' With no sets, all four names are blank and FabLevel 0 is
                                        ' used.
                                        If dvToolChange IsNot Nothing AndAlso dvToolChange.Count > 0 Then
                                            NewTopTool = NullCheckStr(dvToolChange.Item(cRow).Item("TOP"))
                                            NewBottomTool = NullCheckStr(dvToolChange.Item(cRow).Item("BOTTOM"))
                                            NewFrontTool = NullCheckStr(dvToolChange.Item(cRow).Item("FRONT"))
                                            NewBackTool = NullCheckStr(dvToolChange.Item(cRow).Item("BACK"))
                                            iCounts = NullCheckLong(dvToolChange.Item(cRow).Item("FabLevel"))
                                        Else
                                            NewTopTool = ""
                                            NewBottomTool = ""
                                            NewFrontTool = ""
                                            NewBackTool = ""
                                            iCounts = 0
                                        End If

                                        ' Only the first pass at a position gets the real cuts;
                                        ' later passes get a view filtered on pusher position -1,
                                        ' so cuts are never repeated.
                                        If cRow = 0 Then
                                            dvCuts = New DataView(dvFabList.Table, "([Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & ") AND (TYPE = 'CUT' OR TYPE = 'TRIM')", "YShift DESC, XPosition", DataViewRowState.CurrentRows)
                                        Else
                                            'MAKE A BLANK DATAVIEW IN CASE FABLIST ONLY HAS ROBOT CUTS THAT NEED TO RUN
                                            dvCuts = New DataView(dvFabList.Table, "([Pusher Position] = -1)", "YShift DESC, XPosition", DataViewRowState.CurrentRows)
                                        End If
                                        ' Each face keeps rows of this position whose Location and
                                        ' Tool match the set and whose FabLevel equals iCounts.
                                        ' The tool name goes between quotes in the filter text.
                                        ' Top and bottom are ordered by XPosition, front and back
                                        ' by ZPosition, each with YShift descending next.
                                        dvTopFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP' AND (Tool = '" & NewTopTool & "') AND (FabLevel = " & iCounts.ToString & ")", "XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBottomFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM' AND (Tool = '" & NewBottomTool & "') AND (FabLevel = " & iCounts.ToString & ")", "XPosition, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)
                                        dvFrontFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT' AND (Tool = '" & NewFrontTool & "') AND (FabLevel = " & iCounts.ToString & ")", "ZPosition, YShift DESC, XPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBackFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK' AND (Tool = '" & NewBackTool & "') AND (FabLevel = " & iCounts.ToString & ")", "ZPosition, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
                                        ' Fab data is refreshed only for faces whose set names a
                                        ' tool.
                                        If NewTopTool.Trim <> "" Then GetFabData(NewTopTool, 1, "")
                                        If NewBottomTool.Trim <> "" Then GetFabData(NewBottomTool, 2, "")
                                        If NewFrontTool.Trim <> "" Then GetFabData(NewFrontTool, 3, "")
                                        If NewBackTool.Trim <> "" Then GetFabData(NewBackTool, 4, "")
                                    Else
                                        'CREATE A DATAVIEW FOR ALL OF THE CUTS
                                        dvCuts = New DataView(dvFabList.Table, "([Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & ") AND (TYPE = 'CUT' OR TYPE = 'TRIM')", "YShift DESC, XPosition", DataViewRowState.CurrentRows)
                                        'CREATE A DATAVIEW FOR ALL OF THE DRILLS
                                        dvTopFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP'", "XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBottomFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM'", "XPosition, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)
                                        dvFrontFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT'", "ZPosition, YShift DESC, XPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBackFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK'", "ZPosition, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
                                    End If

                                    'CHECK IF A NEW TOP DRILL IS NEEDED -- IF ITS EMPTY, WE DON'T NEED A TOOL CHANGE
                                    If NewTopTool <> "" AndAlso dvTopFabs.Count = 0 Then
                                        OPTMSG("THERE IS A MISSING TOOL CHANGE." & vbNewLine & "PLEASE CONTACT SOLTALIN GROUP FOR ASSISTANCE WITH THIS ISSUE.", False)
                                        Exit Sub
                                    End If

                                    'CHECK IF A NEW BOTTOM DRILL IS NEEDED -- IF ITS EMPTY, WE DON'T NEED A TOOL CHANGE
                                    If NewBottomTool <> "" AndAlso dvBottomFabs.Count = 0 Then
                                        OPTMSG("THERE IS A MISSING TOOL CHANGE." & vbNewLine & "PLEASE CONTACT SOLTALIN GROUP FOR ASSISTANCE WITH THIS ISSUE.", False)
                                        Exit Sub
                                    End If

                                    'CHECK IF A NEW FRONT DRILL IS NEEDED -- IF ITS EMPTY, WE DON'T NEED A TOOL CHANGE
                                    If NewFrontTool <> "" AndAlso dvFrontFabs.Count = 0 Then
                                        OPTMSG("THERE IS A MISSING TOOL CHANGE." & vbNewLine & "PLEASE CONTACT SOLTALIN GROUP FOR ASSISTANCE WITH THIS ISSUE.", False)
                                        Exit Sub
                                    End If

                                    'CHECK IF A NEW BACK DRILL IS NEEDED -- IF ITS EMPTY, WE DON'T NEED A TOOL CHANGE
                                    If NewBackTool <> "" AndAlso dvBackFabs.Count = 0 Then
                                        OPTMSG("THERE IS A MISSING TOOL CHANGE." & vbNewLine & "PLEASE CONTACT SOLTALIN GROUP FOR ASSISTANCE WITH THIS ISSUE.", False)
                                        Exit Sub
                                    End If
                                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                                    ''''''            DO ROBOT TOOL CHANGE          ''''''
                                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                                    If FabRun.UseRobot Then
                                        ' With the robot present and enabled, a spindle is changed
                                        ' only when the set names a tool other than the one
                                        ' recorded for it. For each change the drill is switched
                                        ' off, the tool's carousel slot is looked up, the tool is
                                        ' loaded and its fab data reloaded.
                                        If bRobotAvailable AndAlso bUseRobot Then
                                            'IF TOOL ISNT SELECTED THEN JUST LEAVE WHATS IN THE SPINDLE
                                            'COMPARE CURRENT TOP SPINDLE TOOL TO NEXT TOOL
                                            If NewTopTool.Trim = "" OrElse NewTopTool = TopSpindle Then
                                            Else
                                                Yas1.Drill_OFF(1)
                                                Call FIND_TOOL_IN_CAROUSEL(NewTopTool, iTempToolPosition, "TOP")
                                                Yas1.LoadToolFromRobot("TOP", iTempToolPosition, NewTopTool, 2)
                                                GetFabData(NewTopTool, 1, "")
                                            End If

                                            If NewBottomTool.Trim = "" OrElse NewBottomTool = BottomSpindle Then
                                            Else
                                                Yas1.Drill_OFF(2)
                                                Call FIND_TOOL_IN_CAROUSEL(NewBottomTool, iTempToolPosition, "BOTTOM")
                                                Yas1.LoadToolFromRobot("BOTTOM", iTempToolPosition, NewBottomTool, 2)
                                                GetFabData(NewBottomTool, 2, "")
                                            End If

                                            If NewFrontTool.Trim = "" OrElse NewFrontTool = FrontSpindle Then
                                            Else
                                                Yas1.Drill_OFF(3)
                                                Call FIND_TOOL_IN_CAROUSEL(NewFrontTool, iTempToolPosition, "FRONT")
                                                ' Front and back loads pass an extra False argument
                                                ' that top and bottom loads do not.
                                                Yas1.LoadToolFromRobot("FRONT", iTempToolPosition, NewFrontTool, 2, False)
                                                GetFabData(NewFrontTool, 3, "")
                                            End If

                                            If NewBackTool.Trim = "" OrElse NewBackTool = BackSpindle Then
                                            Else
                                                Yas1.Drill_OFF(4)
                                                Call FIND_TOOL_IN_CAROUSEL(NewBackTool, iTempToolPosition, "BACK")
                                                Yas1.LoadToolFromRobot("BACK", iTempToolPosition, NewBackTool, 2, False)
                                                GetFabData(NewBackTool, 4, "")
                                            End If

                                            ' After the changes, the robot position is read back;
                                            ' any status other than 43 calls
                                            ' RobotProblemExitProgram.
                                            sMoveStatus = Yas1.Read_robot_position(True)
                                            If sMoveStatus <> 43 Then 'CALL PROBLEM
                                                RobotProblemExitProgram()
                                            End If
                                        Else
                                            'IT'S NO ROBOT AND WE WANT A TOOL CHANGE FOR THE DRILLS
                                            Dim MakeChanges As New List(Of String)
                                            ' The operator changes tools by hand. Each changed
                                            ' face gets a line like "TOP: old -> new", and the
                                            ' recorded spindle name is updated at once, before the
                                            ' operator has acted.
                                            If NewTopTool.Trim = "" OrElse NewTopTool = TopSpindle Then
                                            Else
                                                MakeChanges.Add("TOP: " & TopSpindle & " -> " & NewTopTool)
                                                TopSpindle = NewTopTool
                                            End If
                                            If NewBottomTool.Trim = "" OrElse NewBottomTool = BottomSpindle Then
                                            Else
                                                MakeChanges.Add("BOTTOM: " & BottomSpindle & " -> " & NewBottomTool)
                                                BottomSpindle = NewBottomTool
                                            End If
                                            If NewFrontTool.Trim = "" OrElse NewFrontTool = FrontSpindle Then
                                            Else
                                                MakeChanges.Add("FRONT: " & FrontSpindle & " -> " & NewFrontTool)
                                                FrontSpindle = NewFrontTool
                                            End If
                                            If NewBackTool.Trim = "" OrElse NewBackTool = BackSpindle Then
                                            Else
                                                MakeChanges.Add("BACK: " & BackSpindle & " -> " & NewBackTool)
                                                BackSpindle = NewBackTool
                                            End If
                                            ' With at least one change, the carousel locations are
                                            ' saved first and all drills are turned off before the
                                            ' heads are moved for the operator.
                                            If MakeChanges.Count > 0 Then
                                                SAVE_CAROUSEL_LOCATIONS()
                                                Dim sTools As String
                                                sTools = "PLEASE MANUALLY CHANGE THE FOLLOWING TOOLS"
                                                For iTools = 0 To MakeChanges.Count - 1
                                                    sTools = sTools & vbNewLine & MakeChanges(iTools)
                                                Next
                                                Yas1.AllDrillsOff()

                                                ' With a shared front drill, the axes go to fixed
                                                ' clearance positions, and front X steps 1 out from
                                                ' its current position. Otherwise LoadTools is
                                                ' called with these arguments instead.
                                                If bHasSharedFrontDrill Then
                                                    Yas1.SMMove(0.125, mTZ)
                                                    Yas1.SMMove(0.125, mBZ)
                                                    Yas1.SMMove(0.125, mBackX)
                                                    Yas1.SMMove(Yas1.SMPosition(mFX) + 1, mFX)
                                                    Yas1.SMMove(0.125, mFZ)
                                                    Yas1.SMMove(32, mBX)
                                                    Yas1.SMMove(32, mTX)
                                                    Yas1.SMMove(0.125, mBackY)
                                                    Yas1.SMMove(7, mBY)
                                                    Yas1.SMMove(7, mTY)
                                                Else
                                                    Yas1.LoadTools("", -1, "", True, False)
                                                End If

                                                'NOTE WITH NON-ROBOT PLEASE TAKE YOUR HANDS OFF OF THE DRILLS AND SLIDES WHEN YOU ANSWER OK!!
                                                OptOK(sTools, False, 12)

                                                ' The stop state is checked again after the operator
                                                ' confirms, since the operator may have stopped the
                                                ' machine meanwhile.
                                                If Yas1.SMStop Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf Stop_Button(0) Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                End If
                                                ' After the manual change the motors are found again
                                                ' and all four slots reload fab data, even those
                                                ' with blank names. Then bottom X returns to its
                                                ' home position.
                                                Yas1.FindYasMotors()
                                                GetFabData(NewTopTool, 1, "")
                                                GetFabData(NewBottomTool, 2, "")
                                                GetFabData(NewFrontTool, 3, "")
                                                GetFabData(NewBackTool, 4, "")
                                                Yas1.SMMoveAxisToHomePosition(mBX, 0)
                                            End If
                                        End If
                                    End If

                                    'CHECK IF THERE ARE CUTS AT THIS PUSHER POSITION
                                    If dvCuts.Count > 0 Then
                                        bCutting = True
                                    Else
                                        bCutting = False
                                    End If

                                    ' Extra retract distances start at zero on every attempt.
                                    ' CheckForCollisionsIntermediate runs before they are read
                                    ' below, but only when the position has no cuts.
                                    dExtraRetract(1) = 0
                                    dExtraRetract(2) = 0
                                    dExtraRetract(3) = 0
                                    dExtraRetract(4) = 0

                                    ' With cuts and no miter, all drills are turned off before
                                    ' cutting.
                                    If dvCuts.Count > 0 Then
                                        If bHasMiter = False Then
                                            Yas1.AllDrillsOff()
                                        End If
                                    Else
                                        'IF THERE ARE CUTS THAT NEED TO BE RUN -- SKIP THIS FUNCTION
                                        CheckForCollisionsIntermediate(dvTopFabs, dvFrontFabs, dvBottomFabs, dvBackFabs, True)
                                    End If
                                    'CHECK IF EXTRA SPACE IS NEEDED TO MOVE OUT RIVET REMOVER
                                    If mTZ <> -1 Then
                                        If dExtraRetract(1) > 0 Then
                                            If Yas1.SMPosition(mTZ) - dExtraRetract(1) < MinDim(mTZ) Then
                                                Yas1.SMMove(MinDim(mTZ), mTZ)
                                            Else
                                                Yas1.SMMove(Yas1.SMPosition(mTZ) - dExtraRetract(1), mTZ)
                                            End If
                                            If Stop_Button(0) = True Then
                                                GoToEstop(False)
                                                Exit Sub
                                            ElseIf SystemHalt = True Then
                                                SystemHalt = False
                                                Continue Do
                                            End If
                                        End If
                                    End If

                                    If mBZ <> -1 Then
                                        If dExtraRetract(2) > 0 Then
                                            If Yas1.SMPosition(mBZ) - dExtraRetract(2) < MinDim(mBZ) Then
                                                Yas1.SMMove(MinDim(mBZ), mBZ)
                                            Else
                                                Yas1.SMMove(Yas1.SMPosition(mBZ) - dExtraRetract(2), mBZ)
                                            End If
                                            If Stop_Button(0) = True Then
                                                GoToEstop(False)
                                                Exit Sub
                                            ElseIf SystemHalt = True Then
                                                SystemHalt = False
                                                Continue Do
                                            End If
                                        End If
                                    End If

                                    If mFX <> -1 Then
                                        If dExtraRetract(3) > 0 Then
                                            ' With a shared front drill, the front retract move is
                                            ' left out, but the stop and halt checks after it
                                            ' still run.
                                            If bHasSharedFrontDrill Then
                                                'REMOVE RIVET REMOVER KNIFE LOWERING FOR NEW FRONT DRILL SHARING WITH TOP & BOTTOM.
                                            Else
                                                If Yas1.SMPosition(mFX) - dExtraRetract(3) < MinDim(mFX) Then
                                                    Yas1.SMMove(MinDim(mFX), mFX)
                                                Else
                                                    Yas1.SMMove(Yas1.SMPosition(mFX) - dExtraRetract(3), mFX)
                                                End If
                                            End If
                                            If Stop_Button(0) = True Then
                                                GoToEstop(False)
                                                Exit Sub
                                            ElseIf SystemHalt = True Then
                                                SystemHalt = False
                                                Continue Do
                                            End If
                                        End If
                                    End If

                                    If mBackX <> -1 Then
                                        If dExtraRetract(4) > 0 Then
                                            If Yas1.SMPosition(mBackX) - dExtraRetract(4) < MinDim(mBackX) Then
                                                Yas1.SMMove(MinDim(mBackX), mBackX)
                                            Else
                                                Yas1.SMMove(Yas1.SMPosition(mBackX) - dExtraRetract(4), mBackX)
                                            End If

                                            If Stop_Button(0) = True Then
                                                GoToEstop(False)
                                                Exit Sub
                                            ElseIf SystemHalt = True Then
                                                SystemHalt = False
                                                Continue Do
                                            End If
                                        End If
                                    End If

                                    'SELECT THE ROWS OF THIS PUSHER POSITION IN THE FAB LIST
                                    iCurrentPosition = i
                                    ' Scans forward while rows share row i's pusher position,
                                    ' stopping at the end of the view. For example, rows 3 to 5 at
                                    ' 42.0 and row 6 at 38.0 give 6; a group that runs to the end
                                    ' gives the row count.
                                    Do While dvFabList.Item(iCurrentPosition).Item("Pusher Position") = dvFabList.Item(i).Item("Pusher Position")
                                        iCurrentPosition += 1
                                        If iCurrentPosition = dvFabList.Count Then Exit Do
                                    Loop
                                    ' Grid rows are the view index plus one, so view rows 3 to 5
                                    ' in that example select grid rows 4 to 6.
                                    ra.r1 = i + 1
                                    ra.r2 = iCurrentPosition
                                    fgFabList.Select(ra)
                                    ' Lets the grid paint the selection before motion starts.
                                    My.Application.DoEvents()
                                    Yas1.TurnOnOutput(YELLOW_LIGHT)
                                    ' After a backup, the pusher first goes to 0.1 past the
                                    ' previous position; CurrentPusherPosition still holds that
                                    ' previous position here.
                                    If bJustBackedUp Then
                                        Yas1.SMMove(CurrentPusherPosition + 0.1, mPusher)
                                        If Stop_Button(0) = True Then
                                            GoToEstop(False)
                                            Exit Sub
                                        ElseIf SystemHalt = True Then
                                            SystemHalt = False
                                            Continue Do
                                        End If
                                        bJustBackedUp = False
                                    End If
                                    ' From here on, the current position is row i's pusher
                                    ' position, and BackUpMove starts at zero for this move.
                                    CurrentPusherPosition = dvFabList.Item(i).Item("Pusher Position")
                                    MASTER_POSITION(0) = dvFabList.Item(i).Item("Pusher Position")
                                    BackUpMove = 0

                                    Dim bSkipPusherMoves As Boolean = False
                                    ' With TestSettings.bSkipPusherMoves set, the pusher is not
                                    ' moved at this position at all.
                                    If TestSettings.bSkipPusherMoves = False Then

                                        'FOR NON 1400 IT ALWAYS HITS THE HARD STOP CAUSING LOSS OF ORIGIN IF BACK COMING OUT OF TRIM, DON'T TRIM IF SUCH
                                        If Not (RhinoVersion = RV.v1400 AndAlso bIs3_0 = False AndAlso dvFabList.Item(i).Item("Type") = "TRIM" AndAlso Output_Array(ROLL_S_IN) = False) And Not Mfg.ToUpper.Contains("BRIVATIA") Then
                                            If Yas1.SMPosition(mPusher) > FabRun.CurrentPartLength + (SawToHSawIn - 2) Then
                                                SafeZoneCheckNew(FabRun.CurrentPartLength + (SawToHSawIn - 2), False, False)
                                                Yas1.SMMove(FabRun.CurrentPartLength + (SawToHSawIn - 2), mPusher)
                                                If Stop_Button(0) = True Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf SystemHalt = True Then
                                                    SystemHalt = False
                                                    Continue Do
                                                End If
                                            End If
                                            ' Whenever the pre-move branch is entered, the later
                                            ' safe-zone check is told to skip pusher moves.
                                            bSkipPusherMoves = True
                                        End If

                                        ' The safe-zone check at the target runs before the pusher
                                        ' is commanded there.
                                        SafeZoneCheckNew(MASTER_POSITION(0), bSkipPusherMoves, False)

                                        If Stop_Button(0) = True Then
                                            GoToEstop(False)
                                            Exit Sub
                                        ElseIf SystemHalt = True Then
                                            Continue Do
                                        End If

                                        'MOVE THE PUSHER INTO POSITION
                                        bPusherInPosition = False

                                        ' On that version without bIs3_0 and with
                                        ' bClampOnlyFurthest, both feed roll outputs are switched
                                        ' off before the pusher moves.
                                        If RhinoVersion = RV.v1400 AndAlso bIs3_0 = False AndAlso bClampOnlyFurthest = True Then
                                            Yas1.TurnOffOutput(ROLL_F_IN)
                                            Yas1.TurnOffOutput(ROLL_F_OUT)
                                        End If

                                        ' A slow move covers the whole distance slowly when it is
                                        ' under 8.5. Otherwise the first 8.5 goes slowly and the
                                        ' rest at normal speed. For example, pusher 50 and target
                                        ' 30: slow to 41.5, then a timeout of 11.5 divided by Vel.
                                        If NEXT_MOVE_SLOW Then
                                            If Yas1.SMPosition(mPusher) - MASTER_POSITION(0) < 8.5 Then
                                                dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / SlowMoveVelocity
                                                Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), SlowMoveVelocity)
                                            Else
                                                Yas1.SMVelMove(Yas1.SMPosition(mPusher) - 8.5, mPusher, SlowMoveVelocity)
                                                dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / Vel(mPusher)
                                                SafeZoneCheckNew(MASTER_POSITION(0), False, False)
                                                Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), 0)
                                            End If
                                            If Stop_Button(0) = True Then
                                                GoToEstop(False)
                                                Exit Sub
                                            ElseIf SystemHalt = True Then
                                                Continue Do
                                            End If
                                            ' The slow request applies to one move only and is
                                            ' consumed here.
                                            NEXT_MOVE_SLOW = False
                                        Else
                                            ' The timeout is the distance divided by the velocity;
                                            ' for example, 20 to go at 4 per second gives 5.
                                            dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / Vel(mPusher)
                                            'PART IS OVERHANGING A LOT SO WE NEED TO HELP IT NOSE DIVE WHEN A SMALL PART IS LOADED.
                                            'IF BACKUP IS NOT 0, THEN WE NEED TO PUT THE BACKUP DISTANCE ON THE END OF THE MOVE SO WE PULL IT OUT A BIT.
                                            If BackUpMove > 0 AndAlso RhinoVersion = RV.v100 AndAlso CLAMP_SAW <> -1 AndAlso ROLL_S_OUT = -1 Then
                                                Yas1.SMMove(BackUpMove, mPusher)
                                                Yas1.SMVelMove(MASTER_POSITION(0), mPusher, MeasureVelocity)
                                                'IF COMING BACK IN AND MOVING TO A LEAD AND FURTHER ON LINE, LEAVE THE SAW DOWN, OTHERWISE PICKUP THE SAW AND MOVE IT BACK IN SLOWLY AS PART COULD GET DRIVEN INTO AND STUCK AGAINST SAWBLADE.
                                            ElseIf bIsOld1400 = False AndAlso dvCuts.Count > 0 AndAlso NullCheckStr(dvCuts(0).Item("StickEnd")) = "LEAD" AndAlso ROLL_S_IN <> -1 AndAlso ROLL_F_IN <> -1 AndAlso Output_Array(ROLL_F_IN) = False AndAlso FabRun.DoorMachineMode <> DoorMode.Door Then
                                                'IF SAW WASNT ALREADY ROLLING INTO FEED AND WE GOING OUT TO A FURTHER POSITION, THEN BACK UP THE PART A FEW INCHES AND SEND THE PART.
                                                If Yas1.SMPosition(mPusher) - MASTER_POSITION(0) > SawToHSawIn AndAlso SawToHSawIn > 3 AndAlso Output_Array(ROLL_S_IN) = False Then
                                                    ' On a lead cut, when the pusher is more than
                                                    ' SawToHSawIn away, SawToHSawIn is over 3, and
                                                    ' ROLL_S_IN is off, the part first goes to 2 past
                                                    ' the target; the rest is done slowly. For example,
                                                    ' target 30, pusher 45 and 10 give a move to 32,
                                                    ' then slowly to 30.
                                                    If MASTER_POSITION(0) + 2 < Yas1.SMPosition(mPusher) Then
                                                        Yas1.SMMove(MASTER_POSITION(0) + 2, mPusher)
                                                        SafeZoneCheckNew(MASTER_POSITION(0), False, False)
                                                    End If
                                                End If
                                                dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / SlowMoveVelocity
                                                Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), SlowMoveVelocity)
                                            Else
                                                ' A trail-end cut moves at half the pusher velocity,
                                                ' with the timeout matched to it. Other cuts keep
                                                ' the full-velocity timeout computed above.
                                                If dvCuts.Count > 0 AndAlso NullCheckStr(dvCuts(0).Item("StickEnd")) = "TRAIL" Then
                                                    dCheckPusherTimeOut = (Yas1.SMPosition(mPusher) - MASTER_POSITION(0)) / (Vel(mPusher) / 2)
                                                    Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), Vel(mPusher) / 2)
                                                Else
                                                    Yas1.Y_UnattendedMove(mPusher, MASTER_POSITION(0), 0)
                                                End If
                                            End If

                                        End If
                                        bJustBackedUp = False
                                    End If

                                    ' The trailing position of the part is recorded even when
                                    ' pusher moves were skipped.
                                    FabRun.LastPartTrailPosition = MASTER_POSITION(0)
                                    bFabRunning = True
                                    'GET THE PLUNGER ADJUSTMENT READY FOR STROKE MOVES.
                                    PlungerAdjustment = 0
                                    bPlunged = False

                                    If dvCuts.Count > 0 Then
                                        For i2 = 0 To dvCuts.Count - 1
                                            ' Cuts already marked complete are skipped, so a retry
                                            ' of this pass does not cut them twice.
                                            If dvCuts(i2).Item("IsComplete") = True Then Continue For
                                            ' On the listed pusher versions the cut is done by
                                            ' hand: the part is removed, and the operator confirms
                                            ' with Continue before the next cut position.
                                            If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Then
                                                If Yas1.SMStop Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf Stop_Button(0) = True Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf SystemHalt = True Then
                                                    Continue Do
                                                End If
                                                ' FabID sort is needed for Find. From here until the
                                                ' end of the pass, dvFabList indexes follow FabID
                                                ' order.
                                                dvFabList.Sort = "FabID"
                                                iTempToolPosition = dvFabList.Find(NullCheckLong(dvCuts.Item(i2).Item("FabID")))
                                                dvFabList.Item(iTempToolPosition).Item("StartTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")

                                                '#######################################################################################
                                                ' DO THE CUT HERE!!!
                                                '#######################################################################################
                                                If dvCuts.Item(i2).Item("Type") <> "TRIM" Then
                                                    ' Non-trim cuts remove the cut part to the outfeed
                                                    ' and run the QC check; trims skip both.
                                                    If RemovePart(OutfeedCuts) = False Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop(False)
                                                            Exit Sub
                                                        End If
                                                        Continue Do
                                                    End If
                                                    QCCheck() 'CHECK IF ITS TIME FOR A QC GRAB
                                                End If
                                                Yas1.CheckPusherPosition() 'TRY TO BE SURE PUSHER IS REALLY IN POSITION

                                                lblStatus.Text = "PRESS CONTINUE TO MOVE TO NEXT CUT POSITION"
                                                lblStatus.Refresh()
                                                FindContinue()
                                                If Stop_Button(0) = True Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf SystemHalt = True Then
                                                    Continue Do
                                                End If

                                                'END OF CUTS AND THIS IS LAST SGL CUT
                                                If i = dvFabList.Count - 1 Then
                                                    ' On the last row a drop is made; otherwise, for
                                                    ' non-trim cuts, the next record is selected.
                                                    If ManageDrop(True, False, Val(txtDrop.Text), dvCuts.Item(i2).Item("Angle"), dvCuts.Item(i2).Item("Location")) = False Then
                                                        If Stop_Button(0) = True Then
                                                            GoToEstop(False)
                                                            Exit Sub
                                                        End If
                                                        Continue Do
                                                    End If
                                                Else
                                                    If dvCuts.Item(i2).Item("Type") <> "TRIM" Then
                                                        btnNextRecord_Click(Nothing, Nothing)
                                                        ' Stop_Button(0) is cleared after the record
                                                        ' advance, so the checks that follow do not see a
                                                        ' stop from that step.
                                                        Stop_Button(0) = False
                                                    End If
                                                End If
                                                ' Times are stored as text in MM/dd/yyyy HH:mm:ss
                                                ' form. IsComplete lets a retry skip this cut.
                                                dvFabList.Item(dvFabList.Find(dvCuts.Item(i2).Item("FabID"))).Item("EndTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                                                dvFabList.Item(dvFabList.Find(dvCuts.Item(i2).Item("FabID"))).Item("IsComplete") = True

                                            Else
                                                ' Automatic cut path: the pusher position is
                                                ' confirmed and the stop state checked before timing
                                                ' starts.
                                                Yas1.CheckPusherPosition() 'TRY TO BE SURE PUSHER IS REALLY IN POSITION
                                                If Stop_Button(0) = True Then
                                                    GoToEstop(False)
                                                    Exit Sub
                                                ElseIf SystemHalt = True Then
                                                    Continue Do
                                                End If

                                                dvFabList.Sort = "FabID"
                                                iTempToolPosition = dvFabList.Find(NullCheckLong(dvCuts.Item(i2).Item("FabID")))
                                                dvFabList.Item(iTempToolPosition).Item("StartTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")

                                                dLastCutPosition = 0
                                                'CHECK FOR BEVEL CUTS ON LEAD END WITH ANGLE NOT AT 90
                                                'IF BEVEL CUT AT LEAD END, AND ANGLE IS NOT 90, WE HAVE TO ADJUST AMOUNT CUT OFF.
                                                If NullCheckStr(dvCuts(i2).Item("Location")) = "BEVEL" AndAlso NullCheckStr(dvCuts(i2).Item("StickEnd")) = "LEAD" AndAlso NullCheckNum(dvCuts(i2).Item("Angle"), 0) <> 90 Then
                                                    dAngle = NullCheckNum(dvCuts(i2).Item("Angle"), 0)
                                                Else
                                                    If dAngle > 0 Then
                                                        dLastCutPosition = AngleCutAdd(dAngle, FabRun.PartHeight, True)
                                                    End If

                                                    dAngle = 0
                                                End If

                                                If dvCuts.Item(i2).Item("Type") = "TRIM" Then
                                                    ' Without a miter, a trim makes the next pusher move
                                                    ' slow.
                                                    If bHasMiter = False Then
                                                        NEXT_MOVE_SLOW = True
                                                    End If
                                                    ' The first trim with backcut passes True, True as
                                                    ' the third and fourth arguments; other trims pass
                                                    ' True, False.
                                                    If bBackcut And i2 = 0 Then
                                                        If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, True, True, dvCuts.Item(i2).Item("Location"), 0, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                            If Stop_Button(0) Then
                                                                GoToEstop(False)
                                                                Exit Sub
                                                            End If
                                                            Continue Do
                                                        End If
                                                    Else
                                                        If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, True, False, dvCuts.Item(i2).Item("Location"), 0, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                            If Stop_Button(0) Then
                                                                GoToEstop(False)
                                                                Exit Sub
                                                            End If
                                                            Continue Do
                                                        ElseIf dvCuts.Item(i2).Item("Location") = "BEVEL" And mBevel <> -1 Then
                                                            'RAISE THE PART OFF OF THE STOPS AFTER A CUT ON A BEVEL POSITION,
                                                            'OTHERWISE THE BEVEL WILL CRASH INTO THE REAR PART OF THE PIECE.
                                                            If FabRun.LeadTrim > 3 Then
                                                                If Yas1.SMMove(MinDim(mBevelStroke) + 0.125, mBevelStroke) = False Then
                                                                    Exit Sub
                                                                ElseIf Stop_Button(0) = True Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                ElseIf SystemHalt = True Then
                                                                    SystemHalt = False
                                                                    Continue Do
                                                                End If
                                                                If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                Else
                                                                    Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                    If TestSettings.bTestRun = False Then
                                                                        OPTMSG("REMOVE SMALL PART", False)
                                                                    End If
                                                                    Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                End If
                                                            End If
                                                        Else
                                                            ' Right-to-left feed with the angle under 90 by more
                                                            ' than 0.001 (for example 45, since 45 - 90 is -45):
                                                            ' the stroke moves out, the saws stop, and the
                                                            ' operator removes the small part.
                                                            If mStroke <> -1 AndAlso FEED_LEFT_TO_RIGHT = False And dvCuts.Item(i2).Item("Angle") - 90 < -0.001 Then 'CHECK IF IS BEVEL INTO FEED CUT, MOVE OUT OF WAY
                                                                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke) 'negative angle is moving out of the way
                                                                If Stop_Button(0) Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                If SystemHalt = True Then
                                                                    SystemHalt = False
                                                                    Continue Do
                                                                End If
                                                                'CHECK IF A DROP DURING LONG TRAILING TRIM ON MITERS, PICKUP SAW TO KEEP FROM CRASHING INTO PIECE.
                                                                If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                Else
                                                                    Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                    If TestSettings.bTestRun = False Then
                                                                        OPTMSG("REMOVE SMALL PART", False)
                                                                    End If
                                                                    Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                End If
                                                            ElseIf bHasMiter AndAlso FEED_LEFT_TO_RIGHT And dvCuts.Item(i2).Item("Angle") - 90 > 0.001 Then 'CHECK IF IS BEVEL INTO FEED CUT, MOVE OUT OF WAY
                                                                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                                If Stop_Button(0) Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                If SystemHalt = True Then
                                                                    SystemHalt = False
                                                                    Continue Do
                                                                End If
                                                                'CHECK IF A DROP DURING LONG TRAILING TRIM ON MITERS, PICKUP SAW TO KEEP FROM CRASHING INTO PIECE.
                                                                If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                Else
                                                                    Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                    If TestSettings.bTestRun = False Then
                                                                        OPTMSG("REMOVE SMALL PART", False)
                                                                    End If
                                                                    Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                End If
                                                            ElseIf bHasMiter AndAlso TempLeadTrim > 2.25 Then
                                                                If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                Else
                                                                    Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                    If TestSettings.bTestRun = False Then
                                                                        OPTMSG("REMOVE SMALL PART", False)
                                                                    End If
                                                                    Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                    TempLeadTrim = 0
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Else
                                                    'NOT A LINE TYPE CUT -- A MITER OR BEVEL TYPE
                                                    If bBackcut And i2 = 0 Then
                                                        ' The first cut with backcut passes False, True
                                                        ' whatever the feed direction or stick end; both
                                                        ' feed-direction branches pass the same arguments.
                                                        If dvCuts.Item(i2).Item("StickEnd") = "LEAD" Then
                                                            'MAKE SURE TO CUT THE BEVEL/MITER POSITION WITH THE SAW CLEARED
                                                            If FEED_LEFT_TO_RIGHT Then
                                                                If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                    If Stop_Button(0) Then
                                                                        GoToEstop(False)
                                                                        Exit Sub
                                                                    End If
                                                                    Continue Do
                                                                End If
                                                            Else
                                                                If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                    If Stop_Button(0) Then
                                                                        GoToEstop(False)
                                                                        Exit Sub
                                                                    End If
                                                                    Continue Do
                                                                End If
                                                            End If
                                                        Else
                                                            If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                If Stop_Button(0) Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                Continue Do
                                                            End If
                                                        End If
                                                    Else
                                                        ' A lead cut without backcut compares the previous
                                                        ' pattern row's TrailAngle with this row's
                                                        ' LeadAngle. Left to right passes True when the
                                                        ' difference is under 0.001; right to left passes
                                                        ' True when it is over 0.001. For example, 45
                                                        ' against 45 gives True left to right and False
                                                        ' right to left.
                                                        If dvCuts.Item(i2).Item("StickEnd") = "LEAD" Then
                                                            'MAKE SURE TO CUT THE BEVEL/MITER POSITION WITH THE SAW CLEARED
                                                            'IF THIS IS LEAD CUT ON TRAILING ANGLED PART YOU MUST ADD THE DIST INTO THE STICK TO GET CORRECT DIMENSION WHEN YOU ADD LAST PART LENGTH
                                                            If FEED_LEFT_TO_RIGHT Then
                                                                ' Reads the row above the current pattern-detail
                                                                ' row.
                                                                If Val(fgPatternDetails(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails(fgPatternDetails.Row, "LeadAngle")) < 0.001 Then
                                                                    If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, True, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                        If Stop_Button(0) Then
                                                                            GoToEstop(False)
                                                                            Exit Sub
                                                                        End If
                                                                        Continue Do
                                                                    End If
                                                                Else
                                                                    If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                        If Stop_Button(0) Then
                                                                            GoToEstop(False)
                                                                            Exit Sub
                                                                        End If
                                                                        Continue Do
                                                                    End If
                                                                End If
                                                            Else
                                                                If Val(fgPatternDetails(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails(fgPatternDetails.Row, "LeadAngle")) > 0.001 Then
                                                                    If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, True, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                        If Stop_Button(0) Then
                                                                            GoToEstop(False)
                                                                            Exit Sub
                                                                        End If
                                                                        Continue Do
                                                                    End If
                                                                Else
                                                                    If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, True, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                        If Stop_Button(0) Then
                                                                            GoToEstop(False)
                                                                            Exit Sub
                                                                        End If
                                                                        Continue Do
                                                                    End If
                                                                End If
                                                            End If
                                                        Else
                                                            'THIS IS A TRAIL CUT
                                                            If ExecuteCutorTrim(dvCuts.Item(i2).Item("Angle"), dCurrentMiterAngle, False, False, dvCuts.Item(i2).Item("Location"), dLastCutPosition, NullCheckStr(dvCuts.Item(i2).Item("StickEnd")), dvCuts.Item(i2).Item("Pusher Position"), False) = False Then
                                                                If Stop_Button(0) Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                Continue Do
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                'IF BEVEL CUT AT LEAD END, AND ANGLE OTHER THEN 90, WE HAVE TO SEND PART STROKE ADJUSTMENT
                                                If dvCuts.Item(i2).Item("Location") = "BEVEL" And mBevel <> -1 Then
                                                    If dvCuts.Item(i2).Item("StickEnd") = "LEAD" Then
                                                        If dvCuts.Item(i2).Item("Angle") > 90 Then
                                                            FabRun.CurrentPartLength = MASTER_POSITION(0) + (AngleCutAdd(dvCuts.Item(i2).Item("Angle"), FabRun.PartHeight, False) - AngleKerf(dvCuts.Item(i2).Item("Angle"), BevelKerf) + BevelAdjust(dvCuts.Item(i2).Item("Angle")) - YOffset(mBevelStroke))
                                                        Else
                                                            FabRun.CurrentPartLength = MASTER_POSITION(0) + BevelAdjust(dvCuts.Item(i2).Item("Angle")) + YOffset(mBevelStroke)
                                                        End If
                                                    Else
                                                        FabRun.CurrentPartLength = FabRun.CurrentPartLength - Val(fgPatternDetails(fgPatternDetails.Row, "LENGTH")) - AngleKerf(dvCuts.Item(i2).Item("Angle"), BevelKerf)
                                                    End If
                                                Else
                                                    FabRun.CurrentPartLength = MASTER_POSITION(0)
                                                End If

                                                'IF THIS IS LEAD CUT ON MITERED PART THEN MAKE SURE ITS NOT LAST TRIM
                                                If dvCuts.Item(i2).Item("StickEnd") = "LEAD" Then
                                                    ' After a lead cut on a miter machine, the miter may
                                                    ' be moved early to the current row's trail angle,
                                                    ' and the bevel box swapped when the trail type
                                                    ' differs.
                                                    If bHasMiter Then
                                                        'IF ITS POSSIBLE TO MOVE TO TRAIL THEN DO SO
                                                        If Not (fgPatternDetails(fgPatternDetails.Row, "TrailAngleType") = "MITER" AndAlso Val(fgPatternDetails(fgPatternDetails.Row, "TrailAngle")) > MinDim(mMiter)) And Val(fgPatternDetails(fgPatternDetails.Row, "TrailAngle")) < MaxDim(mMiter) Then
                                                            Yas1.Y_UnattendedMove(mMiter, Val(fgPatternDetails(fgPatternDetails.Row, "TrailAngle")), 0)
                                                        End If
                                                        'IF THE BEVEL BOX HAS ONE ANGLE, WE NEED TO MOVE THE PART UP HERE BEFORE MOVING THE CARRIAGE
                                                        If mBevel <> -1 AndAlso dvCuts.Item(i2).Item("Location") <> fgPatternDetails(fgPatternDetails.Row, "TrailAngleType") Then
                                                            ' For a MITER trail, the bevel drive is jogged with
                                                            ' zero arguments, the bevel stroke goes to 0.125 (a
                                                            ' failure returns), and the bevel turns to 180. For
                                                            ' a BEVEL trail, the saw jog trigger is turned off
                                                            ' and the stroke goes to 0.125.
                                                            If fgPatternDetails(fgPatternDetails.Row, "TrailAngleType") = "MITER" Then
                                                                'NOW MOVE THE STROKE INTO POSITION.
                                                                Yas1.SMJog(mBevelDrive, 0, 0)
                                                                If Yas1.SMMove(0.125, mBevelStroke) = False Then
                                                                    Exit Sub
                                                                ElseIf Stop_Button(0) = True Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                ElseIf SystemHalt = True Then
                                                                    SystemHalt = False
                                                                    Continue Do
                                                                End If

                                                                Yas1.Y_UnattendedMove(mBevel, 180, 0)
                                                            ElseIf fgPatternDetails(fgPatternDetails.Row, "TrailAngleType") = "BEVEL" Then
                                                                Yas1.YasTriggerJog(SAW_MOTOR, False)
                                                                Yas1.Y_UnattendedMove(mStroke, 0.125, 0)
                                                            End If
                                                        End If

                                                        ' On a non-trim lead cut with backcut, the part is
                                                        ' removed and checked; the drop happens one row
                                                        ' earlier than in the other paths, at the
                                                        ' second-to-last index.
                                                        If bBackcut And dvCuts.Item(i2).Item("Type") <> "TRIM" Then
                                                            If RemovePart(OutfeedCuts) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                Continue Do
                                                            End If
                                                            QCCheck() 'CHECK IF ITS TIME FOR A QC GRAB
                                                            If i = dvFabList.Count - 2 Then
                                                                If ManageDrop(True, True, Val(txtDrop.Text), dvCuts.Item(i2).Item("Angle"), dvCuts.Item(i2).Item("Location")) = False Then
                                                                    If Stop_Button(0) = True Then
                                                                        GoToEstop(False)
                                                                        Exit Sub
                                                                    End If
                                                                    Continue Do
                                                                End If
                                                            End If
                                                            btnNextRecord_Click(Nothing, Nothing)
                                                            Stop_Button(0) = False
                                                        Else
                                                            'CHECK IF THE LEAD TRIM FOR MITERED PART IS THE LAST TRIM.
                                                            If fgPatternDetails.Row <> 1 Then
                                                                If FEED_LEFT_TO_RIGHT Then
                                                                    ' Left to right, a trail-lead difference under 0.001
                                                                    ' moves the stroke clear, stops the saws and asks
                                                                    ' for the small part to be removed.
                                                                    If Val(fgPatternDetails(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails(fgPatternDetails.Row, "LeadAngle")) < 0.001 Then
                                                                        Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                                        If Stop_Button(0) Then
                                                                            GoToEstop(False)
                                                                            Exit Sub
                                                                        End If
                                                                        If SystemHalt = True Then
                                                                            SystemHalt = False
                                                                            Continue Do
                                                                        End If
                                                                        If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                            GoToEstop(False)
                                                                            SystemHalt = False
                                                                            Exit Sub
                                                                        Else
                                                                            Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                            If TestSettings.bTestRun = False Then
                                                                                OPTMSG("REMOVE SMALL PART", False)
                                                                            End If
                                                                            Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                        End If
                                                                    End If
                                                                Else
                                                                    ' Right to left, a difference over 0.001 does the
                                                                    ' same, except when this row's lead type is BEVEL.
                                                                    If Val(fgPatternDetails(fgPatternDetails.Row - 1, "TrailAngle")) - Val(fgPatternDetails(fgPatternDetails.Row, "LeadAngle")) > 0.001 Then
                                                                        If fgPatternDetails(fgPatternDetails.Row, "LeadAngleType") = "BEVEL" Then
                                                                            'BYPASS NOT MOVING OUT
                                                                        Else
                                                                            Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                                                                            If Stop_Button(0) Then
                                                                                GoToEstop(False)
                                                                                Exit Sub
                                                                            End If
                                                                            If SystemHalt = True Then
                                                                                SystemHalt = False
                                                                                Continue Do
                                                                            End If
                                                                            If Yas1.StopSawsWaitForCompleteStop = False Then
                                                                                GoToEstop(False)
                                                                                SystemHalt = False
                                                                                Exit Sub
                                                                            Else
                                                                                Yas1.TurnOnOutput(GREEN_LIGHT)
                                                                                If TestSettings.bTestRun = False Then
                                                                                    OPTMSG("REMOVE SMALL PART", False)
                                                                                End If
                                                                                Yas1.TurnOffOutput(GREEN_LIGHT)
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Else

                                                    ' After a trail cut on a miter machine, and unless
                                                    ' this is the last pattern row, the miter may be
                                                    ' moved early to the next row's lead angle. The
                                                    ' bevel box is swapped when the next lead type
                                                    ' differs.
                                                    If bHasMiter Then
                                                        'CHECK IF ITS POSSIBLE TO MOVE TO LEAD ANGLE OF THE NEXT PIECE AND DO IT.
                                                        If Not fgPatternDetails.Row + 1 = fgPatternDetails.Rows.Count Then
                                                            If Not (dvCuts.Item(i2).Item("Location") = "MITER" AndAlso Val(fgPatternDetails(fgPatternDetails.Row + 1, "LeadAngle")) > MinDim(mMiter) AndAlso fgPatternDetails(fgPatternDetails.Row + 1, "LeadAngleType") = "MITER") And Val(fgPatternDetails(fgPatternDetails.Row + 1, "TrailAngle")) < MaxDim(mMiter) Then
                                                                Yas1.Y_UnattendedMove(mMiter, Val(fgPatternDetails(fgPatternDetails.Row + 1, "LeadAngle")), 0)
                                                            End If
                                                            If mBevel <> -1 AndAlso dvCuts.Item(i2).Item("Location") <> fgPatternDetails(fgPatternDetails.Row + 1, "LeadAngleType") Then
                                                                'CHECK IF A BEVEL CUT. IF SO, NEED TO GET STROKE OUT OF WAY OF PIECE
                                                                If dvCuts.Item(i2).Item("Location") = "MITER" Then
                                                                    'NOW MOVE THE STROKE INTO POSITION.
                                                                    Yas1.SMJog(mBevelDrive, 0, 0)
                                                                    If Yas1.SMMove(0.125, mBevelStroke) = False Then
                                                                        Exit Sub
                                                                    ElseIf Stop_Button(0) = True Then
                                                                        GoToEstop(False)
                                                                        Exit Sub
                                                                    ElseIf SystemHalt = True Then
                                                                        SystemHalt = False
                                                                        Continue Do
                                                                    End If

                                                                    Yas1.Y_UnattendedMove(mBevel, 180, 0)
                                                                ElseIf dvCuts.Item(i2).Item("Location") = "BEVEL" Then
                                                                    Yas1.SMJog(SAW_MOTOR, 0, 0)
                                                                    Yas1.Y_UnattendedMove(mStroke, 0.125, 0)
                                                                End If
                                                            End If
                                                        End If
                                                    End If 'BEGIN BACK CUT
                                                    ' Without backcut, or when this row's trail angle is
                                                    ' exactly 90, the part is removed and QC checked.
                                                    ' Then the last row drops and any other row selects
                                                    ' the next record. With backcut and an angled trail,
                                                    ' only the last-row drop happens here.
                                                    If Not bBackcut Or Val(fgPatternDetails(fgPatternDetails.Row, "TrailAngle")) = 90 Then
                                                        If RemovePart(OutfeedCuts) = False Then
                                                            If Stop_Button(0) = True Then
                                                                GoToEstop(False)
                                                                Exit Sub
                                                            End If
                                                            Continue Do
                                                        End If
                                                        QCCheck() 'CHECK IF ITS TIME FOR A QC GRAB
                                                        'CHECK IF THIS CUT IS THE LAST NEEDED AND DO A DROP IF NEEDED.
                                                        If i = dvFabList.Count - 1 Then
                                                            If ManageDrop(True, True, Val(txtDrop.Text), dvCuts.Item(i2).Item("Angle"), dvCuts.Item(i2).Item("Location")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                Continue Do
                                                            End If
                                                        Else
                                                            btnNextRecord_Click(Nothing, Nothing)
                                                            Stop_Button(0) = False
                                                        End If
                                                    Else
                                                        If bBackcut And i = dvFabList.Count - 1 Then
                                                            If ManageDrop(True, True, Val(txtDrop.Text), dvCuts.Item(i2).Item("Angle"), dvCuts.Item(i2).Item("Location")) = False Then
                                                                If Stop_Button(0) = True Then
                                                                    GoToEstop(False)
                                                                    Exit Sub
                                                                End If
                                                                Continue Do
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                ' Timing and completion for the automatic path,
                                                ' found through the FabID sort.
                                                dvFabList.Sort = "FabID"
                                                dvFabList.Item(dvFabList.Find((dvCuts.Item(i2).Item("FabID")))).Item("EndTime") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                                                dvFabList.Item(dvFabList.Find((dvCuts.Item(i2).Item("FabID")))).Item("IsComplete") = True
                                            End If
                                        Next

                                    Else

                                        ' With no cuts, the FabID sort is still set, so every pass
                                        ' leaves this section in the same sort until it is
                                        ' restored at the end.
                                        dvFabList.Sort = "FabID"
                                    End If

                                    ' With a shared front drill, all front rows here are marked as
                                    ' colliding, so the HasCollision = 0 filters below leave them
                                    ' out of the paired and first runs.
                                    If bHasSharedFrontDrill Then
                                        HasCollision(3) = True
                                        For f = 0 To dvFrontFabs.Count - 1
                                            'TELL SELECTED DRILL NOT TO RETRACT
                                            dvFrontFabs(f).Item("HasCollision") = True
                                            dvFrontFabs(f).Item("DontRetract") = False
                                            dvFrontFabs.EndInit()
                                        Next
                                    End If

                                    If FabRun.UseRobot Then
                                        ' The robot path rebuilds each face view without colliding
                                        ' rows and keeps the tool and FabLevel filter; the
                                        ' non-robot path filters the existing views and also drops
                                        ' RECTANGLE rows.
                                        dvTopFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP' AND HasCollision = 0 AND (Tool = '" & NewTopTool & "') AND (FabLevel = " & iCounts.ToString & ")", "XPosition, YShift DESC, ZPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBottomFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM' AND HasCollision = 0 AND (Tool = '" & NewBottomTool & "') AND (FabLevel = " & iCounts.ToString & ")", "XPosition, YShift DESC, ZPosition, DrillDepth", DataViewRowState.CurrentRows)
                                        dvFrontFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT' AND HasCollision = 0 AND (Tool = '" & NewFrontTool & "') AND (FabLevel = " & iCounts.ToString & ")", "ZPosition, YShift DESC, XPosition DESC, DrillDepth", DataViewRowState.CurrentRows)
                                        dvBackFabs = New DataView(dvFabList.Table, "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK' AND HasCollision = 0 AND (Tool = '" & NewBackTool & "') AND (FabLevel = " & iCounts.ToString & ")", "ZPosition, YShift DESC, XPosition, DrillDepth", DataViewRowState.CurrentRows)
                                    Else
                                        dvTopFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                                        dvBottomFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                                        dvFrontFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                                        dvBackFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK' AND HasCollision = 0 AND Type <> 'RECTANGLE'"
                                    End If
                                    ' Running flags start False; each face sets its flag only when
                                    ' it actually drills.
                                    bTopRunning = False
                                    bBottomRunning = False
                                    bFrontRunning = False
                                    bBackRunning = False

                                    'TURN ON THE DRILLS
                                    Dim rpm As New Dictionary(Of Integer, Integer)

                                    If Not dvTopFabs Is Nothing AndAlso dvTopFabs.Count > 0 AndAlso mTZ <> -1 Then
                                        rpm.Add(DRILL_TOP, tool(1).DrillRPM)
                                    End If

                                    If Not dvBottomFabs Is Nothing AndAlso dvBottomFabs.Count > 0 AndAlso mBZ <> -1 Then
                                        rpm.Add(DRILL_BTM, tool(2).DrillRPM)
                                    End If

                                    If Not dvFrontFabs Is Nothing AndAlso dvFrontFabs.Count > 0 AndAlso mFX <> -1 Then
                                        rpm.Add(DRILL_FNT, tool(3).DrillRPM)
                                    End If

                                    If Not dvBackFabs Is Nothing AndAlso dvBackFabs.Count > 0 AndAlso mBackX <> -1 Then
                                        rpm.Add(DRILL_BACK, tool(4).DrillRPM)
                                    End If

                                    ' All collected drills start together unless this is a test
                                    ' run or drills are switched per set.
                                    If TestSettings.bTestRun = False And bTurnOffDrillsBetweenSets = False Then
                                        Yas1.DrillsON(rpm)
                                        If Stop_Button(0) Then
                                            GoToEstop(False)
                                            Exit Sub
                                        ElseIf SystemHalt = True Then
                                            Continue Do
                                        End If
                                    End If

                                    If DrillType = 2 Then
                                        UPDATE_DRILL_TEMPS()
                                    End If

                                    ' Message forms are closed again in case one opened during
                                    ' cutting.
                                    oForms = Application.OpenForms
                                    For iForms = oForms.Count - 1 To 0 Step -1
                                        If oForms(iForms).Name = frmOPTMSG.Name Or oForms(iForms).Name = frmConveyorMSG.Name Then
                                            oForms(iForms).Close()
                                        End If
                                    Next
                                    'CHECK IF FRONT DRILL HAS BEEN SHARED AND MOVE FRONT DRILL OUT OF POSITION
                                    'OTHERWISE THE FRONT DRILL MIGHT CAUSE A COLLISION WITH THE BOTTOM DRILL GOING UP.
                                    If bHasSharedFrontDrill Then
                                        FabRun.FrontDrillMode = DrillMode.AllDrillsButFront
                                        If Yas1.SMPosition(mFZ) > 0.14 Then
                                            If Yas1.SMPosition(mTZ) > 0.14 Then
                                                Yas1.SMMove(0.125, mTZ)
                                            End If
                                            If Yas1.SMPosition(mBZ) > 0.14 Then
                                                Yas1.SMMove(0.125, mBZ)
                                            End If
                                            If Yas1.SMPosition(mBX) < 15 Then
                                                Yas1.SMMoveAxisToHomePosition(mFX, 0)
                                            End If
                                            Yas1.SMMove(0.125, mFZ)
                                        End If

                                    Else
                                        FabRun.FrontDrillMode = DrillMode.None
                                    End If
                                    'RUN THE TOP FABS TOGETHER WITH THE MATCHING BOTTOM FABS AT THIS POSITION
                                    dvBottomFabs.Sort = "Type"
                                    For iCut = 0 To dvTopFabs.Count - 1
                                        ' Re-applied on each iteration to exclude completed,
                                        ' PATTERN and RECTANGLE rows, so rows whose IsComplete is
                                        ' set by then drop out of later lookups.
                                        dvBottomFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM' AND HasCollision = 0 AND Type <> 'RECTANGLE' AND Type <> 'PATTERN' AND IsComplete = 0"
                                        ' Pairs each top row with the first bottom row of the same
                                        ' Type; -1 means that top row has no partner.
                                        iTempToolPosition = dvBottomFabs.Find(dvTopFabs.Item(iCut).Item("Type"))
                                        If iTempToolPosition <> -1 Then
                                            ' When drills are switched per set, both heads start
                                            ' for a pair and the bottom head stops when no partner
                                            ' is found.
                                            If bTurnOffDrillsBetweenSets = True Then
                                                Yas1.Drill_ON(1, tool(1).DrillRPM)
                                                Yas1.Drill_ON(2, tool(2).DrillRPM)
                                            End If
                                            RunTopAndBottomFabs(dvTopFabs(iCut), dvBottomFabs(iTempToolPosition))
                                        Else
                                            If bTurnOffDrillsBetweenSets = True Then
                                                Yas1.Drill_OFF(2)
                                            End If
                                        End If
                                        If Stop_Button(0) = True Then
                                            GoToEstop(False)
                                            Exit Sub
                                        End If

                                        ' A halt parks the drills and retries the whole pass.
                                        If SystemHalt = True Then
                                            SystemHalt = False
                                            Yas1.ParkDrills()
                                            Continue Do
                                        End If
                                    Next

                                    If bTurnOffDrillsBetweenSets = True Then
                                        Yas1.Drill_OFF(1)
                                        Yas1.Drill_OFF(2)
                                    End If

                                    ' The filters are widened again, so collision, RECTANGLE and
                                    ' completion exclusions no longer apply to the per-face runs
                                    ' below.
                                    If FabRun.UseRobot Then
                                        dvTopFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP' AND (Tool = '" & NewTopTool & "') AND (FabLevel = " & iCounts.ToString & ")"
                                        dvBottomFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM' AND (Tool = '" & NewBottomTool & "') AND (FabLevel = " & iCounts.ToString & ")"
                                        dvFrontFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT' AND (Tool = '" & NewFrontTool & "') AND (FabLevel = " & iCounts.ToString & ")"
                                        dvBackFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK' AND (Tool = '" & NewBackTool & "') AND (FabLevel = " & iCounts.ToString & ")"
                                    Else
                                        dvTopFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'TOP'"
                                        dvBottomFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BOTTOM'"
                                        dvFrontFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'FRONT'"
                                        dvBackFabs.RowFilter = "[Pusher Position] = " & dvFabList.Item(i).Item("Pusher Position") & " AND Location = 'BACK'"
                                    End If

                                    ' Raises this thread's priority to Highest; this method never
                                    ' lowers it again.
                                    Thread.CurrentThread.Priority = ThreadPriority.Highest

                                    ''''''''''''''''''''''''''''''''''''''''
                                    'HANDLE TOP FABS ALONE
                                    If Not dvTopFabs Is Nothing AndAlso dvTopFabs.Count > 0 Then
                                        If bHasSharedFrontDrill Then
                                            FabRun.FrontDrillMode = DrillMode.AllDrillsButFront
                                        End If
                                        bTopRunning = True
                                        If bTurnOffDrillsBetweenSets Then
                                            Yas1.Drill_ON(1, tool(1).DrillRPM)
                                        End If
                                        Yas1.RunTopFabs(dvTopFabs)
                                    End If

                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        SystemHalt = False
                                        Yas1.ParkDrills()
                                        Continue Do
                                    End If

                                    ''''''''''''''''''''''''''''''''''''''''
                                    'HANDLE BOTTOM FABS ALONE
                                    If Not dvBottomFabs Is Nothing AndAlso dvBottomFabs.Count > 0 Then
                                        If bHasSharedFrontDrill Then
                                            FabRun.FrontDrillMode = DrillMode.AllDrillsButFront
                                        End If
                                        bBottomRunning = True
                                        If bTurnOffDrillsBetweenSets Then
                                            Yas1.Drill_ON(2, tool(2).DrillRPM)
                                        End If
                                        Yas1.RunBottomFabs(dvBottomFabs)
                                    End If
                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        SystemHalt = False
                                        Yas1.ParkDrills()
                                        Continue Do
                                    End If

                                    ''''''''''''''''''''''''''''''''''''''''
                                    'HANDLE FRONT FABS ALONE
                                    If Not dvFrontFabs Is Nothing AndAlso dvFrontFabs.Count > 0 Then
                                        If bHasSharedFrontDrill Then
                                            FabRun.FrontDrillMode = DrillMode.Front
                                        End If
                                        bFrontRunning = True
                                        If bTurnOffDrillsBetweenSets Then
                                            Yas1.Drill_ON(3, tool(3).DrillRPM)
                                        End If
                                        Yas1.RunFrontFabs(dvFrontFabs)
                                    End If

                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        SystemHalt = False
                                        Yas1.ParkDrills()
                                        Continue Do
                                    End If

                                    ''''''''''''''''''''''''''''''''''''''''
                                    'HANDLE BACK FABS ALONE
                                    If Not dvBackFabs Is Nothing AndAlso dvBackFabs.Count > 0 Then
                                        bBackRunning = True
                                        If bHasSharedFrontDrill Then
                                            FabRun.FrontDrillMode = DrillMode.AllDrillsButFront
                                        End If
                                        If bTurnOffDrillsBetweenSets Then
                                            Yas1.Drill_ON(4, tool(4).DrillRPM)
                                        End If
                                        Yas1.RunBackFabs(dvBackFabs)
                                    End If
                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        SystemHalt = False
                                        Yas1.ParkDrills()
                                        Continue Do
                                    End If

                                    ' The front drill mode returns to None after all faces have
                                    ' run.
                                    FabRun.FrontDrillMode = DrillMode.None

                                    ' Outside test runs, the collected drills are switched on
                                    ' again, whatever bTurnOffDrillsBetweenSets says.
                                    If TestSettings.bTestRun = False Then
                                        Yas1.DrillsON(rpm)
                                    End If

                                    ' Front clamps are released, with a half-second wait, when
                                    ' either is on and this is the last row or row i + 1 has a
                                    ' different pusher position. When the next row shares the
                                    ' position, the clamps stay on.
                                    If CLAMP_F_IN <> -1 And CLAMP_F_OUT <> -1 Then
                                        If Output_Array(CLAMP_F_IN) = True Or Output_Array(CLAMP_F_OUT) = True Then
                                            If Not (dvFabList.Count - 1 <> i AndAlso (dvFabList.Count - 1 = i OrElse NullCheckSingle(dvFabList.Item(i).Item("Pusher Position"), 0) = NullCheckSingle(dvFabList.Item(i + 1).Item("Pusher Position"), 0))) Then
                                                Yas1.TurnOffOutput(CLAMP_F_OUT)
                                                Yas1.TurnOffOutput(CLAMP_F_IN)
                                                Wait(0.5)
                                            End If
                                        End If
                                    End If

                                    'UPDATE TEMP
                                    If DrillType = 2 Then
                                        UPDATE_DRILL_TEMPS()
                                    End If

                                    ' Final stop and halt checks before the pass is allowed to
                                    ' end.
                                    If Yas1.SMStop Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        Continue Do
                                    End If

                                    If Stop_Button(0) = True Then
                                        GoToEstop(False)
                                        Exit Sub
                                    ElseIf SystemHalt = True Then
                                        Continue Do
                                    End If

                                    ' The position sort is restored, so index i means the same row
                                    ' for the next loop step.
                                    dvFabList.Sort = "[Pusher Position] DESC"
                                    bFabRunning = False

                                    ' The pass ends only when no stop is set. With a stop set and
                                    ' SMStop False, the drills park and the pass repeats;
                                    ' otherwise the stop leads to an estop.
                                    If Stop_Button(0) Then
                                        If Yas1.SMStop() = False Then
                                            SystemHalt = False
                                            Yas1.ParkDrills()
                                        Else
                                            If Stop_Button(0) Then
                                                GoToEstop(False)
                                                Exit Sub
                                            End If
                                            If SystemHalt = True Then
                                                SystemHalt = False
                                                Yas1.ParkDrills()
                                                If DrillType = 2 Then
                                                    UPDATE_DRILL_TEMPS()
                                                End If
                                            Else
                                                Exit Do
                                            End If
                                        End If
                                    Else
                                        Exit Do
                                    End If
                                Loop

                                'IF PART IS LOADED AND ALL CUTS AND DRILLS ARE COMPLETE AND WE REACHED THE END OF THE PARTS, MAKE THE FINAL DROP
                                If FabOnly And (i = dvFabList.Count - 1 Or iCurrentPosition = dvFabList.Count) And cRow = cRowEnd - 1 Then
                                    If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                                        Yas1.VerticalClampsOff()
                                    Else
                                        Yas1.AllClampsOff()
                                    End If
                                    Yas1.ParkDrills()
                                    Yas1.AllDrillsOff()
                                    RemovePart(0)
                                    QCCheck() 'CHECK IF ITS TIME FOR A QC GRAB

                                End If
                                If DrillType = 2 Then
                                    UPDATE_DRILL_TEMPS()
                                End If
                            Next
                        Next
                        ' Reached after every position of the loaded pattern; the stop flag is
                        ' cleared before the logs are saved.
                        Stop_Button(0) = False

                        ' The fab log is saved from dvFabList, including the start and end times
                        ' written during the cuts; the motion log is saved only when logging is
                        ' enabled.
                        SaveFabLog(dvFabList, FabRun.PartName, FabRun.Finish, FabRun.OrderName, FabRun.Batch)
                        If bMotionLog Then
                            SaveMotionLog()
                        End If
                        If DrillType = 2 Then
                            UPDATE_DRILL_TEMPS()
                        End If
                    End If
                End If

                ' Runs after every pattern, whether it was loaded or skipped.
                Yas1.ParkDrillsUnattended()
                ' AndAlso binds tighter than OrElse, so the lift outputs switch on either for the
                ' door machine with bUseInfeedLiftForDoors set, or for any machine in door mode.
                If bUseInfeedLiftForDoors AndAlso RhinoVersion = RV.vDoorMachine OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                    If CONV_LIFT <> -1 Then
                        Yas1.TurnOnOutput(CONV_LIFT)
                    End If
                    If OUTFEED_LIFT <> -1 Then
                        Yas1.TurnOnOutput(OUTFEED_LIFT)
                    End If
                End If
                ' Before a pattern that is not the last, the resume data is cleared and
                ' EStopResume is released. On door setups, the tool-change check (non-robot only)
                ' and the rotation check must pass, or an estop follows; then btnNextPattern_Click
                ' is called with sender "RUNNING".
                If iPattern < Val(txtTotalPatterns.Text) Then 'THIS IS NOT THE LAST PATTERN - SO HERE WE SET UP THE SCREEN FOR THE NEXT ONE.
                    FabRun.EstopResume = False

                    EStopResume.CurrentPartLength = 0
                    EStopResume.dvFabList = Nothing
                    EStopResume.dvPatternDetails = Nothing
                    EStopResume.dvPatterns = Nothing
                    EStopResume.Finish = ""
                    EStopResume.iPatternDetailsID = -1
                    EStopResume.iPatternRow = -1
                    EStopResume.iPatternNumber = 0
                    EStopResume.OrderID = -1
                    EStopResume.PartName = ""

                    EStopResume = Nothing
                    If (RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS) And FabRun.IsDoorPart OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                        If FabRun.UseRobot = False Then
                            If CheckForToolChange(False) = False Then
                                GoToEstop(True)
                                Exit Sub
                            End If
                        End If
                        If CheckForDoorRotation(False) = False Then
                            GoToEstop(True)
                            Exit Sub
                        End If
                    End If
                    btnNextPattern_Click("RUNNING", Nothing)
                End If
            Next
            'LOOP THROUGH PATTERNS AND THEN LOOK FOR PATTERNS TO CUT

        Next

        ' The views kept for the whole run are released after the last repetition.
        If Not dvToolChange Is Nothing Then
            dvToolChange.Dispose()
            dvToolChange = Nothing
        End If

        If Not QRYtools Is Nothing Then
            QRYtools.Dispose()
            QRYtools = Nothing
        End If

        ' bFabRunning is cleared, then every fab thread still alive is aborted and the list
        ' emptied.
        bFabRunning = False
        For iThread = 0 To FabThreads.Count - 1
            If FabThreads.Item(iThread).IsAlive = True Then
                FabThreads.Item(iThread).Abort()
            End If
        Next
        FabThreads.Clear()

        MDR(0) = False

        lblStatus.Text = "PATTERN Complete"

        ' The second assignment is the text left on the label.
        lblStatus.Text = "PATTERN COMPLETE -- EMPTY MACHINE "

        'SET THE VALUES AS EMPTY SO THEY CAN'T BE RESUMED
        EStopResume.CurrentPartLength = 0
        EStopResume.dvFabList = Nothing
        EStopResume.dvPatternDetails = Nothing
        EStopResume.dvPatterns = Nothing
        EStopResume.Finish = ""
        EStopResume.iPatternDetailsID = -1
        EStopResume.iPatternRow = -1
        EStopResume.iPatternNumber = 0
        EStopResume.OrderID = -1
        EStopResume.PartName = ""

        ' The resume flag is cleared together with the resume data, matching the per-pattern reset
        ' above.
        FabRun.EstopResume = False

        If DrillType = 2 Then
            Yas1.TURN_HEAT_EXCHANGER_OFF()
        End If

        ' A stop still set after the pattern loop halts all runs and ends in an estop, except in
        ' demo mode.
        If Stop_Button(0) = True And Demo = False Then
            Halt_ALL_Runs()
            GoToEstop(False)
            Exit Sub
        End If

        If bHasDrills = True Then
            Yas1.pull_drills_out()
        End If

        'CLEANUP ROUTINE

        If mStroke <> -1 Then
            ' Cleanup moves: stroke to 0.25, miter to 90, second stroke to 0.25. A stop ends in an
            ' estop; a halt is cleared and the cleanup goes on.
            Yas1.SMMove(0.25, mStroke)
            If Stop_Button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
            End If
        End If
        If mMiter <> -1 Then
            Yas1.Y_UnattendedMove(mMiter, 90, 0)
            If Stop_Button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
            End If
        End If
        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2)
            If Stop_Button(0) Then
                GoToEstop(False)
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
            End If
        End If

        'BACKUP THE PUSHER FOR CLEAR PATH.
        If dBackupVelocity > 1 Then
            ' The pusher backs up to the stock size plus Backup, at dBackupVelocity when it is
            ' above 1, otherwise at 1.75 times the pusher velocity; for example, 20 gives 35.
            Yas1.SMMove(Val(txtStockSize.Text) + Backup, mPusher, False, False, dBackupVelocity, False, False)
        Else
            Yas1.SMMove(Val(txtStockSize.Text) + Backup, mPusher, False, False, Vel(mPusher) * 1.75, False, False)
        End If
        ' A halt here leaves before the light, the start button and the loader flags are reset.
        If Stop_Button(0) = True Then
            GoToEstop(False)
            Exit Sub
        ElseIf SystemHalt = True Then
            SystemHalt = False
            Exit Sub
        End If

        Yas1.TurnOffOutput(YELLOW_LIGHT)

        ' The start button shows START on red again, mill-size changes are re-enabled, and the
        ' loader flags are cleared for the next run.
        btnStart.BackColor = Color.Red
        btnStart.Text = "START"
        btnChangeMillSize.Enabled = True
        LOADER_TURNED_ON = False
        AUTO_LOADER_LOADED = False

        If DrillType = 2 Then
            UPDATE_DRILL_TEMPS()
        End If

        If Stop_Button(0) = True And Demo = False Then
            Halt_ALL_Runs()
            GoToEstop(False)
            Exit Sub
        End If

        If bHasDoorMachineCabinet Then 'IF THIS IS DOOR MACHINE, TURN OFF ONLY FAB DOOR ROLLERS -- THE FAB RUN IS FINISHED AND WE NEED TO LET STUFF ROLL/RUN OUT.
            ' The entries written are the roller motor numbers plus 100, plus entry 104, labelled
            ' carousel lift; they are written directly into Output_Array.
            If mRoller1 > -1 Then Output_Array(100 + mRoller1) = False
            If mRoller2 > -1 Then Output_Array(100 + mRoller2) = False
            If mRoller3 > -1 Then Output_Array(100 + mRoller3) = False
            If mRoller4 > -1 Then Output_Array(100 + mRoller4) = False
            Output_Array(104) = False 'CAROUSEL LIFT OFF
        End If

        ' GET_NEXT_PART_TO_CUT(0) is called once the run has finished.
        GET_NEXT_PART_TO_CUT(0)

        ' Only the normal end of the method reaches this line.
        bEngineRunning = False

        Exit Sub

Err_Handler:
        ' Shows the runtime error text and leaves the method.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
