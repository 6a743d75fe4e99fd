''' <summary>
''' Lets the user pick one cutlist row from a grid, then closes. On selection, the row's PKey goes
''' to the manual-cutting control or to the label setup form, depending on CurScreen. Each change to
''' the filter box re-runs FilterTool on the trimmed text.
''' </summary>
Public Class frmCutlist

    Public dvCutlist As DataView

    Private Sub frmCutlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A caller may preset dvCutlist before showing the form. A missing or empty view falls
        ' back to every cutlist joined to its extrusion by part name.
        If Not (dvCutlist IsNot Nothing AndAlso dvCutlist.Count <> 0) Then
            dvCutlist = GetDataView("SELECT * FROM Cutlist INNER JOIN Extrusion ON Cutlist.Name = Extrusion.Part_Name", DataDB, "", True)
        End If
        With fgCutList
            .DataSource = dvCutlist
            ' PKey stays in the data for btnSelect_Click to read but is hidden.
            .Cols("PKey").Visible = False
        End With
        modScreens.CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_GotFocus(sender As Object, e As EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        FilterTool(txtFilter.Text.Trim, False)
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then Return
        End If
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' A current row inside the fixed header rows means no data row is chosen, so the form
        ' stays open.
        If fgCutList.Row < fgCutList.Rows.Fixed Then Return
        If CurScreen = ShowScreenTypes.Manual Then
            CurctlManualCutting.CutlistID = fgCutList(fgCutList.Row, "PKey")
        Else
            frmLabelSetup.TestCutlistID = fgCutList(fgCutList.Row, "PKey")
        End If
        Me.Close()
    End Sub
End Class
