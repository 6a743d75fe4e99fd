''' <summary>
''' Keeps the robot and carousel state and moves tool placement between in-memory globals and the
''' DrillAssignments and CarouselLibrary tables. LOAD_CAROUSEL and FIND_TOOL_IN_CAROUSEL read the
''' gripper, spindle and carousel-slot tools into globals such as GripperRed1, TopSpindle and
''' CARLOC, and SAVE_CAROUSEL_LOCATIONS writes them back, resolving each name to a DrillLib key.
''' When mCarousel is -1, the carousel routines exit or only show a message. CheckToolsAreAvailable
''' checks the current batch's tools against both tables before robot cutting. GetToolCounts builds
''' the per-tool tally that GetToolChangeList uses to group fabs into tool-change levels.
''' </summary>
Module modRobot

    ''' <summary>
    ''' When False, CheckToolsAreAvailable returns True without checking, and
    ''' SaveRotationalOriginData returns without writing.
    ''' </summary>
    Public bRobot As Boolean = False
    Public Robot_satus As Integer
    Public Robot_position As Integer
    ''' <summary>
    ''' Declared with an upper bound of 50, so it holds 51 entries, indexed 0 through 50.
    ''' </summary>
    Public Robot_Pos(50) As Integer
    Public LastRobotLocation As Integer
    Public Robot_Speed As Integer = 20

    ''' <summary>
    ''' Motor number of the carousel, passed to Yas1.SMHome and stored as motor_number with the
    ''' rotational origin. The value -1 marks the carousel as absent: HomeCarousel then only shows a
    ''' message, and the load, save and find routines return at once.
    ''' </summary>
    Public mCarousel As Integer = -1

    Public bUseRobot As Boolean
    Public bRobotAvailable As Boolean

    Public bParkingSlidesForRobot As Boolean = False

    ''' <summary>
    ''' Homes the carousel motor between two operator prompts, so the homing pin is loaded before
    ''' SMHome runs and removed after it. On door-machine cabinets the mTX axis is moved first.
    ''' </summary>
    Public Sub HomeCarousel()
        On Error GoTo ERROR_HANDLER

        Dim mStr As String
        If mCarousel = -1 Then
            mStr = "THE CAROUSEL IS CURRENTLY UNAVAILABLE"
            OPTMSG(mStr, False)
        Else
            If (bHasDoorMachineCabinet) Then
                ' Moves the axis only if it sits below MaxDim(mTX) - 2. With MaxDim 100 the target
                ' is 98, so an axis at 50 moves to 98 and an axis at 99 is left where it is.
                If Yas1.SMPosition(mTX, False) < MaxDim(mTX) - 2 Then
                    Yas1.SMMove(MaxDim(mTX) - 2, mTX, False, False, 0, False, False, 0)
                End If
            End If

            mStr = "LOAD HOMING PIN IN CAROUSEL"
            OPTMSG(mStr, False)
            Yas1.SMHome(mCarousel, False)
            mStr = "REMOVE HOMING PIN IN CAROUSEL"
            OPTMSG(mStr, False)
        End If
        Exit Sub

' Errors are shown and the sub returns, so a failed homing is not raised to the caller.
ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "HomeCarousel")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Fills the gripper, spindle and CARLOC globals from the database. Any code that reads those
    ''' globals expects this, or FIND_TOOL_IN_CAROUSEL, to have run first.
    ''' </summary>
    Public Sub LOAD_CAROUSEL()

        On Error GoTo ERROR_HANDLER
        If mCarousel = -1 Then
            Exit Sub
        End If

        ' The two UPDATE statements copy the DrillLib name onto every CarouselLibrary and
        ' DrillAssignments row whose ToolID points to a renamed library entry, so the names read
        ' below match the library.
        Dim mIndex As Integer

        ''''fix the toolname if it does not match the tool library. 
        ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " &
               "FROM CarouselLibrary AS A INNER JOIN " &
               "DrillLib AS B ON A.ToolID = B.PKey " &
               "WHERE (A.ToolName <> B.DrillName)", DataDB)

        Wait(0.1)

        ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " &
               "FROM DrillAssignments AS A INNER JOIN " &
               "DrillLib AS B ON A.ToolID = B.PKey " &
               "WHERE (A.ToolName <> B.DrillName)", DataDB)

        Wait(0.1)



        Dim mDoor As DataView
        ' DataView.Find searches on the Sort key, so sorting by Drill lets each gripper or spindle
        ' row be found by its Drill code. A missing row leaves that global as "EMPTY", and for a
        ' gripper it also clears the crossed flag.
        mDoor = GetDataView("Select * from DrillAssignments order by Drill", DataDB, "", True)
        mDoor.Sort = "Drill"
        mIndex = mDoor.Find("GRIPPERC1")
        If mIndex > -1 Then
            GripperRed1 = NullCheckStr(mDoor(mIndex)("ToolName"))
            GripperRed1Crossed = NullCheckBool(mDoor(mIndex)("Crossed"))
        Else
            GripperRed1 = "EMPTY"
            GripperRed1Crossed = False
        End If

        mIndex = mDoor.Find("GRIPPERC2")
        If mIndex > -1 Then
            GripperBlue2 = NullCheckStr(mDoor(mIndex)("ToolName"))
            GripperBlue2Crossed = NullCheckBool(mDoor(mIndex)("Crossed"))
        Else
            GripperBlue2 = "EMPTY"
            GripperBlue2Crossed = False
        End If

        mIndex = mDoor.Find("TOP")
        If mIndex > -1 Then
            TopSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            TopSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("BOTTOM")
        If mIndex > -1 Then
            BottomSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            BottomSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("BACK")
        If mIndex > -1 Then
            BackSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            BackSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("FRONT")
        If mIndex > -1 Then
            FrontSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            FrontSpindle = "EMPTY"
        End If
        mDoor.Dispose()
        mDoor = Nothing
        '''''


        '''''Reorder by LocationNumber since they are consequetive
        Dim dvCarousel As DataView
        ' CARLOC slots 1 to 20 are filled by looking up LocationNumber 1 through 20. Every one of
        ' those numbers must exist in CarouselLibrary: if one is missing, Find returns -1, the row
        ' access raises, and control jumps to the handler, leaving that slot and all later slots
        ' unchanged.
        dvCarousel = GetDataView("Select * from CarouselLibrary order by LocationNumber", DataDB, "", True)
        dvCarousel.Sort = "LocationNumber"

        Dim mLCount As Integer
        For mLCount = 1 To 20
            mIndex = dvCarousel.Find(mLCount)
            CARLOC(mLCount) = NullCheckStr(dvCarousel(mIndex)("TOOLNAME"))
        Next
        dvCarousel.Dispose()
        dvCarousel = Nothing

        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Writes the gripper, spindle and CARLOC globals back into DrillAssignments and
    ''' CarouselLibrary. Each name is resolved to a DrillLib PKey through mDrillLib, which is sorted
    ''' by DrillName so Find can look up a name.
    ''' </summary>
    Public Sub SAVE_CAROUSEL_LOCATIONS()

        On Error GoTo ERROR_HANDLER
        If mCarousel = -1 Then
            Exit Sub
        End If

        Dim mIndex As Integer
        Dim mLCount As Integer
        Dim mDataCls As DataCls
        Dim mLoadCount As Integer
        Dim mDrillLib As DataView
        mDrillLib = GetDataView("SELECT PKey, DrillName FROM DrillLib", DataDB, "", True)
        mDrillLib.Sort = "DrillName"

        ' Only rows that already exist are edited. A Drill code missing from DrillAssignments is
        ' skipped, and no row is added for it.
        mDataCls = New DataCls("SELECT * FROM DrillAssignments", DataDB, True, True, True)
        mDataCls.DT.DefaultView.Sort = "DRILL"
        mIndex = mDataCls.DT.DefaultView.Find("GRIPPERC1")
        If mIndex > -1 Then
            ' A blank global is rewritten to "EMPTY" in memory as well as in the row. The EMPTY
            ' test below is trimmed and case-insensitive, but the row keeps the text as given.
            If GripperRed1.Trim = "" Then GripperRed1 = "EMPTY"
            mDataCls.DT.DefaultView(mIndex)("ToolName") = GripperRed1
            If GripperRed1.ToUpper.Trim = "EMPTY" Then
                mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                mDataCls.DT.DefaultView(mIndex)("Crossed") = False
            Else
                ' If the name is not in DrillLib, the row is stored as EMPTY with ToolID 0, but
                ' GripperRed1 itself keeps the unresolved name until the next load.
                mLCount = mDrillLib.Find(GripperRed1)
                If mLCount > -1 Then
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = NullCheckLong(mDrillLib(mLCount)("PKey"))
                Else
                    mDataCls.DT.DefaultView(mIndex)("ToolName") = "EMPTY"
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                End If
                ' Crossed survives only when the name resolved. For example, GripperRed1Crossed
                ' True with a name missing from DrillLib gives mLCount -1, so the row is saved as
                ' EMPTY and not crossed.
                mDataCls.DT.DefaultView(mIndex)("Crossed") = GripperRed1Crossed AndAlso mLCount > -1
            End If
        End If
        mIndex = mDataCls.DT.DefaultView.Find("GRIPPERC2")
        If mIndex > -1 Then
            If GripperBlue2.Trim = "" Then GripperBlue2 = "EMPTY"
            mDataCls.DT.DefaultView(mIndex)("ToolName") = GripperBlue2
            If GripperBlue2.ToUpper.Trim = "EMPTY" Then
                mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                mDataCls.DT.DefaultView(mIndex)("Crossed") = False
            Else
                mLCount = mDrillLib.Find(GripperBlue2)
                If mLCount > -1 Then
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = NullCheckLong(mDrillLib(mLCount)("PKey"))
                Else
                    mDataCls.DT.DefaultView(mIndex)("ToolName") = "EMPTY"
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                End If
                mDataCls.DT.DefaultView(mIndex)("Crossed") = GripperBlue2Crossed AndAlso mLCount > -1
            End If
        End If

        ' The spindle rows follow the same blank, EMPTY and lookup rules as the grippers but have
        ' no Crossed column to set.
        Dim mSpindles() As String = {"TOP", "FRONT", "BOTTOM", "BACK"}
        Dim mTString As String = ""

        ''''Save all spindle locations in DrillAssignments

        For mLCount = 0 To mSpindles.Count - 1
            mIndex = mDataCls.DT.DefaultView.Find(mSpindles(mLCount))
            If mIndex > -1 Then
                Select Case mSpindles(mLCount)
                    Case "TOP"
                        mTString = TopSpindle
                    Case "FRONT"
                        mTString = FrontSpindle
                    Case "BOTTOM"
                        mTString = BottomSpindle
                    Case "BACK"
                        mTString = BackSpindle
                End Select
                If mTString.Trim = "" Then mTString = "EMPTY"
                mDataCls.DT.DefaultView(mIndex)("ToolName") = mTString
                If mTString.ToUpper.Trim = "EMPTY" Then
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                Else
                    ' The result goes into mLoadCount because mLCount is the loop counter here.
                    ' Reusing it would change the loop position.
                    mLoadCount = mDrillLib.Find(mTString)
                    If mLoadCount > -1 Then
                        mDataCls.DT.DefaultView(mIndex)("ToolID") = NullCheckLong(mDrillLib(mLoadCount)("PKey"))
                    Else
                        mDataCls.DT.DefaultView(mIndex)("ToolName") = "EMPTY"
                        mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                    End If
                End If
            End If
        Next
        ' All gripper and spindle edits are handed to UpdateTable in one call, after every row has
        ' been set.
        mDataCls.UpdateTable()
        mDataCls.Dispose()
        mDataCls = Nothing
        '''''


        '''''Save carousel locations in CarouselLibrary to enable lookup when changing tools 
        mDataCls = New DataCls("SELECT * FROM CarouselLibrary ORDER BY LocationNumber", DataDB, True, True, True)
        ' This pass over slots 1 to 20 skips location numbers with no row instead of stopping.
        ' Each slot's name is resolved the same way, and an unknown name is stored as EMPTY with
        ' ToolID 0.
        mDataCls.DT.DefaultView.Sort = "LocationNumber"
        For mLCount = 1 To 20
            mIndex = mDataCls.DT.DefaultView.Find(mLCount)
            If mIndex > -1 Then
                If CARLOC(mLCount).Trim = "" Then
                    CARLOC(mLCount) = "EMPTY"
                End If
                mDataCls.DT.DefaultView(mIndex)("TOOLNAME") = CARLOC(mLCount)
                If CARLOC(mLCount).ToUpper.Trim = "EMPTY" Then
                    mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                Else
                    mLoadCount = mDrillLib.Find(CARLOC(mLCount))
                    If mLoadCount > -1 Then
                        mDataCls.DT.DefaultView(mIndex)("ToolID") = NullCheckLong(mDrillLib(mLoadCount)("PKey"))
                    Else
                        mDataCls.DT.DefaultView(mIndex)("ToolName") = "EMPTY"
                        mDataCls.DT.DefaultView(mIndex)("ToolID") = 0
                    End If
                End If
            End If
        Next
        mDataCls.UpdateTable()
        mDataCls.Dispose()
        mDataCls = Nothing
        '''''

        mDrillLib.Dispose()
        mDrillLib = Nothing

        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "SaveDrillLocations")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' FAB_LOCATION is passed ByRef but is only read. CAROUSEL_NUMBER is the real output, and the
    ''' globals are refreshed along the way, as in LOAD_CAROUSEL.
    ''' </summary>
    Public Sub FIND_TOOL_IN_CAROUSEL(ByVal TOOL_NAME As String, ByRef CAROUSEL_NUMBER As Integer, ByRef FAB_LOCATION As String)

        On Error GoTo ERROR_HANDLER

        'If TOOL_NAME is in the carousel then CAROUSEL_NUMBER returns its location number
        'If TOOL_NAME is a gripper tool then CAROUSEL_NUMBER returns 100-103 or 200-203 depending on whether the gripper is crossed
        'If TOOL_NAME is a spindle tool in the Top, Front, Bottom, or Back spindle, then CAROUSEL_NUMBER returns 300-303
        'If the TOOL_NAME is not in carousel, gripper or spindle then CAROUSEL_NUMBER returns a zero which causes a manual tool change.
        'However, this is unknowable until all the cuts have been made because the cut list does not know which available tool is in use
        'While no actual tool changes are instantiated by this procedure, it gives the program the necessary info to plan the nesting of cuts 

        If mCarousel = -1 Then
            ' With no carousel this returns before any assignment, so CAROUSEL_NUMBER keeps
            ' whatever value the caller passed in.
            Exit Sub
        End If

        Dim mIndex As Integer
        Dim mLCount As Integer
        Dim mDoor As DataView
        Dim dvCarousel As DataView

        ''''fix the toolname if it does not match the tool library. 
        ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " &
               "FROM CarouselLibrary AS A INNER JOIN " &
               "DrillLib AS B ON A.ToolID = B.PKey " &
               "WHERE (A.ToolName <> B.DrillName)", DataDB)

        ' This is the same name realignment as in LOAD_CAROUSEL, run before the lookups so
        ' TOOL_NAME is compared against current library names.
        ExecuteSQL("UPDATE A SET A.ToolName = B.DrillName " &
               "FROM DrillAssignments AS A INNER JOIN " &
               "DrillLib AS B ON A.ToolID = B.PKey " &
               "WHERE (A.ToolName <> B.DrillName)", DataDB)

        mDoor = GetDataView("Select * from DrillAssignments order by Drill", DataDB, "", True)
        dvCarousel = GetDataView("Select * from CarouselLibrary order by LocationNumber", DataDB, "", True)

        mDoor.Sort = "Drill"
        ' The carousel view is first sorted by ToolName to find TOOL_NAME. If the same tool sits
        ' in several slots, Find returns one matching slot.
        dvCarousel.Sort = "ToolName"

        mIndex = mDoor.Find("GRIPPERC1")
        If mIndex > -1 Then
            GripperRed1 = mDoor(mIndex)("ToolName").ToString
            GripperRed1Crossed = NullCheckBool(mDoor(mIndex)("Crossed"))
        Else
            GripperRed1 = "EMPTY"
            GripperRed1Crossed = False
        End If

        mIndex = mDoor.Find("GRIPPERC2")
        If mIndex > -1 Then
            GripperBlue2 = NullCheckStr(mDoor(mIndex)("ToolName"))
            GripperBlue2Crossed = NullCheckBool(mDoor(mIndex)("Crossed"))
        Else
            GripperBlue2 = "EMPTY"
            GripperBlue2Crossed = False
        End If
        mIndex = mDoor.Find("TOP")
        If mIndex > -1 Then
            TopSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            TopSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("BOTTOM")
        If mIndex > -1 Then
            BottomSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            BottomSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("BACK")
        If mIndex > -1 Then
            BackSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            BackSpindle = "EMPTY"
        End If

        mIndex = mDoor.Find("FRONT")
        If mIndex > -1 Then
            FrontSpindle = NullCheckStr(mDoor(mIndex)("ToolName"))
        Else
            FrontSpindle = "EMPTY"
        End If

        ' The carousel slot is found first, but a gripper match below overwrites it whether or not
        ' the tool was also found in a slot. For example, a tool in slot 5 that is also held by an
        ' uncrossed GripperRed1, at FAB_LOCATION "TOP", with GripperBlue2 "EMPTY", ends as 102 on
        ' either cabinet type.
        mIndex = dvCarousel.Find(TOOL_NAME)
        If mIndex > -1 Then
            CAROUSEL_NUMBER = NullCheckLong(dvCarousel(mIndex)("LocationNumber"))
        Else
            CAROUSEL_NUMBER = 0
        End If

        ' The view is re-sorted by LocationNumber so CARLOC can be refreshed by slot. As in
        ' LOAD_CAROUSEL, a missing location number sends control to the handler.
        dvCarousel.Sort = "LocationNumber"
        For mLCount = 1 To 20 'Note this DOES NOT handle a variable sized carousel.
            mIndex = dvCarousel.Find(mLCount)
            CARLOC(mLCount) = dvCarousel(mIndex)("TOOLNAME").ToString
        Next
        dvCarousel.Dispose()
        dvCarousel = Nothing

        mDoor.Dispose()
        mDoor = Nothing

        'Based on the location of the gripper for C1 and C2 if it has the tool you want then the CAROUSEL_NUMBER is set to 100-103 or 200-203
        If bHasDoorMachineCabinet Then
            ' A gripper code is set only when the other gripper is "EMPTY", so no gripper code is
            ' given while both grippers hold tools. The cabinet type decides which heads share a
            ' group: TOP with BACK on door cabinets, TOP with FRONT otherwise. In the first group,
            ' crossed gives 100/101 and uncrossed gives 102/103. In the other group, uncrossed
            ' gives 200/201 and crossed gives 202/203. A FAB_LOCATION outside these four values
            ' never matches.
            Select Case FAB_LOCATION
                Case "TOP", "BACK"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = True And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 100
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = True And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 101
                Case "BOTTOM", "FRONT"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = False And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 200
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = False And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 201
            End Select
            Select Case FAB_LOCATION
                Case "TOP", "BACK"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = False And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 102
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = False And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 103
                Case "BOTTOM", "FRONT"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = True And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 202
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = True And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 203
            End Select
        Else
            Select Case FAB_LOCATION
                Case "TOP", "FRONT"
                    ' Example on a non-door cabinet: FAB_LOCATION "FRONT", GripperBlue2 holding
                    ' the tool uncrossed, and GripperRed1 "EMPTY". The crossed test here fails,
                    ' and the next Select sets 103.
                    If TOOL_NAME.Trim = GripperRed1.Trim And GripperRed1Crossed = True And GripperBlue2.Trim = "EMPTY" Then CAROUSEL_NUMBER = 100
                    If TOOL_NAME.Trim = GripperBlue2.Trim And GripperBlue2Crossed = True And GripperRed1.Trim = "EMPTY" Then CAROUSEL_NUMBER = 101
                Case "BOTTOM", "BACK"
                    If TOOL_NAME.Trim = GripperRed1.Trim And GripperRed1Crossed = False And GripperBlue2.Trim = "EMPTY" Then CAROUSEL_NUMBER = 200
                    If TOOL_NAME.Trim = GripperBlue2.Trim And GripperBlue2Crossed = False And GripperRed1.Trim = "EMPTY" Then CAROUSEL_NUMBER = 201
            End Select
            Select Case FAB_LOCATION
                Case "TOP", "FRONT"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = False And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 102
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = False And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 103
                Case "BOTTOM", "BACK"
                    If TOOL_NAME = GripperRed1 And GripperRed1Crossed = True And GripperBlue2 = "EMPTY" Then CAROUSEL_NUMBER = 202
                    If TOOL_NAME = GripperBlue2 And GripperBlue2Crossed = True And GripperRed1 = "EMPTY" Then CAROUSEL_NUMBER = 203
            End Select
        End If

        'Based on the spindle location for spindles 1-4
        If CAROUSEL_NUMBER < 1 Then
            ' Spindles are checked only when neither a slot nor a gripper matched. All four tests
            ' run in turn, so a tool in several spindles ends with the last match: a tool in both
            ' TOP and BACK gives 303.
            If TOOL_NAME.Trim = TopSpindle.Trim Then CAROUSEL_NUMBER = 300
            If TOOL_NAME.Trim = FrontSpindle.Trim Then CAROUSEL_NUMBER = 301
            If TOOL_NAME.Trim = BottomSpindle.Trim Then CAROUSEL_NUMBER = 302
            If TOOL_NAME.Trim = BackSpindle.Trim Then CAROUSEL_NUMBER = 303
        End If


        Exit Sub

ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "SaveDrillLocations")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Returns False only when the operator cancels the missing-tools dialog. It returns True when
    ''' there is no robot, when no cut-list rows remain, or when every tool is found.
    ''' </summary>
    Public Function CheckToolsAreAvailable() As Boolean

        On Error GoTo ERROR_HANDLER

        If bRobot = False Then Return True

        'get cut list for current batch
        Dim mStr As String
        Dim mCutListDV As DataView
        ' Single quotes in the part name, finish and batch are doubled so they stay inside the SQL
        ' literals. A cut-list row is included only while Qty - QTY_CUT is above zero.
        mStr = "SELECT PKey FROM CUTLIST " &
               "WHERE OrderID = " & FabRun.OrderID.ToString & " " &
               "AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' " &
               "AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' " &
               "AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "' " &
               "AND Qty - QTY_CUT > 0"
        mCutListDV = GetDataView(mStr, DataDB, "", True)
        Dim mList As String = ""
        Dim x As Integer
        ' Joins the remaining cut-list PKeys into a comma list, such as "12, 15", for the IN
        ' clause used below.
        For x = 0 To mCutListDV.Count - 1
            If mList = "" Then
                mList = NullCheckStr(mCutListDV(x)("PKey"))
            Else
                mList &= ", " & NullCheckStr(mCutListDV(x)("PKey"))
            End If
        Next

        ' An empty list means nothing is left to cut, so the check is skipped and True is
        ' returned. Before checking, null Crossed values in DrillAssignments are set to 0 as a
        ' side effect.
        If mList <> "" Then
            'presets
            ExecuteSQL("UPDATE DrillAssignments SET Crossed = 0 WHERE (Crossed IS NULL)", DataDB)

            'get DISTINCT FabLocation, Tool from FabData
            'add ToolAvailable column
            Dim mFabDataDV As DataView
            ' DISTINCT is applied to the pair of FabLocation and Tool, so a tool used on two heads
            ' appears in two rows.
            mFabDataDV = GetDataView("SELECT DISTINCT FabLocation, Tool FROM FabData WHERE CutListID IN (" & mList & ")", DataDB, "", True)
            AddDataViewColumns(mFabDataDV, "ToolAvailable", "B", "", "")

            'get tool data
            Dim mDrillsDV As DataView
            mDrillsDV = GetDataView("SELECT * FROM DrillAssignments", DataDB, "", True)
            AddDataViewColumns(mDrillsDV, "Used", "I", "", "0")
            mDrillsDV.Sort = "Drill, ToolName"

            Dim mQtyDV As DataView
            mQtyDV = GetDataView("SELECT * FROM CarouselLibrary", DataDB, "", True)
            AddDataViewColumns(mQtyDV, "Used", "I", "", "0")
            mQtyDV.Sort = "ToolName, Used"


            Dim mIndex As Integer

            Dim z As Integer
            For z = 0 To mDrillsDV.Count - 1
                mDrillsDV(z)("ToolName") = NullCheckStr(mDrillsDV(z)("ToolName")).Trim
            Next
            ' The sort is cleared before ToolName is rewritten, because a view sorted on the
            ' edited column can reorder rows while they are being visited by index. The names are
            ' trimmed so they match the trimmed FabData tool names.
            mQtyDV.Sort = ""
            For z = 0 To mQtyDV.Count - 1
                mQtyDV(z)("ToolName") = NullCheckStr(mQtyDV(z)("ToolName")).Trim
            Next

            'for each tool, look for it in the drill assignments, then in the carousel
            mDrillsDV.Sort = "ToolName"
            mQtyDV.Sort = "ToolName"
            ' A tool counts as available if it appears anywhere in DrillAssignments, or failing
            ' that anywhere in CarouselLibrary. The head it is needed on and how many copies exist
            ' are not considered.
            For x = 0 To mFabDataDV.Count - 1

                mIndex = mDrillsDV.Find(NullCheckStr(mFabDataDV(x)("Tool")).Trim)
                If mIndex > -1 Then
                    mFabDataDV(x)("ToolAvailable") = True
                Else
                    mIndex = mQtyDV.Find(NullCheckStr(mFabDataDV(x)("Tool")).Trim)
                    If mIndex > -1 Then
                        mFabDataDV(x)("ToolAvailable") = True
                    End If
                End If

            Next
            Dim mNotAvail As New List(Of String)
            Dim mMSG As String = ""
            For x = 0 To mFabDataDV.Count - 1
                If NullCheckBool(mFabDataDV(x)("ToolAvailable")) = False Then
                    ' The Contains check removes the duplicates produced by the location-and-tool
                    ' DISTINCT, so each missing tool is listed once.
                    If mNotAvail.Contains(NullCheckStr(mFabDataDV(x)("Tool"))) = False Then
                        mNotAvail.Add(NullCheckStr(mFabDataDV(x)("Tool")))
                    End If
                End If
            Next
            mFabDataDV.Dispose()
            mFabDataDV = Nothing
            mDrillsDV.Dispose()
            mDrillsDV = Nothing
            mQtyDV.Dispose()
            mQtyDV = Nothing
            If mNotAvail.Count > 0 Then
                mMSG = "THE FOLLOWING TOOLS ARE NOT AVAILABLE FOR THE ROBOT: "
                For x = 0 To mNotAvail.Count - 1
                    If x = 0 Then
                        mMSG &= mNotAvail(x)
                    Else
                        mMSG &= ", " & mNotAvail(x)
                    End If

                Next
                With frmOPTMSG
                    .btnNegative.Text = "CANCEL"
                    .btnAffirmative.Text = "CONTINUE"
                    .btnNegative.Visible = True
                    .btnAffirmative.Visible = True
                    .lblMessageLabel.Text = mMSG
                End With

                frmOPTMSG.ShowDialog(frmMain)

                ' Only a ReturnKeyStr of "NO" cancels. Any other value, as left by the shared
                ' frmOPTMSG dialog, continues.
                If ReturnKeyStr = "NO" Then
                    Return False
                Else
                    Return True
                End If
            End If

        End If
        Return True

