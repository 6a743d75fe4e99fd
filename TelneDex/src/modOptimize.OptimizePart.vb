' Runs one optimization pass for a single part, finish and batch of the current FabRun order,
' turning stock and drop inventory and the cutlist pieces still to cut into stored cutting
' patterns. OPTIMIZE first tries saved global patterns. Otherwise it resets cutlist usage, sets
' kerf, trims and multipliers, builds a backslash-delimited request from stock, drops and unique
' piece sizes, and passes it to C_LINEAR_OPTIMIZER. The result is read back through
' C_WINOPT_PATTERN. In depletion mode, drops are first matched to pieces by CHEW_UP_DROPS, and
' those patterns are either stored alone or merged into the optimizer output before
' READ_OPTIMIZED_FILE stores everything. Module state such as FabRun, TrickOptimizer,
' dvUsableDrops, Length, Quan and OrigStockSizes carries values between these steps and across
' TrickOptimizer retries, and RestoreOptimizeTempQty undoes the cutlist QTY division once
' bQtySaved is set.
Imports System.Runtime.InteropServices

Partial Module modOptimize

    ''' <summary>
    ''' Returns True when patterns were stored, when saved global patterns were rebuilt, or when no
    ''' unique sizes remain. It returns False when bOptimize is off or on any failure. With bTempOpt
    ''' set, the pattern tables and dvUsableDrops are kept and the out-of-stock box is suppressed,
    ''' and dvTempPatterns and dvTempPatternDetails are handed on to READ_OPTIMIZED_FILE.
    ''' TempPartName, TempFinish and TempBatch replace FabRun's values only when nonempty.
    ''' </summary>
    Public Function OPTIMIZE(ByRef fileType As Int16, ByRef DataPath As String, Optional ByVal bTempOpt As Boolean = False, Optional ByRef dvTempPatterns As DataView = Nothing, Optional ByRef dvTempPatternDetails As DataView = Nothing,
            Optional ByVal TempPartName As String = "", Optional ByVal TempFinish As String = "", Optional ByVal TempBatch As String = "") As Boolean
        ' Any runtime error jumps to ErrHandler, which shows it and exits with the default False.
        On Error GoTo ErrHandler
        ' Collects every stock and drop length offered to the optimizer. It is cleared and
        ' released at ReleaseStockSizes.
        OrigStockSizes = New List(Of Single)
        Dim sSQL As String
        Dim dv As DataView
        Dim rs As DataView
        Dim i As Integer
        Dim j As Integer
        Dim VendorNumber As Int16
        Dim TempStockLength As Single
        Dim NoDrops As Integer
        Dim SupportsSecondScreen As Boolean
        Dim h As Integer
        Dim StockString As String
        Dim DropString As String
        Dim BinData As String
        Dim SortedBins As String
        Dim TempDropString As String
        Dim DropCombo As String
        Dim s() As String
        Dim Iterations As Integer
        Dim IDtoCheck As String
        Dim DroppedNumberPattern As Integer
        Dim FlatSpecialBlah As Boolean
        Dim PartName As String
        Dim optBatch As String
        Dim optFinish As String
        Dim BlahString As String
        Dim CHECKDROP As Boolean
        Dim PatternLine As String
        Dim STRACK As String
        Dim OptSheet As String
        Dim TempStockLen As Single
        Dim v As String
        Dim CNT As Boolean
        Dim CheckDropEntry As Boolean
        Dim i_1 As Integer
        Dim CurOrigStockLen As Single
        Dim FoundDrop As Integer
        Dim j_1 As Integer
        Dim NewDropRow As DataRowView
        Dim UpdateCL As DataCls
        Dim WillOptimize As Boolean
        Dim K As Integer
        Dim index As Integer
        Dim ItemSpecificData() As String
        Dim DropNum As Integer
        Dim ParsedItem() As String
        Dim Pos As Integer
        Dim bQtySaved As Boolean
        ' A full run starts from empty pattern, detail and pull-list tables. It marks each cutlist
        ' row of this part as used only up to what is already cut, so Qty - QtyUsed becomes the
        ' count still to place. A temporary run leaves those tables alone.
        If Not bTempOpt Then
            modDbsUtils.ExecuteSQL("TRUNCATE TABLE Patterns", modDbsUtils.DataDB)
            modDbsUtils.ExecuteSQL("TRUNCATE TABLE PatternDetails", modDbsUtils.DataDB)
            modDbsUtils.ExecuteSQL("TRUNCATE TABLE PullList", modDbsUtils.DataDB)
            modDbsUtils.ExecuteSQL("UPDATE CUTLIST SET QtyUsed = QTY_CUT WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB)
            If Not dvGlobalPatterns Is Nothing Then
                ' The filter is cleared first so that the Count test below sees the whole saved
                ' set rather than a filter left by an earlier run.
                dvGlobalPatterns.RowFilter = ""
            End If
            If Not dvGlobalPatterns Is Nothing AndAlso dvGlobalPatterns.Count > 0 Then
                dvGlobalPatterns.RowFilter = "OrderID = " & FabRun.OrderID.ToString & " AND PartName = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'"
                ' The detail view is matched on NAME while the pattern view is matched on
                ' PartName.
                dvGlobalPatternDetails.RowFilter = "OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'"
                If dvGlobalPatterns.Count > 0 Then
                    Dim PST As Boolean = CreatePatternsFromGlobal() 'Generates patterns from the saved pattern info
                    ' When rebuilding from saved patterns fails, the saved data is discarded and a
                    ' fresh optimization follows. On success both filters are cleared and the
                    ' function returns True without reading inventory.
                    If PST = False Then
                        DisposeGlobalPatterns()
                    Else
                        dvGlobalPatterns.RowFilter = ""
                        dvGlobalPatternDetails.RowFilter = ""
                        Return True
                    End If
                Else
                    ' The jump lands on the very next statement, so a part with no saved pattern
                    ' follows the same path as falling through.
                    GoTo SkipInventoryPull
                End If
            End If
        End If
SkipInventoryPull:

        ' PartName, optBatch and optFinish hold their text with single quotes doubled, and later
        ' SQL strings embed them directly. hdrREMOTE.Stock_Name, PART_NAME1 and sCurrentOptFinish
        ' also receive these doubled forms.
        If TempPartName = "" Then
            PartName = FabRun.PartName.Replace("'", "''")
        Else
            PartName = TempPartName.Replace("'", "''")
        End If
        If TempBatch = "" Then
            optBatch = FabRun.Batch.Replace("'", "''")
        Else
            optBatch = TempBatch.Replace("'", "''")
        End If

        If TempFinish = "" Then
            optFinish = FabRun.Finish.Replace("'", "''")
        Else
            optFinish = TempFinish.Replace("'", "''")
        End If

        Call set_part_kerf(PartName)
        ' Repeats the QtyUsed reset with the possibly overridden name, finish and batch. For a
        ' temporary run this is the only reset.
        modDbsUtils.ExecuteSQL("UPDATE CUTLIST SET QtyUsed = QTY_CUT WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & PartName & "' AND FINISH = '" & optFinish & "' AND BATCH = '" & optBatch & "'", modDbsUtils.DataDB)

        ' With optimization switched off, the pre-optimized routine runs instead. The value
        ' returned is the function result, which is still unset at this point and so False.
        If bOptimize = False Then
            If RhinoVersion = RV.v214 Then
                Call PreOptimizedRun214()
            Else
                Call PreOptimizedRun()
            End If

            Return OPTIMIZE
        End If

        VendorNumber = 0
        SORTED_DROP_LIST = ""
        ' Every .wnd file in the application folder is deleted, and the loop keeps pumping
        ' messages until Dir no longer finds one, so no old file remains before the optimizer
        ' runs.
        If Dir(My.Application.Info.DirectoryPath & "\*.wnd", FileAttribute.Normal) <> "" Then
            Kill(My.Application.Info.DirectoryPath & "\*.wnd")
            Do While Dir(My.Application.Info.DirectoryPath & "\*.wnd", FileAttribute.Normal) <> ""
                Application.DoEvents()
            Loop
        End If
        dv = modDbsUtils.GetDataView("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), modDbsUtils.DataDB, "", True)
        ' A mitred part (LeadAngle not 90) whose OPTLength still equals LENGTH gets 0.25 added.
        ' After the update the two differ, so a later run does not add it again. With no matching
        ' cutlist row, dvCheckRS(0) raises and control goes to ErrHandler.
        If bUseSecondScreen AndAlso (Mfg.ToUpper.Contains("CUSTOM WINDOW") Or Mfg.ToUpper.Contains("ELVOVIO")) Then
            Dim dvCheckRS As DataView
            ' The temporary branch compares the raw LENGTH and OPTLength values, while the full
            ' branch compares them through NullCheckSingle, with 0 for nulls.
            If bTempOpt Then
                dvCheckRS = modDbsUtils.GetDataView("SELECT TOP 1 * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Name = '" & PartName & "' AND Finish = '" & optFinish & "' AND Batch = '" & optBatch & "'", modDbsUtils.DataDB, "", True)
                If dvCheckRS(0)("LeadAngle") <> 90 AndAlso dvCheckRS(0)("LENGTH") = dvCheckRS(0)("OPTLength") Then
                    modDbsUtils.ExecuteSQL("UPDATE Cutlist SET OPTLength = OPTLength + 0.25 WHERE OrderID = " & FabRun.OrderID & " AND Name = '" & PartName & "' AND Finish = '" & optFinish & "' AND Batch = '" & optBatch & "'", modDbsUtils.DataDB)
                End If
            Else
                dvCheckRS = modDbsUtils.GetDataView("SELECT TOP 1 * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Name = '" & FabRun.PartName.Replace("'", "''") & "' AND Finish = '" & FabRun.Finish.Replace("'", "''") & "' AND Batch = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB, "", True)
                If dvCheckRS(0)("LeadAngle") <> 90 AndAlso NullCheckSingle(dvCheckRS(0)("LENGTH"), 0) = NullCheckSingle(dvCheckRS(0)("OPTLength"), 0) Then
                    modDbsUtils.ExecuteSQL("UPDATE Cutlist SET OPTLength = OPTLength + 0.25 WHERE OrderID = " & FabRun.OrderID & " AND Name = '" & FabRun.PartName.Replace("'", "''") & "' AND Finish = '" & FabRun.Finish.Replace("'", "''") & "' AND Batch = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB)
                End If
            End If
            dvCheckRS.Dispose()
            dvCheckRS = Nothing
        End If
        OptSheet = ".01\1.0\.90\S\5.5\10\288\"
        frmMain.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        ' Len gives 14, so the value is (1 - 14/65) * 24 + 10 = 28.83. CShort rounds it to 29 and
        ' the clamp below sets 24; the two bounds hold the value between 10 and 24.
        Iterations = CShort(((1 - Len("OPTIMIZING....") / 65) * 24) + 10)
        If Iterations > 24 Then
            Iterations = 24
        End If
        If Iterations < 10 Then
            Iterations = 10
        End If
        ' For these two versions the kerf gains GlobalKerf_add. Stop and pusher machines and the
        ' Sigma7 case below can replace the kerf from their Extrusion row.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            optSAW_KERF = Saw_Kerf + GlobalKerf_add
        Else
            optSAW_KERF = Saw_Kerf
        End If
        ' For stop and pusher machines, and one Sigma7 manufacturer case, the part's Extrusion row
        ' supplies its own kerf (only if above 0.01) and multiplier (only if above 0), plus match
        ' parts, offsets, label data and Multiples. If there is no row, all of these stay as they
        ' were.
        If (RhinoVersion = RV.vRhinoStop_2 Or RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoPusher_1) Or (RhinoVersion = RV.v145_Sigma7 AndAlso Mfg.ToUpper.Contains("TORROLIO")) Then
            rs = modDbsUtils.GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & PartName & "'", modDbsUtils.DataDB, "", True)
            If rs.Count > 0 Then
                If NullCheckNum(rs(0)("Saw_kerf"), 0) > 0.01 Then
                    optSAW_KERF = NullCheckNum(rs(0)("Saw_kerf"), 0)
                End If
                If NullCheckNum(rs(0)("Multiplier"), 0) > 0 Then
                    FabRun.Multiplier = rs(0)("Multiplier")
                End If
                FabRun.MatchPart = NullCheckStr(rs(0)("MatchPart"))
                FabRun.MatchFinish = NullCheckStr(rs(0)("MatchFinish"))
                FabRun.Offset = NullCheckNum(rs(0)("Offset"), 0)
                FabRun.LabelOffset = NullCheckNum(rs(0)("LabelOffset"), 0)
                FabRun.LabelQuantity = NullCheckNum(rs(0)("LabelQuantity"), 0)
                FabRun.Multiples = NullCheckNum(rs(0)("Multiples"), 0)
                If FabRun.MatchPart <> "" Then
                    ' MatchMultiplier is appended to rather than reset, with one value per match
                    ' part joined by '|'. A match part with no Extrusion row adds nothing but
                    ' keeps its separator, so A|B|C with B missing and multipliers 2 and 3 appends
                    ' 2||3.
                    ParsedItem = FabRun.MatchPart.Split("|")
                    For Pos = 0 To ParsedItem.Count - 1
                        Dim dvMatch As DataView = modDbsUtils.GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & ParsedItem(Pos).Replace("'", "''") & "'", modDbsUtils.DataDB, "", True)
                        If dvMatch.Count > 0 Then
                            FabRun.MatchMultiplier &= NullCheckNum(dvMatch(0)("Multiplier"), 0)
                        End If
                        If Pos <> ParsedItem.Count - 1 Then
                            FabRun.MatchMultiplier &= "|"
                        End If
                    Next
                End If
                ' TempQTY keeps the original QTY so it is put back however the run ends. With a
                ' multiplier of 2, QTY 6 becomes 3. Rows whose QTY is below the multiplier keep
                ' their QTY.
                If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                    modDbsUtils.ExecuteSQL("UPDATE CUTLIST SET TempQTY = QTY WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB)
                    bQtySaved = True
                    ' TempQTY is saved even when the multiplier is 1 or less and no division
                    ' happens, so the later restore still rewrites QTY from it.
                    If NullCheckNum(rs(0)("Multiplier"), 0) > 1 Then
                        modDbsUtils.ExecuteSQL("UPDATE CUTLIST SET QTY = QTY/" & rs(0)("Multiplier") & " WHERE QTY >= " & rs(i)("Multiplier") & " AND OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB)
                    End If
                End If
                ' A zero multiplier becomes 1 before it scales LabelQuantity; for example, 4
                ' labels with multiplier 3 give 12.
                If FabRun.Multiplier = 0 Then
                    FabRun.Multiplier = 1
                End If
                FabRun.LabelQuantity = FabRun.LabelQuantity * FabRun.Multiplier
            End If
        End If 'VERSION 1
        ' A kerf below 0.01 from any of the sources above falls back to 0.1875.
        If optSAW_KERF < 0.01 Then
            optSAW_KERF = 0.1875
        End If

        ' STrim keeps the raw sum of lead and trail trim, and sngTrim is the same sum floored at 0
        ' when it is negative.
        STrim = FabRun.LeadTrim + FabRun.TrailTrim
        TempStockLength = STrim
        If TempStockLength < 0 Then
            sngTrim = 0
        Else
            sngTrim = TempStockLength
        End If

        sngStockDeduction = 0
        ' When the pusher's minimum dimension exceeds the trail trim, the deduction is the lead
        ' trim plus the part of that minimum the jig tool does not cover. Stop machines whose jig
        ' tool already reaches the minimum are the exception. For example, LeadTrim 0.5, TrailTrim
        ' 1, MinDim 12 and Jigtool 4 on a pusher give 0.5 + (12 - 4) = 8.5, taken from every stock
        ' and drop length.
        If MinDim(mPusher) > 0 Then
            If MinDim(mPusher) > FabRun.TrailTrim Then
                If (RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2) And Jigtool >= MinDim(mPusher) Then
                    sngStockDeduction = NullCheckSingle(FabRun.LeadTrim + FabRun.TrailTrim, 4)
                Else
                    sngStockDeduction = NullCheckSingle(FabRun.LeadTrim + (MinDim(mPusher) - Jigtool), 4)
                End If
            Else
                sngStockDeduction = NullCheckSingle(FabRun.LeadTrim + FabRun.TrailTrim, 4)
            End If
        Else
            sngStockDeduction = NullCheckSingle(FabRun.LeadTrim + FabRun.TrailTrim, 4)
        End If
        ' After this check the deduction is at least LeadTrim + TrailTrim. For example, Jigtool 12
        ' in the case above gives 0.5 + 0 = 0.5, which is raised to 1.5.
        If sngStockDeduction < FabRun.LeadTrim + FabRun.TrailTrim Then
            sngStockDeduction = NullCheckSingle(FabRun.LeadTrim + FabRun.TrailTrim, 4)
        End If

        StockString = ""

        sCurrentOptFinish = optFinish 'MUST HAVE THE FINISH GLOBALLY DEFINED FOR ALL NON-CABINET SHOP FILES
        hdrREMOTE.Run_Name = "OPTIMIZE"
        hdrREMOTE.Product_Color = sCurrentOptFinish
        hdrREMOTE.Stock_Name = PartName
        hdrREMOTE.Stock_Color = "" & Chr(9) & ""
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            hdrREMOTE.SAW_KERF = optSAW_KERF + GlobalKerf_add
        Else
            hdrREMOTE.SAW_KERF = optSAW_KERF
        End If
1536:
        ' TempDropString collects the stock entries, plus drop entries outside depletion mode, for
        ' the optimizer request. DropString collects the drop pieces used first in depletion mode,
        ' and DropCombo receives the patterns CHEW_UP_DROPS returns.
        NoDrops = 0
        DropString = ""
        DropCombo = ""
        TempDropString = ""
        ' Only stock with QTY above 0 for this part and finish is read, shortest first.
        sSQL = "SELECT PARTNAME, Finish, Length, QTY, PKey FROM STOCK WHERE QTY > 0 AND PARTNAME = '" & PartName & "' AND " & "FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' ORDER BY Length"
        rs = modDbsUtils.GetDataView(sSQL, modDbsUtils.DataDB, "", True)

        ' On each retry TrickFactor grows, and it is subtracted from every usable length, so the
        ' optimizer sees shorter bars. Traced: steps of 0.1 up to 0.5, then steps of 0.5 up to 3.5
        ' (3 is not above 3), then steps of 1 up to 11.5 (10.5 is below 11), then steps of 2. A
        ' factor of exactly 11 would step by 0.5.
        If TrickOptimizer.UseOriginalOptimization Then
            TrickOptimizer.TrickFactor = 0
        Else
            If TrickOptimizer.RetryOptimization = True Then
                If TrickOptimizer.TrickFactor < 0.5 Then
                    TrickOptimizer.TrickFactor = TrickOptimizer.TrickFactor + 0.1
                Else
                    If TrickOptimizer.TrickFactor > 3 And TrickOptimizer.TrickFactor < 11 Then      'Counts them by ones to 10 and then two
                        TrickOptimizer.TrickFactor = TrickOptimizer.TrickFactor + 1
                    Else
                        If TrickOptimizer.TrickFactor > 11 Then
                            TrickOptimizer.TrickFactor = TrickOptimizer.TrickFactor + 2
                        Else
                            TrickOptimizer.TrickFactor = TrickOptimizer.TrickFactor + 0.5 'Counts by .5's between .5 and 3.
                        End If
                    End If
                End If
                ' A retry with no stock at all gives up only once the factor passes 2. Earlier
                ' retries fall through and may still use drops.
                If rs.Count = 0 AndAlso TrickOptimizer.TrickFactor > 2 Then   'The second part of this check should only be for the trickOptimizer failure protocol
                    bOptimizationFailed = True
                    MessageBox.Show("THERE IS NO STOCK FOR THIS PART." & vbCrLf & "PLEASE ADD SOME STOCK INVENTORY AND TRY AGAIN.", "OPTIMIZATION FAILED", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    If bQtySaved Then RestoreOptimizeTempQty()
                    TrickOptimizer.RetryOptimization = False
                    Return False
                End If
            Else
                TrickOptimizer.TrickFactor = 0
            End If
        End If

        i = 0

        ' j is still 0 here, so each entry carries the full stock QTY. i counts the entries for
        ' the header that is added later.
        For h = 0 To rs.Count - 1
            If NullCheckLong(rs(h)("QTY")) < 1 Then GoTo L82
            If NullCheckSingle(rs(h)("length"), 0) <= 0 Then GoTo L82
            If TrickOptimizer.RetryOptimization = True Then
                TempStockLen = NullCheckSingle(rs(h)("length"), 0) - sngStockDeduction
                ' On a retry, a bar whose usable length minus the factor falls under 24 ends the
                ' run. If a drop would bind on miter saws and there is no negative drop, the trick
                ' values are reset and UseOriginalOptimization is set before a silent False.
                ' Otherwise a failure box is shown.
                If TempStockLen - TrickOptimizer.TrickFactor < 24 Then
                    If bQtySaved Then RestoreOptimizeTempQty()
                    If TrickOptimizer.DropWillBindOnMiterSaws = True And TrickOptimizer.HasNegativeDrop = False Then
                        ResetTrickOptimizerValues()
                        TrickOptimizer.UseOriginalOptimization = True
                        Return False
                    Else
                        bOptimizationFailed = True
                        MessageBox.Show("OPTIMIZATION FAILED", "OPTIMIZATION FAILURE", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        TrickOptimizer.RetryOptimization = False
                        Return False
                    End If
                End If
            End If
            ' The length is rounded through its ##.#### text to at most four decimals before it is
            ' kept.
            OrigStockSizes.Add(CSng(NullCheckSingle(rs(h)("length"), 0).ToString("##.####")))
            i = i + 1
            ' Each entry is usable length, count, the fixed 99 and the kerf, each ended by a
            ' backslash. For example, length 288, deduction 1.5, factor 0, QTY 5 and kerf 0.1875
            ' give 286.5\5\99\.1875\; the # placeholders drop the leading zero.
            TempDropString = TempDropString & Format$((NullCheckSingle(rs(h)("length"), 0) - sngStockDeduction - TrickOptimizer.TrickFactor), "##.####") & "\" & (NullCheckNum(rs(h)("QTY"), 0) - j) & "\99\" & Format$(optSAW_KERF, "##.####") & "\"
L82:
        Next h

        rs.Dispose()
        rs = Nothing
        DropString = ""
        SortedBins = ""
        StockString = ""
        CHECKDROP = False
        ' A full run starts dvUsableDrops empty. A temporary run keeps the view from earlier
        ' calls, so drops recorded there with no quantity left stay excluded.
        If bTempOpt = False Then
            If dvUsableDrops IsNot Nothing Then
                dvUsableDrops.Dispose()
                dvUsableDrops = Nothing
            End If
            dvUsableDrops = CreateDataView("PKey, Length, Qty", "I,D,I")
        End If

        If FabRun.UseDrops Then

            If FabRun.DepleteDrops Then
                ' In SQL, depletion mode takes drops up to Cannibal_Max_Len and does not test
                ' DontUseFor. Normal mode instead excludes drops whose DontUseFor text contains
                ' the first cutlist ID. Both modes keep only drops that are not fully reserved and
                ' order them by length.
                sSQL = "SELECT PARTNAME, FINISH, LENGTH, QTY, DontUseFor, PKey FROM DROPS WHERE PARTNAME = '" & PartName & "' AND FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' AND (CAST(Length AS REAL) <= " & Cannibal_Max_Len & ") AND (QtyReserved < Qty OR QtyReserved IS NULL) ORDER BY Length"

            Else

                sSQL = "SELECT PARTNAME, FINISH, LENGTH, QTY, DontUseFor, PKey FROM DROPS WHERE PARTNAME = '" & PartName & "' AND FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' AND DontUseFor NOT LIKE '%" & FabRun.FirstCutlistID & "%' AND (QtyReserved < Qty OR QtyReserved IS NULL) ORDER BY Length"

            End If
            rs = modDbsUtils.GetDataView(sSQL, modDbsUtils.DataDB, "", True)
            ' Find searches on the sort key, so the view must be sorted on PKey before the loop.
            If dvUsableDrops IsNot Nothing Then dvUsableDrops.Sort = "PKey"
            FoundDrop = -1
            For j_1 = 0 To rs.Count - 1
                ' The DontUseFor test is repeated in code so that it also applies in depletion
                ' mode, but only when the first cutlist ID is nonzero.
                If NullCheckNum(FabRun.FirstCutlistID, 0) <> 0 Then
                    If NullCheckStr(rs(j_1)("DontUseFor")).Contains(FabRun.FirstCutlistID) Then
                        'This drop cannot be used for this part, so check the next one in line.
                        GoTo NextDrop
                    End If
                End If
                If NullCheckLong(rs(j_1)("QTY")) < 1 Then GoTo NextDrop
                If NullCheckSingle(rs(j_1)("length"), 0) <= 0 Then GoTo NextDrop
                ' Drops at or above the pusher's maximum dimension are left out.
                If NullCheckSingle(rs(j_1)("length"), 0) >= MaxDim(modFenveTra.mPusher) Then GoTo NextDrop

                'here is working code that checks for drops made on that run
                If dvUsableDrops IsNot Nothing Then
                    FoundDrop = dvUsableDrops.Find(rs(j_1)("PKey"))
                End If
                ' A drop already recorded in dvUsableDrops with Qty below 1 is skipped. A drop
                ' that is not yet recorded gets a new row below.
                If dvUsableDrops IsNot Nothing AndAlso FoundDrop <> -1 AndAlso Val(dvUsableDrops(FoundDrop)("Qty")) < 1 Then GoTo NextDrop
                ' In the Sigma7 manufacturer case, the drop quantity in the view is divided by the
                ' multiplier, matching the division of the cutlist QTY.
                If RhinoVersion = RV.v145_Sigma7 And Mfg.ToUpper.Contains("TORROLIO") Then
                    rs(j_1)("Qty") = rs(j_1)("Qty") / FabRun.Multiplier
                End If
                ' The length is recorded before the retry length check, so a drop skipped by that
                ' check still appears in OrigStockSizes.
                OrigStockSizes.Add(NullCheckSingle(rs(j_1)("length"), 0))
                If TrickOptimizer.RetryOptimization = True Then
                    TempStockLen = NullCheckSingle(rs(j_1)("length"), 0) - sngStockDeduction
                    If TempStockLen - TrickOptimizer.TrickFactor < 24 Then
                        'We now want to make sure that we don't calculate any drops that would create a negative drop.
                        GoTo NextDrop
                    End If
                End If

                ' The new row takes the drop's quantity after any division above.
                If dvUsableDrops IsNot Nothing AndAlso FoundDrop = -1 Then
                    NewDropRow = dvUsableDrops.AddNew()
                    NewDropRow("PKey") = rs(j_1)("PKey")
                    NewDropRow("Length") = rs(j_1)("Length")
                    NewDropRow("Qty") = rs(j_1)("Qty")
                    NewDropRow.EndEdit()
                End If

                If FabRun.DepleteDrops Then
                    ' Depletion mode lists one usable length per piece; for example, a 60 drop
                    ' with deduction 1.5 and QTY 2 adds 58.5\58.5\.
                    For K = 1 To NullCheckLong(rs(j_1)("QTY"))
                        DropString = DropString & (NullCheckSingle(rs(j_1)("length"), 0) - sngStockDeduction - TrickOptimizer.TrickFactor).ToString & "\"
                    Next
                Else
                    i = i + 1
                    ' Outside depletion mode, the drop joins the request as a stock-style entry
                    ' with the same 99 and kerf fields, and i counts it.
                    TempDropString = TempDropString & Format$(NullCheckSingle(rs(j_1)("length"), 0) - sngStockDeduction - TrickOptimizer.TrickFactor, "##.####") & "\" & (NullCheckSingle(rs(j_1)("QTY"), 0) - j) & "\99\" & Format$(optSAW_KERF, "##.####") & "\"
                End If
NextDrop:
            Next j_1
            rs.Dispose()
            rs = Nothing
        End If

        If TempDropString <> "" Then
            ' The entry count leads the list; for example, two stock lengths and one drop put 3\
            ' before the three entries.
            TempDropString = i & "\" & TempDropString
        End If

        If DropString <> "" Then
            ' Each remaining piece of the part is listed once by its OPTLength; for example,
            ' OPTLength 30 with Qty 3 and QTY_CUT 1 adds 30\30\.
            sSQL = "SELECT * FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & PartName & "' AND FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' AND BATCH = '" & optBatch & "' AND Qty - QtyUsed <> 0 AND Qty - QTY_CUT > 0 ORDER BY [length], [bin_info] asc;"
            dv = modDbsUtils.GetDataView(sSQL, modDbsUtils.DataDB, "", True)
            SortedBins = ""
            For i = 0 To dv.Count - 1
                For j = 1 To CInt(dv(i)("Qty")) - CInt(dv(i)("QTY_CUT"))
                    SortedBins = SortedBins & NullCheckSingle(dv(i)("OPTLength"), 0).ToString & "\"
                Next j
            Next i
            dv.Dispose()
            dv = Nothing
            StockString = ""
            BinData = ""
            ' After this call the code branches on SortedBins. An empty value stores the drop
            ' patterns alone as the run, and a nonempty value charges BinData's lengths to cutlist
            ' rows and continues with the optimizer.
            DropCombo = CHEW_UP_DROPS(DropString, SortedBins, BinData, optSAW_KERF)

            CHECKDROP = True
            If DropCombo = "" Then
                ' With no drop pattern, the depletion data is discarded. In depletion mode the
                ' drops were never added to TempDropString, so the request then holds stock
                ' entries only.
                DropString = ""
                SortedBins = ""
                BinData = ""
            Else
                If SortedBins = "" Then
                    ' Length and Quan are rebuilt from the grouped cutlist, largest OPTLength
                    ' first, starting at index 1. ReDim Length(1) plus one slot per row leaves the
                    ' top slot unused, so n rows give UBound n + 1, and the matching loops stop at
                    ' UBound - 1.
                    sSQL = "SELECT Name, Finish, OPTLength, SUM(Qty) AS Quan FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & PartName & "' AND FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' AND BATCH = '" & optBatch & "' GROUP BY Name, Finish, OPTLength  ORDER BY [OPTLength] Desc"
                    No_Unique_Pieces = Determine_Uniques(VendorNumber, PartName, sCurrentOptFinish, CurOrigStockLen, optBatch)
                    dv = modDbsUtils.GetDataView(sSQL, modDbsUtils.DataDB, "", True)
                    ReDim Length(1)
                    ReDim Quan(1)
                    j = 0
                    For i = 0 To dv.Count - 1
                        j = j + 1
                        ReDim Preserve Length(UBound(Length) + 1)
                        ReDim Preserve Quan(UBound(Quan) + 1)
                        Length(j) = NullCheckSingle(dv(i)("OPTLength"), 0)
                        Quan(j) = NullCheckShort(dv(i)("QUAN"))
                    Next
                    dv.Dispose()
                    dv = Nothing
                    ' Every piece of the part is marked used, because these drop patterns form the
                    ' whole run.
                    modDbsUtils.ExecuteSQL("UPDATE CutList SET QtyUsed = Qty WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & PartName & "' AND FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "' AND BATCH = '" & optBatch & "'", DataDB)
                    Speed_Counter = 1
                    SortedBins = ""
                    s = Split(DropCombo, vbLf)
                    ' The first line of DropCombo passes through unchanged. In later lines, fields
                    ' 4 onward (COUNT_ with 92 counts backslash characters) are replaced by the
                    ' 1-based index of the matching Length, compared as #.#### text; for example,
                    ' 30.5 with Length(2) = 30.5 becomes 2. The UBound - 1 bound leaves out the
                    ' text after the last line feed.
                    For i = 0 To UBound(s) - 1
                        PatternLine = s(i)
                        If i > 0 Then
                            For j = 4 To COUNT_(PatternLine, 92) - 1
                                v = EXTRACT_(PatternLine, j, "\")
                                For i_1 = 1 To UBound(Length) - 1
                                    If Val(v).ToString("#.####") = Length(i_1).ToString("#.####") Then
                                        INSERT(CStr(i_1), PatternLine, j, "\")
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                        SortedBins = SortedBins & PatternLine & vbLf
                    Next
                    ' The same END OF RUN\ marker that the optimizer output is tested for closes
                    ' the text passed to READ_OPTIMIZED_FILE.
                    DropCombo = SortedBins & "END OF RUN\"
                    Dim ooj As Boolean = READ_OPTIMIZED_FILE(DropCombo, PartName, optFinish, optBatch, bTempOpt, dvTempPatterns, dvTempPatternDetails)
                    If ooj = False Then
                        If bQtySaved Then RestoreOptimizeTempQty()
                        Return False
                    End If
                    ' Success jumps to 333, skipping the unique-size pass and the optimizer.
                    GoTo 333
                Else
                    sSQL = "SELECT * FROM CUTLIST WHERE (OrderID = " & FabRun.OrderID.ToString & ") AND (NAME = '" & PartName & "') AND (FINISH = '" & sCurrentOptFinish.Replace("'", "''") & "') AND (BATCH = '" & optBatch & "') AND (QTY - QTY_CUT > 0) ORDER BY [length] asc, [bin_info] asc;"
                    ' The rows are loaded into DataCls so that UpdateTable can write the QtyUsed
                    ' changes back in one step.
                    UpdateCL = New DataCls(sSQL, modDbsUtils.DataDB, True, False, False)

                    i = 0
                    ' Each length in BinData is charged to a row whose QtyUsed is still below Qty
                    ' and whose OPTLength matches to four decimals. i is not reset per length, so
                    ' the search resumes at the last charged row and wraps to 0 after the last
                    ' row. For example, two 30 lengths both go to a 30 row with two pieces left.
                    For j = 1 To COUNT_(BinData, 92)
                        v = EXTRACT_(BinData, j, "\")
                        CheckDropEntry = False
                        While CheckDropEntry = False
                            If NullCheckLong(UpdateCL.DT.Rows(i)("QtyUsed")) < NullCheckLong(UpdateCL.DT.Rows(i)("Qty")) And Val(v).ToString("#.####") = NullCheckSingle(UpdateCL.DT.Rows(i)("OPTLength"), 0).ToString("#.####") Then
                                UpdateCL.DT.Rows(i)("QtyUsed") = NullCheckLong(UpdateCL.DT.Rows(i)("QtyUsed")) + 1
                                CheckDropEntry = True
                            Else
                                i = i + 1
                                If i > UpdateCL.DT.Rows.Count - 1 Then
                                    i = 0
                                End If
                            End If
                        End While
                    Next j
                    UpdateCL.UpdateTable()
                    UpdateCL.Dispose()
                    UpdateCL = Nothing
                End If
            End If
        End If

        DroppedNumberPattern = 0
        Speed_Counter = 0
        ' PART_NAME1 takes the doubled-quote part name before the unique sizes are counted.
        PART_NAME1 = PartName
        ' Zero unique sizes skips the optimizer, and the run still returns True. More than 249
        ' sizes returns False through NotOptimized.
        No_Unique_Pieces = Determine_Uniques(VendorNumber, PART_NAME1, sCurrentOptFinish, CurOrigStockLen, optBatch)
        If No_Unique_Pieces = 0 Then
        Else
            If No_Unique_Pieces > 249 Then
                MsgBox("The number of unique sizes for " & PART_NAME1 & " exceeds the max for the optimizer." & vbNewLine & "Please contact Northwind Machinery.  This optimization will not stop.")
                GoTo NotOptimized
            End If
            OptSheet = ".01\1.0\.90\S\5.5\10\288\"
            SupportsSecondScreen = False
            ' Only stop and pusher machines may cut multiples, and only when Extrusion gave
            ' Multiples above 0. All other machines use 1.
            If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Or RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Then
                SupportsSecondScreen = True
            End If
            FlatSpecialBlah = False
            If SupportsSecondScreen = False Then
                Max_Multiples = 1
            Else
                If FabRun.Multiples > 0 Then
                    Max_Multiples = FabRun.Multiples
                Else
                    Max_Multiples = 1
                End If
            End If
            ' The request opens with Max_Multiples ahead of the entry count, then the number of
            ' unique sizes, then one quantity\length line per size from Length(i) and Quan(i). For
            ' example, multiples 1, one stock entry and sizes 4 of 30.5 and 2 of 45 give
            ' 1\1\286.5\5\99\.1875\2\, followed by 4\30.5\ and 2\45\ on their own lines. With no
            ' stock or drop entries, the request starts at the size count.
            If TempDropString <> "" Then
                TempDropString = Max_Multiples & "\" & TempDropString
            End If
            TempDropString = TempDropString & No_Unique_Pieces & "\" & vbCrLf
            For i = 1 To No_Unique_Pieces
                ' Speed_Counter ends as the total piece count, 6 in that example.
                Speed_Counter = Speed_Counter + Quan(i)
                If FlatSpecialBlah = True Then
                    TempDropString = TempDropString & Quan(i) & "\" & Length(i) & "\" & vbCrLf
                Else
                    TempDropString = TempDropString & Quan(i) & "\" & Length(i) & "\" & vbCrLf
                End If
            Next i

            ' OptSheet holds the same fixed settings string as before, now ended by a line break.
            OptSheet = OptSheet & vbCrLf

            ' The usable-drop threshold passed to the optimizer is 24, unless OptimalDropSize is
            ' positive and different from 24.
            Useable_Drop = 24
            If OptimalDropSize <> 24 AndAlso OptimalDropSize > 0 Then
                Useable_Drop = OptimalDropSize
            End If

            ' Prioritizing drops passes 0.1 instead of 1 as the fourth argument. C_WINOPT_PATTERN
            ' then returns a pointer that is read as an ANSI string.
            If bPrioritizeDrops = False Then
                C_LINEAR_OPTIMIZER(modDbsUtils.GetAppPath(True), 2, Useable_Drop, 1, False, OptSheet, TempDropString, False)
            Else
                C_LINEAR_OPTIMIZER(modDbsUtils.GetAppPath(True), 2, Useable_Drop, 0.1, False, OptSheet, TempDropString, False)
            End If
            BlahString = Marshal.PtrToStringAnsi(C_WINOPT_PATTERN())

            ' Output that names OUT OF STOCK or lacks END OF RUN\ counts as a failure, unless the
            ' out-of-stock tally below shows that every piece was placed.
            If BlahString.Contains("OUT OF STOCK") OrElse BlahString.Contains("END OF RUN\") = False Then
                WillOptimize = True
                If BlahString.Contains("OUT OF STOCK") Then
                    Dim ItemQuantityInList() As String = Split(BlahString, vbLf)
                    Dim SortedQuantity(Quan.Count) As Integer
                    ' Lines other than the first, and other than the text after the last line
                    ' feed, are read as patterns; blank lines and those containing OUT or END are
                    ' skipped. Fields from index 3 to two before the last are piece indices,
                    ' tallied per size. For example, a\b\c\1\1\2\x\ splits into 8 parts, so the
                    ' loop reads 1, 1 and 2 and counts size 1 twice and size 2 once.
                    For i = 1 To UBound(ItemQuantityInList) - 1
                        If ItemQuantityInList(i).Trim = "" Then Continue For
                        If ItemQuantityInList(i).Contains("OUT") OrElse ItemQuantityInList(i).Contains("END") Then Continue For
                        IDtoCheck = TEXTRACT(ItemQuantityInList(i), 1, "\")

                        ItemSpecificData = ItemQuantityInList(i).Split("\")
                        index = ItemSpecificData.Length - 1
                        For K = 3 To index - 2
                            DropNum = CShort(Val(ItemSpecificData(K)))
                            SortedQuantity(DropNum) += 1
                        Next K
                    Next i
                    WillOptimize = False
                    ' Any size whose tally differs from its Quan still fails the run. If every
                    ' tally matches, the run goes on despite the message.
                    For index = 1 To Quan.Count - 1
                        If Quan(index) <> SortedQuantity(index) Then
                            WillOptimize = True
                            Exit For
                        End If
                    Next index
                End If

                ' Failure restores QTY first. On a retry, the trick state chooses between a silent
                ' False with the other mode set and a shown failure. Otherwise the out-of-stock
                ' box appears for full runs only.
                If WillOptimize Then
                    If bQtySaved Then RestoreOptimizeTempQty()
                    If TrickOptimizer.RetryOptimization = True Then
                        If TrickOptimizer.DropWillBindOnMiterSaws = True And TrickOptimizer.HasNegativeDrop = False Then
                            ResetTrickOptimizerValues()
                            TrickOptimizer.UseOriginalOptimization = True
                            Return False
                        Else
                            MessageBox.Show("OPTIMIZATION FAILED", "OPTIMIZATION FAILURE", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            bOptimizationFailed = True
                            TrickOptimizer.RetryOptimization = False
                            Return False
                        End If
                    Else
                        If bTempOpt = False Then
                            MessageBox.Show("There is not enough stock to optimize this run." & vbNewLine & vbNewLine & "Please add some additional stock and/or drops and try again.", "OUT OF STOCK", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                        bOptimizationFailed = True
                        Call ResetTrickOptimizerValues()
                        Return False
                    End If
                End If
            End If

            If DropCombo <> "" Then
                ' NOW CHECK FOR STOCK IN INVENTORY CONDITION
                TempStockLength = (Val(EXTRACT_(BlahString, 1, "\")) * Val(EXTRACT_(BlahString, 4, "\")) + Val(EXTRACT_(DropCombo, 1, "\")) * Val(EXTRACT_(DropCombo, 4, "\"))) / (Val(EXTRACT_(BlahString, 4, "\")) + Val(EXTRACT_(DropCombo, 4, "\")))
                INSERT(CStr(TempStockLength), BlahString, 1, "\")
                TempStockLength = Val(EXTRACT_(DropCombo, 2, "\")) + Val(EXTRACT_(BlahString, 2, "\"))
                INSERT(CStr(TempStockLength), BlahString, 2, "\")
                TempStockLength = Val(EXTRACT_(DropCombo, 4, "\")) + Val(EXTRACT_(BlahString, 4, "\"))
                INSERT(CStr(TempStockLength), BlahString, 4, "\")
                SortedBins = ""
                ' Drop pattern lines after DropCombo's first line have their lengths replaced by
                ' Length indices as above. A length with no match is added as a new size with Quan
                ' 1 just below the unused top slot; for example, UBound 5 becomes 6 and the new
                ' length takes index 5.
                v = Mid(DropCombo, InStr(DropCombo, vbLf) + 1)
                s = Split(v, vbLf)
                For i = 0 To UBound(s) - 1
                    PatternLine = s(i)
                    For j = 4 To COUNT_(PatternLine, 92) - 1
                        CNT = False
                        STRACK = EXTRACT_(PatternLine, j, "\")
                        For i_1 = 1 To UBound(Length) - 1
                            If Val(STRACK).ToString("#.####") = Length(i_1).ToString("#.####") Then
                                INSERT(CStr(i_1), PatternLine, j, "\")
                                CNT = True
                                Exit For
                            End If
                        Next
                        If CNT = False Then
                            ReDim Preserve Length(UBound(Length) + 1)
                            ReDim Preserve Quan(UBound(Quan) + 1)
                            Length(UBound(Length) - 1) = Val(STRACK)
                            Quan(UBound(Quan) - 1) = 1
                            INSERT(CStr(UBound(Quan) - 1), PatternLine, j, "\")
                        End If
                    Next
                    SortedBins = SortedBins & PatternLine & vbLf
                Next
                ' The merged lines are placed before the text after BlahString's last line feed,
                ' which stays as its tail.
                v = Mid(BlahString, InStrRev(BlahString, vbLf) + 1)
                BlahString = Mid(BlahString, 1, InStrRev(BlahString, vbLf))
                BlahString = BlahString & SortedBins & v
            End If

            SortedBins = ""
            ' READ_OPTIMIZED_FILE stores the final patterns. If it returns False, QTY is restored
            ' and the run fails.
            Dim ADJUSTTHIS As Boolean = READ_OPTIMIZED_FILE(BlahString, PartName, optFinish, optBatch, bTempOpt, dvTempPatterns, dvTempPatternDetails)
            If ADJUSTTHIS = False Then
                If bQtySaved Then RestoreOptimizeTempQty()
                Return False
            End If
        End If

333:
        ' Both success paths arrive here, and runs that divided QTY get it restored from TempQTY.
        OPTIMIZE = True
        If bQtySaved Then
            RestoreOptimizeTempQty()
        End If
        GoTo ReleaseStockSizes
NotOptimized:
        ' Reached only from the unique-size limit, and the flow then continues into the release of
        ' OrigStockSizes.
        OPTIMIZE = False
        If bQtySaved Then RestoreOptimizeTempQty()
ReleaseStockSizes:
        ' Both the success path and NotOptimized release OrigStockSizes. The error path at ErrHandler does not.
        OrigStockSizes.Clear()
        OrigStockSizes = Nothing
        Exit Function
ErrHandler:
        ' The value returned is whatever OPTIMIZE held, which is False unless the error came after
        ' it was set to True.
        SafelyDisplayError(Err.Description, "")
        If bQtySaved Then RestoreOptimizeTempQty()
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Copies TempQTY back into QTY for FabRun's own part, finish and batch, the same rows the save
    ''' used, so the Temp overrides of OPTIMIZE never change which rows are restored.
    ''' </summary>
    Private Sub RestoreOptimizeTempQty()
        modDbsUtils.ExecuteSQL("UPDATE CUTLIST SET QTY = TempQTY WHERE OrderID = " & FabRun.OrderID.ToString & " AND NAME = '" & FabRun.PartName.Replace("'", "''") & "' AND FINISH = '" & FabRun.Finish.Replace("'", "''") & "' AND BATCH = '" & FabRun.Batch.Replace("'", "''") & "'", modDbsUtils.DataDB)
    End Sub

End Module
