''' <summary>
''' Narrows a change-log DataView using six combo boxes, where the text "ANY" places no condition on
''' that column. Apply joins one quoted equality test per chosen box with AND into a RowFilter
''' expression. Clear puts every box back to "ANY" and empties the filter. Both handlers read
''' dvChangeLog, so it must be assigned before either button is clicked.
''' </summary>
Public Class frmUniqueFabsChangeLog

    Public sUniqueFabID As String
    Dim dvOrders, dvParts, dvFinishes, dvFabName, dvFabData, dvChangeLog As DataView

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        cboColumnName.Text = "ANY"
        cboFabLocation.Text = "ANY"
        cboFabType.Text = "ANY"
        cboFinish.Text = "ANY"
        cboOrderName.Text = "ANY"
        cboPart.Text = "ANY"

        dvChangeLog.RowFilter = ""
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Dim sFilter As String = ""

        If cboColumnName.Text <> "ANY" Then
            ' Doubling single quotes keeps the value one literal, e.g. O'Neil becomes 'O''Neil'.
            sFilter += "ColumnName = '" & cboColumnName.Text.Replace("'", "''") & "'"
        End If

        If cboFabLocation.Text <> "ANY" Then
            ' AND is added only after an earlier condition, so the expression never starts with
            ' it.
            If sFilter <> "" Then sFilter += " AND "
            sFilter += "FabLocation = '" & cboFabLocation.Text.Replace("'", "''") & "'"
        End If

        If cboFabType.Text <> "ANY" Then
            If sFilter <> "" Then sFilter += " AND "
            ' The type box filters the ActionDescriptor column, and the part box filters Name.
            sFilter += "ActionDescriptor = '" & cboFabType.Text.Replace("'", "''") & "'"
        End If

        If cboFinish.Text <> "ANY" Then
            If sFilter <> "" Then sFilter += " AND "
            sFilter += "Finish = '" & cboFinish.Text.Replace("'", "''") & "'"
        End If

        If cboOrderName.Text <> "ANY" Then
            If sFilter <> "" Then sFilter += " AND "
            sFilter += "OrderName = '" & cboOrderName.Text.Replace("'", "''") & "'"
        End If

        If cboPart.Text <> "ANY" Then
            If sFilter <> "" Then sFilter += " AND "
            sFilter += "Name = '" & cboPart.Text.Replace("'", "''") & "'"
        End If

        dvChangeLog.RowFilter = sFilter
    End Sub

End Class
