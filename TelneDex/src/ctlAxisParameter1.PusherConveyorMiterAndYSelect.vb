' Handlers that switch the axis-parameter editor between the pusher, conveyor, miter and Y-axis
' views. Each click first offers to save pending edits through btnUpdate_Click. It then fills the
' shared parameter text boxes from parallel arrays (Home_Velocity, Vel, accel and the rest), all
' read at one axis index. It also sets the flags that record the current station and axis, and
' recolours the buttons so only the selected one is green. btnY_Click reads the station flags left
' by an earlier station click to decide which Y axis to load, so a station must be selected before
' Y has anything to show.
Imports VB = Microsoft.VisualBasic
Partial Public Class ctlAxisParameter1
    Inherits BaseUC


    ''' <summary>
    ''' Shows the pusher axis parameters, reading every field from the arrays at index mPusher, and
    ''' makes the pusher button the only selected station.
    ''' </summary>
    Private Sub btnPusher_Click(sender As System.Object, e As System.EventArgs) Handles btnPusher.Click
        ' Any runtime error in the handler jumps to ErrHandler; the message is shown and execution
        ' carries on, so a failing field read does not stop the rest of the view from being set
        ' up.
        On Error GoTo ErrHandler

        ' Pending edits are counted in TxtEdited. Yes saves them through the update handler before
        ' switching. No discards them by clearing the edit highlighting. Cancel leaves the current
        ' view untouched.
        If TxtEdited.count > 0 Then
            ' The result is held as a DialogResult but compared with MsgBoxResult members; this
            ' works because the Yes, No and Cancel members of both enums share the same numeric
            ' values.
            Dim iChoice As DialogResult
            iChoice = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iChoice = MsgBoxResult.Yes Then
                Call btnUpdate_Click(Nothing, Nothing)
            ElseIf iChoice = MsgBoxResult.No Then
                WhitenTextboxes()
            ElseIf iChoice = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' bLoading stays True while the text boxes are filled by code and is lowered just before
        ' WhitenTextboxes, marking these changes as loading rather than user edits.
        bLoading = True

        btnConveyor.Enabled = True
        btnPusher.Enabled = False
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' The miter station exists only on door machines, so its button is re-enabled only for
        ' those two versions and keeps its current state otherwise.
        Select Case RhinoVersion
            Case RV.vDoorMachine, RV.vDoorMachineFS
                btnMiter.Enabled = True
        End Select

        ' The picture is mirrored to match the feed direction; the same choice is made in every
        ' handler here.
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.RhinoPusher_Left
        Else
            PictureBox1.Image = My.Resources.RhinoPusher_Right
        End If

        ' The flags work as a single selection. Exactly one station flag is left True so that
        ' later handlers such as btnY_Click know which station is active.
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = True
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False

        ' All ten fields read the same index of parallel arrays, so switching station only means
        ' switching the index constant.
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

        ' The pusher has no selectable X, Y, Z or R axis, so those buttons are disabled. The tool
        ' index box is used here, and the conveyor step box is not.
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ' Undoes the hidden tool index and locked maximum that the door-machine miter view leaves
        ' behind.
        ShowToolIndexAndMaximum()

        ' The selected button is green with black text and all others are DimGray with white text;
        ' the axis buttons only get their back colour changed.
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.Green
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.Black
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        ' Clearing the edit colours after loading leaves the freshly shown values counted as
        ' unedited.
        bLoading = False
        WhitenTextboxes()

        Exit Sub
' Resume Next continues after the statement that raised the error once the message has been shown.
ErrHandler: SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    ''' <summary>
    ''' Same sequence as the pusher handler, but for the conveyor at index mConveyor and with the
    ''' autoloader picture.
    ''' </summary>
    Private Sub btnConveyor_Click(sender As System.Object, e As System.EventArgs) Handles btnConveyor.Click
        On Error GoTo ErrHandler

        If TxtEdited.count > 0 Then
            Dim iChoice As DialogResult
            iChoice = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iChoice = MsgBoxResult.Yes Then
                Call btnUpdate_Click(Nothing, Nothing)
            ElseIf iChoice = MsgBoxResult.No Then
                WhitenTextboxes()
            ElseIf iChoice = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        bLoading = True
        btnConveyor.Enabled = False
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        Select Case RhinoVersion
            Case RV.vDoorMachine, RV.vDoorMachineFS
                btnMiter.Enabled = True
        End Select

        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.Autoloader_Left
        Else
            PictureBox1.Image = My.Resources.Autoloader_Right
        End If
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = True
        stroke45Click = False
        stroke135Click = False

        txtHomeVelocity.Text = Home_Velocity(mConveyor)
        txtMoveVelocity.Text = Vel(mConveyor)
        txtAcceleration.Text = accel(mConveyor)
        txtTorqueLimit.Text = Move_Strength(mConveyor)
        txtHomeTorque.Text = Home_Strength(mConveyor)
        txtMinimum.Text = MinDim(mConveyor)
        txtMaximum.Text = MaxDim(mConveyor)
        txtCalibration.Text = YasCalibration(mConveyor)
        ' The ToolIndex array entry for the conveyor is shown as the conveyor step, not as a tool
        ' index, so the same array slot serves both meanings depending on the station.
        txtConveyorStep.Text = ToolIndex(mConveyor)
        txtTolerance.Text = Tol(mConveyor)

        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        ' The conveyor swaps the two boxes relative to the pusher: the step box and button are
        ' enabled and the tool index box and button are disabled.
        btnConveyorStep.Enabled = True
        btnToolIndex.Enabled = False
        txtConveyorStep.Enabled = True
        txtToolIndex.Enabled = False
        ShowToolIndexAndMaximum()

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.Green
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.Black
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        bLoading = False
        WhitenTextboxes()

        Exit Sub
