' Estimates how long an order will take to run and stores the result as text in
' Orders.EstimatedRunTime, reporting progress through sEstimateStatus. For each outstanding part
' group on the cut list, it fills the shared FabRun and FabOnly globals and calls
' modOptimize.RunOptimization. It then walks each pattern through modOptimize.CalculateFabRun and
' GetFabList to get an ordered list of pusher moves. Each move is priced from historical FabLog
' rows: pusher travel at an average seconds per inch, a fixed 32 s per stick load, average cut and
' trim times, and per-location fabrication times cached by UniqueFabID.
Partial Module modFabFunctions


    ''' <summary>
    ''' Public progress text. While the estimate runs it holds "Estimating... n%". It ends as the
    ''' formatted run time on success, or "ESTIMATE FAILED" when a group, pattern or shift list
    ''' cannot be estimated.
    ''' </summary>
    Public sEstimateStatus As String

    ''' <summary>
    ''' Returns True only after the whole order has been priced and written. The CError path leaves
    ''' the default False. Runtime errors go to Error1, which shows the error and resumes at the
    ''' next statement, so the function can still reach the True assignment after such an error.
    ''' </summary>
    Public Function EstimateRunTime(ByVal OrderID As Integer) As Boolean
        Dim OrderTime As Double
        On Error GoTo Error1
        Dim cdvOrder As DataView
        Dim cdvDetails As DataView
        Dim cdvPatternList As DataView
        Dim cdvShifts As DataView
        Dim cdvTogether As DataView, cdvPusherMoves As DataView
        Dim cdvLoopThrough As DataView, cdvFabList As DataView
        Dim rFabRunTime(4) As Double
        Dim dOrderSecsPerInch As Double = 0

        Dim dRunTime As Double, dTemp As Double, dLastMove As Double
        Dim dDistanceToMove As Double, dSecsPerInch As Double, dSumsPerInch As Double
        Dim sTemp As String, iTemp As Integer, iShift As Integer
        Dim dTemp1 As Double, dTemp2 As Double, sCurWC As String
        Dim dSumRowTraveler As Double, cdvStops As DataView

        ' Remaining quantity per group is QTY - QTY_CUT. Only groups with something left to cut
        ' are kept. Grouping includes IsRecut, so one name, finish and batch can appear twice,
        ' once as a recut and once not.
        cdvOrder = modDbsUtils.GetDataView("SELECT NAME, FINISH, SUM(QTY - QTY_CUT) AS TotalQuantity, BATCH, IsRecut FROM CUTLIST WHERE OrderID = " & OrderID.ToString & " GROUP BY IsRecut, NAME, FINISH, Batch HAVING SUM(QTY - QTY_CUT) > 0",
                        modDbsUtils.DataDB, "", True)

        Dim dCurPercent As Double = 0
        ' Share of the progress bar given to each group. For example, 4 groups give 25% each.
        Dim dAddedPercent As Double = 100 / cdvOrder.Count
        sEstimateStatus = "Estimating... "

        ' Loaded once and shared by every average below: the 50000 lowest-ID FabLog rows. Each
        ' later use reassigns RowFilter first, so a filter set for one purpose does not carry into
        ' the next.
        cdvLoopThrough = modDbsUtils.GetDataView("SELECT TOP(50000) * FROM FabLog ORDER BY ID", modDbsUtils.DataDB, "", True)

        For line_index As Integer = 0 To cdvOrder.Count - 1
            ' Progress at the start of this group. For example, with 4 groups and line_index 1, it
            ' is 25%.
            dCurPercent = (line_index / cdvOrder.Count) * 100
            sEstimateStatus = "Estimating... " & modDbsUtils.NullCheckNum(dCurPercent, 2) & "%"


            'SETUP FABRUN GLOBAL
            FabOnly = False
            FabRun.OrderID = OrderID
            ' A group with no name stops the whole estimate and records it as failed.
            If modDbsUtils.NullCheckStr(cdvOrder(line_index).Item("NAME")) = "" Then
                GoTo CError
            End If
            FabRun.PartName = cdvOrder(line_index).Item("NAME")
            FabRun.Finish = cdvOrder(line_index).Item("FINISH")
            FabRun.Batch = cdvOrder(line_index).Item("BATCH")
            FabRun.Quantity = cdvOrder(line_index).Item("TotalQuantity")
            FabRun.UseDrops = True
            FabRun.DepleteDrops = bDepleteDrops_Cannibalize

            'RUN OPTIMIZATION
            modOptimize.RunOptimization()

            Dim str As String
            ' FabOnly is reset to False before the optimization call and read after it. Its value
            ' after the call decides whether only CUTLIST rows flagged FabOnly = 1 are used.
            If FabOnly = True Then
                str = "SELECT DISTINCT FabLocation, Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (CUTLIST.FabOnly = 1) AND (FabData.OrderID = " &
                    FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "')" &
                    " AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "')"
                cdvDetails = modDbsUtils.GetDataView(str,
                        modDbsUtils.DataDB, "", True)
            Else
                str = "SELECT DISTINCT FabLocation, Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.OrderID = " &
                    FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "')" &
                " AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "')"
                cdvDetails = modDbsUtils.GetDataView(str,
                        modDbsUtils.DataDB, "", True)
            End If
            ' Each distinct location and tool pair is passed to PID_TPS.GetFabData with a location
            ' number: TOP 1, BOTTOM 2, FRONT 3, BACK 4. Any other location text is skipped, and
            ' values is not read afterwards.
            For det As Integer = 0 To cdvDetails.Count - 1

                Select Case modDbsUtils.NullCheckStr(cdvDetails(det).Item("FabLocation"))
                    Case "TOP"
                        Dim tool As String = cdvDetails(det).Item("Tool").ToString()
                        Dim loc As Integer = 1
                        Dim values As String = ""
                        PID_TPS.GetFabData(tool, loc, values)
                    Case "BOTTOM"
                        Dim tool As String = cdvDetails(det).Item("Tool").ToString()
                        Dim loc As Integer = 2
                        Dim values As String = ""
                        PID_TPS.GetFabData(tool, loc, values)
                    Case "FRONT"
                        Dim tool As String = cdvDetails(det).Item("Tool").ToString()
                        Dim loc As Integer = 3
                        Dim values As String = ""
                        PID_TPS.GetFabData(tool, loc, values)
                    Case "BACK"
                        Dim tool As String = cdvDetails(det).Item("Tool").ToString()
                        Dim loc As Integer = 4
                        Dim values As String = ""
                        PID_TPS.GetFabData(tool, loc, values)
                End Select
            Next det

            cdvPatternList = modDbsUtils.GetDataView("SELECT MIN(PatternNumber) AS MinNum, MAX(PatternNumber) AS MaxNum FROM Patterns WHERE (OrderID = " & FabRun.OrderID.ToString & ")",
                                                     modDbsUtils.DataDB, "", True)
            ' A null or zero highest pattern number means there is nothing to run, so the estimate
            ' fails.
            If modDbsUtils.NullCheckNum(cdvPatternList(0).Item("MaxNum"), 0) = 0 Then
                GoTo CError
            End If
            ' Patterns are walked from 1 up to the highest number.
            For pattern As Integer = 1 To modDbsUtils.NullCheckNum(cdvPatternList(0).Item("MaxNum"), 0)
                Dim dPercentThrough As Double = pattern / modDbsUtils.NullCheckNum(cdvPatternList(0).Item("MaxNum"), 0)
                ' Within a group, progress is dCurPercent plus the pattern fraction of that
                ' group's share. For example, 25 + (2 / 4) × 25 = 37.5%.
                sEstimateStatus = "Estimating... " & modDbsUtils.NullCheckNum(dCurPercent + dPercentThrough * dAddedPercent, 2) & "%"

                ' Pattern rows are filtered by order, finish, name and pattern number, without
                ' batch. They replace the location list loaded above.
                str = "SELECT * FROM PatternDetails WHERE (OrderID = " & FabRun.OrderID.ToString & ") AND (FINISH = '" & FabRun.Finish.Replace("'", "''") &
                    "') AND (NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND PatternNumber = " & pattern
                cdvDetails = modDbsUtils.GetDataView(str, modDbsUtils.DataDB, "", True)

                'CALL MODULE TO CALCULATE SHIFTS
                If dDefaultStockLength = 0 Then dDefaultStockLength = 289
                cdvShifts = modOptimize.CalculateFabRun(cdvDetails, dDefaultStockLength, FabRun.PartName)
                ' Fewer than two shift rows cannot describe a run, so the estimate fails.
                If cdvShifts.Count < 2 Then
                    GoTo CError
                End If

                str = "SELECT DISTINCT Depth, FabLocation, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket," &
                    " Tap, Skip, Clockwise, SRaC, UniqueFabID, fabdata.SortOrder FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey" &
                    " WHERE (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "')" &
                    " AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "')" &
                    " AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "')" &
                    " ORDER BY FabLocation DESC"
                cdvFabList = modDbsUtils.GetDataView(str, modDbsUtils.DataDB, "", True)
                Dim sUniqueFabIDs As String = "N/A|"

                ' FabData rows without a UniqueFabID are given a new GUID. The UPDATE stamps every
                ' FabData row with the same location, depth, action, height, width and diameter.
                ' The in-memory row gets the same value, so the Find calls further down can match
                ' it.
                For det As Integer = 0 To cdvFabList.Count - 1
                    If cdvFabList.Count > 1 Then sUniqueFabIDs = sUniqueFabIDs & (det + 1) & "|"
                    If modDbsUtils.NullCheckStr(cdvFabList(det).Item("UniqueFabID")) = "" Then
                        Dim newID As Guid = Guid.NewGuid()
                        ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & newID.ToString() & "' WHERE FabLocation = '" & cdvFabList(det).Item("FabLocation").ToString().Replace("'", "''") & "' AND Depth = " & cdvFabList(det).Item("Depth") &
                        " AND ActionDescriptor = '" & cdvFabList(det).Item("ActionDescriptor").ToString().Replace("'", "''") & "' AND ISNULL(Height, 0) = " & modDbsUtils.NullCheckNum(cdvFabList(det).Item("Height"), 0) &
                        " AND ISNULL(Width, 0) = " & modDbsUtils.NullCheckNum(cdvFabList(det).Item("Width"), 0) & " AND Diameter = " & modDbsUtils.NullCheckNum(cdvFabList(det).Item("Diameter"), 0), modDbsUtils.DataDB)
                        Dim drv As DataRowView = cdvFabList(det)
                        drv.Item("UniqueFabID") = newID
                        drv.EndEdit()
                    End If
                Next det
                ' DataView.Find searches on the Sort key, so this sort must be set before any
                ' cdvFabList.Find call.
                cdvFabList.Sort = "UniqueFabID"


                ' The RunTime column acts as a per-pattern cache. An empty value means not yet
                ' computed. Because cdvFabList is re-queried for every pattern, the cache starts
                ' empty for each one.
                AddDataViewColumns(cdvFabList, "RunTime", "S", "", "")

                'GET A LIST OF PUSHER POSITIONS IN ORDER TO GET SHIFTS FOR FOLLOWING STOCKS
                cdvPusherMoves = GetFabList(dDefaultStockLength, cdvShifts)

                For iRow As Integer = 0 To cdvPusherMoves.Count - 1
                    dSumsPerInch = 0
                    dTemp = 0
                    If iRow > 0 Then
                        ' A move at the same pusher position as the previous one, within 0.001, is
                        ' skipped whole. The first move at a position already gathers every
                        ' fabrication at that position in the Case Else branch below.
                        If Math.Abs(cdvPusherMoves(iRow).Item("Pusher Position") - cdvPusherMoves(iRow - 1).Item("Pusher Position")) < 0.001 Then
                            Continue For
                        End If
                    End If

                    If iRow > 0 Then
                        ' The distance is positive when the pusher position drops. For example,
                        ' going from 100 to 60 gives 40.
                        dDistanceToMove = cdvPusherMoves(iRow - 1).Item("Pusher Position") - cdvPusherMoves(iRow).Item("Pusher Position")

                        'GET SECONDS PER INCH RUNNING
                        cdvLoopThrough.RowFilter = "IsComplete = 1"
                        iShift = 0
                        ' dOrderSecsPerInch is local and starts at 0. It is therefore worked out
                        ' at the first move of this call and reused for every later group and
                        ' pattern. If the history gives 0, it is recomputed at the next move.
                        If dOrderSecsPerInch = 0 Then             'GET ONE FOR THE WHOLE ORDER, AND SAVE IT FOR SUBSEQUENT CALLS
                            For i As Integer = 1 To cdvLoopThrough.Count - 1
                                ' Gap between the previous row's EndTime and this row's StartTime.
                                ' Only gaps between 1 and 45 seconds, where the position did not
                                ' rise, are counted.
                                Dim dvzTemp = DateTime.Parse(cdvLoopThrough(i).Item("StartTime")) - DateTime.Parse(cdvLoopThrough(i - 1).Item("EndTime"))
                                If cdvLoopThrough(i).Item("Pusher Position") - cdvLoopThrough(i - 1).Item("Pusher Position") < 0.001 _
                                        And dvzTemp.TotalSeconds < 45 And dvzTemp.TotalSeconds > 1 Then
                                    dTemp += dvzTemp.TotalSeconds
                                    dSumsPerInch += cdvLoopThrough(i - 1).Item("Pusher Position") - cdvLoopThrough(i).Item("Pusher Position")
                                    iShift += 1
                                End If
                            Next i
                            ' The ratio of summed seconds to summed inches. For example, gaps of
                            ' 10 s over 20 in and 6 s over 12 in give 16 / 32 = 0.5 s per inch.
                            If dSumsPerInch > 0 Then dSecsPerInch = dTemp / dSumsPerInch Else dSecsPerInch = 0
                            dOrderSecsPerInch = dSecsPerInch
                        End If

                        ' At 0.5 s per inch, a 40 in move adds 20 s.
                        dRunTime = dOrderSecsPerInch * dDistanceToMove
                        OrderTime += dRunTime
                    End If

                    'ADD LOCATION SPECIFIC TIMES TO RUNTIME
                    iTemp += 1
                    Select Case cdvPusherMoves(iRow).Item("Type")
                        Case "Load Stick"
                            OrderTime += 32
                        Case "CUT", "TRIM"
                            dTemp = 0
                            ' The average is taken over completed rows of the same type and angle.
                            ' If three or fewer match, it widens to the same type at any angle.
                            ' For example, times of 4, 5 and 6 s give 5 s.
                            cdvLoopThrough.RowFilter = "Type = '" & cdvPusherMoves(iRow).Item("Type") & "' AND IsComplete = 1 AND Angle = " & cdvPusherMoves(iRow).Item("Angle")
                            If cdvLoopThrough.Count <= 3 Then
                                cdvLoopThrough.RowFilter = "Type = '" & cdvPusherMoves(iRow).Item("Type") & "' AND IsComplete = 1"
                            End If
                            For i As Integer = 0 To cdvLoopThrough.Count - 1
                                Dim a = TimeSpan.Parse(cdvLoopThrough(i).Item("TimeTaken").ToString)
                                dTemp += a.TotalSeconds
                            Next i
                            dRunTime = dTemp / cdvLoopThrough.Count
                            OrderTime += dRunTime


                        Case Else


                            'SAVE RUNTIME PER GUN PER STOCK, SO THAT THE BIGGEST TIME ADDER CAN BE SELECTED PER STOCK, RATHER THAN GANG PER STOCK

                            Dim pos As Integer = cdvFabList.Find(cdvPusherMoves(iRow).Item("UniqueFabID"))
                            If pos = -1 Then
                                Dim test = pos
                            End If
                            ' Four views hold the moves at this pusher position, one per location,
                            ' each with its own sort on X, Y shift and Z. rFabRunTime slots 0 to 3
                            ' collect TOP, FRONT, BOTTOM and BACK.
                            Dim cdvLocN As New DataView(cdvPusherMoves.Table, "[Pusher Position] = " & cdvPusherMoves(iRow).Item("Pusher Position") & " AND Location = 'TOP'",
                                "ZPosition DESC, YShift DESC, XPosition", DataViewRowState.CurrentRows)
                            Dim cdvLocN2 As New DataView(cdvPusherMoves.Table, "[Pusher Position] = " & cdvPusherMoves(iRow).Item("Pusher Position") & " AND Location = 'FRONT'",
                                " XPosition DESC, YShift DESC, ZPosition", DataViewRowState.CurrentRows)
                            Dim cdvLocS As New DataView(cdvPusherMoves.Table, "[Pusher Position] = " & cdvPusherMoves(iRow).Item("Pusher Position") & " AND Location = 'BOTTOM'",
                                "ZPosition, YShift DESC, XPosition", DataViewRowState.CurrentRows)
                            Dim cdvLocW As New DataView(cdvPusherMoves.Table, "[Pusher Position] = " & cdvPusherMoves(iRow).Item("Pusher Position") & " AND Location = 'BACK'",
                                "XPosition, YShift DESC, ZPosition", DataViewRowState.CurrentRows)
                            ' Totals and scratch sums are cleared for each position, so one
                            ' position's time never leaks into the next.
                            rFabRunTime(0) = 0
                            rFabRunTime(1) = 0
                            rFabRunTime(2) = 0
                            rFabRunTime(3) = 0
                            dSecsPerInch = 0
                            dSumRowTraveler = 0
                            dSumsPerInch = 0
                            dTemp = 0


                            If cdvLocN.Count > 0 Then
                                For location As Integer = 0 To cdvLocN.Count - 1
                                    pos = cdvFabList.Find(cdvLocN(location).Item("UniqueFabID"))
                                    ' A cached RunTime for this UniqueFabID is reused. Otherwise,
                                    ' seconds per inch is averaged from completed TOP history of
                                    ' the same type, then multiplied by the inches this operation
                                    ' travels and cached.
                                    If modDbsUtils.NullCheckStr(cdvFabList(pos).Item("RunTime")) <> "" Then
                                        rFabRunTime(0) += modDbsUtils.NullCheckNum(cdvFabList(pos).Item("RunTime"), 0)
                                    Else
                                        cdvLoopThrough.RowFilter = "Type = '" & cdvLocN(location).Item("Type") & "' AND IsComplete = 1 AND Location = 'TOP'"
                                        dSumRowTraveler = 0
                                        For i As Integer = 0 To cdvLoopThrough.Count - 1
                                            Dim a = TimeSpan.Parse(cdvLoopThrough(i).Item("TimeTaken").ToString)
                                            ' This is a mean of per-row ratios, not a ratio of
                                            ' sums. For example, rows of 10 s over 5 in and 6 s
                                            ' over 2 in give (2 + 3) / 2 = 2.5 s per inch, so a 4
                                            ' in operation costs 10 s.
                                            dSumRowTraveler += a.TotalSeconds / GetInchesTraveled(cdvLoopThrough(i))
                                        Next
                                        dSecsPerInch = dSumRowTraveler / cdvLoopThrough.Count
                                        cdvFabList(pos).Item("RunTime") = dSecsPerInch * GetInchesTraveled(cdvLocN(location))
                                        rFabRunTime(0) += dSecsPerInch * GetInchesTraveled(cdvLocN(location))
                                    End If
                                Next location
                            End If
                            ' Same pricing and caching as TOP, using FRONT history and slot 1.
                            dSecsPerInch = 0
                            If cdvLocN2.Count > 0 Then
                                For location As Integer = 0 To cdvLocN2.Count - 1
                                    pos = cdvFabList.Find(cdvLocN2(location).Item("UniqueFabID"))
                                    If modDbsUtils.NullCheckStr(cdvFabList(pos).Item("RunTime")) <> "" Then
                                        rFabRunTime(1) += modDbsUtils.NullCheckNum(cdvFabList(pos).Item("RunTime"), 0)
                                    Else
                                        dSumRowTraveler = 0
                                        cdvLoopThrough.RowFilter = "Type = '" & cdvLocN2(location).Item("Type") & "' AND IsComplete = 1 AND Location = 'FRONT'"
                                        For i As Integer = 0 To cdvLoopThrough.Count - 1
                                            Dim a = TimeSpan.Parse(cdvLoopThrough(i).Item("TimeTaken").ToString)
                                            dSumRowTraveler += a.TotalSeconds / GetInchesTraveled(cdvLoopThrough(i))
                                        Next
                                        dSecsPerInch = dSumRowTraveler / cdvLoopThrough.Count
                                        cdvFabList(pos).Item("RunTime") = dSecsPerInch * GetInchesTraveled(cdvLocN2(location))
                                        rFabRunTime(1) += dSecsPerInch * GetInchesTraveled(cdvLocN2(location))
                                    End If
                                Next location
                            End If
                            ' Same pricing and caching as TOP, using BOTTOM history and slot 2.
                            dSecsPerInch = 0
                            If cdvLocS.Count > 0 Then
                                For location As Integer = 0 To cdvLocS.Count - 1
                                    pos = cdvFabList.Find(cdvLocS(location).Item("UniqueFabID"))
                                    If modDbsUtils.NullCheckStr(cdvFabList(pos).Item("RunTime")) <> "" Then
                                        rFabRunTime(2) += modDbsUtils.NullCheckNum(cdvFabList(pos).Item("RunTime"), 0)
                                    Else
                                        dSumRowTraveler = 0
                                        cdvLoopThrough.RowFilter = "Type = '" & cdvLocS(location).Item("Type") & "' AND IsComplete = 1 AND Location = 'BOTTOM'"
                                        For i As Integer = 0 To cdvLoopThrough.Count - 1
                                            Dim a = TimeSpan.Parse(cdvLoopThrough(i).Item("TimeTaken").ToString)
                                            dSumRowTraveler += a.TotalSeconds / GetInchesTraveled(cdvLoopThrough(i))
                                        Next
                                        dSecsPerInch = dSumRowTraveler / cdvLoopThrough.Count
                                        cdvFabList(pos).Item("RunTime") = dSecsPerInch * GetInchesTraveled(cdvLocS(location))
                                        rFabRunTime(2) += dSecsPerInch * GetInchesTraveled(cdvLocS(location))
                                    End If
                                Next location
                            End If
                            ' Same pricing and caching as TOP, using BACK history and slot 3.
                            dSecsPerInch = 0
                            If cdvLocW.Count > 0 Then
                                For location As Integer = 0 To cdvLocW.Count - 1
                                    pos = cdvFabList.Find(cdvLocW(location).Item("UniqueFabID"))
                                    If modDbsUtils.NullCheckStr(cdvFabList(pos).Item("RunTime")) <> "" Then
                                        rFabRunTime(3) += modDbsUtils.NullCheckNum(cdvFabList(pos).Item("RunTime"), 0)
                                    Else
                                        dSumRowTraveler = 0
                                        cdvLoopThrough.RowFilter = "Type = '" & cdvLocW(location).Item("Type") & "' AND IsComplete = 1 AND Location = 'BACK'"
                                        For i As Integer = 0 To cdvLoopThrough.Count - 1
                                            Dim a = TimeSpan.Parse(cdvLoopThrough(i).Item("TimeTaken").ToString)
                                            dSumRowTraveler += a.TotalSeconds / GetInchesTraveled(cdvLoopThrough(i))
                                        Next
                                        dSecsPerInch = dSumRowTraveler / cdvLoopThrough.Count
                                        cdvFabList(pos).Item("RunTime") = dSecsPerInch * GetInchesTraveled(cdvLocW(location))
                                        rFabRunTime(3) += dSecsPerInch * GetInchesTraveled(cdvLocW(location))
                                    End If
                                Next location
                            End If

                            ' Only the largest location total is added, so locations at one
                            ' position count as overlapping rather than summed. For example, TOP
                            ' 12 s and FRONT 8 s add 12 s.
                            OrderTime += rFabRunTime.Max

                    End Select
                Next iRow

            Next
        Next
        Dim t As TimeSpan = TimeSpan.FromSeconds(OrderTime)
        Dim answer As String
        ' TimeSpan text carries a "." before fractional seconds, which is cut off. For example,
        ' 3725.5 s gives "01:02:05.5000000", stored as "01:02:05". A total with no "." is stored
        ' as it is.
        If t.ToString.LastIndexOf(".") = -1 Then
            answer = t.ToString
        Else
            answer = t.ToString.Substring(0, t.ToString.LastIndexOf("."))
        End If

        sEstimateStatus = answer
        ' The formatted run time is written to the order, replacing any earlier estimate or
        ' failure text.
        ExecuteSQL("UPDATE Orders SET EstimatedRunTime = '" & answer & "' WHERE PKey = " & OrderID, modDbsUtils.DataDB)

        'SETUP FABRUN GLOBAL
        FabRun.PartName = ""
        FabRun.Finish = ""
        FabRun.Batch = ""
        FabRun.Quantity = 0
        FabRun.UseDrops = False
        FabRun.DepleteDrops = False
        EstimateRunTime = True


        Exit Function
' Reached from any failed check above. It records the failure on the order and returns False.
CError:
        sEstimateStatus = "ESTIMATE FAILED"
        ExecuteSQL("UPDATE Orders SET EstimatedRunTime = 'Estimate Failed' WHERE PKey = " & OrderID, modDbsUtils.DataDB)


        Exit Function
' Shows the error text, then continues at the statement after the one that failed.
Error1:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume

    End Function

End Module
