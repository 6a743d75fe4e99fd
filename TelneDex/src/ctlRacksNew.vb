''' <summary>
''' Edits storage racks and the detail rows that say which part, finish, order and length range each
''' rack accepts, using two linked grids, and writes the changes back to the Racks and RackDetails
''' tables. LoadScreen loads both tables into in-memory DataViews and stamps each rack and its
''' details with a shared GUID string (TempID / TempRackID), so details can follow a rack that has
''' no database ID yet. Changing the selected rack calls ShowRackDetails, which filters the detail
''' view on that GUID and rebuilds the detail combo lists. Deleting in the grids only records IDs;
''' btnUpdate_Click inserts or updates every rack and its details by ID, then deletes the recorded
''' IDs.
''' </summary>
Public Class ctlRacksNew

    Private RackID As Integer
    Private newRackIDs As New List(Of Integer)

    ''' <summary>
    ''' Working copies bound to the two grids; the grids edit these views, and btnUpdate_Click
    ''' copies from them into freshly loaded tables. The RowFilter on dvRackDetails is changed by
    ''' ShowRackDetails and btnUpdate_Click, so the last filter set stays in force.
    ''' </summary>
    Private dvRacks, dvRackDetails As DataView

    Private RacksToDelete As New List(Of Integer) 'store item ids as entered on form so they can be deleted from the database when the Update button is clicked
    Private RackDetailsToDelete As New List(Of Integer) 'store item ids as entered on form so they can be deleted from the database when the Update button is clicked

    Public Sub LoadScreen()

        On Error GoTo ErrorHandler

        ' The TempID column is added as a string column ("S") so every rack, saved or not, has a
        ' key that details can point to.
        dvRacks = modDbsUtils.GetDataView("SELECT * FROM Racks", modDbsUtils.DataDB, "", True)
        modDbsUtils.AddDataViewColumns(dvRacks, "TempID", "S", "", "")
        dvRackDetails = modDbsUtils.GetDataView("SELECT * FROM RackDetails", modDbsUtils.DataDB, "", True)
        modDbsUtils.AddDataViewColumns(dvRackDetails, "TempRackID", "S", "", "")

        ' Each rack gets a new GUID, and all details whose numeric RackID matches that rack get
        ' the same GUID. For example, rack ID 5 gets GUID g, and every detail with RackID = 5 gets
        ' TempRackID g.
        For x = 0 To dvRacks.Count - 1
            Dim g As Guid = Guid.NewGuid
            dvRacks(x)("TempID") = g.ToString
            dvRackDetails.RowFilter = "RackID = " & dvRacks(x)("ID")
            For y = 0 To dvRackDetails.Count - 1
                dvRackDetails(y)("TempRackID") = g.ToString
            Next
        Next

        ' Clear the filter so the detail view shows all rows again before it is bound.
        dvRackDetails.RowFilter = ""

        'rack details
        fgRacks.DataSource = dvRacks
        ' Commits any pending edit on the rack binding before the columns are configured.
        Dim cm As CurrencyManager = CType(Me.BindingContext(fgRacks.DataSource, fgRacks.DataMember), CurrencyManager)
        cm.EndCurrentEdit()
        fgRacks.Cols("ID").Visible = False
        fgRacks.Cols("TempID").Visible = False
        fgRacks.Cols("Name").Caption = "NAME"
        fgRacks.Cols("TYPE").Caption = "TYPE"
        fgRacks.Cols("CAPACITY").Caption = "CAPACITY"
        ' Widths are fractions of the grid width: an 800-pixel grid gives 320, 200 and 200, and
        ' ExtendLastCol fills what is left.
        fgRacks.Cols("Name").Width = CInt(fgRacks.Width * 0.4)
        fgRacks.Cols("TYPE").Width = CInt(fgRacks.Width * 0.25)
        fgRacks.Cols("CAPACITY").Width = CInt(fgRacks.Width * 0.25)
        fgRacks.Cols("TYPE").ComboList = "STOCK|DROP"
        fgRacks.ExtendLastCol = True
        fgRacks.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        ' Row 0 is the header, so row 1 is the first rack; selecting it gives ShowRackDetails a
        ' rack to filter on.
        fgRacks.Select(1, 1)

        ShowRackDetails()


        Return
ErrorHandler:
        ' Any runtime error in the method is shown to the user, and the method exits without
        ' rethrowing.
        SafelyDisplayError(Err.Description, "")
        Return
        Resume
    End Sub

    Private Sub fgRacks_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRacks.AfterEdit
        ' A rack typed into the grid's new row has no TempID yet. Grid row e.Row maps to view
        ' index e.Row - 1 because of the header row. It gets a GUID so that details added under it
        ' can link to it before it is saved.
        If modDbsUtils.NullCheckStr(fgRacks(e.Row, "TempID")) = "" Then
            Dim g As Guid = Guid.NewGuid
            dvRacks(e.Row - 1)("TempID") = g.ToString
            dvRacks(e.Row - 1).EndEdit()
        End If
        ' A blank capacity defaults to 99999.
        If modDbsUtils.NullCheckStr(fgRacks(e.Row, "Capacity")) = "" Then
            fgRacks(e.Row, "Capacity") = 99999
        End If
    End Sub

    Private Sub fgRacks_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRacks.RowColChange
        On Error GoTo ErrorHandler

        ShowRackDetails()

        Return
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return
        Resume
    End Sub

    Private Sub ShowRackDetails()

        On Error GoTo ErrorHandler

        ' Row below 1 means the header row or no selection, so there is no rack to show details
        ' for.
        If fgRacks.Row < 1 Then
            Return
        End If

        ' Returns until the rack grid has a NAME column, that is, until it has been bound and set
        ' up.
        If fgRacks.Cols.Contains("NAME") = False Then
            Return
        End If

        ' Filtering on the GUID string rather than RackID also shows the details of racks that
        ' have not been saved. The value is quoted because TempRackID is a string column.
        dvRackDetails.RowFilter = "TempRackID = '" & fgRacks(fgRacks.Row, "TempID") & "'"

        fgRackDetails.DataSource = dvRackDetails
        fgRackDetails.Cols("ID").Visible = False
        fgRackDetails.Cols("RackID").Visible = False
        fgRackDetails.Cols("TempRackID").Visible = False

        fgRackDetails.Cols("PartName").Caption = "PART"
        fgRackDetails.Cols("Finish").Caption = "FINISH"
        fgRackDetails.Cols("MinLength").Caption = "MIN"
        fgRackDetails.Cols("MaxLength").Caption = "MAX"
        fgRackDetails.Cols("OrderName").Caption = "ORDER"

        ' Moves ORDER to column position 1, ahead of the other detail columns.
        fgRackDetails.Cols("OrderName").Move(1)

        fgRackDetails.Cols("PartName").Width = CInt(fgRackDetails.Width * 0.24)
        fgRackDetails.Cols("Finish").Width = CInt(fgRackDetails.Width * 0.24)
        fgRackDetails.Cols("OrderName").Width = CInt(fgRackDetails.Width * 0.24)
        fgRackDetails.Cols("MinLength").Width = CInt(fgRackDetails.Width * 0.07)
        fgRackDetails.Cols("MaxLength").Width = CInt(fgRackDetails.Width * 0.07)

        fgRackDetails.ExtendLastCol = True

        ' The three combo lists are rebuilt from the database on every rack selection. Each list
        ' starts with ANY and is separated by pipes.
        Dim dv1 As DataView = modDbsUtils.GetDataView("SELECT * FROM Extrusion", modDbsUtils.DataDB, "", True)
        Dim extrusion As String = "ANY|"

        For x = 0 To dv1.Count - 1
            extrusion = extrusion & dv1(x)("PART_NAME").ToString & "|"
        Next

        ' Strips the trailing pipe: parts A and B give "ANY|A|B|", which becomes "ANY|A|B". An
        ' empty table gives "ANY|", which becomes "ANY".
        extrusion = extrusion.Remove(extrusion.LastIndexOf("|"))

        Dim dv2 As DataView = modDbsUtils.GetDataView("SELECT DISTINCT FINISH FROM STOCK", modDbsUtils.DataDB, "", True)
        Dim finishtype As String = "ANY|"

        For x = 0 To dv2.Count - 1
            finishtype = finishtype & dv2(x)("FINISH").ToString & "|"
        Next

        finishtype = finishtype.Remove(finishtype.LastIndexOf("|"))

        Dim dv3 As DataView = modDbsUtils.GetDataView("SELECT * FROM Orders", modDbsUtils.DataDB, "", True)
        Dim ordertype As String = "ANY|"

        For x = 0 To dv3.Count - 1
            ordertype = ordertype & dv3(x)("NAME").ToString & "|"
        Next

        ordertype = ordertype.Remove(ordertype.LastIndexOf("|"))

        fgRackDetails.Cols("PartName").ComboList = extrusion
        fgRackDetails.Cols("Finish").ComboList = finishtype
        fgRackDetails.Cols("OrderName").ComboList = ordertype

        Return
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return
        Resume
    End Sub

    Private Sub ctlRacksNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set to "cur" so other areas of the app can easily get to this control and update it if necessary
        modScreens.CurctlRacksNew = Me
        ' Registering in modScreens comes before LoadScreen, so the control is reachable even if
        ' loading reports an error.
        LoadScreen()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler

        Dim dt1, dt2 As DataCls
        Dim row As DataRow
        Dim rowview As DataRowView
        Dim index As Integer = -1

        ' Both tables are reloaded from the database here, not taken from the working views. Each
        ' has the modDbsUtils.OnRowUpdated_ID handler attached to its adapter's RowUpdated event.
        dt1 = New DataCls("SELECT * FROM Racks", modDbsUtils.DataDB, True, True, True)
        AddHandler dt1.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID
        dt2 = New DataCls("SELECT * FROM RackDetails", modDbsUtils.DataDB, True, True, True)
        AddHandler dt2.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID

        ' Sorting on ID is what lets DefaultView.Find look a row up by its ID. Find returns -1
        ' when no row matches.
        dt1.DT.DefaultView.Sort = "ID"
        dt2.DT.DefaultView.Sort = "ID"

        For x = 0 To dvRacks.Count - 1
            row = Nothing
            rowview = Nothing

            ' A rack never saved has a null ID, and NullCheckNum turns it into 0. Unless a row
            ' with ID 0 exists, Find returns -1, which sends the rack to the insert branch.
            index = dt1.DT.DefaultView.Find(modDbsUtils.NullCheckNum(dvRacks(x)("ID"), 0))

            If index = -1 Then
                row = dt1.DT.NewRow
                row("Name") = dvRacks(x)("Name")
                row("Type") = dvRacks(x)("Type")
                row("Capacity") = dvRacks(x)("Capacity")
                dt1.AddRow(row)
                ' Whatever ID the new row holds after AddRow is written back into the working
                ' view, so a second Update treats this rack as existing.
                dvRacks(x)("ID") = row("ID")
                dvRacks(x).EndEdit()
            Else
                rowview = dt1.DT.DefaultView.Item(index)
                rowview("Name") = dvRacks(x)("Name")
                rowview("Type") = dvRacks(x)("Type")
                rowview("Capacity") = dvRacks(x)("Capacity")
                rowview.EndEdit()
                dt1.UpdateTable()
            End If

            ' Selects the details of this rack by its GUID, which also covers details added to a
            ' rack that has just been inserted.
            dvRackDetails.RowFilter = "TempRackID = '" & dvRacks(x)("TempID") & "'"

            For y = 0 To dvRackDetails.Count - 1

                Dim row2 As DataRow
                Dim rowview2 As DataRowView

                index = dt2.DT.DefaultView.Find(modDbsUtils.NullCheckNum(dvRackDetails(y)("ID"), 0))

                If index = -1 Then
                    row2 = dt2.DT.NewRow
                    ' row is set only by the insert branch and rowview only by the update branch;
                    ' both are reset at the top of each rack, so RackID comes from whichever
                    ' branch ran for the current rack.
                    If row Is Nothing Then
                        row2("RackID") = rowview("ID")
                    Else
                        row2("RackID") = row("ID")
                    End If
                    row2("PartName") = dvRackDetails(y)("PartName")
                    row2("Finish") = dvRackDetails(y)("Finish")
                    row2("OrderName") = dvRackDetails(y)("OrderName")
                    row2("MinLength") = dvRackDetails(y)("MinLength")
                    row2("MaxLength") = dvRackDetails(y)("MaxLength")
                    dt2.AddRow(row2)
                    dvRackDetails(y)("ID") = row2("ID")
                    dvRackDetails(y).EndEdit()
                Else
                    rowview2 = dt2.DT.DefaultView.Item(index)
                    If row Is Nothing Then
                        rowview2("RackID") = rowview("ID")
                    Else
                        rowview2("RackID") = row("ID")
                    End If
                    rowview2("PartName") = dvRackDetails(y)("PartName")
                    rowview2("Finish") = dvRackDetails(y)("Finish")
                    rowview2("OrderName") = dvRackDetails(y)("OrderName")
                    rowview2("MinLength") = dvRackDetails(y)("MinLength")
                    rowview2("MaxLength") = dvRackDetails(y)("MaxLength")
                    rowview2.EndEdit()
                    dt2.UpdateTable()
                End If

            Next

        Next

        ' Builds an IN list: queued IDs 3 and 7 give "(3,7,", and the substring step turns it into
        ' "(3,7)". The deletes run after the inserts and updates.
        If RacksToDelete.Count > 0 Then
            Dim i As String = "("
            'we've deleted some, so when the user clicks update, go ahead and delete them from the db
            For x = 0 To RacksToDelete.Count - 1
                i = i & RacksToDelete(x) & ","
            Next
            i = i.Substring(0, i.Length - 1) & ")"
            modDbsUtils.ExecuteSQL("DELETE FROM Racks WHERE ID IN " & i, modDbsUtils.DataDB)
        End If

        If RackDetailsToDelete.Count > 0 Then
            Dim i As String = "("
            'we've deleted some, so when the user clicks update, go ahead and delete them from the db
            For x = 0 To RackDetailsToDelete.Count - 1
                i = i & RackDetailsToDelete(x) & ","
            Next
            i = i.Substring(0, i.Length - 1) & ")"
            modDbsUtils.ExecuteSQL("DELETE FROM RackDetails WHERE ID IN " & i, modDbsUtils.DataDB)
        End If

        CALTENIX.OPTMSG("UPDATE COMPLETED", False)

        Return
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return
        Resume
    End Sub

    Private Sub ctlBackButton2_MouseClickCustom(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlBackButton2.MouseClickCustom

        ' Deletes every rack ID held in newRackIDs from Racks when the back button is clicked.
        For x = 0 To newRackIDs.Count - 1
            modDbsUtils.ExecuteSQL("DELETE FROM Racks WHERE ID = " & newRackIDs(x), modDbsUtils.DataDB)
        Next

    End Sub

    Private Sub fgRackDetails_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRackDetails.AfterEdit

        ' A detail row typed into the blank row takes the selected rack's GUID, so later filtering
        ' and saving attach it to that rack.
        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "TempRackID")) = "" Then
            fgRackDetails(e.Row, "TempRackID") = fgRacks(fgRacks.Row, "TempID")
        End If

        'force any blank cells to "any"
        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "OrderName")) = "" Then
            fgRackDetails(e.Row, "OrderName") = "ANY"
        End If

        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "PartName")) = "" Then
            fgRackDetails(e.Row, "PartName") = "ANY"
        End If

        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "Finish")) = "" Then
            fgRackDetails(e.Row, "Finish") = "ANY"
        End If

        ' Blank lengths default to a range of 24 to 400.
        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "MinLength")) = "" Then
            fgRackDetails(e.Row, "MinLength") = 24
        End If

        If modDbsUtils.NullCheckStr(fgRackDetails(e.Row, "MaxLength")) = "" Then
            fgRackDetails(e.Row, "MaxLength") = 400
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
    End Sub

    Private Sub btnDeleteRack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRack.Click
        DeleteRack()
    End Sub

    Private Sub btnDeleteAcceptableItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAcceptableItem.Click
        DeleteRackDetail()
    End Sub

    Private Sub DeleteRack()

        'save the rack that is to be deleted so when the user selects the "Update" button,
        'go ahead and delete it from the database
        If modDbsUtils.NullCheckNum(fgRacks(fgRacks.Row, "ID"), 0) > 0 Then
            RacksToDelete.Add(fgRacks(fgRacks.Row, "ID"))
            'remove all the rack detail rows from the database
            For x = 1 To fgRackDetails.Rows.Count - 1
                'save the rack detail that is to be deleted so when the user selects the "Update" button,
                'go ahead and delete it from the database
                If modDbsUtils.NullCheckNum(fgRackDetails(x, "ID"), 0) > 0 Then
                    RackDetailsToDelete.Add(fgRackDetails(x, "ID"))
                End If
            Next
        End If

        While fgRackDetails.Rows.Count > 2 'keep them at 2, so when cleared there will always be one blank row
            fgRackDetails.Rows.Remove(1)
            fgRackDetails.RemoveItem()
            fgRackDetails.Refresh()
        End While

        ' Removes the rack from the grid, and so from the bound view, so btnUpdate_Click no longer
        ' writes it.
        fgRacks.RemoveItem(fgRacks.Row)

    End Sub

    Private Sub DeleteRackDetail()

        'save the rack detail that is to be deleted so when the user selects the "Update" button,
        'go ahead and delete it from the database
        If modDbsUtils.NullCheckNum(fgRackDetails(fgRackDetails.Row, "ID"), 0) > 0 Then
            RackDetailsToDelete.Add(fgRackDetails(fgRackDetails.Row, "ID"))
        End If

        fgRackDetails.RemoveItem(fgRackDetails.Row)

    End Sub

End Class
