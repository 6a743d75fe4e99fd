''' <summary>
''' Lists the current order's batches that still have uncut quantity, and lets the operator step
''' through them, print labels for a batch, or select one for optimization. On load, the control
''' registers itself in CurctlFab3SelectPart245, turns both drop toggles off and fills the grid.
''' Selecting a batch does several things in order. It stores the batch, trims and drop settings in
''' FabRun, and builds empty pattern views for up to two tracks. It then runs OPTIMIZE for each part
''' and finish, and keeps the resulting pull lists in the public fields before showing the
''' Fab4PullList245 screen.
''' </summary>
Public Class ctlFab3SelectPart245

    ''' <summary>
    ''' Set by GetPullList in btnSelect_Click and cleared on every select, so track 2 stays Nothing
    ''' when the batch holds a single part and finish.
    ''' </summary>
    Public dvTrack1PullList As System.Data.DataView
    Public dvTrack2PullList As System.Data.DataView

    ''' <summary>
    ''' Start as empty Patterns tables with an extra TempID column, and are filled by OPTIMIZE.
    ''' </summary>
    Public dvTrack1Patterns As System.Data.DataView
    Public dvTrack2Patterns As System.Data.DataView

    ''' <summary>
    ''' Empty PatternDetails tables with TempID and TempPatternID columns added, filled alongside
    ''' the matching pattern view.
    ''' </summary>
    Public dvTrack1PatternDetails As System.Data.DataView
    Public dvTrack2PatternDetails As System.Data.DataView




    Private Sub ctlFab3SelectPart245_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Registered before LoadParts runs, so the shared reference exists even if loading fails.
        CurctlFab3SelectPart245 = Me

        ' Both toggles start unchecked; tsUseDrops_CheckedChanged then keeps tsDepleteDrops
        ' enabled only while drops are used.
        SetupToggleSwitches(tsDepleteDrops, False)
        SetupToggleSwitches(tsUseDrops, False)

        LoadParts()

    End Sub


    Public Sub LoadParts()
        Try
            Dim dv As System.Data.DataView

            ' Groups by batch and recut flag, so a batch can show twice if it has both recut and
            ' normal rows. HAVING drops fully cut groups: quantities 5 with 2 cut and 3 with 3 cut
            ' give a total of 3.
            dv = GetDataView("SELECT SUM(QTY - QTY_CUT) AS TotalQuantity, Batch, Cast(Batch as int) as batchint, IsRecut FROM CUTLIST WHERE OrderID = " & FabRun.OrderID.ToString & " GROUP BY IsRecut, Batch HAVING SUM(QTY - QTY_CUT) > 0", DataDB, "", True)

            With fg1
                .DataSource = dv
                .Cols("TotalQuantity").Caption = "QUANTITY"
                .Cols("Batch").Caption = "BATCH"
                .Cols("batchint").Visible = False
                .Cols("IsRecut").Visible = False
                .AutoSizeCols()
            End With
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown; GetFileLineNumber gives 0 when no debug
            ' symbols are present.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()

            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try

    End Sub

    Private Sub btnScrollUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollUp.Click
        ' Requires at least two data rows and stops at row 1, so the selection never moves onto
        ' the header row.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub

    Private Sub btnScrollDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollDown.Click
        ' Moves down only while the next index is still a valid row.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
    End Sub

    Private Sub btnPrintBatch_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintBatch.Click
        On Error GoTo L0
        Dim dv As System.Data.DataView
        ' Takes every Cutlist row of the selected batch, whether or not it is already cut, and
        ' doubles single quotes in the batch text.
        dv = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID.ToString & " AND BATCH = '" & Replace(NullCheckStr(fg1(fg1.Row, "BATCH")), "'", "''") & "'", DataDB, "", True)

        Dim sRemarks, sPrintBarcode As String

        ' The label count shown is the number of rows, not the sum of QTY; each label carries its
        ' own QTY.
        If OptYesNo("YOU ARE ABOUT TO PRINT " & dv.Count & " LABELS, WOULD YOU LIKE TO CONTINUE?", False) = False Then
            Exit Sub
        End If

        For d As Integer = 0 To dv.Count - 1
            sRemarks = NullCheckStr(dv(d)("REMARKS"))
            Barcode = NullCheckStr(dv(d)("barcode"))
            ' Remarks without a caret are rebuilt as eight caret-terminated fields. These are
            ' order name, frameset, frame name, two zeros, part function, stick ID and an empty
            ' field, for example "Ord^A^F1^0^0^Sill^12^^".
            If sRemarks.Contains("^") = False Then
                sRemarks = NullCheckStr(dv(d)("OrderName")) & "^"
                sRemarks &= NullCheckStr(dv(d)("FRAMESET")) & "^"
                sRemarks &= NullCheckStr(dv(d)("FRAMENAME")) & "^"
                sRemarks &= "0" & "^"
                sRemarks &= "0" & "^"
                sRemarks &= NullCheckStr(dv(d)("PartFunction")) & "^"
                sRemarks &= NullCheckStr(dv(d)("STICKID")) & "^"
                sRemarks &= "^"
            End If

            ' StickID 12 and barcode ABC print as "12_ABC".
            sPrintBarcode = NullCheckStr(dv(d)("StickID")) & "_" & Barcode

            PrintZebraTag(NullCheckStr(dv(d)("NAME")), FabRun.OrderName, Val(dv(d)("Length")).ToString, sPrintBarcode, sRemarks, NullCheckStr(dv(d)("FINISH")), "", NullCheckLong(dv(d)("QTY")), dv(d)("PKey"), -1, "", "", "")

            ' Half-second pause after each label before the next one is sent.
            Wait(0.5)
        Next d

        dv.Dispose()
        dv = Nothing
        Exit Sub
