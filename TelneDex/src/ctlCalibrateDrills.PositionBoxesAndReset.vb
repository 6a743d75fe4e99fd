' Copies each front, bottom and back setup coordinate into its matching measured-value box
' whenever it changes, so loaded or typed setup values become the measured defaults; the reset
' button hands off to ResetControls.
Partial Public Class ctlCalibrateDrills
    Inherits BaseUC


    ''' <summary>
    ''' The front and back faces carry Z and Y, while the top and bottom faces carry X and Y.
    ''' </summary>
    Private Sub txtFrontZ_TextChanged(sender As Object, e As EventArgs) Handles txtFrontZ.TextChanged
        ' This runs on every change, including the loads in ResetControls, so any measured value
        ' typed earlier is overwritten.
        txtFrontMeasuredZ.Text = txtFrontZ.Text
    End Sub

    Private Sub txtFrontY_TextChanged(sender As Object, e As EventArgs) Handles txtFrontY.TextChanged
        txtFrontMeasuredY.Text = txtFrontY.Text
    End Sub

    Private Sub txtBottomX_TextChanged(sender As Object, e As EventArgs) Handles txtBottomX.TextChanged
        txtBottomMeasuredX.Text = txtBottomX.Text
    End Sub

    Private Sub txtBottomY_TextChanged(sender As Object, e As EventArgs) Handles txtBottomY.TextChanged
        txtBottomMeasuredY.Text = txtBottomY.Text
    End Sub

    Private Sub txtBackZ_TextChanged(sender As Object, e As EventArgs) Handles txtBackZ.TextChanged
        txtBackMeasuredZ.Text = txtBackZ.Text
    End Sub

    Private Sub txtBackY_TextChanged(sender As Object, e As EventArgs) Handles txtBackY.TextChanged
        txtBackMeasuredY.Text = txtBackY.Text
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' ResetControls re-enables the setup panels and measured boxes and reloads the first
        ' CalibrateDrillsSettings row, so unsaved entries are discarded.
        ResetControls()
    End Sub



End Class
