Imports C1.Win.C1FlexGrid
Partial Public Class ctlFab6FabJob
    Inherits BaseUC


    Private Sub ShowFabList()
        ' Any failure below, such as a column name the view lacks, jumps to ErrHandler and skips
        ' the remaining settings.
        On Error GoTo ErrHandler

        With fgFabList
            ' Bind first: the named column lookups below need the columns created from the view.
            .DataSource = dvFabList
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            .Cols.Fixed = 0 'column count of fixed columns
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row ' highlights entire selected row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True
            .Cols("YShift").Visible = False
            .Cols("FabCode").Visible = False
            .Cols("FabID").Visible = False
            ' Widths use the grid's width when this runs and add up to 97%, so ExtendLastCol fills
            ' the rest; a 1000 px grid gives Pusher Position 90 px.
            .Cols("Pusher Position").Width = CInt(fgFabList.Width * 0.09)
            .Cols("Type").Width = CInt(fgFabList.Width * 0.11)
            .Cols("Location").Width = CInt(fgFabList.Width * 0.08)
            .Cols("XPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("YPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("ZPosition").Width = CInt(fgFabList.Width * 0.07)
            .Cols("Width").Width = CInt(fgFabList.Width * 0.07)
            .Cols("Height").Width = CInt(fgFabList.Width * 0.07)
            .Cols("C-Diameter").Width = CInt(fgFabList.Width * 0.08)
            .Cols("DrillDepth").Width = CInt(fgFabList.Width * 0.08)
            .Cols("Angle").Width = CInt(fgFabList.Width * 0.07)
            .Cols("StickEnd").Width = CInt(fgFabList.Width * 0.07)
            .Cols("IsComplete").Width = CInt(fgFabList.Width * 0.04)
            .Cols("C-Diameter").Caption = "C-DIA"
            .Cols("Pusher Position").Caption = "Pusher Pos"
            .Cols("XPosition").Caption = "X"
            .Cols("YPosition").Caption = "Y"
            .Cols("ZPosition").Caption = "Z"
            .Cols("DrillDepth").Caption = "Depth"
            .Cols("IsComplete").Caption = "Done"
            .Cols("StartTime").Visible = False
            .Cols("EndTime").Visible = False
            .Cols("HasCollision").Visible = False
            .Cols("T-Diameter").Visible = False
            .Cols("CutlistID").Visible = False

            ' Only FabLevel is checked before use.
            If .Cols.Contains("FabLevel") Then .Cols("FabLevel").Visible = False

            .ExtendLastCol = True

        End With
        fgFabList.EndUpdate()

        My.Application.DoEvents()

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
