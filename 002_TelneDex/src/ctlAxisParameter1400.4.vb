Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

#Region "Switching Axis Code"
    Private Sub btnX_Click(sender As Object, e As EventArgs) Handles btnX.Click
        On Error GoTo errHandler

        ' The prompt comes before any field is overwritten, so Yes saves the values still showing
        ' for the old selection. Cancel leaves flags, colors and fields unchanged.
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case 6
                    '6 = Yes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case 7
                    '7 = No
                    Call WhitenTextboxes()
                Case 2
                    ' 2 = cancel
                    Exit Sub
            End Select
        End If
        bLoading = True

        ' Only the axis flags change here. The head flags stay as they were, so X is loaded for
        ' whichever head is already selected.
        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        driveClicked = False

        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray

        ' These head blocks are not exclusive. If several head flags are set, each block runs and
        ' the last one's values stay in the fields.
        If topClicked Then
            ' A head Y index of -1 shows the Y-offset controls and, on v1400, picks the 21 diagram
            ' instead of the 31 one.
            If mTY = -1 Then
                Me.btnYOffset.Visible = True
                Me.txtYOffset.Visible = True
                Me.btnYOffset.Enabled = True
                Me.txtYOffset.Enabled = True
            Else
                Me.btnYOffset.Visible = False
                Me.txtYOffset.Visible = False
            End If
            If RhinoVersion = RV.v1400 Then
                If mTY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_TP21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_TP31_X
                End If

            Else
                ' Models other than v1400 pick the diagram by feed direction only.
                If FEED_LEFT_TO_RIGHT Then
                    PictureBox1.Image = My.Resources.RF1100_500_T_X_Left
                Else
                    PictureBox1.Image = My.Resources.RF1100_500_T_X_Right
                End If

            End If

            ' Every field comes from the same motor index, so each array must be sized to include
            ' mTX.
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
        If frontClicked Then
            If mFY = -1 Then
                Me.btnYOffset.Visible = True
                Me.txtYOffset.Visible = True
                Me.btnYOffset.Enabled = True
                Me.txtYOffset.Enabled = True
            Else
                Me.btnYOffset.Visible = False
                Me.txtYOffset.Visible = False
            End If
            If RhinoVersion = RV.v1400 Then
                If mFY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_FT21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_FT31_X
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    PictureBox1.Image = My.Resources.RF1100_500_F_X_Left
                Else
                    PictureBox1.Image = My.Resources.RF1100_500_F_X_Right
                End If
            End If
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
        If bottomClicked Then
            If mBY = -1 Then
                Me.btnYOffset.Visible = True
                Me.txtYOffset.Visible = True
                Me.btnYOffset.Enabled = True
                Me.txtYOffset.Enabled = True
            Else
                Me.btnYOffset.Visible = False
                Me.txtYOffset.Visible = False
            End If
            If RhinoVersion = RV.v1400 Then
                If mBY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_BT21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_BT31_X
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
                Else
                    PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
                End If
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

        If backClicked Then
            If mBackY = -1 Then
                Me.btnYOffset.Visible = True
                Me.txtYOffset.Visible = True
                Me.btnYOffset.Enabled = True
                Me.txtYOffset.Enabled = True
            Else
                Me.btnYOffset.Visible = False
                Me.txtYOffset.Visible = False
            End If
            ' Unlike the other heads, the back head picks its diagram by whether mBackX is -1, not
            ' by model. The -1 case reuses the bottom-head diagrams.
            If Not mBackX = -1 Then
                If mBackY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_BK21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_BK31_X
                End If
            Else
                If FEED_LEFT_TO_RIGHT Then
                    PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
                Else
                    PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
                End If
            End If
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

        End If
        ' The bevel saw sets no diagram, so the previous picture stays. It is the only unit here
        ' that fills txtYOffset and always shows the Y-offset controls, with the button
        ' relabelled.
        If bevelClicked Then
            txtHomeVelocity.Text = Home_Velocity(mBevelStroke)
            txtMoveVelocity.Text = Vel(mBevelStroke)
            txtAcceleration.Text = accel(mBevelStroke)
            txtTorqueLimit.Text = Move_Strength(mBevelStroke)
            txtHomeTorque.Text = Home_Strength(mBevelStroke)
            txtMinimum.Text = MinDim(mBevelStroke)
            txtMaximum.Text = MaxDim(mBevelStroke)
            txtCalibration.Text = YasCalibration(mBevelStroke)
            txtToolIndex.Text = ToolIndex(mBevelStroke)
            txtTolerance.Text = Tol(mBevelStroke)
            txtYOffset.Text = YOffset(mBevelStroke)
            Me.btnYOffset.Visible = True
            Me.txtYOffset.Visible = True
            Me.btnYOffset.Enabled = True
            Me.txtYOffset.Enabled = True
            btnYOffset.Text = "Y-OFFSET"
        End If
        ' These checks run last, so a head whose index is -1 stays disabled whatever was enabled
        ' before. Top and bottom check the Z index, front checks the X index.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If
        If mFX = -1 Then
            btnFront.Enabled = False
        End If
        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If
        bLoading = False

        ' Called after the fields are filled and bLoading is cleared, so it acts on the freshly
        ' loaded values.
        Call WhitenTextboxes()
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
#End Region

    Private Sub btnUnloader_Click(sender As Object, e As EventArgs)
        On Error GoTo err
        ' The drive selector is hidden for the unloader and gripper, and nothing here shows it
        ' again.
        btnDrive.Visible = False
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case 6
                    '6 = Yes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case 7
                    '7 = No
                Case 2
                    ' 2 = cancel
                    Exit Sub
            End Select
        End If
        bLoading = True

        ' The chosen unit's own button is disabled while it is selected. Every other selector is
        ' enabled first and narrowed further down.
        btnUnloader.Enabled = False
        btnGripper.Enabled = True
        btnPusher.Enabled = True
        btnConveyor.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnGripper.Enabled = True
        If mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnMiter.Enabled = True
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        btnBevelSaw.Enabled = True
        ' Models not listed here keep the miter enabled from the line above.
        Select Case RhinoVersion
            Case RV.v1101, RV.v1102, RV.v1103, RV.v1200, RV.v1301, RV.v1302, RV.v1401, RV.v1402, RV.v1500, RV.v1501, RV.v1502, RV.v1600, RV.v1700, RV.v1800
                btnMiter.Enabled = True
                '8/29/21 DO NOT coordinate the miter arm with the stopper in the autoloader, it causes problems
            Case RV.v100B
                btnMiter.Enabled = False
            Case RV.v100BN
                btnMiter.Enabled = False
            Case RV.v1000
                btnMiter.Enabled = False
        End Select

        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.Autoloader_Left
        Else
            PictureBox1.Image = My.Resources.Autoloader_Right

        End If
        Call SetAllButtonsToFalse()
        UnloaderClicked = True
        txtHomeVelocity.Text = Home_Velocity(mConveyorUL)
        txtMoveVelocity.Text = Vel(mConveyorUL)
        txtAcceleration.Text = accel(mConveyorUL)
        txtTorqueLimit.Text = Move_Strength(mConveyorUL)
        txtHomeTorque.Text = Home_Strength(mConveyorUL)
        txtMinimum.Text = MinDim(mConveyorUL)
        txtMaximum.Text = MaxDim(mConveyorUL)
        txtCalibration.Text = YasCalibration(mConveyorUL)
        ' The conveyor step is read from the conveyor's ToolIndex entry. Tool index and tolerance
        ' come from the gripper motor, not mConveyorUL.
        txtConveyorStep.Text = ToolIndex(mConveyorUL)
        txtToolIndex.Text = ToolIndex(mGripper)
        txtTolerance.Text = Tol(mGripper)
        ' Axis selectors and both index pairs are off for the unloader.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = False
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = False

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray

        ' The selected unit is green with black text, and every other selector is dim gray with
        ' white text.
        btnUnloader.BackColor = Color.Green
        btnGripper.BackColor = Color.DimGray
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White

        btnUnloader.ForeColor = Color.Black
        btnGripper.ForeColor = Color.White
        bLoading = False


        Call WhitenTextboxes()


        ' These checks come after the blanket enable above, so top, front and bottom stay off when
        ' their index is -1.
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
err:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnGripper_Click(sender As Object, e As EventArgs)
        On Error GoTo err
        btnDrive.Visible = False
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case 6
                    '6 = Yes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case 7
                    '7 = No
                    Call WhitenTextboxes()
                Case 2
                    ' 2 = cancel
                    Exit Sub
            End Select
        End If
        bLoading = True
        btnConveyor.Enabled = True
        btnGripper.Enabled = False
        btnUnloader.Enabled = True
        btnPusher.Enabled = True
        'top and bottom buttons are set false by default (in the ctlAxisParameter1400.vb class)
        'however, these false buttons break all these button events
        'this fixes that
        If Not mTZ = -1 Then
            btnTop.Enabled = True
        End If
        If Not mFX = -1 Then
            btnFront.Enabled = True
        End If
        If Not mBZ = -1 Then
            btnBottom.Enabled = True
        End If
        If mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If

        btnMiter.Enabled = True
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        btnBevelSaw.Enabled = True

        ' Models not listed keep the miter enabled from the line above. This list is not the same
        ' as the unloader's.
        Select Case RhinoVersion

            Case RV.v100, RV.v100v, RV.v1101, RV.v1102, RV.v1103, RV.v1200, RV.v1301, RV.v1302, RV.v100g, RV.v1401, RV.v1402, RV.v1403, RV.v1500, RV.v1501, RV.v1502, RV.v1600, RV.v1700, RV.v1800
                btnMiter.Enabled = True
            Case RV.v100B, RV.v100BN, RV.v100K
                btnMiter.Enabled = False

        End Select


        ' The gripper uses one diagram whatever the feed direction.
        PictureBox1.Image = My.Resources.UnloaderforHomingRoutine

        Call SetAllButtonsToFalse()
        GripperClicked = True


        txtHomeVelocity.Text = Home_Velocity(mGripper)
        txtMoveVelocity.Text = Vel(mGripper)
        txtAcceleration.Text = accel(mGripper)
        txtTorqueLimit.Text = Move_Strength(mGripper)
        txtHomeTorque.Text = Home_Strength(mGripper)
        txtMinimum.Text = MinDim(mGripper)
        txtMaximum.Text = MaxDim(mGripper)
        txtCalibration.Text = YasCalibration(mGripper)
        txtToolIndex.Text = ToolIndex(mGripper)
        txtTolerance.Text = Tol(mGripper)

        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        ' The gripper is the only unit here whose tool-index button and field are enabled.
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        ' The selected unit is green with black text, and the others are dim gray with white text.
        btnGripper.BackColor = Color.Green
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray

        btnGripper.ForeColor = Color.Black
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White

        btnUnloader.ForeColor = Color.White

        bLoading = False


        Call WhitenTextboxes()

        Exit Sub
err:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