ErrHandler: SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    ''' <summary>
    ''' On door machines the miter station hides the tool index and locks the maximum; every other
    ''' station shows and unlocks them again.
    ''' </summary>
    Private Sub ShowToolIndexAndMaximum()
        btnToolIndex.Visible = True
        txtToolIndex.Visible = True
        btnMaximum.Enabled = True
        txtMaximum.Enabled = True
    End Sub

    ''' <summary>
    ''' The miter view edits a different axis depending on the machine. Door machines load mRoller1
    ''' with X marked selected; all other versions load mStroke with Z marked selected.
    ''' </summary>
    Private Sub btnMiter_Click(sender As System.Object, e As System.EventArgs) Handles btnMiter.Click
        On Error GoTo ErrHandler

        If TxtEdited.count > 0 Then
            Dim iChoice As DialogResult
            iChoice = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iChoice = MsgBoxResult.Yes Then
                Call btnUpdate_Click(Nothing, Nothing)
            ElseIf iChoice = MsgBoxResult.No Then
                WhitenTextboxes()
            ElseIf iChoice = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' The miter button is disabled here regardless of version, because it is now the selected
        ' station.
        btnMiter.Enabled = False

        ' On door machines this picture is replaced again inside the door-machine branch below, so
        ' it is seen only on other versions.
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.RF345_500_L2
        Else
            PictureBox1.Image = My.Resources.RF345_500_R2
        End If

        ' xBtnClicked and zBtnClicked are not cleared here because the version branch below sets
        ' both of them.
        yBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = True
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = False
        stroke135Click = False

        ' Door-machine check; the same two versions enable the miter button in the other station
        ' handlers.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            xBtnClicked = True
            zBtnClicked = False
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

            ' On door machines the tool index is hidden and the maximum is locked for the roller
            ' axis. ShowToolIndexAndMaximum in the other handlers reverses this.
            btnToolIndex.Visible = False
            txtToolIndex.Visible = False
            btnX.Enabled = True
            btnZ.Enabled = False
            btnX.BackColor = Color.Green
            btnZ.BackColor = Color.DimGray
            btnMaximum.Enabled = False
            txtMaximum.Enabled = False
            btnToolIndex.Enabled = False
            txtMaximum.Enabled = False
            PictureBox1.Image = My.Resources.RF9500_300_Inffed_Outfeed

        Else
            xBtnClicked = False
            zBtnClicked = True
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

            btnX.Enabled = False
            btnZ.Enabled = True
            btnX.BackColor = Color.DimGray
            btnZ.BackColor = Color.Green

        End If

        ' R stays available in both branches and Y is disabled. The tool index button is
        ' re-enabled after the door branch turned it off, so there it ends enabled while still
        ' hidden.
        btnY.Enabled = False
        btnR.Enabled = True
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        btnY.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnMiter.BackColor = Color.Green
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.DimGray
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.Black
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.White
        btnStroke135.ForeColor = Color.White

        ' Unlike the other handlers, the edit colours are cleared before bLoading is lowered.
        WhitenTextboxes()
        bLoading = False

        Exit Sub
ErrHandler: SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    ''' <summary>
    ''' Switches the Y axis within the currently selected station and keeps the station flags as
    ''' they are. With no top, front or bottom flag set, only the axis button colours change and the
    ''' text boxes keep their previous values.
    ''' </summary>
    Private Sub btnY_Click(sender As System.Object, e As System.EventArgs) Handles btnY.Click
        On Error GoTo ErrHandler

        If TxtEdited.count > 0 Then
            Dim iChoice As DialogResult
            iChoice = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iChoice = MsgBoxResult.Yes Then
                Call btnUpdate_Click(Nothing, Nothing)
            ElseIf iChoice = MsgBoxResult.No Then
                WhitenTextboxes()
            ElseIf iChoice = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Only the four axis flags are changed; the station flags are read below to pick the axis
        ' index.
        bLoading = True
        xBtnClicked = False
        yBtnClicked = True
        zBtnClicked = False
        rBtnClicked = False

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.Green
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray

        ' Each station flag is tested separately. Normally only one is set, so only one block
        ' fills the boxes. If several were set, the last matching block would supply the values
        ' shown.
        If topClicked Then
            If FEED_LEFT_TO_RIGHT Then
                PictureBox1.Image = My.Resources.RF1100_500_T_Y_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_T_Y_Right
            End If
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
        ' The front station's Y axis depends on the version. Door machines use mBackY, and every
        ' other version uses mFY, with the same picture in both cases.
        If frontClicked Then
            If FEED_LEFT_TO_RIGHT Then
                PictureBox1.Image = My.Resources.RF1100_500_F_Y_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_F_Y_Right
            End If
            Select Case RhinoVersion
                Case RV.vDoorMachine, RV.vDoorMachineFS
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
                Case Else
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
            End Select

        End If
        ' The bottom station loads its Y values from index mBY.
        If bottomClicked Then
            If FEED_LEFT_TO_RIGHT Then
                PictureBox1.Image = My.Resources.RF1100_500_B_Y_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_B_Y_Right
            End If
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
        ' As in the station handlers, the shown values start out as unedited.
        bLoading = False
        WhitenTextboxes()

        Exit Sub
ErrHandler: SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

End Class