L0:
        ' Any error in the print loop stops the remaining labels and shows the error text.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        Dim dv As System.Data.DataView

        Try
            ' The batch comes from the grid's current row and is kept in FabRun for the
            ' optimization that follows.
            FabRun.Batch = fg1(fg1.Row, "BATCH")

            ' Distinct part and finish pairs, sorted by name descending. The first pair goes to
            ' track 1 and the second to track 2; with more than two pairs no optimization runs,
            ' but the next screen still opens.
            dv = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' ORDER BY Name DESC", DataDB, "", True)

            ' PKey = -1 returns the table schema with no rows, giving an empty view to add columns
            ' to and fill.
            dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")

            dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")

            dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")

            dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")

            'Set Trim defaults in case there's no match for some reason, should be an unlikely situation
            Dim dvTemp As System.Data.DataView
            ' Trims come from the first pair's Extrusion record only; both default to 0.5 when
            ' that part isn't found.
            dvTemp = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dv(0)("NAME").ToString, "'", "''") & "'", DataDB, "", True)
            If dvTemp.Count = 0 Then
                FabRun.LeadTrim = 0.5
                FabRun.TrailTrim = 0.5
            Else
                FabRun.LeadTrim = dvTemp(0)("LeadTrim")
                FabRun.TrailTrim = dvTemp(0)("TrailTrim")
            End If

            FabRun.UseDrops = tsUseDrops.Checked
            FabRun.DepleteDrops = tsDepleteDrops.Checked

            ' Cleared so pull lists from an earlier selection don't carry over.
            dvTrack1PullList = Nothing
            dvTrack2PullList = Nothing

            If dv.Count = 1 Then
                ' Retries while OPTIMIZE fails and TrickOptimizer.RetryOptimization is set. Each
                ' retry waits 0.05 s and rebuilds empty views, so partial rows from the failed run
                ' are dropped. If retrying is off, the pull list is built from whatever the views
                ' hold.
                Do While OPTIMIZE(0, "", True, dvTrack1Patterns, dvTrack1PatternDetails, dv(0)("NAME"), dv(0)("FINISH"), FabRun.Batch) = False AndAlso TrickOptimizer.RetryOptimization
                    Wait(0.05)
                    dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")

                    dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                Loop

                dvTrack1PullList = GetPullList(dvTrack1Patterns)

            ElseIf dv.Count = 2 Then

                ' Two pairs are optimized one after the other, each track with its own retry loop
                ' and its own views.
                Do While OPTIMIZE(0, "", True, dvTrack1Patterns, dvTrack1PatternDetails, dv(0)("NAME"), dv(0)("FINISH"), FabRun.Batch) = False AndAlso TrickOptimizer.RetryOptimization
                    Wait(0.05)
                    dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")

                    dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                Loop


                Do While OPTIMIZE(0, "", True, dvTrack2Patterns, dvTrack2PatternDetails, dv(1)("NAME"), dv(1)("FINISH"), FabRun.Batch) = False AndAlso TrickOptimizer.RetryOptimization
                    Wait(0.05)
                    dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")

                    dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                Loop


                dvTrack1PullList = GetPullList(dvTrack1Patterns)
                dvTrack2PullList = GetPullList(dvTrack2Patterns)

            End If

            ' Runs only when no exception occurred; on error the operator stays on this screen.
            ShowScreen(ShowScreenTypes.Fab4PullList245, True, False, True)
            Exit Sub
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()

            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")

        End Try

    End Sub

    Private Sub tsUseDrops_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles tsUseDrops.CheckedChanged
        'if you want to deplete drops, you need to be using drops
        If tsUseDrops.Checked = True Then
            ' Unchecking tsUseDrops only disables tsDepleteDrops and leaves its checked state as
            ' it is.
            tsDepleteDrops.Enabled = True
        Else
            tsDepleteDrops.Enabled = False
        End If
    End Sub
End Class
