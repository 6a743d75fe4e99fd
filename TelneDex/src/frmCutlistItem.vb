''' <summary>
''' Shows the single Cutlist row whose PKey equals CutlistID, which must be set before the form
''' loads, with columns sized to fit.
''' </summary>
Public Class frmCutlistItem
    Public CutlistID As Integer

    Private Sub frmCutlistItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dv As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)
        With fg1
            .DataSource = dv
            .AutoSizeCols()
        End With

    End Sub

End Class
