' Lets the user pick priority frames for the current order from a checklist of that order's
' distinct Cutlist frame names. The caller must assign lPriorityFrames before the form loads,
' because Load reads it. Names already in the list start checked, Update replaces its contents
' with the checked names, and Cancel leaves it unchanged.
Imports Google.Apis.Sheets.v4.Data
Imports System.Net.Mail

Public Class frmSetPriorityFrames
    Public lPriorityFrames As List(Of String)

    Private Sub frmSetPriorityFrames_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dv As DataView

        dv = GetDataView("SELECT DISTINCT FrameName FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " ORDER BY FrameName", DataDB, "", True)

        clbFrames.Items.Clear()
        For i As Integer = 0 To dv.Count - 1 Step 1
            clbFrames.Items.Add(dv(i)("FrameName"))
            If lPriorityFrames.Count > 0 AndAlso lPriorityFrames.Contains(CStr(dv(i)("FrameName"))) Then
                clbFrames.SetItemChecked(clbFrames.Items.Count - 1, True)
            End If
        Next i

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' The list is cleared and refilled in place rather than replaced, so any holder of this
        ' same list object sees the new selection.
        lPriorityFrames.Clear()
        For i As Integer = 0 To clbFrames.CheckedItems.Count - 1 Step 1
            lPriorityFrames.Add(CStr(clbFrames.CheckedItems.Item(i)))
        Next i
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
