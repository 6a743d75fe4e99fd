' Switches the axis parameter panel between machine parts (top, front, bottom and back clamps,
' bevel, miter, unloader conveyor, gripper) and between a part's X, Z and R axes. Each handler
' first offers to save pending edits. It then raises bLoading, updates the part or axis flags and
' recolors the buttons, green for the selection and dim gray otherwise. It picks a picture and
' copies ten settings from per-axis arrays such as Vel and Tol into the text boxes, all through
' one axis index like mTX. Part handlers set the part flags that the axis handlers later read to
' choose that index, and an index of -1 is treated as an axis the machine lacks.
Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

#Region "Switching Axis Code"
    ''' <summary>
    ''' Reselects the X axis of whichever part is already chosen. It sets no part flag, so it relies
    ''' on a part handler such as btnTop_Click having set topClicked, frontClicked, bottomClicked,
    ''' backClicked or bevelClicked first. If several of those flags are true, the blocks run in
    ''' this order and the last matching one decides the picture and the text box values.
    ''' </summary>
    Private Sub btnX_Click(sender As Object, e As EventArgs) Handles btnX.Click
        On Error GoTo errHandler

        ' TxtEdited holds pending edits; with any present, the user must choose before the fields
        ' are overwritten. Cancel leaves every flag, color and value as it was.
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case vbYes
                    ' Saves through the update button's handler with Nothing for sender and event
                    ' args, so that handler must not depend on either. Execution then continues
                    ' and reloads the fields from the arrays.
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    ' No runs WhitenTextboxes and drops the edits, since the values below replace
                    ' them.
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If
        ' bLoading stays True for the whole refill and is lowered just before WhitenTextboxes, so
        ' anything that checks it during the fill sees True.
        bLoading = True

        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        ' The drive selection is cleared along with the axis flags, and btnDrive is dimmed below
        ' to match.
        driveClicked = False

        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray

        ' When mTY is -1 the top clamp has no Y axis of its own, so the Y offset button and box
        ' are shown and enabled in its place; otherwise both are hidden.
        If topClicked Then
            If mTY = -1 Then
                Me.btnYOffset.Visible = True
                Me.txtYOffset.Visible = True
                Me.btnYOffset.Enabled = True
                Me.txtYOffset.Enabled = True
            Else
                Me.btnYOffset.Visible = False
                Me.txtYOffset.Visible = False
            End If
            ' The 1400 picture follows the same mTY test, TP21 when mTY is -1 and TP31 otherwise;
            ' any other version uses the RF1100 top picture for the feed direction.
            If RhinoVersion = RV.v1400 Then
                If mTY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_TP21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_TP31_X
                End If

            Else
                If FEED_LEFT_TO_RIGHT Then
                    PictureBox1.Image = My.Resources.RF1100_500_T_X_Left
                Else
                    PictureBox1.Image = My.Resources.RF1100_500_T_X_Right
                End If

            End If

            ' Every field reads the same index, so with mTX = 3, for example, all ten boxes show
            ' entry 3 of their arrays.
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
        ' The front clamp mirrors the top block, keyed on mFY for the offset controls and the
        ' picture, and on mFX for the values.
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
        ' The bottom clamp mirrors the top block, keyed on mBY for the offset controls and the
        ' picture, and on mBX for the values.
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

        ' The offset test uses mBackY, but the picture is keyed on mBackX rather than the version.
        ' With mBackX set it shows BK21 or BK31; with mBackX = -1 it uses the RF1100 bottom
        ' pictures.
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
        ' The bevel has no Y axis test: the offset button and box are always shown and enabled,
        ' filled from YOffset(mBevelStroke), and the button caption is reset to Y-OFFSET. This
        ' block sets no picture.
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
        ' After the fill, parts whose index is -1 get their buttons disabled. Top and bottom are
        ' keyed on their Z index, front on its X index.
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

        ' Runs only once the fill is complete and bLoading is back to False.
        Call WhitenTextboxes()
        Exit Sub
