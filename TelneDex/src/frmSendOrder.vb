' Lets the user pick a machine other than the current UMID from RhinoMachines, then passes the
' caller-set OrderID and that machine's UMID to SendOrderToRS.
Imports YTools
Public Class frmSendOrder
    Dim dvMachines As DataView
    Public OrderID As Integer
    Private Sub frmSendOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ndx As Integer
        Dim MessageString As String
        ' The connection is tried once on demand; if it is still missing afterwards, OK stays
        ' disabled.
        If modDbsUtils.RSMultiDataDB Is Nothing Then
            modPrideLixFunctions.ConnectToPrideLix()
        End If
        If modDbsUtils.RSMultiDataDB Is Nothing Then
            btnOK.Enabled = False
            Exit Sub
        End If

        ' Single quotes in the UMID are doubled to keep it inside the SQL literal.
        dvMachines = modDbsUtils.GetDataView("SELECT * FROM RhinoMachines WHERE UMID <> '" & Replace(modFenveTra.UMID, "'", "''") & "'", modDbsUtils.RSMultiDataDB, "", True)
        If dvMachines.Count = 0 Then
            MessageString = "THERE ARE NO MACHINES TO SEND AN ORDER TO"
            CALTENIX.OPTMSG(MessageString, False)
            btnOK.Enabled = False
            Exit Sub
        End If
        For ndx = 0 To dvMachines.Count - 1
            cboMachineIdentifier.Items.Add(dvMachines(ndx).Item("MachineIdentifier"))
        Next
        cboMachineIdentifier.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboMachineIdentifier.Text <> "" AndAlso cboMachineIdentifier.SelectedIndex >= 0 Then
            ' Items were added in row order, so SelectedIndex is also the row index into
            ' dvMachines.
            modPrideLixFunctions.SendOrderToRS(OrderID, CStr(dvMachines(cboMachineIdentifier.SelectedIndex).Item("UMID")))
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
