' Lets the user edit a grid of matching parts. The constructor attaches the Load, RowColChange and
' Update-click handlers, while the other events use Handles clauses. Editing a part name looks up
' that part's finishes in STOCK and fills the Finish cell when it is blank. Delete removes the
' current grid row.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Public Class frmMatchParts
    Public PartID As Integer
    Private MatchParts As String
    Private MatchFinishes As String
    Private aMatchParts() As String
    Private aMatchFinishes() As String
    Dim dvMatchParts As DataView

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmMatchParts_Load
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
    End Sub

    Private Sub fg1_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        If Me.fg1.Cols(e.Col).Name = "Part Name" Then
            ' Single quotes are doubled so a name such as O'Ring becomes O''Ring and stays inside
            ' the SQL string literal.
            Dim dv As DataView = GetDataView("SELECT DISTINCT FINISH FROM STOCK WHERE PartName = '" & NullCheckStr(Me.fg1(Me.fg1.Row, "Part Name")).Replace("'", "''") & "'", DataDB, "", True)
            If dv.Count > 0 Then
                ' Only a blank Finish is filled, taking the first distinct finish returned, so a
                ' finish already entered is kept.
                If NullCheckStr(Me.fg1(Me.fg1.Row, "Finish")) = "" Then
                    Me.fg1(Me.fg1.Row, "Finish") = dv(0)("FINISH")
                End If
            End If
            dv.Dispose()
            dv = Nothing
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Row is -1 when no row is current, so nothing is removed then.
        If Me.fg1.Row <> -1 Then Me.fg1.Rows.Remove(Me.fg1.Row)
    End Sub

End Class
