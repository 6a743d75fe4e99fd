' Turns the optimizer's text output into pattern and pattern-detail rows. Rows go to the Patterns
' and PatternDetails tables, or, when bTempOpt is set, only to the two DataViews the caller passes
' in. Each pattern line is parsed into a stock length and a list of part indices, and each part is
' matched to an open CUTLIST row whose QtyUsed is then advanced. Patterns are then renumbered by
' length and the tables are saved; for a real run a PullList is also built from STOCK and DROPS
' rows of matching length. If a cut sequence overruns its stock length or the miter check fails,
' TrickOptimizer.RetryOptimization is set and False is returned so the caller can optimize again.
Option Explicit On

Partial Module modOptimize
    Private Function READ_OPTIMIZED_FILE(ByRef OptPatterns As String, ByVal sPartName As String, ByVal sFinish As String, ByVal sBatch As String, Optional ByVal bTempOpt As Boolean = False, Optional ByRef dvTempPatterns As DataView = Nothing, Optional ByRef dvTempPatternDetails As DataView = Nothing) As Boolean
        On Error GoTo READ_ERROR

        'the read thru the optimized patterns.
        'Except for the last one which is short

        Dim sInfo$()
        Dim lPtrnsMade As Integer
        Dim sngTotalYield!
        Dim sngTotalTrim!

        Dim lTrim As Integer, sngRemaining As Single
        Dim lLineNo As Integer

        Dim intParts As Integer
        Dim intPartsTotal As Integer
        Dim lPtrn As Integer     'stands for Pattern

        Dim dcCutList As DataCls
        Dim dcPatterns As DataCls
        Dim dcPtrnDetails As DataCls
        Dim dcPullList As DataCls

        Dim drPatterns As DataRow
        Dim drDetails As DataRow

        Dim drvNewPattern As DataRowView
        Dim drvNewDetail As DataRowView

        Dim drvCutList() As DataRowView

        Dim lLineID As Integer
        Dim lPatternID As Integer
        ' PKeys of Patterns rows already written during this call, kept so they can be deleted if
        ' a later pattern overruns its stock.
        Dim lSavedPatternIDs As New List(Of Integer)

        Dim sLengths() As String
        Dim lLength As Single
        Dim sTmp$
        Dim b As Boolean

        Dim lTempPatternID As Integer
        Dim lTempPatternDetailID As Integer
        ' Maps a pattern's TempID (temp mode) or PKey (table mode) to its new sequential
        ' PatternNumber, so detail rows can follow their pattern after renumbering.
        Dim htTempPatternMap As Dictionary(Of Integer, Integer)

        Dim dvDrop As DataView
        Dim lRasterPart As Integer
        Dim lPartIndex As Integer
        ' Running total of material used on the current stock piece, checked against the adjusted
        ' stock length after each part.
        Dim sngPatternYield As Single

        Dim i1 As Integer
        Dim n As Integer
        Dim m As Integer
        Dim j As Integer

        Dim sSQL As String

        ' Marks the pieces already cut as used, so the QtyUsed comparison below only hands out
        ' pieces still to be cut. Quotes in the names are doubled so they stay inside the SQL
        ' literals.
        sSQL = "UPDATE CUTLIST SET QtyUsed = QTY_CUT " &
                    "WHERE OrderID = " & FabRun.OrderID.ToString &
                    " AND NAME = '" & Replace(sPartName, "'", "''") &
                    "' AND FINISH = '" & Replace(sFinish, "'", "''") &
                    "' AND BATCH = '" & Replace(sBatch, "'", "''") & "'"

        Call ExecuteSQL(sSQL, DataDB)

        dcPatterns = New DataCls("SELECT * FROM Patterns", DataDB, True, True, True)
        ' The RowUpdated handler is hooked before any row is added, so a pattern's PKey can be
        ' read right after AddRow and stored as PatternID on its details.
        AddHandler dcPatterns.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        dcPtrnDetails = New DataCls("SELECT * FROM PatternDetails", DataDB, True, True, True)

        ' Only rows with pieces left to cut (QTY above QTY_CUT) for this order, part, finish and
        ' batch are loaded.
        sSQL = "SELECT * FROM CUTLIST " &
                    "WHERE QTY - QTY_CUT > 0 " &
                    "AND OrderID = " & FabRun.OrderID.ToString &
                    " AND NAME = '" & Replace(sPartName, "'", "''") &
                    "' AND FINISH = '" & Replace(sFinish, "'", "''") &
                    "' AND BATCH = '" & Replace(sBatch, "'", "''") & "'"

        dcCutList = New DataCls(sSQL, DataDB, True, False, False)
        ' Sorting the view by OPTLength is what lets FindRows below look up cut list rows by a
        ' part length.
        dcCutList.DT.DefaultView.Sort = "OPTLength"

        lPtrn = 0
        sLengths = Split(OptPatterns, vbLf)

        ' Header fields are pulled by position from the first line; a missing or empty field falls
        ' back to 0 through the NullCheck helpers.
        sngTotalYield = NullCheckSingle(TEXTRACT(sLengths(0), 1, "\"), 0)
        sngTotalTrim = NullCheckSingle(TEXTRACT(sLengths(0), 2, "\"), 0)
        lTrim = NullCheckLong(TEXTRACT(sLengths(0), 4, "\"))

        If bTempOpt Then
            ' Temp IDs continue after the rows already in the views, so a second call appends
            ' without reusing an ID; for example, with 4 patterns present the first new TempID is
            ' 5.
            lTempPatternID = dvTempPatterns.Count + 1
            lTempPatternDetailID = dvTempPatternDetails.Count + 1
            ' Each pattern line has the form yield\parts\length\index...\drop\. For
            ' "85.2\2\144\3\5\7\12.5\" the split gives eight items with UBound 7, so the parts
            ' loop reads indices 3, 5 and 7 from items 3 to 5, and item 6 (Count - 2) is the drop
            ' of 12.5.
            For i1 = 1 To UBound(sLengths) - 1
                sInfo = Split(sLengths(i1), "\")
                intParts = NullCheckShort(sInfo(1))
                lLength = NullCheckSingle(sInfo(2), 0)
                ' Passing the Single through the "##.####" format and back rounds it to four
                ' decimals before it becomes the starting remaining length.
                lLength = lLength.ToString("##.####")
                lPtrnsMade += 1
                sngRemaining = lLength
                lPtrn += 1
                intPartsTotal = intParts

                drvNewPattern = dvTempPatterns.AddNew()
                With drvNewPattern
                    .Item("OrderID") = FabRun.OrderID
                    .Item("ORDER") = FabRun.OrderName
                    .Item("PartName") = sPartName
                    .Item("DateCreated") = Now.ToString
                    .Item("Finish") = sFinish
                    .Item("BATCH") = sBatch
                    .Item("MinLength") = 0
                    .Item("TotalYield") = Left(CStr(sngTotalYield), 5)
                    .Item("Trim") = sngTrim
                    ' Val turns a non-numeric drop item into 0 rather than raising an error.
                    .Item("Drop") = Val(sInfo(sInfo.Count - 2))
                    .Item("SawKerf") = optSAW_KERF
                    .Item("PatternNumber") = lPtrn
                    .Item("UsableDrop") = Useable_Drop
                    .Item("GUID") = System.Guid.NewGuid
                    ' The stock length stored on the pattern is the optimized length plus
                    ' sngStockDeduction, plus TrickFactor on a retry, snapped by FindNearestMatch.
                    ' This adjusted value is also the limit the running yield is checked against.
                    If TrickOptimizer.RetryOptimization Then
                        lLength = lLength + sngStockDeduction + TrickOptimizer.TrickFactor
                        lLength = FindNearestMatch(lLength.ToString("##.####"))
                    Else
                        lLength = lLength + sngStockDeduction
                        lLength = FindNearestMatch(lLength.ToString("##.####"))
                    End If
                    .Item("PatternLength") = CSng(lLength.ToString("#.####"))
                    .Item("Yield") = Val(sInfo(0))
                    .Item("TempID") = lTempPatternID
                    .EndEdit()
                End With

                lPatternID = lTempPatternID
                lTempPatternID = lTempPatternID + 1
                ' The running yield starts from STrim less Saw_Kerf and grows by each part length
                ' plus kerf.
                sngPatternYield = STrim - Saw_Kerf

                lRasterPart = 0

                lLineNo = UBound(sInfo)
                ' Items from 3 up to UBound - 2 are part indices; the item at UBound - 1 is the
                ' drop and is not treated as a part.
                For n = 3 To lLineNo - 2

                    ' j is an index into the Length array, not a length itself.
                    j = CShort(Val(sInfo(n)))

                    ' POSITION is the stock left after this cut: 144 stock, a 60 part and a 0.125
                    ' kerf leave 83.875. When a cut would bring the remainder to zero or below,
                    ' the kerf is given back, as the last piece needs no separating cut.
                    sngRemaining = sngRemaining - Length(j) - optSAW_KERF
                    If sngRemaining <= 0 Then
                        sngRemaining = sngRemaining + optSAW_KERF
                    End If

                    lRasterPart += 1
                    drvNewDetail = dvTempPatternDetails.AddNew
                    With drvNewDetail
                        .Item("OrderID") = FabRun.OrderID
                        .Item("NAME") = Trim(hdrREMOTE.Stock_Name)
                        .Item("FINISH") = sCurrentOptFinish
                        ' LENGTH and POSITION are rounded to four decimals through FormatNumber
                        ' before being stored.
                        .Item("LENGTH") = CSng(FormatNumber(Length(j), 4))
                        .Item("QTY") = intParts
                        .Item("PATTERN_LENGTH") = drvNewPattern.Item("PatternLength")
                        .Item("POSITION") = CSng(FormatNumber(sngRemaining, 4))
                        .Item("TempPatternID") = lPatternID
                        .Item("PatternNumber") = lPtrn

                        sngPatternYield += CSng(FormatNumber(Length(j), 4)) + optSAW_KERF

                        ' If the parts plus kerfs need more than the adjusted stock length, the
                        ' whole read is abandoned. Pending table changes are rejected, the data
                        ' classes are disposed, and the retry flags tell the caller to optimize
                        ' again.
                        If sngPatternYield > lLength Then

                            'Optimization may have found a bad yield.  If so, then lets try to optimize
                            'again by adding to the Trim Drop value
                            If dcPtrnDetails IsNot Nothing Then
                                dcPtrnDetails.DT.RejectChanges()
                                dcPtrnDetails.Dispose()
                                dcPtrnDetails = Nothing
                            End If

                            If dcPatterns IsNot Nothing Then
                                dcPatterns.DT.RejectChanges()
                                dcPatterns.Dispose()
                                dcPatterns = Nothing
                            End If

                            If dcCutList IsNot Nothing Then
                                dcCutList.DT.RejectChanges()
                                dcCutList.Dispose()
                                dcCutList = Nothing
                            End If

                            TrickOptimizer.RetryOptimization = True
                            TrickOptimizer.HasNegativeDrop = True
                            Return False
                        End If

                        b = False
                        ' FindRows returns each cut list row whose OPTLength equals this part
                        ' length, and the first one with QtyUsed below QTY is claimed. Duplicate
                        ' lengths are therefore shared out row by row until each row is used up.
                        drvCutList = dcCutList.DT.DefaultView.FindRows(Length(j))
                        If drvCutList.Count <> 0 Then
                            For m = 0 To drvCutList.Count - 1
                                If NullCheckLong(drvCutList(m).Item("QtyUsed")) < NullCheckLong(drvCutList(m).Item("QTY")) Then
                                    .Item("CutListID") = NullCheckLong(drvCutList(m).Item("PKey"))
                                    .Item("PartFunction") = NullCheckStr(drvCutList(m).Item("PartFunction"))
                                    .Item("FrameName") = drvCutList(m).Item("FrameName")
                                    .Item("FrameSetName") = NullCheckStr(drvCutList(m).Item("FRAMESET"))
                                    .Item("StickID") = NullCheckStr(drvCutList(m).Item("StickID"))
                                    .Item("LeadAngle") = NullCheckNum(drvCutList(m).Item("LeadAngle"), 0)
                                    .Item("TrailAngle") = NullCheckNum(drvCutList(m).Item("TrailAngle"), 0)
                                    .Item("LeadAngleType") = NullCheckStr(drvCutList(m).Item("LeadAngleType"))
                                    .Item("TrailAngleType") = NullCheckStr(drvCutList(m).Item("TrailAngleType"))
                                    .Item("PartDepth") = NullCheckNum(drvCutList(m).Item("PartDepth"), 0)
                                    .Item("PartHeight") = NullCheckNum(drvCutList(m).Item("PartHeight"), 0)
                                    .Item("BlockAdd") = NullCheckNum(drvCutList(m).Item("BlockAdd"), 0)
                                    .Item("CutLength") = NullCheckNum(drvCutList(m).Item("CutLength"), 0)
                                    .Item("Length") = NullCheckNum(drvCutList(m).Item("Length"), 0)
                                    .Item("Orientation") = NullCheckStr(drvCutList(m).Item("Orientation"))
                                    .Item("CutlistName") = NullCheckStr(drvCutList(m).Item("OrderLineWindow"))
                                    .Item("Batch") = NullCheckStr(drvCutList(m).Item("Batch"))
                                    .Item("BIN_INFO") = NullCheckStr(drvCutList(m).Item("BIN_INFO"))
                                    .Item("Barcode") = NullCheckStr(drvCutList(m).Item("Barcode"))

                                    ' For this manufacturer, this RhinoVersion and a Multiplier
                                    ' above 1, one detail stands for Multiplier pieces: QtyUsed
                                    ' advances by Multiplier and the detail's Qty is set to match.
                                    ' Otherwise each detail consumes one piece.
                                    If Mfg.ToUpper.Contains("TORROLIO") AndAlso _
                                    RhinoVersion = RV.v145_Sigma7 AndAlso _
                                    FabRun.Multiplier > 1 Then
                                        drvCutList(m).Item("QtyUsed") = NullCheckLong(drvCutList(m).Item("QtyUsed")) + FabRun.Multiplier
                                        .Item("Qty") = FabRun.Multiplier
                                    Else
                                        drvCutList(m).Item("QtyUsed") = NullCheckLong(drvCutList(m).Item("QtyUsed")) + 1
                                    End If

                                    b = True

                                    Exit For

                                End If
                            Next m
                        End If

                        ' A part with no open cut list row is still added as a detail, just
                        ' without the cut list fields filled in.
                        If Not b Then
                            'this piece is extra and not on the cutlist
                            lLineID = 1

                        End If

                        ' EndEdit commits the row started by AddNew into dvTempPatternDetails.
                        .EndEdit()
                    End With
                Next n
            Next i1

        Else
            ' Same parsing and cut sequence as the temp branch, but rows go to the Patterns and
            ' PatternDetails tables, and details carry the saved PatternID instead of a
            ' TempPatternID.
            For i1 = 1 To UBound(sLengths) - 1
                If i1 = 68 Then
                    sTmp = ""
                End If

                sInfo = Split(sLengths(i1), "\")

                intParts = NullCheckShort(sInfo(1))
                lLength = NullCheckSingle(sInfo(2), 0)
                lLength = lLength.ToString("##.####")
                lPtrnsMade += 1
                sngRemaining = lLength
                lPtrn += 1
                intPartsTotal = intParts

                drPatterns = dcPatterns.DT.NewRow
                drPatterns.Item("OrderID") = FabRun.OrderID
                drPatterns.Item("ORDER") = FabRun.OrderName
                drPatterns.Item("DateCreated") = Now.ToString
                drPatterns.Item("BATCH") = sBatch
                drPatterns.Item("PartName") = sPartName
                drPatterns.Item("Finish") = sFinish
                drPatterns.Item("MinLength") = 0
                drPatterns.Item("TotalYield") = Left(CStr(sngTotalYield), 5)
                drPatterns.Item("Trim") = sngTrim
                drPatterns.Item("Drop") = Val(sInfo(sInfo.Count - 2))
                drPatterns.Item("SawKerf") = optSAW_KERF
                drPatterns.Item("PatternNumber") = lPtrn
                drPatterns.Item("UsableDrop") = Useable_Drop
                drPatterns.Item("GUID") = System.Guid.NewGuid
                If TrickOptimizer.RetryOptimization Then
                    lLength = lLength + sngStockDeduction + TrickOptimizer.TrickFactor
                    lLength = FindNearestMatch(lLength.ToString("##.####"))
                Else
                    lLength = lLength + sngStockDeduction
                    lLength = FindNearestMatch(lLength.ToString("##.####"))
                End If

                drPatterns.Item("PatternLength") = CSng(lLength.ToString("#.####"))
                drPatterns.Item("Yield") = Val(sInfo(0))
                dcPatterns.AddRow(drPatterns)


                ' The PKey is read straight after AddRow and remembered in lSavedPatternIDs. This
                ' ID is what details store as PatternID and what the renumbering map is keyed on.
                lPatternID = NullCheckLong(drPatterns.Item("PKey"))
                lSavedPatternIDs.Add(lPatternID)


                sngPatternYield = STrim - Saw_Kerf

                lRasterPart = 0

                lLineNo = UBound(sInfo)
                For n = 3 To lLineNo - 2

                    j = CShort(Val(sInfo(n)))

                    sngRemaining = sngRemaining - Length(j) - optSAW_KERF
                    If sngRemaining <= 0 Then
                        sngRemaining = sngRemaining + optSAW_KERF
                    End If

                    lRasterPart += 1
                    drDetails = dcPtrnDetails.DT.NewRow
                    drDetails.Item("OrderID") = FabRun.OrderID
                    drDetails.Item("NAME") = Trim(hdrREMOTE.Stock_Name)
                    drDetails.Item("FINISH") = sCurrentOptFinish
                    drDetails.Item("LENGTH") = CSng(FormatNumber(Length(j), 4))
                    drDetails.Item("QTY") = intParts
                    drDetails.Item("POSITION") = CSng(FormatNumber(sngRemaining, 4))
                    drDetails.Item("PatternID") = lPatternID
                    drDetails.Item("PatternNumber") = lPtrn

                    sngPatternYield += CSng(FormatNumber(Length(j), 4)) + optSAW_KERF

                    ' Besides rejecting in-memory changes, this deletes the Patterns rows already
                    ' written in this call, by PKey and under SyncObjectExecuteSQL. RejectChanges
                    ' cannot remove rows that are already in the database.
                    If sngPatternYield > lLength Then

                        'Optimization may have found a bad yield.  If so, then lets try to optimize
                        'again by adding to the Trim Drop value
                        If dcPtrnDetails IsNot Nothing Then
                            dcPtrnDetails.DT.RejectChanges()
                            dcPtrnDetails.Dispose()
                            dcPtrnDetails = Nothing
                        End If

                        SyncLock SyncObjectExecuteSQL
                            For Each lSavedID As Integer In lSavedPatternIDs
                                Using DeleteCMD As New SqlClient.SqlCommand("DELETE FROM Patterns WHERE PKey = @PKey", DataDB)
                                    DeleteCMD.Parameters.AddWithValue("@PKey", lSavedID)
                                    DeleteCMD.ExecuteNonQuery()
                                End Using
                            Next
                        End SyncLock

                        If dcPatterns IsNot Nothing Then
                            dcPatterns.DT.RejectChanges()
                            dcPatterns.Dispose()
                            dcPatterns = Nothing
                        End If

                        If dcCutList IsNot Nothing Then
                            dcCutList.DT.RejectChanges()
                            dcCutList.Dispose()
                            dcCutList = Nothing
                        End If

                        TrickOptimizer.RetryOptimization = True
                        TrickOptimizer.HasNegativeDrop = True
                        Return False
                    End If

                    b = False
                    drvCutList = dcCutList.DT.DefaultView.FindRows(Length(j))
                    For m = 0 To drvCutList.Count - 1
                        If NullCheckLong(drvCutList(m).Item("QtyUsed")) < NullCheckLong(drvCutList(m).Item("QTY")) Then
                            drDetails.Item("CutListID") = NullCheckLong(drvCutList(m).Item("PKey"))
                            drDetails.Item("PartFunction") = NullCheckStr(drvCutList(m).Item("PartFunction"))
                            drDetails.Item("FrameName") = drvCutList(m).Item("FrameName")
                            drDetails.Item("FrameSetName") = NullCheckStr(drvCutList(m).Item("FRAMESET"))
                            drDetails.Item("StickID") = NullCheckStr(drvCutList(m).Item("StickID"))
                            drDetails.Item("LeadAngle") = NullCheckNum(drvCutList(m).Item("LeadAngle"), 0)
                            drDetails.Item("TrailAngle") = NullCheckNum(drvCutList(m).Item("TrailAngle"), 0)
                            drDetails.Item("LeadAngleType") = NullCheckStr(drvCutList(m).Item("LeadAngleType"))
                            drDetails.Item("TrailAngleType") = NullCheckStr(drvCutList(m).Item("TrailAngleType"))
                            drDetails.Item("PartDepth") = NullCheckNum(drvCutList(m).Item("PartDepth"), 0)
                            drDetails.Item("PartHeight") = NullCheckNum(drvCutList(m).Item("PartHeight"), 0)
                            drDetails.Item("BlockAdd") = NullCheckNum(drvCutList(m).Item("BlockAdd"), 0)
                            drDetails.Item("CutLength") = NullCheckNum(drvCutList(m).Item("CutLength"), 0)
                            drDetails.Item("Length") = NullCheckNum(drvCutList(m).Item("Length"), 0)
                            drDetails.Item("Orientation") = NullCheckStr(drvCutList(m).Item("Orientation"))
                            drDetails.Item("CutlistName") = NullCheckStr(drvCutList(m).Item("OrderLineWindow"))
                            drDetails.Item("Batch") = NullCheckStr(drvCutList(m).Item("Batch"))
                            drDetails.Item("BIN_INFO") = NullCheckStr(drvCutList(m).Item("BIN_INFO"))
                            drDetails.Item("Barcode") = NullCheckStr(drvCutList(m).Item("Barcode"))
                            ' In the multiplier case this branch takes both QtyUsed and the
                            ' detail's Qty from the cut list row's tempQty column, instead of
                            ' adding Multiplier.
                            If Mfg.ToUpper.Contains("TORROLIO") AndAlso _
                            RhinoVersion = RV.v145_Sigma7 AndAlso _
                            FabRun.Multiplier > 1 Then
                                drvCutList(m).Item("QtyUsed") = NullCheckLong(drvCutList(m).Item("tempQty"))
                                drDetails.Item("Qty") = NullCheckLong(drvCutList(m).Item("tempQty"))
                            Else
                                drvCutList(m).Item("QtyUsed") = NullCheckLong(drvCutList(m).Item("QtyUsed")) + 1
                            End If
                            b = True
                            Exit For

                        End If
                    Next m

                    If Not b Then
                        'this piece is extra and not on the cutlist
                        lLineID = 1
                    End If

                    ' Details are only added to the table after the cut list match, and are all
                    ' saved by one UpdateTable further down.
                    dcPtrnDetails.DT.Rows.Add(drDetails)

                Next n

            Next i1

        End If

        'Reset the pattern numbers to sequential in case we lost a pattern
        htTempPatternMap = New Dictionary(Of Integer, Integer)

        ' Patterns are renumbered 1..N by length, ascending when Drops_First is set and descending
        ' otherwise; in temp mode, ties keep their order through the PatternNumber key. For
        ' example, old patterns 1 (144), 2 (120) and 3 (144) sorted descending get new numbers 1,
        ' 3 and 2 respectively.
        If bTempOpt Then
            If Drops_First Then
                dvTempPatterns.Sort = "PatternLength, PatternNumber"
            Else
                dvTempPatterns.Sort = "PatternLength DESC, PatternNumber"
            End If

            For i1 = 0 To dvTempPatterns.Count - 1
                dvTempPatterns(i1).Item("PatternNumber") = i1 + 1
                ' Dictionary.Add throws on a repeated TempID, which sends control to READ_ERROR.
                htTempPatternMap.Add(NullCheckLong(dvTempPatterns(i1).Item("TempID")), i1 + 1)
            Next

            For i1 = 0 To dvTempPatternDetails.Count - 1
                ' A detail whose pattern ID is not in the map makes Item throw, which also reaches
                ' READ_ERROR.
                dvTempPatternDetails(i1).Item("PatternNumber") = htTempPatternMap.Item(NullCheckLong(dvTempPatternDetails(i1).Item("TempPatternID")))
            Next

        Else
            ' In table mode, patterns of equal length have no second sort key.
            If Drops_First Then
                dcPatterns.DT.DefaultView.Sort = "PatternLength"
            Else
                dcPatterns.DT.DefaultView.Sort = "PatternLength DESC"
            End If


            For i1 = 0 To dcPatterns.DT.DefaultView.Count - 1
                dcPatterns.DT.DefaultView.Item(i1).Item("PatternNumber") = i1 + 1
                htTempPatternMap.Add(NullCheckLong(dcPatterns.DT.DefaultView.Item(i1).Item("PKey")), i1 + 1)
            Next

            For i1 = 0 To dcPtrnDetails.DT.Rows.Count - 1
                dcPtrnDetails.DT.Rows(i1).Item("PatternNumber") = htTempPatternMap.Item(NullCheckLong(dcPtrnDetails.DT.Rows(i1).Item("PatternID")))
            Next
        End If

        'Make sure the updates are made
        dcCutList.UpdateTable()
        dcCutList.Dispose()
        dcCutList = Nothing

        ' The cut list's QtyUsed counts are saved first, then the details, and the patterns with
        ' their new PatternNumber values go out last.
        dcPtrnDetails.UpdateTable()
        dcPtrnDetails.Dispose()
        dcPtrnDetails = Nothing

        dcPatterns.UpdateTable()
        dcPatterns.Dispose()
        dcPatterns = Nothing

        htTempPatternMap = Nothing

        ' The pull list is built only for a real run. For each distinct PatternLength it records
        ' how many pieces to pull, taking from STOCK first and then from DROPS.
        If Not bTempOpt Then
            Dim dvStockDrop As DataView
            ' Stock and drops are matched on FabRun.PartName and FabRun.Finish, not on the
            ' sPartName and sFinish parameters, and only rows with QTY above zero are loaded.
            dvStockDrop = GetDataView("SELECT * FROM STOCK WHERE PARTNAME = ('" & _
            FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & _
            FabRun.Finish.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
            dvStockDrop.Sort = "LENGTH"

            dvDrop = GetDataView("SELECT * FROM DROPS WHERE PARTNAME = ('" & _
            FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & _
            FabRun.Finish.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
            dvDrop.Sort = "LENGTH"

            dcPullList = New DataCls("SELECT * FROM PullList", DataDB, False, True, False)
            Dim lNeeded As Integer
            Dim RasterStock As Integer
            Dim RasterDrop As Integer
            Dim lCurrentPattern As Integer
            Dim lAvailable As Integer

            ' The grouped query gives one row per PatternLength with the number of patterns using
            ' it; that count becomes lNeeded.
            Dim dvTotalLengths As DataView = GetDataView("SELECT PatternLength, COUNT(PatternLength) AS TotalQty FROM Patterns GROUP BY PatternLength", DataDB, "", True)

            For lCurrentPattern = 0 To dvTotalLengths.Count - 1
                lNeeded = NullCheckLong(dvTotalLengths.Item(lCurrentPattern).Item("TotalQty"))
                lRasterPart = lNeeded
                For RasterStock = 0 To dvStockDrop.Count - 1
                    ' Lengths are compared as "#.####" strings, so Single values that agree to
                    ' four decimals match. Each matching bin supplies the smaller of its QTY and
                    ' what is still needed: needing 5 with bins of 3 and 4 gives pull rows of 3
                    ' and 2, and then the loop exits.
                    If NullCheckSingle(dvTotalLengths.Item(lCurrentPattern).Item("PatternLength"), 0).ToString("#.####") = NullCheckSingle(dvStockDrop.Item(RasterStock).Item("LENGTH"), 0).ToString("#.####") Then
                        lAvailable = NullCheckLong(dvStockDrop.Item(RasterStock).Item("QTY"))
                        If lAvailable < 1 Then
                            Continue For
                        End If

                        If lAvailable < lRasterPart Then
                            lRasterPart = lRasterPart - lAvailable
                        Else
                            lAvailable = lRasterPart
                            lRasterPart = 0
                        End If

                        drPatterns = dcPullList.DT.NewRow
                        drPatterns.Item("Name") = FabRun.PartName
                        drPatterns.Item("FINISH") = FabRun.Finish
                        drPatterns.Item("LENGTH") = NullCheckSingle(dvTotalLengths.Item(lCurrentPattern).Item("PatternLength"), 0)
                        drPatterns.Item("QTY") = lAvailable
                        drPatterns.Item("Rack") = NullCheckStr(dvStockDrop.Item(RasterStock).Item("RACKNAME"))
                        drPatterns.Item("BinNumber") = NullCheckLong(dvStockDrop.Item(RasterStock).Item("BINNO"))
                        drPatterns.Item("RackType") = "STOCK"
                        drPatterns.Item("SourceID") = NullCheckLong(dvStockDrop.Item(RasterStock).Item("PKey"))
                        drPatterns.Item("OrderID") = FabRun.OrderID
                        dcPullList.DT.Rows.Add(drPatterns)

                        If lRasterPart <= 0 Then Exit For

                    End If
                Next

                ' Drops are used only for what stock could not cover, following the same
                ' take-the-smaller rule as the stock loop.
                If lRasterPart > 0 Then
                    ' Sorting by PKey lets Find locate a drop's row in dvUsableDrops; Find returns
                    ' -1 when the row is absent, and that case is left untouched.
                    If dvUsableDrops IsNot Nothing Then dvUsableDrops.Sort = "PKey"
                    For RasterDrop = 0 To dvDrop.Count - 1
                        If NullCheckSingle(dvTotalLengths.Item(lCurrentPattern).Item("PatternLength"), 0).ToString("#.####") = NullCheckSingle(dvDrop.Item(RasterDrop).Item("LENGTH"), 0).ToString("#.####") Then
                            lAvailable = NullCheckLong(dvDrop.Item(RasterDrop).Item("QTY"))
                            If lAvailable < 1 Then
                                Continue For
                            End If

                            If lAvailable < lRasterPart Then
                                lRasterPart = lRasterPart - lAvailable
                            Else
                                lAvailable = lRasterPart
                                lRasterPart = 0
                            End If

                            'Adjust the remaining amount of drops that are going to be used.
                            If dvUsableDrops IsNot Nothing Then lPartIndex = dvUsableDrops.Find(dvDrop.Item(RasterDrop).Item("PKey"))

                            If dvUsableDrops IsNot Nothing Then
                                If lPartIndex <> -1 Then
                                    ' The usable drop's Qty becomes the drop's loaded QTY less
                                    ' what this pull takes.
                                    dvUsableDrops.Item(lPartIndex).Item("Qty") = NullCheckLong(dvDrop.Item(RasterDrop).Item("QTY")) - lAvailable
                                End If
                            End If

                            drPatterns = dcPullList.DT.NewRow
                            drPatterns.Item("Name") = FabRun.PartName
                            drPatterns.Item("FINISH") = FabRun.Finish
                            drPatterns.Item("LENGTH") = CSng(NullCheckSingle(dvTotalLengths.Item(lCurrentPattern).Item("PatternLength"), 0).ToString("#.####"))
                            drPatterns.Item("QTY") = lAvailable
                            drPatterns.Item("Rack") = NullCheckStr(dvDrop.Item(RasterDrop).Item("RACKNAME"))
                            drPatterns.Item("BinNumber") = NullCheckLong(dvDrop.Item(RasterDrop).Item("BINNO"))
                            drPatterns.Item("RackType") = "DROP"
                            drPatterns.Item("SourceID") = NullCheckLong(dvDrop.Item(RasterDrop).Item("PKey"))
                            drPatterns.Item("OrderID") = FabRun.OrderID
                            dcPullList.DT.Rows.Add(drPatterns)

                            If lRasterPart <= 0 Then Exit For

                        End If
                    Next
                End If
            Next


            ' All pull rows are saved in one UpdateTable before the stock and drop views are
            ' disposed.
            dcPullList.UpdateTable()
            dcPullList.Dispose()
            dcPullList = Nothing

            dvStockDrop.Dispose()
            dvStockDrop = Nothing
            dvDrop.Dispose()
            dvDrop = Nothing

        End If

        If bTempOpt Then
            ' A failed miter check still sets RetryOptimization and returns False after all tables
            ' are saved, unless UseOriginalOptimization is set. In table mode the check is given
            ' Nothing for both views.
            If Not (TrickOptimizer.UseOriginalOptimization) AndAlso Not CheckForInvalidMiterOptimization(dvTempPatterns, dvTempPatternDetails) Then
                TrickOptimizer.RetryOptimization = True
                Return False
            End If
        Else
            If Not (TrickOptimizer.UseOriginalOptimization) AndAlso Not CheckForInvalidMiterOptimization(Nothing, Nothing) Then
                TrickOptimizer.RetryOptimization = True
                Return False
            End If
        End If

        ' Priority frame sorting runs only when priorities are not ignored and at least one
        ' priority frame is listed.
        If Not (FabRun.bIgnorePriority) Then

            If FabRun.lPriorityFrames.Count > 0 Then
                SortByPriorityFrame()
            End If

        End If
        ' Trick optimizer values are reset only on this success path; none of the False returns
        ' above call this reset.
        Call ResetTrickOptimizerValues()

        READ_OPTIMIZED_FILE = True

        Exit Function

READ_ERROR:
        ' Each data class still open is disposed. In temp mode the error is swallowed and False is
        ' returned. Otherwise the error number and description are shown, RetryOptimization is
        ' cleared so the caller does not retry, and READ_EXIT returns False.
        If dcCutList IsNot Nothing Then dcCutList.Dispose()
        If dcPatterns IsNot Nothing Then dcPatterns.Dispose()
        If dcPtrnDetails IsNot Nothing Then dcPtrnDetails.Dispose()
        If dcPullList IsNot Nothing Then dcPullList.Dispose()
        If bTempOpt Then
            READ_OPTIMIZED_FILE = False
            Exit Function
        End If
        Select Case Err.Number
            Case Else
                MsgBox("Optimization Error --" & Err.Number & vbCrLf & Err.Description)
                TrickOptimizer.RetryOptimization = False
                GoTo READ_EXIT
        End Select
        Resume
        SafelyDisplayError(Err.Description, "")
        READ_OPTIMIZED_FILE = False
        Exit Function
        Resume
READ_EXIT:
        READ_OPTIMIZED_FILE = False
    End Function

End Module
