' Switches the control to the 135-degree stroke view. It first resolves any pending edits, then
' sets the mode flags, button states, colors and picture, and fills the textboxes from the arrays
' indexed by mStroke2. bLoading brackets these programmatic changes, and the handler at the end
' reports each error and carries on.
Partial Public Class ctlAxisParameter1
    Inherits BaseUC

    Private Sub btnStroke135_Click(sender As Object, e As EventArgs) Handles btnStroke135.Click
        On Error GoTo thisError
        ' A non-empty TxtEdited means there are unsaved edits. Yes saves them through
        ' btnUpdate_Click, No discards the highlighting, and Cancel leaves the current view
        ' untouched.
        If TxtEdited.Count > 0 Then
            Dim iResponse As Int32 = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iResponse = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            ElseIf iResponse = vbNo Then
                WhitenTextboxes()
            ElseIf iResponse = vbCancel Then
                Exit Sub
            End If
        End If
        bLoading = True
        ' Re-enable buttons (set Enabled to True)
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnMiter.Enabled = True
        btnStroke45.Enabled = True
        ' Only the active stroke's button is disabled, so it cannot be selected again while it is
        ' shown.
        btnStroke135.Enabled = False

        ' Change picture (update the image in PictureBox1)
        PictureBox1.Image = My.Resources.RF645_600_135

        yBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = False
        ' Exactly one mode flag is left True, so later code can tell that the 135 stroke is the
        ' selected mode.
        stroke135Click = True

        xBtnClicked = False
        zBtnClicked = False

        '## Populates the Buttons and Textboxes Based on the Currently-Selected Stroke.
        txtHomeVelocity.Text = CStr(Home_Velocity(mStroke2))
        txtMoveVelocity.Text = CStr(Vel(mStroke2))
        txtAcceleration.Text = CStr(accel(mStroke2))
        txtTorqueLimit.Text = CStr(Move_Strength(mStroke2))
        txtHomeTorque.Text = CStr(Home_Strength(mStroke2))
        txtMinimum.Text = CStr(MinDim(mStroke2))
        txtMaximum.Text = CStr(MaxDim(mStroke2))
        txtCalibration.Text = CStr(YasCalibration(mStroke2))
        txtToolIndex.Text = CStr(ToolIndex(mStroke2))
        txtTolerance.Text = CStr(Tol(mStroke2))
        btnX.Enabled = False
        btnZ.Enabled = False

        ' Set the backcolor and enabled status only for buttons
        btnX.BackColor = Color.DimGray
        ' Z is shown green while both X and Z stay disabled.
        btnZ.BackColor = Color.Green

        ' Special cases for buttons Y, R, ToolIndex
        btnY.Enabled = False

        btnR.Enabled = True
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ' Reset backcolors of other buttons
        btnY.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray

        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.Green

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.Black

        ' WhitenTextboxes runs again because the assignments above rewrote every textbox.
        WhitenTextboxes()

        bLoading = False
        Exit Sub
thisError:
        ' Resume Next continues with the statement after the one that failed, so bLoading still
        ' reaches False.
        SafelyDisplayError(Err.Description, Nothing)
        Resume Next
    End Sub
End Class
