' Lets the user choose a drop and hands its Length back through the public sDropLength field. The
' caller must set sFilter before the form loads, because Load splices it straight into the WHERE
' clause. The caller reads sDropLength after the form closes, where "0" means cancelled or nothing
' selected.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports RhinoWindows.Controls
Imports C1.C1Excel
Imports C1.C1Excel.Xls
Imports C1.Win.C1FlexGrid
Imports C1.C1Zip
Public Class frmSelectDrop

    Public sFilter As String
    Public sDropLength As String

    Private Sub frmSelectDrop_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dv1 As DataView

        dv1 = GetDataView("SELECT * FROM Drops WHERE " & sFilter & "  ORDER BY PARTNAME", DataDB, "", True)

        With fg1
            .DataSource = dv1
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

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        sDropLength = "0"
        Me.Close()

    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click

        ' A row number below 1 means no data row is current, so the result falls back to "0" as on
        ' Cancel.
        If fg1.Row < 1 Then
            sDropLength = "0"
        Else
            sDropLength = fg1(fg1.Row, "Length").ToString
        End If
        Me.Close()

    End Sub

End Class