' Exit Function returns the Boolean default, so an error here makes the caller see False.
ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "SaveDrillLocations")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Stores the carousel's rotational origin in RobotSlidePositions for the current feed
    ''' direction and machine number. A RotationalOrigin of 0 is treated as not given: a stored
    ''' positive Position is reused first, and otherwise a fixed default for the feed direction is
    ''' used.
    ''' </summary>
    Public Sub SaveRotationalOriginData(ByVal RotationalOrigin As Single)

        On Error GoTo ERROR_HANDLER
        Dim mDataCls As DataCls
        Dim mDR As DataRow
        Dim mIndex As Integer
        Dim mCurrentLoadType As String = ""
        If bRobot = False Then Exit Sub

        If FEED_LEFT_TO_RIGHT Then
            mCurrentLoadType = "LEFT"
        Else
            mCurrentLoadType = "RIGHT"
        End If

        mDataCls = New DataCls("SELECT * FROM RobotSlidePositions WHERE (LoadType = '" & mCurrentLoadType & "' ) AND " &
                               "(MachineNumber = " & CType(RhinoVersion, String) & ")", DataDB, True, True, True)

        If mDataCls.DT.Rows.Count > 0 Then
            If RotationalOrigin = 0 Then
                If NullCheckSingle(mDataCls.DT.Rows(0)("Position"), 0) > 0 Then
                    RotationalOrigin = NullCheckSingle(mDataCls.DT.Rows(0)("Position"), 0)
                End If
            End If
            ' Example: feeding right to left, with 0 passed in and 0 stored, the value becomes
            ' 11.3.
            If RotationalOrigin = 0 AndAlso FEED_LEFT_TO_RIGHT Then RotationalOrigin = 5.17
            If RotationalOrigin = 0 AndAlso FEED_LEFT_TO_RIGHT = False Then RotationalOrigin = 11.3
            ' The first matching row is kept and updated. LoadType and MachineNumber are not
            ' rewritten because the query already filtered on them.
            mDR = mDataCls.DT.Rows(0)
            mDR("Position") = RotationalOrigin
            mDR("motor_name") = "carousel"
            mDR("motor_number") = mCarousel
            If mDataCls.DT.Rows.Count > 1 Then
                ' Extra rows are deleted from the last index down to 1, so each deletion leaves
                ' the lower indices still valid and only row 0 remains.
                For mIndex = mDataCls.DT.Rows.Count - 1 To 1 Step -1
                    mDataCls.DT.Rows(mIndex).Delete()
                Next
            End If
            mDataCls.UpdateTable()
        Else
            If RotationalOrigin = 0 AndAlso FEED_LEFT_TO_RIGHT Then RotationalOrigin = 5.17
            If RotationalOrigin = 0 AndAlso FEED_LEFT_TO_RIGHT = False Then RotationalOrigin = 11.3
            mDR = mDataCls.DT.NewRow
            mDR("Position") = RotationalOrigin
            mDR("Motor_Name") = "carousel"
            mDR("Motor_Number") = mCarousel
            mDR("LoadType") = mCurrentLoadType
            mDR("MachineNumber") = RhinoVersion
            mDataCls.AddRow(mDR)
        End If
        mDataCls.Dispose()
        mDataCls = Nothing
        Exit Sub
ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "ValidateRotationalOriginData")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' On Error Resume Next lets every shutdown step run even if an earlier one fails. Coils are
    ''' turned off only outside demo mode and only when coils are in use.
    ''' </summary>
    Public Sub RobotProblemExitProgram()
        On Error Resume Next
        If Demo = False Then
            If bUseCoils = True Then
                Yas1.YasWriteTurnAllCoilsOff()
            End If
        End If
        Yas1.KillDLLs()
        ' The shared frmOPTMSG instance is disposed, and a separate instance is shown, so the
        ' final message does not depend on that form's state.
        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        Using mfrm As New frmOPTMSG
            mfrm.lblMessageLabel.Text = "THERE IS AN ISSUE WITH THE ROBOT." & vbCrLf &
                "CLICK OK TO EXIT THE PROGRAM." & vbCrLf &
                "PLEASE RESTART THE PROGRAM TO GET THE ROBOT BACK TO THE HOME POSITION (43)." & vbCrLf &
                "MAKE SURE CAROUSEL LIBRARY IS CORRECT."
            mfrm.btnAffirmative.Visible = False
            mfrm.bWatchForContinueButton = False
            mfrm.btnAffirmative.Text = "OK"
            mfrm.btnNegative.Visible = True
            mfrm.btnNegative.Text = "EXIT"
            mfrm.lblMessageLabel.Font = New Font("Microsoft Sans Serif", 13.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' End follows the dialog unconditionally, so the process terminates whichever button
            ' is pressed.
            mfrm.ShowDialog()
        End Using
        End
    End Sub
    ''' <summary>
    ''' Builds an in-memory view with one row per tool name, where Quantity counts copies across
    ''' carousel slots and DrillAssignments rows. For example, T1 in two slots and in the TOP
    ''' spindle gives Quantity 3. Used starts at 0 for GetToolChangeList to fill.
    ''' </summary>
    Public Function GetToolCounts() As DataView

        On Error GoTo ERROR_HANDLER
        Dim dvMachineTools As DataView
        dvMachineTools = CreateDataView("ToolName,Quantity,Used", "S,I,I")
        dvMachineTools.Sort = "ToolName"

        Dim dvCarousel As DataView
        dvCarousel = GetDataView("SELECT ToolName FROM CarouselLibrary", DataDB, "", True)

        Dim intIndex As Integer
        Dim drvCarousel As DataRowView
        Dim x As Integer
        For x = 0 To dvCarousel.Count - 1
            ' A name is skipped when it trims to "EMPTY" or to blank, but the untrimmed name is
            ' the one counted. So "T1 " and "T1" get separate rows.
            If NullCheckStr(dvCarousel(x)("ToolName")).Trim = "EMPTY" OrElse NullCheckStr(dvCarousel(x)("ToolName")).Trim = "" Then Continue For
            intIndex = dvMachineTools.Find(NullCheckStr(dvCarousel(x)("ToolName")))
            If intIndex > -1 Then
                dvMachineTools(intIndex)("Quantity") = NullCheckLong(dvMachineTools(intIndex)("Quantity")) + 1
            Else
                drvCarousel = dvMachineTools.AddNew
                drvCarousel("ToolName") = NullCheckStr(dvCarousel(x)("ToolName"))
                drvCarousel("Quantity") = 1
                drvCarousel("Used") = 0
                drvCarousel.EndEdit()
            End If
        Next
        dvCarousel.Dispose()
        dvCarousel = Nothing

        Dim dvDrills As DataView
        dvDrills = GetDataView("SELECT ToolName FROM DrillAssignments", DataDB, "", True)

        For x = 0 To dvDrills.Count - 1
            If NullCheckStr(dvDrills(x)("ToolName")).Trim = "EMPTY" OrElse NullCheckStr(dvDrills(x)("ToolName")).Trim = "" Then Continue For
            intIndex = dvMachineTools.Find(NullCheckStr(dvDrills(x)("ToolName")))
            If intIndex > -1 Then
                dvMachineTools(intIndex)("Quantity") = NullCheckLong(dvMachineTools(intIndex)("Quantity")) + 1
            Else
                drvCarousel = dvMachineTools.AddNew
                drvCarousel("ToolName") = NullCheckStr(dvDrills(x)("ToolName"))
                drvCarousel("Quantity") = 1
                drvCarousel("Used") = 0
                drvCarousel.EndEdit()
            End If
        Next
        dvDrills.Dispose()
        dvDrills = Nothing

        ' On an error the function returns Nothing, the default for a reference-type result.
        Return dvMachineTools
ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "ValidateRotationalOriginData")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Groups fabs into numbered levels. Within a level each head (TOP, BOTTOM, FRONT, BACK) holds
    ''' one tool, and every still-unassigned fab on that head using that tool joins the level. It
    ''' returns one row per level naming each head's tool. dvFabsAtPosition is changed in place: its
    ''' FabLevel column is filled and it is left sorted by FabLevel.
    ''' </summary>
    Public Function GetToolChangeList(ByRef dvFabsAtPosition As DataView, dvToolCounts As DataView) As DataView

        On Error GoTo ERROR_HANDLER

        Dim dvToolChangeOrder As DataView

        Dim mTotalFabs As Integer = dvFabsAtPosition.Count
        Dim mUsedFabs As Integer = 0


        Dim intIndex As Integer
        Dim intFabLevel As Integer = 0
        Dim intFab As Integer

        Dim strTool As String = ""
        Dim strTop As String = ""
        Dim strFront As String = ""
        Dim strBottom As String = ""
        Dim strBack As String = ""

        Dim y As Integer

        Dim strFabDataFilter As String


        ' The caller's RowFilter must not be empty, because each head's filter is built by
        ' appending " AND (Location = ...)" to it.
        strFabDataFilter = dvFabsAtPosition.RowFilter
        mTotalFabs = dvFabsAtPosition.Count

        For x As Integer = 0 To dvToolCounts.Count - 1
            dvToolCounts(x)("Used") = 0
        Next
        For x As Integer = 0 To dvFabsAtPosition.Count - 1
            dvFabsAtPosition(x)("FabLevel") = 0
        Next
        ' The loop ends only when every fab has a level. Each fab therefore needs a Location of
        ' one of the four heads, with that head's axis not -1, and a tool present in dvToolCounts
        ' with a Quantity of at least 1.
        Do While mUsedFabs <> mTotalFabs
            intFabLevel += 1
            strTop = ""
            strFront = ""
            strBottom = ""
            strBack = ""
            ' Used is reset at the start of each level, so tool copies are counted per level.
            ' Heads are filled in the order top, bottom, front, back, and earlier heads get the
            ' first claim on a tool.
            For x As Integer = 0 To dvToolCounts.Count - 1
                dvToolCounts(x)("Used") = 0
            Next
            For y = 1 To 4
                'below we sort the find based on the direction the tool will be taken
                Select Case y
                    Case 1 'top 
                        ' An axis value of -1 skips that head entirely.
                        If mTZ = -1 Then Continue For
                        dvFabsAtPosition.Sort = "XPosition, YShift DESC, ZPosition DESC, DrillDepth"
                        dvFabsAtPosition.RowFilter = strFabDataFilter & " AND (Location = 'TOP')"
                    Case 2 'bottom
                        If mBZ = -1 Then Continue For
                        dvFabsAtPosition.Sort = "XPosition, YShift DESC, ZPosition, DrillDepth"
                        dvFabsAtPosition.RowFilter = strFabDataFilter & " AND (Location = 'BOTTOM')"
                    Case 3 'front
                        If mFX = -1 Then Continue For
                        dvFabsAtPosition.Sort = "ZPosition, YShift DESC, XPosition DESC, DrillDepth"
                        dvFabsAtPosition.RowFilter = strFabDataFilter & " AND (Location = 'FRONT')"
                    Case 4
                        If mBackX = -1 Then Continue For
                        dvFabsAtPosition.Sort = "ZPosition, YShift DESC, XPosition, DrillDepth"
                        dvFabsAtPosition.RowFilter = strFabDataFilter & " AND (Location = 'BACK')"
                End Select
                For intFab = 0 To dvFabsAtPosition.Count - 1

                    'if fab already assigned to tool chage then skip
                    If NullCheckLong(dvFabsAtPosition(intFab)("FabLevel")) > 0 Then Continue For

                    'get tool to cut at this location
                    'if cut tool is not on Tool Change list on the machine then fab can NOT be cut (can better optimize)
                    strTool = NullCheckStr(dvFabsAtPosition(intFab)("Tool"))
                    intIndex = dvToolCounts.Find(strTool)
                    If intIndex = -1 Then Continue For

                    Select Case NullCheckStr(dvFabsAtPosition(intFab)("Location"))
                        Case "TOP"
                            If mTZ = -1 Then Continue For
                            If strTop.Trim = "" Then
                                ' A head's tool for this level is taken by the first unassigned
                                ' fab in sort order whose tool still has a spare copy. Example: D5
                                ' with Quantity 1 needed on TOP and FRONT goes to TOP in level 1,
                                ' and FRONT gets it in level 2.
                                If NullCheckLong(dvToolCounts(intIndex)("Quantity")) - NullCheckLong(dvToolCounts(intIndex)("Used")) > 0 Then
                                    dvToolCounts(intIndex)("Used") = NullCheckLong(dvToolCounts(intIndex)("Used")) + 1
                                    dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                    strTop = strTool
                                    mUsedFabs += 1
                                End If
                            ElseIf strTop = strTool Then
                                dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                mUsedFabs += 1
                            End If
                        Case "BOTTOM"
                            If mBZ = -1 Then Continue For
                            If strBottom.Trim = "" Then
                                If NullCheckLong(dvToolCounts(intIndex)("Quantity")) - NullCheckLong(dvToolCounts(intIndex)("Used")) > 0 Then
                                    dvToolCounts(intIndex)("Used") = NullCheckLong(dvToolCounts(intIndex)("Used")) + 1
                                    dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                    strBottom = strTool
                                    mUsedFabs += 1
                                End If
                            ElseIf strBottom = strTool Then
                                dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                mUsedFabs += 1
                            End If
                        Case "FRONT"
                            If mFX = -1 Then Continue For
                            If strFront.Trim = "" Then
                                If NullCheckLong(dvToolCounts(intIndex)("Quantity")) - NullCheckLong(dvToolCounts(intIndex)("Used")) > 0 Then
                                    dvToolCounts(intIndex)("Used") = NullCheckLong(dvToolCounts(intIndex)("Used")) + 1
                                    dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                    strFront = strTool
                                    mUsedFabs += 1
                                End If
                            ElseIf strFront = strTool Then
                                dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                mUsedFabs += 1
                            End If
                        Case "BACK"
                            If mBackX = -1 Then Continue For
                            If strBack.Trim = "" Then
                                If NullCheckLong(dvToolCounts(intIndex)("Quantity")) - NullCheckLong(dvToolCounts(intIndex)("Used")) > 0 Then
                                    dvToolCounts(intIndex)("Used") = NullCheckLong(dvToolCounts(intIndex)("Used")) + 1
                                    dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                    strBack = strTool
                                    mUsedFabs += 1
                                End If
                            ElseIf strBack = strTool Then
                                dvFabsAtPosition(intFab)("FabLevel") = intFabLevel
                                mUsedFabs += 1
                            End If
                    End Select
                Next
            Next
        Loop
        ' The caller's filter is restored, so the view again shows all heads, ordered by the level
        ' each fab received.
        dvFabsAtPosition.RowFilter = strFabDataFilter
        dvFabsAtPosition.Sort = "FabLevel"

        dvToolChangeOrder = CreateDataView("TOP,FRONT,BOTTOM,BACK,FabLevel", "S,S,S,S,I")

        Dim drv As DataRowView
        ' Creates one result row for every level from 1 to intFabLevel, so a level number n maps
        ' to row index n - 1 in the FabLevel-sorted view.
        For x As Integer = 1 To intFabLevel
            drv = dvToolChangeOrder.AddNew
            drv("TOP") = ""
            drv("FRONT") = ""
            drv("BOTTOM") = ""
            drv("BACK") = ""
            drv("FabLevel") = x
            drv.EndEdit()
        Next


        dvToolChangeOrder.Sort = "FabLevel"

        For x As Integer = 0 To dvFabsAtPosition.Count - 1
            Select Case NullCheckStr(dvFabsAtPosition(x)("Location"))
                Case "TOP"
                    If mTZ = -1 Then Continue For
                    ' Every fab of a level on a head carries the same tool, so writing the value
                    ' repeatedly leaves that level's single tool in place.
                    dvToolChangeOrder(NullCheckLong(dvFabsAtPosition(x)("FabLevel")) - 1)("TOP") = NullCheckStr(dvFabsAtPosition(x)("Tool"))
                Case "BOTTOM"
                    If mBZ = -1 Then Continue For
                    dvToolChangeOrder(NullCheckLong(dvFabsAtPosition(x)("FabLevel")) - 1)("BOTTOM") = NullCheckStr(dvFabsAtPosition(x)("Tool"))
                Case "FRONT"
                    If mFX = -1 Then Continue For
                    dvToolChangeOrder(NullCheckLong(dvFabsAtPosition(x)("FabLevel")) - 1)("FRONT") = NullCheckStr(dvFabsAtPosition(x)("Tool"))
                Case "BACK"
                    If mBackX = -1 Then Continue For
                    dvToolChangeOrder(NullCheckLong(dvFabsAtPosition(x)("FabLevel")) - 1)("BACK") = NullCheckStr(dvFabsAtPosition(x)("Tool"))
            End Select
        Next


        Return dvToolChangeOrder
ERROR_HANDLER:
        SafelyDisplayError(Err.Description, "ValidateRotationalOriginData")
        Exit Function
        Resume
    End Function

End Module
