''' <summary>
''' Shows the Cutlist row whose PKey equals CutlistID in an auto-sized grid. CutlistID must be set
''' before the form loads.
''' </summary>
Public Class frmCutlistItem
    Public CutlistID As Integer

    Private Sub frmCutlistItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dv As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)
        fg1.DataSource = dv
        fg1.AutoSizeCols()
    End Sub
End Class
