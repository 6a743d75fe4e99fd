''' <summary>
''' Lists the current order's cut-list batches that still have uncut quantity, lets the operator
''' pick one, and prepares cutting work for two tracks from it. Load stores this control in a shared
''' variable, sets up the drop toggles and fills the grid through LoadParts, and the scroll buttons
''' move the grid selection. The select button puts the chosen batch into FabRun and registers the
''' batch's parts through AddNewParts. It then picks a part and finish for each track and runs
''' OPTIMIZE per track into fresh pattern views, building pull lists before showing the operator
''' prompt screen. The public track views and part fields are the state shared with other screens
''' and with frmSelectParts245.
''' </summary>
Public Class ctlFab3SelectBatch245
    Inherits BaseUC

    'Flexgrid Dataview
    Public dvTrack1PullList As DataView
    Public dvTrack2PullList As DataView
    Public dvTrack1Patterns As DataView
    Public dvTrack2Patterns As DataView
    Public dvTrack1PatternDetails As DataView
    Public dvTrack2PatternDetails As DataView

    ''' <summary>
    ''' Part name and finish used for each track; btnSelect_Click clears all four before setting
    ''' them from the cut list or through the selection dialog.
    ''' </summary>
    Public sT1PartName As String
    Public sT2PartName As String
    Public sT1PartFinish As String
    Public sT2PartFinish As String

    Private Sub ctlFab3SelectPart245_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Lets other code reach this instance's public track views and part fields.
        CurctlFab3SelectPart245 = Me
        SetupToggleSwitches(tsDepleteDrops, False)
        SetupToggleSwitches(tsUseDrops, False)
        LoadParts()
    End Sub

    Public Sub LoadParts()
        Dim dv As DataView
        Try
            ' Remaining quantity is QTY minus QTY_CUT summed per batch and recut flag, and HAVING
            ' drops finished batches; rows of QTY 10 cut 4 and QTY 5 cut 5 in one batch give 6. A
            ' batch with both recut and normal rows appears twice.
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
            ' Reports the line from the exception's first stack frame, which is 0 when no debug
            ' symbols are available.
            Dim trace = New StackTrace(ex, True)
            Dim frame = trace.GetFrame(0)
            Dim lineNumber = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & lineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub btnScrollUp_Click(sender As Object, e As EventArgs) Handles btnScrollUp.Click
        ' Grid row 0 is the header, so the selection never moves above row 1; Row -1 means nothing
        ' is selected.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub

    Private Sub btnScrollDown_Click(sender As Object, e As EventArgs) Handles btnScrollDown.Click
        ' Stops at the last data row, Rows.Count - 1.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then fg1.Select(fg1.Row + 1, 1)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim dvPart As DataView
        Dim drAdd As DataRowView
        Try
            FabRun.Batch = fg1(fg1.Row, "BATCH")
            ' Each distinct name and finish in the batch that still has uncut pieces, highest name
            ' first.
            Dim dv1 As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            ' A key of -1 matches no row, giving an empty Cutlist-shaped view to collect new rows.
            Dim dvTempParts As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, "", True)
            For favx = 0 To dv1.Count - 1
                drAdd = dvTempParts.AddNew
                drAdd("Name") = dv1(favx)("Name")
                drAdd("Finish") = dv1(favx)("Finish")
                ' Matches Extrusion on the first four characters of the part name and takes height
                ' and depth from the first hit. A name shorter than four characters throws and
                ' ends in the handler below.
                dvPart = GetDataView("SELECT * FROM Extrusion WHERE Part_Name LIKE '%" & Replace(dv1(favx)("Name").ToString.Substring(0, 4), "'", "''") & "%'", DataDB, "", True)
                If dvPart.Count > 0 Then
                    drAdd("PartHeight") = dvPart(0)("Height")
                    drAdd("PartDepth") = dvPart(0)("Depth")
                End If
                ' Commits the new row to the view before the next AddNew.
                drAdd.EndEdit()

            Next

            AddNewParts(dvTempParts)

            If dvPart IsNot Nothing Then
                dvPart.Dispose()
                dvPart = Nothing
            End If
            If dvTempParts IsNot Nothing Then
                dvTempParts.Dispose()
                dvTempParts = Nothing
            End If
            'END OF ADD PARTS

            'Check for multiple extrusions in the Cutlist.
            'If so, allow for the selection of the extrusion to be used on track 1 and track 2
            'Also check for batch and quantity
            Dim dvPart1 As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6225%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            ' Track 1 draws on names starting 6225 and track 2 on names starting 6223.
            Dim dvPart2 As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6223%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
            sT1PartName = ""
            sT1PartFinish = ""
            sT2PartName = ""
            sT2PartFinish = ""
            ' With more than one name or finish for either prefix, the dialog is shown again until
            ' at least one track name is set. Otherwise each track takes its single row, or stays
            ' empty when there is none.
            If dvPart1.Count > 1 Or dvPart2.Count > 1 Then
                While sT1PartName = "" And sT2PartName = ""
                    frmSelectParts245.ShowDialog()
                End While
            Else
                If dvPart1.Count > 0 Then
                    sT1PartName = dvPart1(0)("NAME")
                    sT1PartFinish = dvPart1(0)("Finish")
                End If

                If dvPart2.Count > 0 Then
                    sT2PartName = dvPart2(0)("NAME")
                    sT2PartFinish = dvPart2(0)("Finish")
                End If
            End If

            'Track 1
            dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            ' Starts each track with empty pattern and detail views plus temporary ID columns for
            ' OPTIMIZE to fill.
            AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")
            dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")

            'Track 2
            dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")
            dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
            AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")

            ' Trims come from the Extrusion row whose name matches the batch's first part exactly,
            ' which is the highest name because of the descending order. With no match, both trims
            ' fall back to 0.5.
            Dim dv As DataView = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dv1(0)("NAME").ToString, "'", "''") & "'", DataDB, "", True)
            If dv.Count = 0 Then
                FabRun.LeadTrim = 0.5
                FabRun.TrailTrim = 0.5
            Else
                FabRun.LeadTrim = dv(0)("LeadTrim")
                FabRun.TrailTrim = dv(0)("TrailTrim")
            End If

            ' The toggle states are copied into FabRun before optimizing.
            FabRun.UseDrops = tsUseDrops.Checked
            FabRun.DepleteDrops = tsDepleteDrops.Checked

            If dvPart1.Count > 0 Then
                ' Runs only if the track has a part. A failed OPTIMIZE is retried while
                ' TrickOptimizer.RetryOptimization is True, and each retry waits 0.05 and rebuilds
                ' empty views so no rows from the failed attempt remain.
                While OPTIMIZE(0, "", True, dvTrack1Patterns, dvTrack1PatternDetails, sT1PartName, sT1PartFinish, FabRun.Batch) = False _
                      AndAlso TrickOptimizer.RetryOptimization = True
                    Wait(0.05)
                    dvTrack1Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1Patterns, "TempID", "I", "", "")
                    dvTrack1PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack1PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                End While
                ' The pull list is built from the patterns of the last successful run.
                dvTrack1PullList = GetPullList(dvTrack1Patterns)
            End If

            If dvPart2.Count > 0 Then
                ' Same retry loop as track 1, using the track 2 views and part.
                While OPTIMIZE(0, "", True, dvTrack2Patterns, dvTrack2PatternDetails, sT2PartName, sT2PartFinish, FabRun.Batch) = False _
                  AndAlso TrickOptimizer.RetryOptimization = True
                    Wait(0.05)
                    dvTrack2Patterns = GetDataView("SELECT * FROM Patterns WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack2Patterns, "TempID", "I", "", "")
                    dvTrack2PatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE PKey = -1", DataDB, "", True)
                    AddDataViewColumns(dvTrack2PatternDetails, "TempID,TempPatternID", "I,I", "", "")
                End While
                dvTrack2PullList = GetPullList(dvTrack2Patterns)
            End If

            ' Moves on once both tracks are prepared; any exception above skips this and shows the
            ' error instead.
            ShowScreen(ShowScreenTypes.ctlFab3OperatorPrompt245, True, False, True)
        Catch ex As Exception
            Dim trace = New StackTrace(ex, True)
            Dim frame = trace.GetFrame(0)
            Dim lineNumber = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & lineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub btnPrintBatch_Click(sender As Object, e As EventArgs) Handles btnPrintBatch.Click
        Dim dv As DataView
        Try
            dv = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID, DataDB, "", True)

        Catch ex As Exception
            Dim trace = New StackTrace(ex, True)
            Dim frame = trace.GetFrame(0)
            Dim lineNumber = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & lineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    Private Sub tsUseDrops_CheckedChanged(sender As Object, e As EventArgs) Handles tsUseDrops.CheckedChanged
        ' Depleting drops can only be chosen while using drops is on.
        If tsUseDrops.Checked = True Then
            tsDepleteDrops.Enabled = True

        Else
            tsDepleteDrops.Enabled = False
        End If
    End Sub

End Class
