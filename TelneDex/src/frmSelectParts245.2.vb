' Lists the current run's unfinished Cutlist parts in two grids and, on the button click, copies
' the selected row's name and finish from each grid into CurctlFab3SelectPart245, then closes.
Imports C1.Win.C1FlexGrid
Public Class frmSelectParts245

    Private Sub frmSelectParts245_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dvCutList As DataView
        Dim dvCutList2 As DataView
        ' Keeps distinct name/finish pairs still below their quantity for this order and batch;
        ' doubling quotes keeps the batch literal intact. Names starting 6225 fill fg1, and 6223
        ' fill fg2.
        dvCutList = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist " &
                                "WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6225%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
        dvCutList2 = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist " &
                                "WHERE OrderID = " & FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "' AND Name LIKE '6223%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)

        fg1.DataSource = dvCutList
        fg2.DataSource = dvCutList2

        ' Whole-row selection makes Row identify the part that the click handler reads.
        fg1.SelectionMode = SelectionModeEnum.Row
        fg2.SelectionMode = SelectionModeEnum.Row

        fg1.AutoSizeCols()
        fg2.AutoSizeCols()

    End Sub

    Private Sub btnSelectParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectParts.Click

        ' Row is -1 with no selection, leaving the T1 fields unchanged.
        If fg1.Row <> -1 Then
            CurctlFab3SelectPart245.sT1PartName = fg1.Item(fg1.Row, "Name")
            CurctlFab3SelectPart245.sT1PartFinish = fg1.Item(fg1.Row, "Finish")
        End If

        If fg2.Row <> -1 Then
            CurctlFab3SelectPart245.sT2PartName = fg2.Item(fg2.Row, "Name")
            CurctlFab3SelectPart245.sT2PartFinish = fg2.Item(fg2.Row, "Finish")
        End If

        Me.Close()

    End Sub

End Class
