''' <summary>
''' Shows the running totals from the first TotalsLog row, or zeros when the table has no rows, with
''' the form centred on the primary screen.
''' </summary>
Public Class frmTotals
    Private Sub frmTotals_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' dcTotals is built only while it is Nothing, so later opens of this form reuse the
        ' existing object instead of creating a new one.
        If dcTotals Is Nothing Then
            dcTotals = New DataCls("SELECT * FROM TotalsLog", DataDB, True, True, True)
        End If

        If dcTotals.DT.Rows.Count > 0 Then
            txtCutsCompleted.Text = dcTotals.DT.Rows(0).Item("CutsCompleted")
            txtPartsCreated.Text = dcTotals.DT.Rows(0).Item("PartsCreated")
            ' The sticks box is filled from the PatternsCompleted column.
            txtSticksProcessed.Text = dcTotals.DT.Rows(0).Item("PatternsCompleted")
            txtYield.Text = dcTotals.DT.Rows(0).Item("TotalYield")
        Else
            txtCutsCompleted.Text = 0
            txtPartsCreated.Text = 0
            txtSticksProcessed.Text = 0
            txtYield.Text = 0
        End If
        CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
