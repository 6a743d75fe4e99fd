' Switches the axis-parameter editor between the Z, R and X axes. Each handler first settles any
' pending edits: Yes saves through btnUpdate_Click, No discards them through WhitenTextboxes, and
' Cancel leaves everything as it was. It then marks its own axis as the selected one in the four
' axis flags and button colours. Next it uses the view flags (top, front, bottom, miter) to choose
' a motor index and copy that motor's entries from the shared parameter arrays into the ten
' textboxes. Finally it clears bLoading and calls WhitenTextboxes.
Partial Public Class ctlAxisParameter1
    Inherits BaseUC

    ''' <summary>
    ''' Runs when the Z button is clicked and shows the Z-axis motor for the current view. Top uses
    ''' mTZ, bottom uses mBZ and miter uses mStroke. Front uses mBackZ on the two door-machine
    ''' versions and mFZ on every other version.
    ''' </summary>
    Private Sub btnZ_Click(sender As Object, e As EventArgs) Handles btnZ.Click
        On Error GoTo ERR_RTN
        ' Unsaved edits are settled before any flag or textbox changes, because the fills below
        ' overwrite the textboxes that hold those edits.
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", vbYesNoCancel)
                Case vbYes
                    ' Saving runs while the previous axis is still selected and its values are
                    ' still in the textboxes, so the save works from the old selection rather than
                    ' the new one.
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                ' Cancel returns before any state is touched, so the previous axis, its colours
                ' and the user's edits all stay exactly as they were.
                Case vbCancel
                    Exit Sub
            End Select
        End If
        ' Set to True only while the textboxes are filled from the arrays below and set back to
        ' False afterwards. Any handler that reads it can tell these fills apart from typing.
        bLoading = True
        ' Exactly one of the four axis flags ends up True. The button colours mirror this choice:
        ' green marks the selected axis and dim gray the others.
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = True
        rBtnClicked = False
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.Green
        btnR.BackColor = Color.DimGray
        ' The view blocks are separate If statements rather than an ElseIf chain. If several view
        ' flags were True, the later block's values would be the ones left showing. If none is
        ' True, the textboxes keep the values from the previous selection.
        If topClicked = True Then
            If FEED_LEFT_TO_RIGHT = True Then
                ' FEED_LEFT_TO_RIGHT chooses between the Left and Right versions of each picture.
                PictureBox1.Image = My.Resources.RF1100_500_T_Z_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_T_Z_Right
            End If
            ' Each array is indexed by a motor number. All ten fields therefore come from the same
            ' motor, here mTZ.
            txtHomeVelocity.Text = Home_Velocity(mTZ)
            txtMoveVelocity.Text = Vel(mTZ)
            txtAcceleration.Text = accel(mTZ)
            txtTorqueLimit.Text = Move_Strength(mTZ)
            txtHomeTorque.Text = Home_Strength(mTZ)
            txtMinimum.Text = MinDim(mTZ)
            txtMaximum.Text = MaxDim(mTZ)
            txtCalibration.Text = YasCalibration(mTZ)
            txtToolIndex.Text = ToolIndex(mTZ)
            txtTolerance.Text = Tol(mTZ)
        End If
        If frontClicked = True Then
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_F_Z_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_F_Z_Right
            End If
            ' On the two door-machine versions the front view reads the mBack* motors instead of
            ' the mF* motors.
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                txtHomeVelocity.Text = Home_Velocity(mBackZ)
                txtMoveVelocity.Text = Vel(mBackZ)
                txtAcceleration.Text = accel(mBackZ)
                txtTorqueLimit.Text = Move_Strength(mBackZ)
                txtHomeTorque.Text = Home_Strength(mBackZ)
                txtMinimum.Text = MinDim(mBackZ)
                txtMaximum.Text = MaxDim(mBackZ)
                txtCalibration.Text = YasCalibration(mBackZ)
                txtToolIndex.Text = ToolIndex(mBackZ)
                txtTolerance.Text = Tol(mBackZ)
            Else
                txtHomeVelocity.Text = Home_Velocity(mFZ)
                txtMoveVelocity.Text = Vel(mFZ)
                txtAcceleration.Text = accel(mFZ)
                txtTorqueLimit.Text = Move_Strength(mFZ)
                txtHomeTorque.Text = Home_Strength(mFZ)
                txtMinimum.Text = MinDim(mFZ)
                txtMaximum.Text = MaxDim(mFZ)
                txtCalibration.Text = YasCalibration(mFZ)
                txtToolIndex.Text = ToolIndex(mFZ)
                txtTolerance.Text = Tol(mFZ)
            End If
        End If
        If bottomClicked = True Then
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_B_Z_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_B_Z_Right
            End If
            txtHomeVelocity.Text = Home_Velocity(mBZ)
            txtMoveVelocity.Text = Vel(mBZ)
            txtAcceleration.Text = accel(mBZ)
            txtTorqueLimit.Text = Move_Strength(mBZ)
            txtHomeTorque.Text = Home_Strength(mBZ)
            txtMinimum.Text = MinDim(mBZ)
            txtMaximum.Text = MaxDim(mBZ)
            txtCalibration.Text = YasCalibration(mBZ)
            txtToolIndex.Text = ToolIndex(mBZ)
            txtTolerance.Text = Tol(mBZ)
        End If

        ' The miter view sets no picture here, so the image from the previous selection stays on
        ' screen.
        If miterClicked = True Then
            txtHomeVelocity.Text = Home_Velocity(mStroke)
            txtMoveVelocity.Text = Vel(mStroke)
            txtAcceleration.Text = accel(mStroke)
            txtTorqueLimit.Text = Move_Strength(mStroke)
            txtHomeTorque.Text = Home_Strength(mStroke)
            txtMinimum.Text = MinDim(mStroke)
            txtMaximum.Text = MaxDim(mStroke)
            txtCalibration.Text = YasCalibration(mStroke)
            txtToolIndex.Text = ToolIndex(mStroke)
            txtTolerance.Text = Tol(mStroke)
        End If
        bLoading = False
        ' WhitenTextboxes is called after the fill, the same call the No answer makes, so freshly
        ' loaded values start from the same state as discarded edits.
        Call WhitenTextboxes()
        Exit Sub
' Any runtime error in the handler jumps here. Its description is shown through SafelyDisplayError
' and the handler exits.
ERR_RTN:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Runs when the R button is clicked. It always switches the flags and colours to R, but fills
    ''' the textboxes only in the miter view, using mMiter. In the other views the fields keep
    ''' whatever they showed before.
    ''' </summary>
    Private Sub btnR_Click(sender As Object, e As EventArgs) Handles btnR.Click
        On Error GoTo ERR_RTN
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", vbYesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If
        bLoading = True
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = True
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.Green
        If miterClicked = True Then
            txtHomeVelocity.Text = Home_Velocity(mMiter)
            txtMoveVelocity.Text = Vel(mMiter)
            txtAcceleration.Text = accel(mMiter)
            txtTorqueLimit.Text = Move_Strength(mMiter)
            txtHomeTorque.Text = Home_Strength(mMiter)
            txtMinimum.Text = MinDim(mMiter)
            txtMaximum.Text = MaxDim(mMiter)
            txtCalibration.Text = YasCalibration(mMiter)
            txtToolIndex.Text = ToolIndex(mMiter)
            txtTolerance.Text = Tol(mMiter)
        End If
        bLoading = False
        Call WhitenTextboxes()
        Exit Sub
