' Edits racks and their acceptable-item rules in two C1FlexGrid grids, filling blank cells with
' defaults after each edit. A new rack row gets a GUID TempID, and detail rows edited under it
' copy that value into TempRackID, linking them before the rack has a database ID. Deleting a
' saved row only records its ID in RacksToDelete or RackDetailsToDelete, while the grid row is
' removed at once. The back button deletes every ID in newRackIDs from the Racks table.
Imports C1.Win.C1FlexGrid

Public Class ctlRacksNew
    Dim RackID As Integer
    Dim newRackIDs As New List(Of Integer)
    Dim dvRacks As DataView
    Dim dvRackDetails As DataView
    Dim RacksToDelete As New List(Of Integer)
    Dim RackDetailsToDelete As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler fgRacks.RowColChange, AddressOf fgRacks_RowColChange
    End Sub

    Private Sub fgRacks_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgRacks.AfterEdit
        If NullCheckStr(fgRacks(e.Row, "TempID")) = "" Then
            Dim uniqueCode As Guid = Guid.NewGuid()
            ' Grid row 0 is the header, so grid row e.Row maps to dvRacks(e.Row - 1); EndEdit
            ' commits the new TempID to the view.
            dvRacks(e.Row - 1)("TempID") = uniqueCode
            dvRacks(e.Row - 1).EndEdit()
        End If

        If NullCheckStr(fgRacks(e.Row, "Capacity")) = "" Then
            ' A blank capacity becomes 99999.
            fgRacks(e.Row, "Capacity") = 99999
        End If
    End Sub

    Private Sub ctlRacksNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        CurctlRacksNew = Me
        LoadScreen()
    End Sub

    Private Sub ctlBackButton2_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton2.MouseClickCustom
        For i As Integer = 0 To newRackIDs.Count - 1
            ExecuteSQL("DELETE FROM Racks WHERE ID = " & newRackIDs(i), DataDB)
        Next
    End Sub

    Private Sub fgRackDetails_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgRackDetails.AfterEdit
        If NullCheckStr(fgRackDetails(e.Row, "TempRackID")) = "" Then
            ' The link comes from the rack row currently selected in fgRacks, so details must be
            ' edited while their rack is selected.
            fgRackDetails(e.Row, "TempRackID") = fgRacks(fgRacks.Row, "TempID")
        End If

        If NullCheckStr(fgRackDetails(e.Row, "OrderName")) = "" Then
            ' Blank text filters become "ANY", and blank lengths become a range of 24 to 400.
            fgRackDetails(e.Row, "OrderName") = "ANY"
        End If

        If NullCheckStr(fgRackDetails(e.Row, "PartName")) = "" Then
            fgRackDetails(e.Row, "PartName") = "ANY"
        End If

        If NullCheckStr(fgRackDetails(e.Row, "Finish")) = "" Then
            fgRackDetails(e.Row, "Finish") = "ANY"
        End If

        If NullCheckStr(fgRackDetails(e.Row, "MinLength")) = "" Then
            fgRackDetails(e.Row, "MinLength") = 24
        End If

        If NullCheckStr(fgRackDetails(e.Row, "MaxLength")) = "" Then
            fgRackDetails(e.Row, "MaxLength") = 400
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.SubMenu, True, False, True)
    End Sub

    Private Sub btnDeleteRack_Click(sender As Object, e As EventArgs) Handles btnDeleteRack.Click
        DeleteRack()
    End Sub

    Private Sub btnDeleteAcceptableItem_Click(sender As Object, e As EventArgs) Handles btnDeleteAcceptableItem.Click
        DeleteRackDetail()
    End Sub

    Private Sub DeleteRack()
        ' Only rows with a positive ID are queued for deletion, together with every detail row now
        ' in fgRackDetails; unsaved rows are only removed from the grid.
        If NullCheckNum(fgRacks(fgRacks.Row, "ID"), 0) > 0 Then
            RacksToDelete.Add(fgRacks(fgRacks.Row, "ID"))
            For i As Integer = 1 To fgRackDetails.Rows.Count - 1
                If NullCheckNum(fgRackDetails(i, "ID"), 0) > 0 Then RackDetailsToDelete.Add(fgRackDetails(i, "ID"))
            Next
        End If

        Do While fgRackDetails.Rows.Count > 2
            fgRackDetails.Rows.Remove(1)
            fgRackDetails.RemoveItem()
            fgRackDetails.Refresh()
        Loop
        fgRacks.RemoveItem(fgRacks.Row)
    End Sub

    Private Sub DeleteRackDetail()
        ' The same positive-ID rule applies here: a saved detail is queued and an unsaved one is
        ' just dropped.
        If NullCheckNum(fgRackDetails(fgRackDetails.Row, "ID"), 0) > 0 Then RackDetailsToDelete.Add(fgRackDetails(fgRackDetails.Row, "ID"))
        fgRackDetails.RemoveItem(fgRackDetails.Row)
    End Sub
End Class
