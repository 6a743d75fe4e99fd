' Lets the user choose another machine from RhinoMachines and send the order in OrderID, which the
' caller sets before showing the form. Combo items are added in dvMachines order, so a selected
' index is also that machine's row.
Imports System.Data.OleDb

Public Class frmSendOrder

    Private dvMachines As DataView
    Public OrderID As Integer

    Private Sub frmSendOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strMessage As String
        Dim i As Integer

        If RSMultiDataDB Is Nothing Then
            ConnectToPrideLix()
        End If
        ' If connecting still failed, OK is disabled and the list stays empty.
        If RSMultiDataDB Is Nothing Then
            btnOK.Enabled = False
            Exit Sub
        End If

        ' Doubled quotes keep the UMID a valid SQL literal, and the current machine is left out of
        ' the list.
        dvMachines = GetDataView("SELECT * FROM RhinoMachines WHERE UMID <> '" & Replace(UMID, "'", "''") & "'", RSMultiDataDB, "", True)
        If dvMachines.Count = 0 Then
            strMessage = "THERE ARE NO MACHINES TO SEND AN ORDER TO"
            CALTENIX.OPTMSG(strMessage, False)
            btnOK.Enabled = False
            Exit Sub
        End If
        For i = 0 To dvMachines.Count - 1
            cboMachineIdentifier.Items.Add(dvMachines(i).Item("MachineIdentifier"))
        Next i
        cboMachineIdentifier.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboMachineIdentifier.Text <> "" AndAlso cboMachineIdentifier.SelectedIndex >= 0 Then
            SendOrderToRS(OrderID, CStr(dvMachines(cboMachineIdentifier.SelectedIndex).Item(("UMID"))))
        End If
        ' The form closes whether or not an order was sent.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