ERR_RTN:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Runs when the X button is clicked. Besides the same fill pattern as Z, it also decides
    ''' whether the Y offset button and textbox are shown for the chosen view.
    ''' </summary>
    Private Sub btnX_Click(sender As Object, e As EventArgs) Handles btnX.Click
        On Error GoTo ERR_RTN
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", vbYesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If
        bLoading = True
        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        If topClicked = True Then
            ' When the view's Y motor index is -1, the Y offset controls are shown and enabled.
            ' Otherwise they are only hidden, and their Enabled state is left as it was.
            If mTY = -1 Then
                btnYOffset.Visible = True
                txtYOffset.Visible = True
                btnYOffset.Enabled = True
                txtYOffset.Enabled = True
            Else
                btnYOffset.Visible = False
                txtYOffset.Visible = False
            End If
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_T_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_T_X_Right
            End If
            txtHomeVelocity.Text = Home_Velocity(mTX)
            txtMoveVelocity.Text = Vel(mTX)
            txtAcceleration.Text = accel(mTX)
            txtTorqueLimit.Text = Move_Strength(mTX)
            txtHomeTorque.Text = Home_Strength(mTX)
            txtMinimum.Text = MinDim(mTX)
            txtMaximum.Text = MaxDim(mTX)
            txtCalibration.Text = YasCalibration(mTX)
            txtToolIndex.Text = ToolIndex(mTX)
            txtTolerance.Text = Tol(mTX)
        End If
        If frontClicked = True Then
            ' The door-machine check picks which Y motor to test: mBackY on door-machine versions,
            ' mFY on the others. This matches the mBackX and mFX choice below.
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                If mBackY = -1 Then
                    btnYOffset.Visible = True
                    txtYOffset.Visible = True
                    btnYOffset.Enabled = True
                    txtYOffset.Enabled = True
                Else
                    btnYOffset.Visible = False
                    txtYOffset.Visible = False
                End If
            Else
                If mFY = -1 Then
                    btnYOffset.Visible = True
                    txtYOffset.Visible = True
                    btnYOffset.Enabled = True
                    txtYOffset.Enabled = True
                Else
                    btnYOffset.Visible = False
                    txtYOffset.Visible = False
                End If
            End If
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_F_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_F_X_Right
            End If
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                txtHomeVelocity.Text = Home_Velocity(mBackX)
                txtMoveVelocity.Text = Vel(mBackX)
                txtAcceleration.Text = accel(mBackX)
                txtTorqueLimit.Text = Move_Strength(mBackX)
                txtHomeTorque.Text = Home_Strength(mBackX)
                txtMinimum.Text = MinDim(mBackX)
                txtMaximum.Text = MaxDim(mBackX)
                txtCalibration.Text = YasCalibration(mBackX)
                txtToolIndex.Text = ToolIndex(mBackX)
                txtTolerance.Text = Tol(mBackX)
            Else
                txtHomeVelocity.Text = Home_Velocity(mFX)
                txtMoveVelocity.Text = Vel(mFX)
                txtAcceleration.Text = accel(mFX)
                txtTorqueLimit.Text = Move_Strength(mFX)
                txtHomeTorque.Text = Home_Strength(mFX)
                txtMinimum.Text = MinDim(mFX)
                txtMaximum.Text = MaxDim(mFX)
                txtCalibration.Text = YasCalibration(mFX)
                txtToolIndex.Text = ToolIndex(mFX)
                txtTolerance.Text = Tol(mFX)
            End If

        End If
        If bottomClicked = True Then
            If mBY = -1 Then
                btnYOffset.Visible = True
                txtYOffset.Visible = True
                btnYOffset.Enabled = True
                txtYOffset.Enabled = True
            Else
                btnYOffset.Visible = False
                txtYOffset.Visible = False
            End If
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
            End If
            txtHomeVelocity.Text = Home_Velocity(mBX)
            txtMoveVelocity.Text = Vel(mBX)
            txtAcceleration.Text = accel(mBX)
            txtTorqueLimit.Text = Move_Strength(mBX)
            txtHomeTorque.Text = Home_Strength(mBX)
            txtMinimum.Text = MinDim(mBX)
            txtMaximum.Text = MaxDim(mBX)
            txtCalibration.Text = YasCalibration(mBX)
            txtToolIndex.Text = ToolIndex(mBX)
            txtTolerance.Text = Tol(mBX)
        End If
        ' In the miter view the Y offset controls are always hidden, and the fields come from
        ' mRoller1.
        If miterClicked = True Then
            btnYOffset.Visible = False
            txtYOffset.Visible = False
            If FEED_LEFT_TO_RIGHT = True Then
                ' The miter view reuses the bottom-view X pictures.
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
            End If
            txtHomeVelocity.Text = Home_Velocity(mRoller1)
            txtMoveVelocity.Text = Vel(mRoller1)
            txtAcceleration.Text = accel(mRoller1)
            txtTorqueLimit.Text = Move_Strength(mRoller1)
            txtHomeTorque.Text = Home_Strength(mRoller1)
            txtMinimum.Text = MinDim(mRoller1)
            txtMaximum.Text = MaxDim(mRoller1)
            txtCalibration.Text = YasCalibration(mRoller1)
            txtToolIndex.Text = ToolIndex(mRoller1)
            txtTolerance.Text = Tol(mRoller1)
        End If
        bLoading = False
        Call WhitenTextboxes()
        Exit Sub
ERR_RTN:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
