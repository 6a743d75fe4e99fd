Partial Public Class ctlCalibrateDrills
    Inherits BaseUC

    Private Sub ctlCalibrateDrills_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Raised before LoadScreen so the measured-field checks skip while the screen is filled.
        bLoading = True

        CurctlCalibrateDrills = Me

        LoadScreen()
    End Sub

    Private Sub btnSelectPart_Click(sender As Object, e As EventArgs) Handles btnSelectPart.Click
        ' The flag is set before ShowScreen so it is already True when the part selection screen
        ' opens.
        SelectPartBool = True

        ShowScreen(ShowScreenTypes.SelectPartNum, True, Nothing, True)
    End Sub


    Private Sub txtTopX_TextChanged(sender As Object, e As EventArgs) Handles txtTopX.TextChanged
        ' Setting the measured text raises its TextChanged check. Right after this copy the gap is
        ' 0, so the field turns white unless the check is skipped.
        txtTopMeasuredX.Text = txtTopX.Text
    End Sub

    Private Sub txtTopY_TextChanged(sender As Object, e As EventArgs) Handles txtTopY.TextChanged
        txtTopMeasuredY.Text = txtTopY.Text
    End Sub

    ''' <summary>
    ''' The front and back faces carry Z and Y, while the top and bottom faces carry X and Y.
    ''' </summary>
    Private Sub txtFrontZ_TextChanged(sender As Object, e As EventArgs) Handles txtFrontZ.TextChanged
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
        ResetControls()
    End Sub

    Private Sub txtTopMeasuredX_TextChanged(sender As Object, e As EventArgs) Handles txtTopMeasuredX.TextChanged

        ' While bLoading is True the field keeps its current colour, so values filled in during
        ' loading are not checked.
        If bLoading = True Then Exit Sub

        ' Red only when the gap exceeds 0.125 inch; exactly 0.125 stays white. Example: expected
        ' 2.000, measured 2.130 gives 0.130 and turns red, while 2.125 stays white. Val reads only
        ' the leading number with a period as decimal point, so text like "abc" counts as 0. An
        ' empty expected field always leaves this white.
        If txtTopX.Text <> "" AndAlso Math.Abs(Val(txtTopX.Text) - Val(txtTopMeasuredX.Text)) > 0.125 Then
            txtTopMeasuredX.BackColor = Color.Red
        Else
            txtTopMeasuredX.BackColor = Color.White
        End If
    End Sub

    Private Sub txtTopMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtTopMeasuredY.TextChanged
        If bLoading = True Then Exit Sub

        ' A blank measured field reads as 0, so it is compared against 0 rather than skipped.
        If txtTopY.Text <> "" AndAlso Math.Abs(Val(txtTopY.Text) - Val(txtTopMeasuredY.Text)) > 0.125 Then
            txtTopMeasuredY.BackColor = Color.Red
        Else
            txtTopMeasuredY.BackColor = Color.White
        End If
    End Sub


    Private Sub txtBottomMeasuredX_TextChanged(sender As Object, e As EventArgs) Handles txtBottomMeasuredX.TextChanged
        If bLoading = True Then Exit Sub

        If txtBottomX.Text <> "" AndAlso txtBottomX.Text <> "" AndAlso Math.Abs(Val(txtBottomX.Text) - Val(txtBottomMeasuredX.Text)) > 0.125 Then
            txtBottomMeasuredX.BackColor = Color.Red
        Else
            txtBottomMeasuredX.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBottomMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtBottomMeasuredY.TextChanged
        If bLoading = True Then Exit Sub

        If txtBottomY.Text <> "" AndAlso Math.Abs(Val(txtBottomY.Text) - Val(txtBottomMeasuredY.Text)) > 0.125 Then
            txtBottomMeasuredY.BackColor = Color.Red
        Else
            txtBottomMeasuredY.BackColor = Color.White
        End If
    End Sub


    Private Sub txtFrontMeasuredZ_TextChanged(sender As Object, e As EventArgs) Handles txtFrontMeasuredZ.TextChanged
        If bLoading = True Then Exit Sub

        If txtFrontZ.Text <> "" AndAlso Math.Abs(Val(txtFrontZ.Text) - Val(txtFrontMeasuredZ.Text)) > 0.125 Then
            txtFrontMeasuredZ.BackColor = Color.Red
        Else
            txtFrontMeasuredZ.BackColor = Color.White
        End If
    End Sub

    Private Sub txtFrontMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtFrontMeasuredY.TextChanged
        If bLoading = True Then Exit Sub

        If txtFrontY.Text <> "" AndAlso Math.Abs(Val(txtFrontY.Text) - Val(txtFrontMeasuredY.Text)) > 0.125 Then
            txtFrontMeasuredY.BackColor = Color.Red
        Else
            txtFrontMeasuredY.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBackMeasuredZ_TextChanged(sender As Object, e As EventArgs) Handles txtBackMeasuredZ.TextChanged
        If bLoading = True Then Exit Sub

        If txtBackZ.Text <> "" AndAlso Math.Abs(Val(txtBackZ.Text) - Val(txtBackMeasuredZ.Text)) > 0.125 Then
            txtBackMeasuredZ.BackColor = Color.Red
        Else
            txtBackMeasuredZ.BackColor = Color.White
        End If
    End Sub

    Private Sub txtBackMeasuredY_TextChanged(sender As Object, e As EventArgs) Handles txtBackMeasuredY.TextChanged
        If bLoading = True Then Exit Sub

        If txtBackY.Text <> "" AndAlso Math.Abs(Val(txtBackY.Text) - Val(txtBackMeasuredY.Text)) > 0.125 Then
            txtBackMeasuredY.BackColor = Color.Red
        Else
            txtBackMeasuredY.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Does the same as btnReset, so both buttons clear the screen the same way.
    ''' </summary>
    Private Sub btnResetControls_Click(sender As Object, e As EventArgs) Handles btnResetControls.Click
        ResetControls()
    End Sub

    Private Sub btnManualAdjustment_Click(sender As Object, e As EventArgs) Handles btnManualAdjustment.Click
        ' Modal dialog: this handler does not return until the manual adjustment form closes.
        frmManualDrillCalibration.ShowDialog()
    End Sub

End Class
