''' <summary>
''' Shows tool index log entries newest first in fg1 and narrows them by motor name; the combo
''' handler only changes the row filter of the view built on load, so choosing a name runs no new
''' query.
''' </summary>
Public Class frmToolIndexLog
    Dim dvToolIndices As DataView
    Private Sub frmToolIndexLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dvToolIndices = GetDataView("SELECT * FROM ToolIndexLog ORDER BY Time DESC", DataDB, "", True)
        fg1.DataSource = dvToolIndices
        fg1.Cols("ID").Visible = False
        ' Widths are fractions of the grid width that add up to 0.85, and ExtendLastCol lets the
        ' last column take the remainder.
        fg1.Cols("MotorNumber").Width = fg1.Width * 0.1
        fg1.Cols("MotorName").Width = fg1.Width * 0.25
        fg1.Cols("Value").Width = fg1.Width * 0.2
        fg1.Cols("Time").Width = fg1.Width * 0.3
        fg1.Cols("Time").Format = "MM/dd/yyyy HH:mm:ss"
        fg1.Cols("MotorNumber").Caption = "#"
        fg1.ExtendLastCol = True

        Dim MotorNames As DataView = GetDataView("SELECT DISTINCT MotorName FROM ToolIndexLog", DataDB, "", True)
        cboMotorName.Items.Add("ANY")
        For i = 0 To MotorNames.Count - 1
            cboMotorName.Items.Add(MotorNames.Item(i).Item("MotorName"))
        Next
    End Sub

    Private Sub cboMotorName_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMotorName.SelectedValueChanged
        If cboMotorName.Text = "ANY" Then
            dvToolIndices.RowFilter = ""
        Else
            ' Doubling apostrophes keeps a name like O'Neil valid in the filter expression, as
            ' MotorName = 'O''Neil'.
            dvToolIndices.RowFilter = "MotorName = '" & cboMotorName.Text.Replace("'", "''") & "'"
        End If
    End Sub
End Class
