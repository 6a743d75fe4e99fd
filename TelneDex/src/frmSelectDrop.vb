' Lets the user pick a drop from the Drops table, narrowed by a caller-supplied filter, and
' returns its length through sDropLength. The caller must set sFilter before the form loads,
' because it becomes the WHERE clause. Once the form closes, sDropLength holds the chosen row's
' Length, or "0" on cancel or when no row is selected.
Imports C1.Win.C1FlexGrid
Public Class frmSelectDrop
    Public sFilter As String
    Public sDropLength As String
    Private Sub frmSelectDrop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dvDrops As DataView
        dvDrops = GetDataView("SELECT * FROM Drops WHERE " & sFilter & "  ORDER BY PARTNAME", DataDB, "", True)
        With fg1
            .DataSource = dvDrops
            .Cols("RACKID").Visible = False
            .Cols("PKey").Visible = False
            .Cols("DontUseFor").Visible = False
            .Cols("QtyReserved").Visible = False
            .Cols("RACKNAME").Caption = "RACK NAME"
            .Cols("BINNO").Caption = "BIN"
            .Cols("PARTNAME").Caption = "PART NAME"
            .AutoSizeCols()
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        sDropLength = "0"
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Row 0 is the caption row, so a Row below 1 means no data row is selected and the caller
        ' gets "0".
        If fg1.Row < 1 Then
            sDropLength = "0"
            Me.Close()
            Exit Sub
        End If
        sDropLength = fg1(fg1.Row, "Length").ToString
        Me.Close()
    End Sub
End Class
