' Lets the user switch which machine axis's motion parameters the control shows: the conveyor, the
' miter stroke, or the Y axis of the currently selected head (top, front, bottom or back). Each
' handler first offers to save, discard or cancel if TxtEdited holds unsaved edits. It then raises
' bLoading, refills the shared text boxes from the per-axis parameter arrays (Home_Velocity, Vel,
' accel and the rest) at that axis's index, sets the green-for-selected button colours and the
' picture, and lowers bLoading. Each handler finishes by disabling the Top, Front and Bottom
' buttons whose axis index is -1. Any runtime error goes to SafelyDisplayError.
Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    ''' <summary>
    ''' Cleared by btnY_Click together with zBtnClicked and rBtnClicked, so that only yBtnClicked is
    ''' left set after a Y selection.
    ''' </summary>
    Private xBtnClicked As Boolean

    Private Sub btnConveyor_Click(sender As System.Object, e As System.EventArgs) Handles btnConveyor.Click

        On Error GoTo error_handler

        ' Asks before the boxes are overwritten: Yes saves through btnUpdate_Click, No only
        ' whitens the boxes, and Cancel leaves the current axis selected. With no edits pending
        ' there is no prompt.
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes : btnUpdate_Click(Nothing, Nothing)
                Case MsgBoxResult.No : WhitenTextboxes()
                Case MsgBoxResult.Cancel : Exit Sub
            End Select
        End If
        btnDrive.Visible = False

        ' Stays True for the whole refill of buttons and boxes below and is lowered just before
        ' the boxes are whitened.
        bLoading = True

        btnConveyor.Enabled = False
        If OffloaderSystem Then btnGripper.Enabled = True
        If OffloaderSystem Then btnUnloader.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' An index of -1 means the back axis is not configured, so its button stays disabled.
        If mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnMiter.Enabled = True
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        btnBevelSaw.Enabled = True

        Select Case RhinoVersion
            Case RV.v1100, RV.v1400
                btnMiter.Enabled = True
        End Select

        ' The picture is mirrored according to the feed direction.
        If FEED_LEFT_TO_RIGHT Then
            Me.PictureBox1.Image = My.Resources.Autoloader_Left
        Else
            Me.PictureBox1.Image = My.Resources.Autoloader_Right
        End If

        ' conveyorClicked is set only after SetAllButtonsToFalse has run.
        SetAllButtonsToFalse()
        conveyorClicked = True
        ' Every box reads the same parameter arrays at index mConveyor. For the conveyor, the
        ' ToolIndex value goes into txtConveyorStep rather than txtToolIndex.
        txtHomeVelocity.Text = Home_Velocity(mConveyor)
        txtMoveVelocity.Text = Vel(mConveyor)
        txtAcceleration.Text = accel(mConveyor)
        txtTorqueLimit.Text = Move_Strength(mConveyor)
        txtHomeTorque.Text = Home_Strength(mConveyor)
        txtMinimum.Text = MinDim(mConveyor)
        txtMaximum.Text = MaxDim(mConveyor)
        txtCalibration.Text = YasCalibration(mConveyor)
        txtConveyorStep.Text = ToolIndex(mConveyor)

        ' The X, Y, Z and R sub-axis buttons are all disabled for the conveyor, and only the
        ' conveyor-step field is editable.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = True
        btnToolIndex.Enabled = False
        txtConveyorStep.Enabled = True
        txtToolIndex.Enabled = False

        ' Colour rule shared by every handler here: the selected button is green with black text,
        ' and the others are DimGray with white text.
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.Green
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.Black
        btnBevelSaw.ForeColor = Color.White

        bLoading = False

        WhitenTextboxes()
        ' These checks run last so that the unconditional enables above cannot leave a button
        ' active for an axis whose index is -1.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If

        Exit Sub


' A runtime error anywhere above jumps here, so the steps after the failing line are skipped.
error_handler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    Private Sub btnMiter_Click(sender As System.Object, e As System.EventArgs) Handles btnMiter.Click

        On Error GoTo error_handler


        ' Same save, discard or cancel prompt as the conveyor handler.
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes : btnUpdate_Click(Nothing, Nothing)
                Case MsgBoxResult.No : WhitenTextboxes()
                Case MsgBoxResult.Cancel : Exit Sub
            End Select
        End If
        btnDrive.Visible = False


        ' The miter button disables itself, and every other head button is re-enabled, subject to
        ' the checks for the Offloader system and for -1 indexes.
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        If OffloaderSystem Then btnGripper.Enabled = True
        If OffloaderSystem Then btnUnloader.Enabled = True
        If mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnMiter.Enabled = False
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        btnBevelSaw.Enabled = True


        If FEED_LEFT_TO_RIGHT Then
            Me.PictureBox1.Image = My.Resources.RF345_500_L2
        Else
            Me.PictureBox1.Image = My.Resources.RF345_500_R2
        End If

        ' The miter selection also marks Z as the active sub-axis, matching the green btnZ below.
        SetAllButtonsToFalse()
        zBtnClicked = True
        miterClicked = True
        ' The miter values come from index mStroke. txtTolerance is filled here, but the conveyor
        ' handler does not fill it.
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


        ' Z and R are available for the miter while X and Y are not, and the tool index is
        ' editable instead of the conveyor step.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = True
        btnR.Enabled = True
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.Green
        btnR.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.Green
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.Black
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        ' Unlike the conveyor handler, this one whitens the boxes before bLoading is lowered.
        WhitenTextboxes()
        bLoading = False

        ' Disables any head whose axis index is -1, as in the conveyor handler.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If


        Exit Sub


