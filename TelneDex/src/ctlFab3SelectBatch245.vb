' Lets the operator choose a batch of the current order's cut list, print labels for it, or
' optimize it onto two tracks. Load fills grid fg1 with batches that still have uncut quantity.
' Select builds part rows for the batch and settles one title part per track: names starting 6225
' for track 1 and 6223 for track 2. It then runs OPTIMIZE into each track's pattern views, builds
' pull lists from them and shows the pull-list screen. The public views and part strings below
' hold that result when the screen changes.
Option Explicit On

Public Class ctlFab3SelectBatch245
    ''' <summary>
    ''' Per-track pattern, pattern-detail and pull-list views. They are rebuilt on every Select; a
    ''' track whose batch has no matching title parts keeps a Nothing pull list.
    ''' </summary>
    Public dvTrack1PullList As DataView
    Public dvTrack2PullList As DataView
    Public dvTrack1Patterns As DataView
    Public dvTrack2Patterns As DataView
    Public dvTrack1PatternDetails As DataView
    Public dvTrack2PatternDetails As DataView
    ''' <summary>
    ''' Chosen title part and finish per track. Each Select resets them to empty, then either fills
    ''' them directly or waits for frmSelectParts245 to fill them.
    ''' </summary>
    Public sT1PartName As String
    Public sT2PartName As String
    Public sT1PartFinish As String
    Public sT2PartFinish As String

    Private Sub ctlFab3SelectBatch245_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stores this instance in the module-level reference before the grid is loaded.
        CurctlFab3SelectPart245 = Me
        ' Both toggles start unchecked. tsDepleteDrops only becomes usable through
        ' tsUseDrops_CheckedChanged.
        SetupToggleSwitches(tsDepleteDrops, False)
        SetupToggleSwitches(tsUseDrops, False)
        LoadParts()
    End Sub

    Public Sub LoadParts()
        Dim dvBatch As DataView
        Try
            ' Grouping by IsRecut as well as Batch gives a batch with recut and normal rows two
            ' grid rows. HAVING hides groups whose remaining QTY - QTY_CUT sums to 0 or less, so
            ' rows of 5-2 and 3-3 show 3. batchint is a hidden numeric copy of Batch.
            dvBatch = GetDataView("SELECT SUM(QTY - QTY_CUT) AS TotalQuantity, Batch, Cast(Batch as int) as batchint, IsRecut FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " GROUP BY IsRecut, Batch HAVING SUM(QTY - QTY_CUT) > 0", DataDB, "", True)
            With fg1
                .DataSource = dvBatch
                .Cols("TotalQuantity").Caption = "QUANTITY"
                .Cols("Batch").Caption = "BATCH"
                .Cols("batchint").Visible = False
                .Cols("IsRecut").Visible = False
                .AutoSizeCols()
            End With
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown. Its line number is 0 when no debug
            ' symbols are present.
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim iLine As Integer = sf.GetFileLineNumber
            SafelyDisplayError("Line: " & CStr(iLine) & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub btnScrollUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollUp.Click
        ' Row 0 is not a data row, so the selection never moves above row 1. At least two data
        ' rows must exist (Rows.Count > 2).
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub

    Private Sub btnScrollDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollDown.Click
        ' Moves only while a next row exists; with Rows.Count = 4, row 3 is the last one
        ' reachable.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
    End Sub

    Private Sub btnPrintBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintBatch.Click
        Dim ii As Integer
        Dim sLabel As String
        Dim sRemarks As String

        On Error GoTo PROC_ERR

        ' Fetches every cutlist row of the selected batch, whether cut or not, so the label count
        ' can exceed the quantity shown in the grid. Single quotes in the batch are doubled.
        Dim dvT As DataView = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID.ToString & " AND BATCH = '" & Replace(NullCheckStr(fg1(fg1.Row, "BATCH")), "'", "''") & "'", DataDB, "", True)

        If OptYesNo("YOU ARE ABOUT TO PRINT " & dvT.Count & " LABELS, WOULD YOU LIKE TO CONTINUE?", False, 0) = False Then Exit Sub
        For ii = 0 To dvT.Count - 1
            sRemarks = NullCheckStr(dvT(ii)("REMARKS"))
            Barcode = NullCheckStr(dvT(ii)("barcode"))
            ' Remarks with no caret are replaced by a default caret-delimited record: order name,
            ' frame set, frame name, two zero fields, part function, stick ID and an empty field,
            ' each ending in ^.
            If Not sRemarks.Contains("^") Then
                sRemarks = NullCheckStr(dvT(ii)("OrderName")) & "^"
                sRemarks &= NullCheckStr(dvT(ii)("FRAMESET")) & "^"
                sRemarks &= NullCheckStr(dvT(ii)("FRAMENAME")) & "^"
                sRemarks &= "0" & "^"
                sRemarks &= "0" & "^"
                sRemarks &= NullCheckStr(dvT(ii)("PartFunction")) & "^"
                sRemarks &= NullCheckStr(dvT(ii)("STICKID")) & "^"
                sRemarks &= "" & "^"
            End If
            ' The label text joins stick ID and barcode, for example stick 12 with barcode AB7
            ' gives "12_AB7". Barcode is a shared variable overwritten on each pass.
            sLabel = NullCheckStr(dvT(ii)("StickID")) & "_" & Barcode
            PrintZebraTag(NullCheckStr(dvT(ii)("NAME")), FabRun.OrderName, Val(dvT(ii)("Length")).ToString, sLabel, sRemarks, NullCheckStr(dvT(ii)("FINISH")), "", NullCheckLong(dvT(ii)("QTY")), CInt(dvT(ii)("PKey")), -1, "", "", "")

            ' Pauses half a second after each label before sending the next.
            Wait(0.5)
        Next
        dvT.Dispose()
        dvT = Nothing
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim dv As DataView = Nothing
        Try
            Dim drAdd As DataRowView
            Dim iRow As Integer
            Dim dvCutParts As DataView
            Dim dvT As DataView
            ' The batch taken from the selected grid row is kept on FabRun. Every query below
            ' filters by it, and it is passed to OPTIMIZE.
            FabRun.Batch = CStr(fg1(fg1.Row, "BATCH"))
            dvCutParts = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & CStr(FabRun.OrderID) & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            ' PKey = -1 returns an empty view with the Cutlist schema, used only to collect new
            ' rows.
            dvT = GetDataView("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, "", True)
            For iRow = 0 To dvCutParts.Count - 1
                drAdd = dvT.AddNew
                drAdd("Name") = dvCutParts(iRow)("Name")
                drAdd("Finish") = dvCutParts(iRow)("Finish")
                ' Looks up Extrusion by the first four characters of the part name with LIKE.
                ' Height and depth come from the first match only and stay unset when nothing
                ' matches. A name shorter than four characters throws and ends in the Catch.
                dv = GetDataView("SELECT * FROM Extrusion WHERE Part_Name LIKE '%" & Replace(dvCutParts(iRow)("Name").ToString.Substring(0, 4), "'", "''") & "%'", DataDB, "", True)
                If dv.Count > 0 Then
                    drAdd("PartHeight") = dv(0)("Height")
                    drAdd("PartDepth") = dv(0)("Depth")
                End If
                drAdd.EndEdit()
            Next
            ' Hands the collected name, finish and size rows to AddNewParts before the views are
            ' disposed.
            AddNewParts(dvT)
            If Not dv Is Nothing Then
                dv.Dispose()
                dv = Nothing
            End If
            If Not dvT Is Nothing Then
                dvT.Dispose()
                dvT = Nothing
            End If
            '-------------------------------------------------
            Dim dvTPartNamesTrack1 As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & CStr(FabRun.OrderID) & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6225%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            Dim dvTPartNamesTrack2 As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & CStr(FabRun.OrderID) & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6223%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            sT1PartName = "" : sT1PartFinish = "" : sT2PartName = "" : sT2PartFinish = ""
            'Checking for title parts selection.  This will prevent multiples
            'on one track - eg. we can't have two titles of the same kind on one track, but
            'they can be split between tracks.  So we only need to check for part name selection
            'on one track and update for that track, no need to check for selection on the other 
            'track.
            If dvTPartNamesTrack1.Count > 1 Or dvTPartNamesTrack2.Count > 1 Then
                'ALWAYS pop the form for multiple title parts to ensure correct selection
                Do While sT1PartName = "" And sT2PartName = ""
                    ' Reopens the dialog until it sets at least one track's part name, so closing
                    ' it without a choice just shows it again.
                    frmSelectParts245.ShowDialog()
                Loop
            Else
                ' With at most one name per track the choice is automatic; a track with none keeps
                ' empty strings.
                If dvTPartNamesTrack1.Count > 0 Then
                    sT1PartName = CStr(dvTPartNamesTrack1(0)("NAME"))
                    sT1PartFinish = CStr(dvTPartNamesTrack1(0)("Finish"))
                End If
                If dvTPartNamesTrack2.Count > 0 Then
                    sT2PartName = CStr(dvTPartNamesTrack2(0)("NAME"))
                    sT2PartFinish = CStr(dvTPartNamesTrack2(0)("Finish"))
                End If
            End If


            ' Empty Patterns and PatternDetails views with extra integer TempID and TempPatternID
            ' columns, passed to OPTIMIZE as its output for each track.
            dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")
            dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")
            dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")
            dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")

            ' Trims come from the exact Extrusion match for the first (highest-named) part, or 0.5
            ' each when none exists. If the batch has no uncut parts, dvCutParts(0) throws into
            ' the Catch.
            dv = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dvCutParts(0)("NAME").ToString, "'", "''") & "'", DataDB, "", True)
            If dv.Count = 0 Then
                FabRun.LeadTrim = 0.5
                FabRun.TrailTrim = 0.5
            Else
                FabRun.LeadTrim = CSng(dv(0)("LeadTrim"))
                FabRun.TrailTrim = CSng(dv(0)("TrailTrim"))
            End If

            ' Copies both toggle states onto FabRun before optimizing.
            FabRun.UseDrops = tsUseDrops.Checked
            FabRun.DepleteDrops = tsDepleteDrops.Checked

            ' Cleared so a track skipped below leaves no pull list from an earlier selection.
            dvTrack1PullList = Nothing
            dvTrack2PullList = Nothing

            If dvTPartNamesTrack1.Count > 0 Then
