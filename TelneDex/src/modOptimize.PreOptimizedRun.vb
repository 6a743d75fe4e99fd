Option Strict Off
Option Explicit On

Partial Module modOptimize

    Public Sub ResetTrickOptimizerValues()
        With TrickOptimizer
            .DropWillBindOnMiterSaws = False
            .HasNegativeDrop = False
            .RetryOptimization = False
            .TrickFactor = 0
            .UseOriginalOptimization = False
        End With
    End Sub


    ''' <summary>
    ''' Saves one run whose pieces are already optimized. It reads the profile's kerf and multiplier
    ''' settings and the stock length, packs the open cut-list pieces into stock-length patterns in
    ''' query order, and saves the patterns, their pieces and a pull list.
    ''' </summary>
    Public Sub PreOptimizedRun()

        On Error GoTo Err_Handler
        Dim rs As DataView
        Dim PatternDetails As DataCls
        Dim Patterns As DataCls
        Dim PullList As DataCls
        Dim rowsNeeded As Integer
        Dim rw As System.Data.DataRow
        Dim PatternNumber As Integer
        Dim temp As Single
        Dim dv As Single
        Dim idx As Integer
        Dim NoSAP As Single
        Dim ex As Single = 1
        Dim fff As Data.DataView
        Dim u As Integer
        Dim p As Integer
        Dim ctr As Integer
        Dim runKeys As String = ""

        rowsNeeded = 0
        PatternNumber = 0

        'For this new subroutine we need to initialize the new Saw_Kerf
        optSAW_KERF = Saw_Kerf
        'Multiplier Section
        rs = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(FabRun.PartName, "'", "''") & "'", DataDB, "", True)
        If rs.Count > 0 Then
            ' A kerf of 0.01 or less, or null, keeps the global Saw_Kerf.
            If NullCheckNum(rs(0)("Saw_kerf"), 0) > 0.01 Then optSAW_KERF = NullCheckNum(rs(0)("Saw_kerf"), 0)
            If NullCheckNum(rs(0)("Multiplier"), 0) > 0 Then FabRun.Multiplier = rs(0)("Multiplier")
            FabRun.MatchPart = NullCheckStr(rs(0)("MatchPart"))
            FabRun.MatchFinish = NullCheckStr(rs(0)("MatchFinish"))
            FabRun.Offset = NullCheckNum(rs(0)("Offset"), 0)
            FabRun.LabelOffset = NullCheckNum(rs(0)("LabelOffset"), 0)
            FabRun.LabelQuantity = NullCheckNum(rs(0)("LabelQuantity"), 0)
            'MM version of Multiplier
            FabRun.Multiples = NullCheckNum(rs(0)("Multiples"), 0)

            If FabRun.MatchPart <> "" Then
                Dim matchparts() As String
                matchparts = FabRun.MatchPart.Split("|")
                For u = 0 To matchparts.Count - 1
                    rs = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(matchparts(u), "'", "''") & "'", DataDB, "", True)
                    If rs.Count > 0 Then
                        ' Multipliers are joined with "|" in the same order as MatchPart. A part
                        ' with no Extrusion row leaves an empty slot, so the positions stay
                        ' aligned.
                        FabRun.MatchMultiplier = FabRun.MatchMultiplier & NullCheckNum(rs(0)("Multiplier"), 0)
                    End If
                    If u <> matchparts.Count - 1 Then
                        FabRun.MatchMultiplier = FabRun.MatchMultiplier & "|"
                    End If
                Next
            End If
            ' A missing multiplier counts as 1, so LabelQuantity is not zeroed.
            If FabRun.Multiplier = 0 Then FabRun.Multiplier = 1
            FabRun.LabelQuantity = FabRun.LabelQuantity * FabRun.Multiplier
        End If

        fff = GetDataView("SELECT * FROM Stock WHERE PartName = '" & Replace(FabRun.PartName, "'", "''") & "' AND FINISH = '" & Replace(FabRun.Finish, "'", "''") & "'", DataDB, "", True)
        ' With no matching Stock row, fff(0) raises here and the handler shows the error before
        ' anything is saved.
        NoSAP = Val(fff(0)("LENGTH"))

        rs = GetDataView("SELECT * FROM Cutlist " & "WHERE OrderID = " & CStr(FabRun.OrderID) & " AND " & "(QTY - QTY_CUT > 0) AND Name = '" & Replace(FabRun.PartName, "'", "''") & "' AND Finish = '" & Replace(FabRun.Finish, "'", "''") & "' AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "'", DataDB, "", True)
        ' Pattern optimization has already been handled for this manufacturer, pull in this length to make the pull list correct
        If Mfg.ToUpper.Contains("CORNERSTONE") AndAlso RhinoVersion = modFenveTra.RV.vRhinoPusher_2 Then
            ' This overrides the stock length with the first open piece's Pattern_Length. Writing
            ' it back into fff makes the saved PatternLength and pull-list LENGTH use it too.
            NoSAP = rs(0)("Pattern_Length")
            fff(0)("LENGTH") = NoSAP
        End If

        'Create a DataDll so we can add primary key id
        'The PRIMARY KEY is very important since we will read it after an update
        'since the sql server provides the number automatically and we need it to tie
        'the record between the patterndetails and patterns tables
        'Note that this could be very heavy on your server, since it required a new database
        'connection, but is the only way to get us this info.
        'We can avoid it if we do not save the PRIMARY KEY, but will make the structure a little bit
        'difficult to handle
        Patterns = New DataCls("SELECT * FROM Patterns", DataDB, True, True, True)
        ' This must be attached before the first AddRow, or the new pattern keys never reach the
        ' detail rows.
        AddHandler Patterns.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        PatternDetails = New DataCls("SELECT * FROM PatternDetails", DataDB, True, True, True)

        temp = 0
        iCount = 0
        For idx = 0 To rs.Count - 1
            'This version of optimize will only work for a regular saw.
            temp = temp + (rs(idx)("Length") + optSAW_KERF)
            ' A piece adds its own length plus one kerf to the running total. When that total
            ' passes the stock length, a new pattern starts and the total restarts at the bare
            ' piece length. For example, with stock 240, kerf 0.125 and pieces 100, 100, 50: the
            ' totals are 100, 200.125 and 250.25, so the 50 opens pattern 2. Pieces are never
            ' reordered.
            If idx = 0 Or temp > NoSAP Then
                rowsNeeded = rowsNeeded + 1
                PatternNumber = PatternNumber + 1
                temp = rs(idx)("Length")

                rw = Patterns.DT.NewRow
                rw("OrderID") = FabRun.OrderID
                rw("ORDER") = FabRun.OrderName
                rw("DateCreated") = Now.ToString
                rw("BATCH") = FabRun.Batch
                rw("MinLength") = 0
                rw("TotalYield") = Left(ex, 5)
                rw("Trim") = sngTrim
                rw("Drop") = 0
                rw("SawKerf") = optSAW_KERF
                rw("PatternNumber") = PatternNumber
                rw("UsableDrop") = Useable_Drop

                dv = NullCheckSingle(rs(idx)("LENGTH"), 0)
                rw("PatternLength") = fff(0)("Length")
                rw("Yield") = 1
                Patterns.AddRow(rw)
                ' The key is read right after AddRow so the detail rows below carry it as
                ' PatternID. Detail rows are only buffered and saved together at the end.
                p = NullCheckLong(rw("PKey"))
                runKeys = runKeys & IIf(runKeys = "", "", ",") & p
                iCount = 0
            End If
            iCount = iCount + 1

            rw = PatternDetails.DT.NewRow
            rw("OrderID") = FabRun.OrderID
            rw("NAME") = FabRun.PartName
            rw("FINISH") = FabRun.Finish
            rw("LENGTH") = CSng(FormatNumber(NullCheckSingle(rs.Item(idx)("Length"), 0), 4))
            ' This is the quantity still to cut, and the query keeps it above zero.
            rw("QTY") = NullCheckLong(rs.Item(idx)("QTY")) - NullCheckLong(rs.Item(idx)("QTY_CUT"))
            rw("POSITION") = 0
            rw("PatternID") = p
            rw("PatternNumber") = PatternNumber
            rw("CutListID") = NullCheckLong(rs.Item(idx)("PKey"))
            rw("PartFunction") = NullCheckStr(rs.Item(idx)("PartFunction"))
            rw("FrameName") = rs.Item(idx)("FrameName")
            rw("FrameSetName") = NullCheckStr(rs.Item(idx)("FRAMESET"))
            rw("StickID") = NullCheckStr(rs.Item(idx)("StickID"))
            rw("LeadAngle") = NullCheckSingle(rs.Item(idx)("LeadAngle"), 0)
            rw("TrailAngle") = NullCheckSingle(rs.Item(idx)("TrailAngle"), 0)
            rw("PartDepth") = NullCheckSingle(rs.Item(idx)("PartDepth"), 0)
            rw("PartHeight") = NullCheckSingle(rs.Item(idx)("PartHeight"), 0)
            rw("BlockAdd") = NullCheckSingle(rs.Item(idx)("BlockAdd"), 0)
            ' A zero or null CutLength falls back to the rounded Length.
            If NullCheckSingle(rs.Item(idx)("CutLength"), 0) = 0 Then
                rw("CutLength") = rw("Length")
            Else
                rw("CutLength") = NullCheckSingle(rs.Item(idx)("CutLength"), 0)
            End If

            rw("Barcode") = NullCheckSingle(rs.Item(idx)("Barcode"), 0)

            PatternDetails.DT.Rows.Add(rw)


        Next
        Patterns.Dispose()
        Patterns = Nothing

        PatternDetails.UpdateTable()
        PatternDetails.Dispose()
        PatternDetails = Nothing

        'Add Pull List
        PullList = New DataCls("SELECT * FROM PullList", DataDB, False, True, False)

        ' One pull-list row is written per distinct PatternLength, with QTY set to the number of
        ' this run's patterns of that length.
        Dim keyFilter As String = IIf(runKeys = "", "1 = 0", "PKey IN (" & runKeys & ")")
        Dim stockInfos As Data.DataView = GetDataView("SELECT PatternLength, COUNT(PatternLength) AS TotalQty FROM Patterns WHERE " & keyFilter & " GROUP BY PatternLength", DataDB, "", True)
        Dim totalQty As Integer

        For ctr = 0 To stockInfos.Count - 1
            totalQty = NullCheckLong(stockInfos(ctr)("TotalQty"))
            rw = PullList.DT.NewRow
            rw("Name") = FabRun.PartName
            rw("FINISH") = FabRun.Finish
            rw("LENGTH") = fff(0)("Length")
            rw("QTY") = totalQty
            rw("Rack") = NullCheckStr(fff(0)("RACKNAME"))
            rw("BinNumber") = NullCheckLong(fff(0)("BINNO"))
            rw("RackType") = "STOCK"
            rw("SourceID") = NullCheckLong(fff(0)("PKey"))
            rw("OrderID") = FabRun.OrderID
            PullList.DT.Rows.Add(rw)
        Next

        PullList.UpdateTable()
        PullList.Dispose()
        PullList = Nothing

        Exit Sub

Err_Handler:
        SafelyDisplayError(Err.Description, "")
        If Not Patterns Is Nothing Then Patterns.Dispose()
        Patterns = Nothing
        If Not PatternDetails Is Nothing Then PatternDetails.Dispose()
        PatternDetails = Nothing
        If Not PullList Is Nothing Then PullList.Dispose()
        PullList = Nothing
        Exit Sub
        Resume

    End Sub

End Module
