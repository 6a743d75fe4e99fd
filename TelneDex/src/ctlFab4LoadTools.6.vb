' Copies drill length, diameter and collet type from the top, front and bottom text boxes into
' tool entries 1 to 3, and lists the distinct fab operations for the current run's part at one
' location in a grid. ShowUniqueFabs queries FabData joined to CUTLIST using the order, finish,
' part name and batch in FabRun, keeping only cut list rows with pieces left to cut. Any row
' without a UniqueFabID gets a new GUID, which is written both to the database and to the view.
' The view is then bound to the grid, and the columns are sized and arranged. ChangeTooling relies
' on shared DRILL_TOOLS and tool arrays indexed 1 to 3.
Partial Public Class ctlFab4LoadTools
    Private Enum FabLocation
        Top
        Front
        Bottom
    End Enum

    'NEW CODE - FOR SAW CUTS

    'SPECIFIC TOOL NAMES

    'HAS USER CHANGED ANYTHING ON SCREEN?

#Region "PRIVATE METHODS"
    ''' <summary>
    ''' CHANGE DRILLS
    ''' </summary>
    Private Sub ChangeTooling()
        'TOP TOOLING
        If DRILL_TOOLS(1) <> "NONE" Then
            ' A slot marked "NONE" is left untouched. CSng throws on non-numeric text, so an error
            ' in a later slot leaves the earlier slots already changed.
            tool(1).DrillLen = CSng(txtLengthTOP.Text)
            tool(1).DrillDia = CSng(txtDIATOP.Text)
            tool(1).ColletType = txtColletTOP.Text
        End If
        'FRONT TOOLING
        If DRILL_TOOLS(2) <> "NONE" Then
            tool(2).DrillLen = CSng(txtLengthFRONT.Text)
            tool(2).DrillDia = CSng(txtDIAFRONT.Text)
            tool(2).ColletType = txtColletFRONT.Text
        End If
        'BOTTOM TOOLING
        If DRILL_TOOLS(3) <> "NONE" Then
            tool(3).DrillLen = CSng(txtLengthBOTTOM.Text)
            tool(3).DrillDia = CSng(txtDIABOTTOM.Text)
            tool(3).ColletType = txtColletBOTTOM.Text
        End If
    End Sub
#End Region
    Private Sub ShowUniqueFabs(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Location As String)
        Dim oView As DataView
        Dim row As DataRowView
        Dim NewFabGUID As Guid
        ' Single quotes are doubled so that a value such as 2'x4 is sent as 2''x4. DISTINCT
        ' applies to every selected column, UniqueFabID included.
        oView = GetDataView("SELECT DISTINCT Depth, ActionDescriptor, Width, Height, Diameter, Steps, [2ndPass], Pocket, Tap, Skip, Clockwise, SRaC, UniqueFabID FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.OrderID = " & FabRun.OrderID.ToString &
                            ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") &
                            "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") &
                            "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") &
                            "') AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 AND FabLocation = '" & Replace(Location, "'", "''") & "'", DataDB, "", True)

        For i As Integer = 0 To oView.Count - 1
            ' This catches both a null ID and an empty ID.
            If NullCheckStr(oView(i)("UniqueFabID")) = "" Then
                NewFabGUID = Guid.NewGuid

                ' Every FabData row at this location with the same depth, descriptor, height and
                ' width gets the same GUID, so identical operations share one ID. A null height or
                ' width is compared as 0.
                ExecuteSQL("UPDATE FabData SET UniqueFabID = '" & NewFabGUID.ToString & "' WHERE FabLocation = '" & Replace(Location, "'", "''") & "' AND Depth = " & oView(i)("Depth") & " AND ActionDescriptor = '" & Replace(oView(i)("ActionDescriptor").ToString, "'", "''") &
                           "' AND ISNULL(Height, 0) = " & NullCheckNum(oView(i)("Height"), 0) & " AND ISNULL(Width, 0) = " & NullCheckNum(oView(i)("Width"), 0), DataDB)
                ' Writing the GUID into the view row keeps the grid in step without querying
                ' again. EndEdit commits the change.
                row = oView(i)
                row("UniqueFabID") = NewFabGUID
                row.EndEdit()
            End If
        Next
        fg.DataSource = oView
        fg.AllowAddNew = False
        fg.AllowDelete = False
        Dim PocketList As String = "N/A|Height|Width"

        With fg
            .Cols("Pocket").ComboList = PocketList

            .Cols.Fixed = 0
            ' Widths are fractions of the grid width. For example, on a 1000-pixel grid Depth gets
            ' CInt(80) = 80.
            .Cols("Depth").Width = CInt(.Width * 0.08)
            .Cols("ActionDescriptor").Width = CInt(.Width * 0.14)
            .Cols("Width").Width = CInt(.Width * 0.08)
            .Cols("Height").Width = CInt(.Width * 0.08)
            .Cols("Diameter").Width = CInt(.Width * 0.1)
            .Cols("Steps").Width = CInt(.Width * 0.07)
            .Cols("Pocket").Width = CInt(.Width * 0.1)
            .Cols("2ndPass").Width = CInt(.Width * 0.1)
            .Cols("Tap").Width = CInt(.Width * 0.06)
            .Cols("Skip").Width = CInt(.Width * 0.06)
            .Cols("Clockwise").Width = CInt(.Width * 0.08)
            .Cols("SRaC").Width = CInt(.Width * 0.06)
            .Cols("UniqueFabID").Visible = False
            ' Skip moves to index 0 first, then Fab Type to index 1, so Skip stays in the first
            ' column.
            .Cols("Skip").Move(0)
            .Cols("ActionDescriptor").Move(1)
            .Cols("ActionDescriptor").Caption = "Fab Type"
            .Cols("ActionDescriptor").AllowEditing = False

            ' The last column stretches to fill whatever width the fractions leave over.
            .ExtendLastCol = True
        End With
    End Sub
End Class
