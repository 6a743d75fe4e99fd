' Shows a motor-parameter screen whose ten text boxes are loaded from per-motor arrays, with one
' motor index chosen by the selected station. Load registers the control and its bottom menu in
' shared variables, then calls LoadScreen, which selects the pusher. The Top, Front and Bottom
' handlers each offer to save pending edits first. Each then raises bLoading, refills the boxes
' from that station's X motor, sets the Y and Y-offset controls from the station's Y motor index
' and recolours the buttons. Last, it clears bLoading and calls WhitenTextboxes. The Clicked flags
' are shared state recording the current station and axis; each handler leaves exactly one station
' flag set.
Partial Public Class ctlAxisParameter1
    Inherits BaseUC

    Private Sub ctlAxisParameter1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Stores this instance in a shared variable and hands over its bottom-menu panel before
        ' any fields are filled, so both are set even if LoadScreen fails.
        CurctlAxisParameters = Me
        BottomMenu = tlpBottomMenu

        Call LoadScreen()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Any runtime error in this sub lands here: its description is shown through
        ' SafelyDisplayError and the sub leaves through PROC_EXIT, so the error does not reach the
        ' caller.
        Call SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Resets the screen to the pusher motor; it is public and can be called again to return to
    ''' that default state.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo PROC_ERR

        ' bLoading stays True while the boxes are filled from the arrays, until the end of this
        ' sub.
        bLoading = True
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        ' The pusher is the default selection, so pusherClicked is the only selection flag left
        ' True.
        pusherClicked = True
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False
        btnStroke45.Visible = False
        btnStroke135.Visible = False

        ' Only v100 and v1400 change visibility here; any other RhinoVersion keeps the buttons'
        ' current visibility. btnY is hidden in both listed cases.
        Select Case RhinoVersion
            Case RV.v100
                btnMiter.Visible = True
                btnTop.Visible = False
                btnFront.Visible = False
                btnBottom.Visible = False
                btnX.Visible = False
                btnY.Visible = False
            Case RV.v1400
                btnMiter.Visible = False
                btnTop.Visible = True
                btnFront.Visible = True
                btnBottom.Visible = True
                btnX.Visible = True
                btnY.Visible = False
        End Select

        ' Every field is read from arrays indexed by mPusher. The station handlers fill the same
        ' ten boxes in the same order with their own motor index. No Y offset is loaded because
        ' its controls are hidden below.
        txtHomeVelocity.Text = Home_Velocity(mPusher)
        txtMoveVelocity.Text = Vel(mPusher)
        txtAcceleration.Text = accel(mPusher)
        txtTorqueLimit.Text = Move_Strength(mPusher)
        txtHomeTorque.Text = Home_Strength(mPusher)
        txtMinimum.Text = MinDim(mPusher)
        txtMaximum.Text = MaxDim(mPusher)
        txtCalibration.Text = YasCalibration(mPusher)
        txtToolIndex.Text = ToolIndex(mPusher)
        txtTolerance.Text = Tol(mPusher)

        ' Calibration editing is enabled only when EncoderNumerator equals 2. Any other value
        ' leaves the two controls in whatever enabled state they already had.
        If EncoderNumerator = 2 Then
            txtCalibration.Enabled = True
            btnCalibration.Enabled = True
        End If

        ' A new view replaces dvEdits on each call. The first string names five columns and the
        ' second gives five type codes.
        dvEdits = CreateDataView("MotorName, FieldName, OldValue, NewValue, DateModified", "S,S,D,D,S")
        ' Colour convention used throughout: the selected button is Green with Black text, and the
        ' others are DimGray with White text.
        btnPusher.BackColor = Color.Green
        btnPusher.ForeColor = Color.Black
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnYOffset.Visible = False
        txtYOffset.Visible = False

        ' With the pusher selected, no axis button or conveyor step can be used, but the tool
        ' index stays editable.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        ' The picture follows the feed direction; each station handler below chooses its own Left
        ' or Right image the same way.
        If FEED_LEFT_TO_RIGHT = True Then
            PictureBox1.Image = My.Resources.RhinoPusher_Left
        Else
            PictureBox1.Image = My.Resources.RhinoPusher_Right
        End If

        ' Here WhitenTextboxes runs while bLoading is still True; the station handlers below call
        ' it only after clearing bLoading.
        WhitenTextboxes()
        bLoading = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Call SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Selects the top station and its X motor, mTX.
    ''' </summary>
    Private Sub btnTop_Click(sender As System.Object, e As System.EventArgs) Handles btnTop.Click
        On Error GoTo PROC_ERR

        ' Unsaved edits are resolved before switching motors. Yes saves through btnUpdate_Click
        ' with Nothing arguments, and No whitens the boxes. Cancel leaves the current motor, flags
        ' and screen untouched.
        If TxtEdited.Count > 0 Then

            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If

        bLoading = True

        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = False
        btnFront.Enabled = True
        btnBottom.Enabled = True

        ' This first miter setting is replaced further down by a check that also enables the
        ' button on both door-machine versions.
        If bHasMiter = True Then
            btnMiter.Enabled = True
        Else
            btnMiter.Enabled = False
        End If

        If FEED_LEFT_TO_RIGHT = True Then
            PictureBox1.Image = My.Resources.RF1100_500_T_X_Left
        Else
            PictureBox1.Image = My.Resources.RF1100_500_T_X_Right
        End If

        ' Switching station always makes X the active axis, matching btnX being coloured green
        ' below.
        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = True
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False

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
        ' YOffset is passed through NullCheckSingle with 0 as its fallback argument before being
        ' shown.
        txtYOffset.Text = NullCheckSingle(YOffset(mTX), 0)

        btnX.Enabled = True
        ' A Y index of -1 swaps the Y axis button for the Y offset controls. For example, mTY = -1
        ' disables btnY and shows btnYOffset and txtYOffset. Any other value hides the offset
        ' controls and enables btnY.
        If mTY = -1 Then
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

        If bHasMiter = True OrElse RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            btnMiter.Enabled = True
        Else
            btnMiter.Enabled = False
        End If
        ' Is600 disables btnY even when the Y motor check above enabled it.
        If Is600 = True Then btnY.Enabled = False
        btnZ.Enabled = True
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ShowToolIndexAndMaximum()

        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.Green
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.Black
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        ' bLoading is cleared before whitening, the opposite order from LoadScreen.
        bLoading = False
        WhitenTextboxes()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Call SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Selects the front station; door-machine versions read the back motors instead of mFX and
    ''' mFY.
    ''' </summary>
    Private Sub btnFront_Click(sender As System.Object, e As System.EventArgs) Handles btnFront.Click
        On Error GoTo PROC_ERR

        If TxtEdited.Count > 0 Then

            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If

        ' Held True while the fields below are refilled.
        bLoading = True


        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = False
        btnBottom.Enabled = True

        If bHasMiter = True OrElse RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            btnMiter.Enabled = True
        Else
            btnMiter.Enabled = False
        End If
        ' Provisional Y state. The Y motor index check below can change it, and the Is600 check
        ' after the fill enforces it again.
        If Is600 = True Then btnY.Enabled = False Else btnY.Enabled = True

        If FEED_LEFT_TO_RIGHT = True Then
            PictureBox1.Image = My.Resources.RF1100_500_F_X_Left
        Else
            PictureBox1.Image = My.Resources.RF1100_500_F_X_Right
        End If

        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = True
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False

        ' Both door-machine versions use mBackX for the fields and mBackY for the Y check. For
        ' example, on vDoorMachine with mBackY = -1, the offset controls appear even if mFY is a
        ' valid index.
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
            ' The offset comes from the same motor as the other fields in this branch, with 0
            ' passed as the NullCheckSingle fallback.
            txtYOffset.Text = NullCheckSingle(YOffset(mBackX), 0)

            If mBackY = -1 Then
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
            txtYOffset.Text = NullCheckSingle(YOffset(mFX), 0)

            If mFY = -1 Then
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
        End If

        btnX.Enabled = True
        ' Repeats the Is600 override after either branch, so a 600 machine never leaves btnY
        ' enabled.
        If Is600 = True Then btnY.Enabled = False
        btnZ.Enabled = True
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ShowToolIndexAndMaximum()

        ' Recolours every station and axis button, so the previous selection's colours are cleared
        ' whichever one it was.
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.Green
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.Black
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        bLoading = False
        WhitenTextboxes()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Call SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Selects the bottom station, reading every field from mBX and the Y check from mBY.
    ''' </summary>
    Private Sub btnBottom_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom.Click
        On Error GoTo PROC_ERR

        If TxtEdited.Count > 0 Then

            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case vbYes
                    Call btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    Call WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If

        ' Held True from here until the boxes and colours are set.
        bLoading = True

        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = False

        If bHasMiter = True OrElse RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            btnMiter.Enabled = True
        Else
            btnMiter.Enabled = False
        End If
        ' Provisional Y state; the mBY check and the later Is600 line decide the final value.
        If Is600 = True Then btnY.Enabled = False Else btnY.Enabled = True

        If FEED_LEFT_TO_RIGHT = True Then
            PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
        Else
            PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
        End If

        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = True
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False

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
        txtYOffset.Text = NullCheckSingle(YOffset(mBX), 0)

        ' A mBY value of -1 disables btnY and shows the offset box and button. Any other value
        ' hides them and enables btnY.
        If mBY = -1 Then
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

        btnX.Enabled = True
        ' Is600 wins over the mBY check above.
        If Is600 = True Then btnY.Enabled = False
        btnZ.Enabled = True
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ShowToolIndexAndMaximum()

        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.Green
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.Black
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        ' Cleared before WhitenTextboxes, as in the other station handlers.
        bLoading = False
        WhitenTextboxes()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Call SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub
End Class
