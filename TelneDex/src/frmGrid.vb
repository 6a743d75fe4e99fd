''' <summary>
''' Shows the rows returned by the query in sSQL, which must be set before the form loads, in a
''' read-only grid that still allows sorting and filtering. Any PKey or ID column is hidden.
''' </summary>
Public Class frmGrid
    Public sSQL As String
    Dim dv As DataView
    Private Sub frmGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dv = modDbsUtils.GetDataView(sSQL, modDbsUtils.DataDB, "", True)

            With Me.fg1
                .DataSource = dv

                .AllowAddNew = False
                .AllowDelete = False
                .AllowEditing = False
                .ExtendLastCol = True
                .AutoResize = True
                .AllowSorting = True
                .AllowFiltering = True

            End With

            ' Checking Contains first lets queries that lack these columns still load.
            If Me.fg1.Cols.Contains("PKey") Then
                Me.fg1.Cols("PKey").Visible = False
            End If

            If Me.fg1.Cols.Contains("ID") Then
                Me.fg1.Cols("ID").Visible = False
            End If

        Catch
            modDbsUtils.SafelyDisplayError(Err.Description, "")
        End Try
    End Sub
End Class
