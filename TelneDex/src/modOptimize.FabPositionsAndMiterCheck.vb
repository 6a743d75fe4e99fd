' Computes where fabrication operations fall along a part being cut, and checks an optimization
' run before it is accepted. GroupFabs folds fab rows whose span fits inside the fab window onto
' one shared stop. GetFabPositions turns one fab record into a one-row position measured from the
' lead cut. CheckForInvalidMiterOptimization runs each pattern through CalculateFabRun and sets
' TrickOptimizer.RetryOptimization when a drop is too short. RunOptimization reads that flag to
' decide whether to call OPTIMIZE again, and Determine_Uniques fills the module's Length and Quan
' arrays for one part.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Module modOptimize


    ''' <summary>
    ''' Edits rows in place through dv.Table, so the caller's view also sees the grouped lengths and
    ''' shifts. It then returns a new view sorted by LENGTH and then YShift, both descending. If an
    ''' error occurs, the handler shows the message and the function returns Nothing.
    ''' </summary>
    Public Function GroupFabs(dv As DataView) As DataView
        On Error GoTo errHandler

        Dim sngCenterOffset As Single
        Dim lArrayPointer As Integer
        Dim DeletedIndex As Integer
        Dim lCtr1 As Integer
        Dim lCtr2 As Integer
        Dim sngDropToRemove As Single
        Dim sngGroupedFabsYShift As Single
        Dim PrevGroup As New ArrayList
        Dim PrevID As New ArrayList
        Dim dvFab As DataView
        Dim sQuery As String
        Dim dvGroupFab As DataView

        ' Refreshed here because GetFabPositions can leave this shared value at 0 after handling a
        ' fab on a side without a Y axis.
        FabWindowWidth = GetFabWindowWidth()

        ' Null CenterOffset values are set to 0 in the FAB_SEQ table only; the rows already held
        ' in dv are not re-read.
        ExecuteSQL("UPDATE FAB_SEQ SET CenterOffset = 0 WHERE (CenterOffset IS NULL)", DataDB)

        ' With no usable window there is nothing to group. dvFab stays Nothing, so the copy-back
        ' below is skipped and only the re-sort is done.
        If FabWindowWidth <= 0 Then GoTo DoFake
        ' Holds the TempIDs already merged into an earlier fab, so each fab is grouped at most
        ' once and never becomes a base afterwards.
        Dim xtra As New List(Of String)

        If bGroupFlimsyFabs Then
            ' Both filters exclude pattern fabs. Without bGroupFlimsyFabs, only fabs shorter than
            ' CurrentPartLength + SAW_TO_DRILL_OFFSET - 10 are grouped. Sorting by ascending
            ' LENGTH makes each outer row the nearest remaining stop.
            dvFab = New DataView(dv.Table, "(FAB Like 'FAB%') AND (FAB NOT LIKE '%PA%')", " LENGTH, CenterOffset", DataViewRowState.CurrentRows)
        Else 'don't group big fabs, they use the pusher
            dvFab = New DataView(dv.Table, "(FAB Like 'FAB%') AND (FAB NOT LIKE '%PA%') AND LENGTH < " & (FabRun.CurrentPartLength + SAW_TO_DRILL_OFFSET - 10), " LENGTH, CenterOffset", DataViewRowState.CurrentRows)
        End If
        For lCtr1 = 0 To dvFab.Count - 1
            If xtra.Contains(NullCheckStr(dvFab(lCtr1)("TempID"))) Then Continue For
            ' The base fab's position; each later fab whose far edge lies within FabWindowWidth of
            ' it is pulled back to this position.
            sngDropToRemove = NullCheckSingle(dvFab(lCtr1)("Length"))
            lArrayPointer = lCtr1 + 1
            For lCtr2 = lArrayPointer To dvFab.Count - 1
                If xtra.Contains(NullCheckStr(dvFab(lCtr2)("TempID"))) Then Continue For
                ' Compares the candidate's far edge (Length + Width) to the base. Example: base
                ' 100, window 6, candidate Length 103 and Width 2 gives 105 - 100 = 5, which is
                ' within 6, so the fab is grouped with YShift 3.0000 and Length 100.
                If (NullCheckSingle(dvFab(lCtr2)("Length")) + NullCheckSingle(dvFab(lCtr2)("Width"))) - sngDropToRemove <= FabWindowWidth Then
                    ' ' we are going to group the fabs
                    ' 'add the TempID to our list so that we wont try to
                    ' 'do this with any other fab
                    xtra.Add(NullCheckStr(dvFab(lCtr2)("TempID")))
                    ' ' shift the fab and save for deleting (like TP)
                    dvFab(lCtr2)("Yshift") = Format(NullCheckSingle(dvFab(lCtr2)("Length")) - sngDropToRemove, "##.0000")
                    ' After this, the fab's real position is Length + YShift.
                    dvFab(lCtr2)("Length") = sngDropToRemove
                End If
            Next
        Next
DoFake:

        DeletedIndex = -1
        If dvFab IsNot Nothing Then
            ' Sorted by TempID so that Find can look rows up by that key.
            dvFab.Sort = "TempID"
            For lCtr1 = 0 To dv.Count - 1
                ' Find returns -1 for rows that were not in the filtered view. Both views wrap
                ' dv.Table, so the column ordinals used in the copy line up.
                lCtr2 = dvFab.Find(dv(lCtr1)("TempID"))
                If lCtr2 <> -1 Then
                    For lCtr3 As Integer = 0 To dv.Table.Columns.Count - 1
                        dv(lCtr1)(lCtr3) = dvFab(lCtr2)(lCtr3)
                    Next
                    ' Only the last matched row whose Fab contains FAKE is remembered, so the
                    ' delete below removes at most one row.
                    If dv(lCtr1)("Fab").ToString.ToUpper.Contains("FAKE") Then
                        DeletedIndex = lCtr1
                    End If
                End If
            Next
        End If
        If DeletedIndex >= 0 Then dv.Delete(DeletedIndex)
        ' Built over CurrentRows, so the deleted row is left out.
        dvGroupFab = New DataView(dv.Table, "", "LENGTH DESC, YShift DESC", DataViewRowState.CurrentRows)

        Return dvGroupFab
        Exit Function
errHandler:
        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Builds a one-row DataView holding the fab's LENGTH position from the lead cut, its centring
    ''' offset, pattern shift and width, and returns that row. It also writes back to drv: it
    ''' upper-cases FabLocation and Tool, fills a missing ToolDia, and flips door coordinates. If an
    ''' error occurs, the handler shows the message and the function returns Nothing.
    ''' </summary>
    Public Function GetFabPositions(ByVal drv As DataRowView,
                                    ByVal FabNo As Integer,
                                    ByVal LeadCutPosition As Single,
                                    ByVal LeadAdd As Single,
                                    ByVal LeadAngle As Single,
                                    ByVal LeadType As String,
                                    ByVal MeasuredLength As Single,
                                    Optional ByVal sngLeadTipPosition As Single = 0) As DataRowView
        On Error GoTo errHandler

        'called by modFabFunctions.StickAroundFab
        ' this will handle all fabs, pattern and flat,
        'all sides, any Tool, all angles
        ' it will also handle widewindows in tigerstop (more than one fab window)
        'since the material width cut position can
        ' change by the setting of a bevel 2 and 3, we have to would we in them
        'there is an added complication to the width cut if pass through pattern
        ' yes this is alot of code, but this is the meat
        Dim Fab As String
        Dim tmpLength As String
        Dim tmpHt As Single
        Dim dv As DataView
        Dim drvr As DataRowView
        Dim drvFab As DataRowView
        Dim Width As Single
        Dim WidthOffset As Single
        Dim DiaOffset As Single
        Dim tmpLeadAdd As Single
        Dim tmpLeadCutPosition As Single
        Dim LastPoint() As String
        Dim FirstPoint As Single
        Dim NextPoint As Single
        Dim PrevAngle As String
        Dim PrevLength As Single
        Dim PatternWidth As Single
        Dim LastPointStr As String = ""
        Dim YShift As Single = 0
        Dim x As Integer

        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
            ' For a flipped part, YLocation is mirrored across the old MaterialWidth and then
            ' measured from MeasuredLength. Example: width 80, Y 10, measured 82 gives 70, then
            ' 12. The stored width is updated, so a repeat call skips this block.
            If NullCheckBool(drv("FlippedY")) Then 'flip the coordinates if the part was flipped
                If drv("MaterialWidth") <> MeasuredLength Then
                    drv("YLocation") = drv("MaterialWidth") - drv("YLocation")
                    'Now, move the Y Location based on the material end length on backstops
                    drv("YLocation") = MeasuredLength - drv("YLocation")
                    drv("MaterialWidth") = MeasuredLength
                    ExecuteSQL("UPDATE FabData SET MaterialWidth = " & MeasuredLength & " WHERE PKey = " & drv("PKey"), DataDB)
                End If
            End If
        End If
        ' An empty lead type is treated as a miter.
        If LeadType = "" Then LeadType = "MITER"
        drv("FabLocation") = NullCheckStr(drv("FabLocation")).ToUpper
        drv("Tool") = NullCheckStr(drv("Tool")).ToUpper
        'tigerstop, i think,  but used by others as well need offsets, , it 
        ' was put it the earliest version to allow cutting of tools with with small ends     
        If (LeadType.ToUpper = "MITER") Or mBevel = -1 Then
            ' On the miter path, or when mBevel is -1, the lead add is reduced by MiterAdjust of
            ' the lead angle against 90.
            tmpLeadAdd = NullCheckSingle(LeadAdd - MiterAdjust(NullCheckSingle(LeadAngle, 0), 90), 0)
        Else
            ' On the bevel path, the bevel stroke's Y offset is always subtracted. Only an acute
            ' angle fed left to right also adds AngleCutAdd on the part height; the other three
            ' branches give the same value.
            If FEED_LEFT_TO_RIGHT Then
                If LeadAngle < 90 Then
                    ' ' it's the acute angle
                    tmpLeadAdd = NullCheckSingle(LeadAdd) - YOffset(mBevelStroke) + AngleCutAdd(LeadAngle, FabRun.PartHeight, True)
                Else
                    ' it's the right angle
                    tmpLeadAdd = NullCheckSingle(LeadAdd) - YOffset(mBevelStroke)
                End If
            Else
                If LeadAngle < 90 Then
                    ' ' it's the acute angle
                    tmpLeadAdd = NullCheckSingle(LeadAdd) - YOffset(mBevelStroke)
                Else
                    ' it's the right angle
                    tmpLeadAdd = NullCheckSingle(LeadAdd) - YOffset(mBevelStroke)
                End If
            End If

        End If

        ' An explicit tip position replaces the lead cut and cancels the lead add.
        If sngLeadTipPosition > 0 Then

            tmpLeadAdd = 0
            LeadCutPosition = sngLeadTipPosition
        End If

        ' now we find the fabposition minus the width cut of the part, if any
        tmpLength = Format(LeadCutPosition - NullCheckSingle(drv("YLocation")) + SAW_TO_DRILL_OFFSET + tmpLeadAdd, "##.000")
        ' tmpLength is text with three decimals. Example: lead cut 120, YLocation 30, offset 10
        ' and add 0.5 give "100.500". On Is600, fab 3 instead uses the absolute YLocation plus
        ' FrontYOffset and the raw LeadAdd.
        If Is600 Then

            If FabNo = 3 Then

                tmpLength = Format(LeadCutPosition - Math.Abs(NullCheckSingle(drv("YLocation"))) + SAW_TO_DRILL_OFFSET + FrontYOffset + NullCheckSingle(LeadAdd), "##.000")
            End If
        End If
        FabWindowWidth = GetFabWindowWidth()

        ' When a fab's Y flag is -1, its X axis offset is subtracted instead. FabWindowWidth is
        ' set to 0, which turns off the width centring below because no positive width can fit.
        If FabNo = 1 And mTY = -1 Then
            FabWindowWidth = 0
            tmpLength = Format(LeadCutPosition - NullCheckSingle(drv("YLocation")) + SAW_TO_DRILL_OFFSET - NullCheckSingle(YOffset(mTX)) + tmpLeadAdd, "##.000")
        End If
        'TIGERSTOP ONLY/NOT TRICK
        If FabNo = 2 And mBY = -1 Then
            tmpLength = Format(LeadCutPosition - NullCheckSingle(drv("YLocation")) + SAW_TO_DRILL_OFFSET - NullCheckSingle(YOffset(mBX)) + tmpLeadAdd, "##.000")
            FabWindowWidth = 0
        End If
        If FabNo = 3 And mFY = -1 Then
            tmpLength = Format(LeadCutPosition - NullCheckSingle(drv("YLocation")) + SAW_TO_DRILL_OFFSET - NullCheckSingle(YOffset(mFX)) + tmpLeadAdd, "##.000")
            FabWindowWidth = 0
        End If
        'TIGERSTOP ONLY/NOT TRICK
        If mBackX <> -1 Then
            If FabNo = 4 And mBackY = -1 Then
                tmpLength = Format(LeadCutPosition - NullCheckSingle(drv("YLocation")) + SAW_TO_DRILL_OFFSET - NullCheckSingle(YOffset(mBackX)) + tmpLeadAdd, "##.000")
                FabWindowWidth = 0
            End If
        End If
        WidthOffset = 0
        tmpHt = 0
        ' The default drill diameter is written back into drv, so later reads see it.
        If NullCheckSingle(drv("ToolDia")) = 0 Then drv("ToolDia") = CStr(tool(FabNo).DrillDia)
        Select Case NullCheckStr(drv("FabCode"))
            ' Features wider than the tool that still fit the window move back by half the
            ' difference. Example: width 2 and tool 0.5 give an offset of 0.75, so 100.500 becomes
            ' 99.7500. tmpHt keeps the width.
            Case "OR"
                Width = NullCheckSingle(drv("Width"))
                If Width > NullCheckSingle(drv("ToolDia")) And Width <= FabWindowWidth Then
                    tmpHt = Width
                    WidthOffset = (Width / 2) - NullCheckSingle(drv("ToolDia")) / 2
                    tmpLength = Format(Val(tmpLength) - WidthOffset, "##.0000")
                End If
            Case "RA"
                Width = NullCheckSingle(drv("Width"))
                If Width > NullCheckSingle(drv("ToolDia")) And Width <= FabWindowWidth Then
                    tmpHt = Width
                    WidthOffset = (Width / 2) - NullCheckSingle(drv("ToolDia")) / 2
                    tmpLength = Format(Val(tmpLength) - WidthOffset, "##.0000")
                End If
            Case "CL"
                ' Circles use Diameter in place of Width, with the same rule.
                DiaOffset = NullCheckSingle(drv("Diameter"))
                If DiaOffset > NullCheckSingle(drv("ToolDia")) And DiaOffset <= FabWindowWidth Then
                    tmpHt = DiaOffset
                    WidthOffset = (DiaOffset / 2) - NullCheckSingle(drv("ToolDia")) / 2
                    tmpLength = Format(Val(tmpLength) - WidthOffset, "##.0000")
                End If
            Case "PA"
                ' PatternData is pipe-separated. The loop stops before the last element and reads
                ' only odd indexes. PrevAngle takes index 1 and PatternWidth the largest odd-index
                ' value. Example: "0|2|5|4|9|3|" reads 2, 4 and 3, so the shift is 4 - 2 = 2.
                LastPointStr = NullCheckStr(drv("PatternData"))
                Dim PrevAngles As New ArrayList
                Dim PrevLengths As New ArrayList

                LastPoint = LastPointStr.Split("|")
                For x = 0 To LastPoint.Count - 2

                    If x Mod 2 = 0 Then Continue For
                    If x = 1 Then PrevAngle = LastPoint(x)
                    If LastPoint(x) > PatternWidth Then PatternWidth = LastPoint(x)
                Next
                PrevLength = PatternWidth - PrevAngle
                YShift = PrevLength
                tmpLength = Format(Val(tmpLength) - PrevLength, "##.0000")
        End Select
        ' A fresh view holds just this position. Width is added if CreateDataView did not create
        ' it.
        dv = CreateDataView("LENGTH,FAB,CenterOffset,CutListID,FabDataID,YShift,Width", "S,S,SINGLE,I,I,SINGLE,SINGLE")
        If dv.Table.Columns.Contains("Width") = False Then
            AddDataViewColumns(dv, "Width", "SINGLE", "", "")
        End If
        drvr = dv.AddNew
        drvr("LENGTH") = tmpLength
        drvr("FAB") = "FAB"
        drvr("CenterOffset") = WidthOffset
        drvr("CutlistID") = drv("CutlistID")
        drvr("FabDataID") = drv("PKey")
        drvr("YShift") = YShift
        ' Width stays 0 unless centring applied.
        drvr("Width") = tmpHt
        drvr.EndEdit()

        GetFabPositions = drvr

        Exit Function
errHandler:

        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Returns True when there is no miter or when every pattern passes. Returns False when a
    ''' pattern's last drop is below the pusher minimum or its lead length is below -0.15, after
    ''' setting the TrickOptimizer flags. Errors also return False. Passing temp views switches
    ''' matching to TempID and TempPatternID.
    ''' </summary>
    Public Function CheckForInvalidMiterOptimization(Optional dvTempPatterns As DataView = Nothing, Optional dvTempPatternDetails As DataView = Nothing) As Boolean
        On Error GoTo errHandler

        Dim sQuery As String
        Dim dvPatterns As DataView
        Dim dvPatternDetails As DataView
        Dim lCtr1 As Integer
        Dim sinPatternLength As Single
        Dim dvMiterCheck As DataView
        Dim sngScrap As Single = 0
        Dim sinLastDrop As Single
        Dim sinDrop As Single
        Dim sngLeadLengthRequired As Single = 0
        Dim DropsForNextPattern As Single = 0
        Dim dvNextPattern As DataView
        Dim bUsingTempPatterns As Boolean

        Dim ShortPatDrop As Single = 0
        Dim LastPatternDrop As Single
        sinDrop = ShortPatDrop
        sinLastDrop = 0
        DropsForNextPattern = sinDrop
        ' Without a miter there is nothing to check.
        If Not bHasMiter Then Return True
        ' ' Calculate the scrap from the previous and last on this pattern
        '--------------------------------------------------------------------------------------
        ' SELECT the parttern run for the current pattern
        If dvTempPatterns Is Nothing Then
            dvPatterns = GetDataView("SELECT PKey, PatternLength, PatternNumber FROM Patterns", DataDB, "", True)
            dvPatternDetails = GetDataView("SELECT * FROM PatternDetails ORDER BY PatternNumber, PKey", DataDB, "", True)
            bUsingTempPatterns = False
        Else
            dvPatterns = dvTempPatterns
            dvPatternDetails = dvTempPatternDetails
            bUsingTempPatterns = True
        End If
        ' Patterns are checked in PatternNumber order.
        dvPatterns.Sort = "PatternNumber"
        For lCtr1 = 0 To dvPatterns.Count - 1
            sinPatternLength = NullCheckSingle(dvPatterns(lCtr1)("PatternLength"))

            If bUsingTempPatterns Then
                ' RowFilter is reassigned for each pattern, so dvPatternDetails always shows only
                ' the current pattern's rows.
                dvPatternDetails.RowFilter = "TempPatternID = " & NullCheckLong(dvPatterns(lCtr1)("TempID")).ToString
            Else
                dvPatternDetails.RowFilter = "PatternID = " & NullCheckLong(dvPatterns(lCtr1)("PKey")).ToString
            End If

            ' A pattern with no details cannot be run and is skipped.
            If dvPatternDetails.Count = 0 Then
                Continue For
            End If
            ' ' Get the trail angle of the pattern

            '-----------------------------------
            ' Go run the pattern
            dvMiterCheck = CalculateFabRun(dvPatternDetails, sinPatternLength, dvPatternDetails(0)("NAME"))

            ' The last row of dvMiterCheck, the result of CalculateFabRun, gives the remaining
            ' drop. The next pattern is looked up in the database by the number lCtr1 + 1, even in
            ' temp mode.
            dvNextPattern = GetDataView("SELECT * FROM Patterns WHERE PatternNumber = " & lCtr1 + 1, DataDB, "", True)
            ' ' figure the dimension from the start of the lead part
            If bHasMiter AndAlso (bUsingTempPatterns Or Math.Abs(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle") - 90) > 0.01) Then
                sngLeadLengthRequired = dvMiterCheck(dvMiterCheck.Count - 1)("LENGTH") + AngleKerf(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), Saw_Kerf)
                'git rid of the 15 minutes sticking around thing !!! can cause tips to 'stick around'
                If Math.Abs(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle") - 90) > 0.01 Then
                    If FEED_LEFT_TO_RIGHT = False And dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle") < 90 Then
                        If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                            ' ' add the angle cut to make us the lead finish dimension
                            sngLeadLengthRequired = sngLeadLengthRequired - AngleCutAdd(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), FabRun.PartHeight, False)
                        Else
                            sngLeadLengthRequired = sngLeadLengthRequired - AngleCutAdd(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), FabRun.PartDepth, False)
                        End If
                    ElseIf FEED_LEFT_TO_RIGHT = True And dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle") > 90 Then
                        If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                            ' ' add the angle cut to make us the lead finish dimension
                            sngLeadLengthRequired = sngLeadLengthRequired - AngleCutAdd(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), FabRun.PartHeight, False)
                        Else
                            sngLeadLengthRequired = sngLeadLengthRequired - AngleCutAdd(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), FabRun.PartDepth, False)
                        End If
                    End If
                End If
            Else ' ' trail angle = 90
                ' A square trail takes the next pattern's Drop. With no next pattern, the value
                ' from the previous iteration is kept.
                If dvNextPattern.Count > 0 Then
                    ' if the pattern below actually has the 2*tool + drop then
                    ' the next pattern will not be start of the previous pattern
                    sngLeadLengthRequired = dvNextPattern(0)("Drop")
                End If
            End If

            LastPatternDrop = dvMiterCheck(dvMiterCheck.Count - 1)("LENGTH")
            If dvPatternDetails.Count > 0 Then
                ' do not get rid of this
                TrickOptimizer.RetryOptimization = False

                ' RhinoStop 1 and 2 flag a retry only when the shortfall exceeds Jigtool. Example:
                ' MinDim 12, drop 8 and Jigtool 3 give 4, which is above 3, so a retry is flagged;
                ' a drop of 10 gives 2 and passes. Other versions flag every failure.
                If LastPatternDrop < MinDim(mPusher) Or sngLeadLengthRequired < -0.15 Then
                    If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then ' 'we have potentialy cut short pattern across...bad

                        If MinDim(mPusher) - LastPatternDrop > Jigtool Then
                            TrickOptimizer.RetryOptimization = True
                            TrickOptimizer.HasNegativeDrop = True
                        End If
                    Else
                        'This is to shorted pattern across the width  check to makesure
                        TrickOptimizer.RetryOptimization = True
                        TrickOptimizer.HasNegativeDrop = True
                    End If
                End If

                ' The views are disposed before returning False; in temp mode these are the
                ' caller's views.
                If TrickOptimizer.RetryOptimization Then
                    dvPatterns.Dispose()
                    dvPatterns = Nothing
                    dvPatternDetails.Dispose()
                    dvPatternDetails = Nothing
                    CheckForInvalidMiterOptimization = False
                    Exit Function
                End If
            End If


        Next
        ' ' deallocate the temporary recordsets
        If bUsingTempPatterns = False Then
            dvPatterns.Dispose()
            dvPatterns = Nothing
            dvPatternDetails.Dispose()
            dvPatternDetails = Nothing
        End If
        CheckForInvalidMiterOptimization = True
        Exit Function
ExitHere:
        Exit Function
errHandler:

        SafelyDisplayError(Err.Description, "")
        Resume ExitHere
    End Function
    ''' <summary>
    ''' Returns how many distinct OPTLength groups still have quantity left for this part, finish
    ''' and batch in the current order. Length and Quan receive one entry per group from index 1 up.
    ''' MaxLength is rounded up. Example: 96.25 and 48 return 2 with MaxLength 97. On Error Resume
    ''' Next skips any failing step silently.
    ''' </summary>
    Private Function Determine_Uniques(ByRef Index As Short, ByRef Part_Name As String, ByRef Finish As String, ByRef MaxLength As Single, ByVal Batch As String) As Integer
        ' ' *******************************************************************
        ' ' Find out if part is already determined and get length and quantity
        ' ' for entire program
        ' ' *******************************************************************
        Dim X As Integer
        Dim Z As Integer
        Dim dv As DataView
        Dim x1 As Integer
        Dim X2 As Integer
        Dim SQLselect As String
        Dim requery As String
        MaxLength = 0
        On Error Resume Next
        ReDim Quan(1)
        ReDim Length(1)
        ' Single quotes are doubled inside the names. Results are longest first, so Length(1)
        ' holds the longest length.
        requery = "SELECT Name, Finish, OPTLength, " &
                "BATCH, SUM(Qty - QtyUsed) AS NewQty FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" &
                Part_Name.Replace("'", "''") & "' AND FINISH = '" &
                Finish.Replace("'", "''") & "' AND BATCH = '" &
                Batch.Replace("'", "''") & "' AND Qty - QtyUsed <> 0 AND Qty - QTY_CUT > 0 GROUP BY Name, Finish, OPTLength, " &
                "BATCH ORDER BY [OPTLength] DESC"
        dv = GetDataView(requery, DataDB, "", True)
        Determine_Uniques = 0
        Z = 1
        X2 = 0
        For x1 = 0 To dv.Count - 1
            X2 = X2 + 1
            Determine_Uniques = Determine_Uniques + 1
            ' Each row grows both arrays by one. After n rows, data sits at indexes 1 to n.
            ReDim Preserve Length(UBound(Length) + 1)
            ReDim Preserve Quan(UBound(Quan) + 1)
            Length(X2) = FormatNumber(NullCheckSingle(dv(x1)("OPTLength")), 4)
            If MaxLength < Length(X2) Then MaxLength = Length(X2)
            Quan(X2) = NullCheckNum(dv(x1)("NewQty"))
        Next
        If dv IsNot Nothing Then
            dv.Dispose()
            dv = Nothing
        End If
        If Determine_Uniques = 0 Then Exit Function
        MaxLength = Math.Ceiling(MaxLength)
    End Function
    ''' <summary>
    ''' Clears the reserved drops and the retry flags, then calls OPTIMIZE until it returns True or
    ''' no retry is requested, pausing 0.05 between tries. If UseOriginalOptimization was set,
    ''' OPTIMIZE runs once more, and the flags are reset at the end.
    ''' </summary>
    Public Sub RunOptimization()

        bOptimizationFailed = False
        ResetTrickOptimizerValues()
        ExecuteSQL("UPDATE Drops SET QtyReserved = 0", DataDB)
        While OPTIMIZE(0, "", False, Nothing, Nothing, "", "", "") = False
            If TrickOptimizer.RetryOptimization = False Then Exit While
            Wait(0.05)
        End While
        If TrickOptimizer.UseOriginalOptimization Then OPTIMIZE(0, "", False, Nothing, Nothing, "", "", "")
        ResetTrickOptimizerValues()
        Exit Sub
errhandler:
        SafelyDisplayError(Err.Description, "")

    End Sub


End Module