' A runtime error shows its description, then the handler leaves; steps after the failing one do
' not run.
errHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
#End Region

    ''' <summary>
    ''' Selects the unloader conveyor. Unlike the clamp handlers it leaves no axis selected: X, Y, Z
    ''' and R are disabled and dimmed, and the conveyor values fill the panel directly.
    ''' </summary>
    Private Sub btnUnloader_Click(sender As Object, e As EventArgs) Handles btnUnloader.Click
        On Error GoTo err
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                ' No does nothing at this point; WhitenTextboxes is still called after the fill.
                Case vbNo
                Case vbCancel
                    Exit Sub
            End Select
        End If
        ' Each part handler in this file hides btnDrive.
        btnDrive.Visible = False
        bLoading = True

        ' The selected part's own button is disabled, so it cannot be clicked again while
        ' selected, and the other part buttons are enabled. Top, front and bottom may be disabled
        ' again at the end.
        btnUnloader.Enabled = False
        btnGripper.Enabled = True
        btnPusher.Enabled = True
        btnConveyor.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnGripper.Enabled = True
        ' Back stays disabled when mBackX is -1, the same test every part handler here uses.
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
            Case RV.v1500
                btnMiter.Enabled = True
                '8/29/21 DO NOT coordinate the miter arm with the stopper in the autoloader, it causes problems
        End Select

        ' The picture follows FEED_LEFT_TO_RIGHT only; the machine version plays no part here.
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.Autoloader_Left
        Else
            PictureBox1.Image = My.Resources.Autoloader_Right

        End If
        ' The selection flag is set after SetAllButtonsToFalse, the same order btnGripper_Click
        ' and btnTop_Click use.
        Call SetAllButtonsToFalse()
        UnloaderClicked = True
        ' The motion fields come from the conveyor index mConveyorUL, whose ToolIndex entry goes
        ' to txtConveyorStep. txtToolIndex and txtTolerance are read from the gripper index
        ' mGripper instead.
        txtHomeVelocity.Text = Home_Velocity(mConveyorUL)
        txtMoveVelocity.Text = Vel(mConveyorUL)
        txtAcceleration.Text = accel(mConveyorUL)
        txtTorqueLimit.Text = Move_Strength(mConveyorUL)
        txtHomeTorque.Text = Home_Strength(mConveyorUL)
        txtMinimum.Text = MinDim(mConveyorUL)
        txtMaximum.Text = MaxDim(mConveyorUL)
        txtCalibration.Text = YasCalibration(mConveyorUL)
        txtConveyorStep.Text = ToolIndex(mConveyorUL)
        txtToolIndex.Text = ToolIndex(mGripper)
        txtTolerance.Text = Tol(mGripper)
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        ' Both the step and the tool index controls are disabled, so neither value can be edited
        ' in this view.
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

        ' Only the unloader button ends up green with black text; every other part button is dim
        ' gray with white text.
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


        ' These checks follow WhitenTextboxes and override the enabling done above, so a part with
        ' a -1 index stays unavailable.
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

    ''' <summary>
    ''' Selects the gripper and loads every field from mGripper, using one picture for all versions
    ''' and feed directions.
    ''' </summary>
    Private Sub btnGripper_Click(sender As Object, e As EventArgs) Handles btnGripper.Click
        On Error GoTo err
        If TxtEdited.Count > 0 Then
            Dim sMsg As String = "WOULD YOU LIKE TO SAVE CHANGES?"
            Select Case MsgBox(sMsg, vbYesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If
        btnDrive.Visible = False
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

        Select Case RhinoVersion

            Case RV.v100, RV.v1500
                btnMiter.Enabled = True
        End Select


        ' The picture is fixed and depends on neither FEED_LEFT_TO_RIGHT nor RhinoVersion.
        PictureBox1.Image = My.Resources.UnloaderforHomingRoutine

        ' The gripper flag is set after SetAllButtonsToFalse, as in the other part handlers.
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

        ' No axis is selected for the gripper, so X, Y, Z and R are disabled and dimmed below.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        ' Unlike in the unloader view, the tool index button and box stay enabled, so the
        ' gripper's ToolIndex value can be edited here.
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        ' Only the gripper button is green with black text; all other part buttons are dim gray
        ' with white text.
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
    ''' <summary>
    ''' Shows the top clamp on axis index mTX, as btnFront_Click does for the front clamp.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.Click
        On Error GoTo ErrLine
        ' The reply is tested with If/ElseIf, with the same three outcomes as the Select Case in
        ' the other handlers.
        If TxtEdited.Count > 0 Then
            Dim iResponse As Integer
            iResponse = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iResponse = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            ElseIf iResponse = vbNo Then
                WhitenTextboxes()
            ElseIf iResponse = vbCancel Then
                Exit Sub
            End If
        End If
        btnDrive.Visible = False
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        ' Top is disabled while selected. Front and bottom are enabled here and checked against
        ' their -1 indices again after WhitenTextboxes at the end.
        btnTop.Enabled = False
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' Gripper and unloader buttons are enabled only when OffloaderSystem is True; otherwise
        ' they keep their current state.
        If OffloaderSystem = True Then
            btnGripper.Enabled = True
            btnUnloader.Enabled = True
        End If
        If mBackX = -1 Then 'Older machines without back clamp
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnBevelSaw.Enabled = True
        btnDrive.Text = "XX"
        Select Case RhinoVersion
            Case RV.v1100, RV.v1400
                btnMiter.Enabled = True 'Miters available for these machines
        End Select
        ' The picture depends on whether the top clamp has its own Y axis.
        If RhinoVersion = RV.v1400 Then
            If mTY = -1 Then
                PictureBox1.Image = My.Resources.RF1400_500_TP21_X
            Else
                PictureBox1.Image = My.Resources.RF1400_500_TP31_X
            End If
        Else
            If FEED_LEFT_TO_RIGHT = True Then   'ver 1.6.5.97 
                PictureBox1.Image = My.Resources.RF1100_500_T_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_T_X_Right
            End If
        End If
        ' After the reset, xBtnClicked and topClicked are set together, so the panel opens on the
        ' top clamp's X axis, matching the green btnX below. Later btnX_Click and btnZ_Click calls
        ' read topClicked to stay on this clamp.
        SetAllButtonsToFalse()
        xBtnClicked = True
        topClicked = True
        ' All ten fields read index mTX, the same source btnX_Click uses for the top clamp.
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
        txtYOffset.Text = NullCheckSingle(YOffset(mTX), 0)   'ver 1.6.5.104
        btnX.Enabled = True
        ' Without a top Y axis, the Y button is disabled and the offset field takes its place;
        ' with one, the offset field is hidden and Y is enabled.
        If mTY = -1 Then   'ver 1.6.5.92
            btnY.Enabled = False
            btnYOffset.Visible = True
            txtYOffset.Visible = True
            btnYOffset.Enabled = True
            txtYOffset.Enabled = True
        Else
            btnYOffset.Visible = False
            txtYOffset.Visible = False
            btnY.Enabled = True
        End If
        btnZ.Enabled = True
        ' R and the conveyor step stay disabled for a clamp, while the tool index stays editable.
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ' Both the X axis button and the top part button turn green, showing part and axis
        ' together.
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.Green
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.Black
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        bLoading = False
        WhitenTextboxes()
        ' These are the same -1 checks as in the other part handlers, applied last so they
        ' override the enabling above.
        If mTZ = -1 Then btnTop.Enabled = False
        If mFX = -1 Then btnFront.Enabled = False
        If mBZ = -1 Then btnBottom.Enabled = False
        Exit Sub
ErrLine:
        SafelyDisplayError(Err.Description, "")
        ' Resume Next goes on after the statement that raised the error once the message is shown.
        Resume Next
    End Sub

    ''' <summary>
    ''' Switches the chosen part to its Z axis, or to the stroke axis for the miter. Like btnX_Click
    ''' it reads the part flags without changing them, so when several are true the last matching
    ''' block wins.
    ''' </summary>
    Private Sub btnZ_Click(sender As Object, e As EventArgs) Handles btnZ.Click
        On Error GoTo ERR_RTN
        ' Cancel leaves the previous axis selection, colors and values untouched.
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
        zBtnClicked = True
        rBtnClicked = False
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.Green
        btnR.BackColor = Color.DimGray
        ' The top Z picture is always an RF1100 image chosen by feed direction, whatever
        ' RhinoVersion is.
        If topClicked = True Then
            If FEED_LEFT_TO_RIGHT = True Then
                PictureBox1.Image = My.Resources.RF1100_500_T_Z_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_T_Z_Right
            End If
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
            ' Door machines, in either variant, take the front clamp's Z values from mBackZ rather
            ' than mFZ, while the picture is still the front one.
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
        ' The bottom clamp reads all ten values from mBZ, with its picture chosen by feed
        ' direction.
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

        ' The back and miter blocks set no picture, so the previous one stays unless an earlier
        ' block replaced it.
        If backClicked = True Then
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
        End If

        ' For the miter, the Z button loads the stroke axis mStroke; the R button loads mMiter
        ' instead.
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
        ' bLoading is lowered before WhitenTextboxes, the same order as in btnX_Click.
        bLoading = False
        Call WhitenTextboxes()
        Exit Sub
' A runtime error shows its description, then the handler leaves without lowering bLoading or
' calling WhitenTextboxes.
ERR_RTN:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Switches to the R axis, and only the miter has R values, loaded from mMiter. For any other
    ''' part, the flags and colors change but the text boxes keep what the previous selection
    ''' loaded.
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
        ' WhitenTextboxes runs even when no block above refilled the fields.
        bLoading = False
        Call WhitenTextboxes()
        Exit Sub
' A runtime error shows its description, then the handler leaves.
ERR_RTN:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
