''' <summary>
''' Shows the not-yet-finished cutlist parts for the current FabRun order and batch in two grids,
''' fg1 for names starting 6225 and fg2 for 6223, and copies each grid's selected name and finish
''' into CurctlFab3SelectPart245.
''' </summary>
Public Class frmSelectParts245
    Private Sub frmSelectParts245_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dvSelectParts As DataView
        Dim dvSelectParts2 As DataView

        ' Only parts with QTY_CUT below QTY are listed. Single quotes in the batch are doubled so
        ' it stays one SQL literal, so a batch of A'1 becomes A''1.
        dvSelectParts = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " &
                                FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") &
                                "' AND Name LIKE '6225%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
        dvSelectParts2 = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " &
                                FabRun.OrderID & " AND Batch = '" & Replace(FabRun.Batch, "'", "''") &
                                "' AND Name LIKE '6223%' AND QTY_CUT < QTY ORDER BY Name DESC", DataDB, "", True)
        With fg1
            .DataSource = dvSelectParts
        End With
        With fg2
            .DataSource = dvSelectParts2
        End With
        ' Whole-row selection means a click sets Row to the part's row, which the select handler
        ' reads.
        fg1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        fg2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        fg1.AutoSizeCols()
        fg2.AutoSizeCols()
    End Sub

    Private Sub btnSelectParts_Click(sender As Object, e As EventArgs) Handles btnSelectParts.Click
        ' Each grid is checked on its own, so a grid with Row -1 leaves its T1 or T2 fields
        ' holding whatever values they had before.
        If Not fg1.Row = -1 Then
            CurctlFab3SelectPart245.sT1PartName = fg1(fg1.Row, "Name")
            CurctlFab3SelectPart245.sT1PartFinish = fg1(fg1.Row, "Finish")
        End If
        If Not fg2.Row = -1 Then
            CurctlFab3SelectPart245.sT2PartName = fg2(fg2.Row, "Name")
            CurctlFab3SelectPart245.sT2PartFinish = fg2(fg2.Row, "Finish")
        End If
        Me.Close()
    End Sub
End Class