' Shows the error text and skips the steps after the failing line.
error_handler:

        SafelyDisplayError(Err.Description, "")

    End Sub
    Private Sub btnY_Click(sender As System.Object, e As System.EventArgs) Handles btnY.Click

        On Error GoTo error_handler

        ' Same save, discard or cancel prompt as the other handlers.
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes : btnUpdate_Click(Nothing, Nothing)
                Case MsgBoxResult.No : WhitenTextboxes()
                Case MsgBoxResult.Cancel : Exit Sub
            End Select
        End If

        bLoading = True

        ' Exactly one of the four axis flags is left True, and drive mode is cleared.
        xBtnClicked = False
        yBtnClicked = True
        zBtnClicked = False
        rBtnClicked = False

        driveClicked = False
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.Green
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        ' The Y-offset controls are hidden whichever head is selected.
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        ' Each head flag is tested on its own, with no Else between them. If more than one flag is
        ' set, the last matching block wins. For example, with topClicked and backClicked both
        ' True, the boxes end up showing mBackY. If no flag is set, btnY turns green but the boxes
        ' keep their previous values.
        If topClicked Then

            ' On RV.v1400 the same image is used for both feed directions, and other versions
            ' choose a left or right image.
            If RhinoVersion = RV.v1400 Then
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1400_500_TP31_Y
                Else
                    Me.PictureBox1.Image = My.Resources.RF1400_500_TP31_Y
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1100_500_T_Y_Left
                Else
                    Me.PictureBox1.Image = My.Resources.RF1100_500_T_Y_Right
                End If

            End If

            ' The top head's Y values are read at index mTY.
            txtHomeVelocity.Text = Home_Velocity(mTY)
            txtMoveVelocity.Text = Vel(mTY)
            txtAcceleration.Text = accel(mTY)
            txtTorqueLimit.Text = Move_Strength(mTY)
            txtHomeTorque.Text = Home_Strength(mTY)
            txtMinimum.Text = MinDim(mTY)
            txtMaximum.Text = MaxDim(mTY)
            txtCalibration.Text = YasCalibration(mTY)
            txtToolIndex.Text = ToolIndex(mTY)
            txtTolerance.Text = Tol(mTY)

        End If

        If frontClicked Then
            If RhinoVersion = RV.v1400 Then
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1400_500_FT31_Y
                Else
                    Me.PictureBox1.Image = My.Resources.RF1400_500_FT31_Y
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1100_500_F_Y_Left
                Else
                    Me.PictureBox1.Image = My.Resources.RF1100_500_F_Y_Right
                End If
            End If

            ' The front head's Y values come from index mFY.
            txtHomeVelocity.Text = Home_Velocity(mFY)
            txtMoveVelocity.Text = Vel(mFY)
            txtAcceleration.Text = accel(mFY)
            txtTorqueLimit.Text = Move_Strength(mFY)
            txtHomeTorque.Text = Home_Strength(mFY)
            txtMinimum.Text = MinDim(mFY)
            txtMaximum.Text = MaxDim(mFY)
            txtCalibration.Text = YasCalibration(mFY)
            txtToolIndex.Text = ToolIndex(mFY)
            txtTolerance.Text = Tol(mFY)


        End If

        If bottomClicked Then
            If RhinoVersion = RV.v1400 Then
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1400_500_BT31_Y
                Else
                    Me.PictureBox1.Image = My.Resources.RF1400_500_BT31_Y
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1100_500_B_Y_Left
                Else
                    Me.PictureBox1.Image = My.Resources.RF1100_500_B_Y_Right
                End If
            End If

            ' The bottom head's Y values come from index mBY.
            txtHomeVelocity.Text = Home_Velocity(mBY)
            txtMoveVelocity.Text = Vel(mBY)
            txtAcceleration.Text = accel(mBY)
            txtTorqueLimit.Text = Move_Strength(mBY)
            txtHomeTorque.Text = Home_Strength(mBY)
            txtMinimum.Text = MinDim(mBY)
            txtMaximum.Text = MaxDim(mBY)
            txtCalibration.Text = YasCalibration(mBY)
            txtToolIndex.Text = ToolIndex(mBY)
            txtTolerance.Text = Tol(mBY)

        End If

        If backClicked Then
            ' The back-head picture depends on whether the back X axis exists (mBackX not -1), not
            ' on RhinoVersion.
            If mBackX <> -1 Then
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1400_500_BK31_Y
                Else
                    Me.PictureBox1.Image = My.Resources.RF1400_500_BK31_Y
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    Me.PictureBox1.Image = My.Resources.RF1100_500_B_Y_Left
                Else
                    Me.PictureBox1.Image = My.Resources.RF1100_500_B_Y_Right
                End If
            End If

            ' The back head's Y values are read at index mBackY.
            txtHomeVelocity.Text = Home_Velocity(mBackY)
            txtMoveVelocity.Text = Vel(mBackY)
            txtAcceleration.Text = accel(mBackY)
            txtTorqueLimit.Text = Move_Strength(mBackY)
            txtHomeTorque.Text = Home_Strength(mBackY)
            txtMinimum.Text = MinDim(mBackY)
            txtMaximum.Text = MaxDim(mBackY)
            txtCalibration.Text = YasCalibration(mBackY)
            txtToolIndex.Text = ToolIndex(mBackY)
            txtTolerance.Text = Tol(mBackY)


        End If


        ' Lowered before whitening, in the same order as the conveyor handler.
        bLoading = False
        WhitenTextboxes()
        ' Applies the -1 index checks last, as the other handlers do.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If

        Exit Sub


' Any error above lands here, and the remaining steps, including clearing bLoading, are skipped.
error_handler:

        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
