' Lists the distinct fab operations still to be cut for the current fab run at one location and
' shows them in a grid. Rows without a UniqueFabID get a new GUID, written to FabData and to the
' view. The grid is then bound to the view, its Pocket column gets a pick list, and its columns
' are sized, hidden and reordered.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports TelneDex.modPrompt
Imports C1.Win.C1Input

Partial Public Class ctlFab4LoadTools
    Inherits BaseUC
    Private Sub ShowUniqueFabs(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Location As String)
        Dim rsmain As DataView
        ' DISTINCT merges identical operations, and Qty - QTY_CUT > 0 keeps only cut-list rows
        ' with quantity left to cut. Single quotes are doubled so text values stay valid SQL
        ' literals.
        rsmain = GetDataView("SELECT DISTINCT Depth, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 AND FabLocation = '" & Replace(Location, "'", "''") & "'", DataDB, , True)
        Dim dString As String
        Dim dRow As DataRowView
        Dim i As Integer
        Dim fabGuid As Guid
        For i = 0 To rsmain.Count - 1
            If NullCheckStr(rsmain(i).Item("UniqueFabID")).Trim = "" Then
                fabGuid = Guid.NewGuid()
                ' Matches FabData only by location, depth, descriptor, height and width, with NULL
                ' height and width read as 0. Every row sharing those values gets the same GUID,
                ' whatever its order or other columns.
                ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & fabGuid.ToString & "' WHERE FabLocation = '" & Replace(Location, "'", "''") & "' AND Depth = " & rsmain(i).Item("Depth") & " AND ActionDescriptor = '" & Replace(NullCheckStr(rsmain(i).Item("ActionDescriptor")), "'", "''") & "' AND ISNULL(Height, 0) = " & NullCheckNum(rsmain(i).Item("Height"), 0) & " AND ISNULL(Width, 0) = " & NullCheckNum(rsmain(i).Item("Width"), 0), DataDB)

                ' Puts the same GUID into the view, so the grid shows it without running the query
                ' again.
                dRow = rsmain(i)
                dRow("UniqueFabID") = fabGuid
                dRow.EndEdit()

            End If
        Next i
        fg.DataSource = rsmain
        fg.AllowAddNew = False
        fg.AllowDelete = False
        'Update any list
        dString = "N/A|Height|Width"
        With fg
            With .Cols.Item("Pocket")
                ' The pipe-separated string gives three dropdown choices.
                .ComboList = dString
            End With

            'Set column order
            fg.Cols.Fixed = 0
            ' Widths are fractions of the grid width; for a 1000-pixel grid, Depth gets 80 pixels.
            ' The fractions add up to 1.01.
            fg.Cols.Item("Depth").Width = fg.Width * 0.08
            fg.Cols.Item("ActionDescriptor").Width = fg.Width * 0.14
            fg.Cols.Item("Width").Width = fg.Width * 0.08
            fg.Cols.Item("Height").Width = fg.Width * 0.08
            fg.Cols.Item("Diameter").Width = fg.Width * 0.1
            fg.Cols.Item("Steps").Width = fg.Width * 0.07
            fg.Cols.Item("Pocket").Width = fg.Width * 0.1
            fg.Cols.Item("2ndPass").Width = fg.Width * 0.1
            fg.Cols.Item("Tap").Width = fg.Width * 0.06
            fg.Cols.Item("Skip").Width = fg.Width * 0.06
            fg.Cols.Item("Clockwise").Width = fg.Width * 0.08
            fg.Cols.Item("SRaC").Width = fg.Width * 0.06

            fg.Cols.Item("UniqueFabID").Visible = False
            fg.Cols.Item("Skip").Move(0)
            ' Skip is moved to 0 first, so this move places ActionDescriptor right after it.
            fg.Cols.Item("ActionDescriptor").Move(1)
            fg.Cols.Item("ActionDescriptor").Caption = "Fab Type"
            fg.Cols.Item("ActionDescriptor").AllowEditing = False
            ' The last column stretches to fill any space left over.
            fg.ExtendLastCol = True
        End With

    End Sub
End Class