Retry1:         Dim dp As Short = 0
                Dim sDummy As String = ""
                ' On failure with RetryOptimization set, fresh empty views replace the partial
                ' ones and the track is optimized again. Without a retry, the pull list is built
                ' from whatever the views hold.
                If Not OPTIMIZE(dp, sDummy, True, dvTrack1Patterns, dvTrack1PatternDetails, sT1PartName, sT1PartFinish, FabRun.Batch) Then
                    If TrickOptimizer.RetryOptimization Then
                        Wait(0.05)
                        dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                        AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")
                        dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                        AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                        GoTo Retry1
                    End If
                End If
                dvTrack1PullList = GetPullList(dvTrack1Patterns)
            End If
            If dvTPartNamesTrack2.Count > 0 Then
' Same retry sequence as track 1, using track 2's views and part.
Retry2:         Dim dp As Short = 0
                Dim sDummy As String = ""
                If Not OPTIMIZE(dp, sDummy, True, dvTrack2Patterns, dvTrack2PatternDetails, sT2PartName, sT2PartFinish, FabRun.Batch) Then
                    If TrickOptimizer.RetryOptimization Then
                        Wait(0.05)
                        dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                        AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")
                        dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                        AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                        GoTo Retry2
                    End If
                End If
                dvTrack2PullList = GetPullList(dvTrack2Patterns)
            End If
            ' Runs only after both tracks finish; any exception skips the screen change.
            ShowScreen(ShowScreenTypes.Fab4PullList245, True, False, True)
        Catch ex As Exception
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim iLine As Integer = sf.GetFileLineNumber
            SafelyDisplayError("Line: " & CStr(iLine) & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub tsUseDrops_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsUseDrops.CheckedChanged
        If tsUseDrops.Checked Then
            tsDepleteDrops.Enabled = True
        Else
            tsDepleteDrops.Enabled = False
        End If
    End Sub
End Class
