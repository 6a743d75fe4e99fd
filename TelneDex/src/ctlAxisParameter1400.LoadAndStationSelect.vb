' Switches the axis-parameter panel between the pusher, front, bottom and back sections of the
' machine, and loads the chosen section's motion values into one shared set of text boxes. Load
' registers the control, starts an empty edit history and then opens on the pusher by calling
' btnPusher_Click. Each section handler first offers to save the edits counted in TxtEdited
' through btnUpdate_Click, because the same boxes are about to be overwritten. It then keeps
' bLoading True while it resets the buttons and refills the boxes from per-axis arrays at the
' section's axis index, and afterwards calls WhitenTextboxes. An axis index of -1 marks an axis
' the machine lacks, and it disables buttons, picks pictures and decides whether the Y offset box
' is shown.
Imports System.IO.Ports
Imports System.Math
Imports YDEVICE
Imports YMOTION_COMPONENT

Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    ''' <summary>
    ''' Publishes this instance and its bottom menu, then opens on the pusher as btnPusher does.
    ''' </summary>
    Private Sub ctlAxisParameter1400_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This handler has no Resume, so an error in any step below shows its message and ends
        ' Load. For example, if CreateDataView fails, WhitenTextboxes and the pusher selection
        ' never run.
        On Error GoTo PROC_ERR

        CurctlAxisParameters1400 = Me
        BottomMenu = tlpBottomMenu
        ' The edit history StoreEdits adds to, new and empty on each load as ctlAxisParameter1's.
        dvEdits = CreateDataView("MotorName, FieldName, OldValue, NewValue, DateModified", "S,S,D,D,S")

        ' The designer's texts raised TextChanged while the controls were made: they are no edits.
        WhitenTextboxes()
        ' Calls the pusher handler directly instead of waiting for a click, so the control opens
        ' showing the pusher's values and picture. It runs after WhitenTextboxes, and the handler
        ' ends with its own WhitenTextboxes call.
        btnPusher_Click(btnPusher, EventArgs.Empty)
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Selects the front section. It loads the values of the front X axis (mFX), marks X as the
    ''' chosen axis and picks a picture from RhinoVersion and mFY.
    ''' </summary>
    Private Sub btnFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront.Click
        On Error GoTo ErrLine
        ' Pending edits belong to the section now shown. Yes saves them through btnUpdate_Click
        ' before the refill below overwrites the boxes. No whitens the boxes and lets the refill
        ' discard the edits. Cancel leaves the current section as it is.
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
        ' bLoading stays True while the buttons and boxes below are reset, and it is cleared only
        ' after every box has been refilled.
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = False
        btnBottom.Enabled = True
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
        ' Only v1100 and v1400 enable miters here, so on other versions btnMiter keeps whatever
        ' state it already had.
        Select Case RhinoVersion
            Case RV.v1100, RV.v1400
                btnMiter.Enabled = True 'Miters available for these machines
        End Select
        ' On a v1400, mFY = -1 (no front Y axis) selects the FT21 picture and any other value
        ' selects FT31. Other versions choose their picture by feed direction instead.
        If RhinoVersion = RV.v1400 Then
            If mFY = -1 Then
                PictureBox1.Image = My.Resources.RF1400_500_FT21_X
            Else
                PictureBox1.Image = My.Resources.RF1400_500_FT31_X
            End If
        Else
            If FEED_LEFT_TO_RIGHT = True Then   'ver 1.6.5.97 
                PictureBox1.Image = My.Resources.RF1100_500_F_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_F_X_Right
            End If
        End If
        ' The section flags are set after SetAllButtonsToFalse, so that call cannot undo them.
        ' xBtnClicked goes with the green btnX set below.
        SetAllButtonsToFalse()
        xBtnClicked = True
        frontClicked = True
        ' All eleven boxes read the same slot, mFX, of their arrays, so they always show one
        ' motor's settings together.
        txtHomeVelocity.Text = CStr(Home_Velocity(mFX))
        txtMoveVelocity.Text = CStr(Vel(mFX))
        txtAcceleration.Text = CStr(accel(mFX))
        txtTorqueLimit.Text = CStr(Move_Strength(mFX))
        txtHomeTorque.Text = CStr(Home_Strength(mFX))
        txtMinimum.Text = CStr(MinDim(mFX))
        txtMaximum.Text = CStr(MaxDim(mFX))
        txtCalibration.Text = CStr(YasCalibration(mFX))
        txtToolIndex.Text = CStr(ToolIndex(mFX))
        txtTolerance.Text = CStr(Tol(mFX))
        txtYOffset.Text = CStr(NullCheckSingle(YOffset(mFX), 0))   'ver 1.6.5.104
        btnX.Enabled = True
        ' With no front Y axis (mFY = -1), btnY is disabled and the Y offset box and button are
        ' shown and editable in its place. With a Y axis, the offset box is hidden and btnY is
        ' enabled.
        If mFY = -1 Then   'ver 1.6.5.92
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
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        ' The chosen section button turns Green with Black text and the others turn DimGray with
        ' White text. btnX is Green because X is the axis shown.
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.Green
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.Black
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        ' bLoading is cleared before WhitenTextboxes. The last three checks come after the blanket
        ' enables above, so a section whose axis is -1 ends disabled: with mTZ = -1, btnTop is
        ' False despite btnTop.Enabled = True earlier.
        bLoading = False
        WhitenTextboxes()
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
    ''' Selects the bottom section. It follows the steps of btnFront_Click but reads the bottom axes
    ''' mBX and mBY, and it enables the gripper and unloader buttons without checking
    ''' OffloaderSystem.
    ''' </summary>
    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom.Click
        On Error GoTo ErrLine
        ' This is the same save prompt as in btnFront_Click. It must come before the boxes are
        ' refilled with the bottom axis values, or the pending edits would be lost before they
        ' could be saved.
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
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnUnloader.Enabled = True
        btnGripper.Enabled = True
        btnBottom.Enabled = False
        If mBackX = -1 Then 'Older machines
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnBevelSaw.Enabled = True
        btnDrive.Text = "ZZ"
        ' mBY = -1 replaces btnY with the Y offset box, as mFY does for the front, and on a v1400
        ' it also selects the BT21 picture over BT31.
        If mBY = -1 Then   'ver 1.6.5.92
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
        Select Case RhinoVersion
            Case RV.v1100, RV.v1400
                btnMiter.Enabled = True
        End Select
        If RhinoVersion = RV.v1400 Then
            If mBY = -1 Then
                PictureBox1.Image = My.Resources.RF1400_500_BT21_X
            Else
                PictureBox1.Image = My.Resources.RF1400_500_BT31_X
            End If
        Else
            If FEED_LEFT_TO_RIGHT = True Then   'ver 1.6.5.97 
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Left
            Else
                PictureBox1.Image = My.Resources.RF1100_500_B_X_Right
            End If
        End If
        SetAllButtonsToFalse()
        xBtnClicked = True
        bottomClicked = True
        ' Every box reads slot mBX, the bottom X axis, including txtYOffset. So the offset shown
        ' when mBY = -1 belongs to the bottom X motor.
        txtHomeVelocity.Text = CStr(Home_Velocity(mBX))
        txtMoveVelocity.Text = CStr(Vel(mBX))
        txtAcceleration.Text = CStr(accel(mBX))
        txtTorqueLimit.Text = CStr(Move_Strength(mBX))
        txtHomeTorque.Text = CStr(Home_Strength(mBX))
        txtMinimum.Text = CStr(MinDim(mBX))
        txtMaximum.Text = CStr(MaxDim(mBX))
        txtCalibration.Text = CStr(YasCalibration(mBX))
        txtToolIndex.Text = CStr(ToolIndex(mBX))
        txtTolerance.Text = CStr(Tol(mBX))
        txtYOffset.Text = CStr(NullCheckSingle(YOffset(mBX), 0))    'ver 1.6.5.104
        btnX.Enabled = True
        btnZ.Enabled = True
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.Green
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.Black
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        ' These checks undo the blanket enables above for any section whose axis is -1. Here they
        ' run while bLoading is still True.
        If mTZ = -1 Then btnTop.Enabled = False
        If mFX = -1 Then btnFront.Enabled = False
        If mBZ = -1 Then btnBottom.Enabled = False
        bLoading = False
        WhitenTextboxes()
        Exit Sub
ErrLine:
        SafelyDisplayError(Err.Description, "")
        ' After the message, execution carries on with the next statement. A box whose value
        ' lookup failed keeps its old text, and the rest of the section still loads.
        Resume Next
    End Sub

    ''' <summary>
    ''' Selects the back clamp section and reads the mBackX and mBackY axes. Unlike the front and
    ''' bottom handlers, it enables miters, the gripper and the unloader with no version or
    ''' OffloaderSystem check.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        On Error GoTo ErrLine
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
        bLoading = True
        btnUnloader.Enabled = True
        btnGripper.Enabled = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = False
        btnMiter.Enabled = True
        btnBevelSaw.Enabled = True
        btnDrive.Text = "XX"
        ' On v1100 the picture is left as it was. v1400 and every other version choose BK21 when
        ' mBackY = -1 and BK31 otherwise.
        Select Case RhinoVersion
            Case RV.v1100
                btnMiter.Enabled = True 'Miters available for these machines
            Case RV.v1400
                btnMiter.Enabled = True 'Miters available for these machines
                If mBackY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_BK21_X
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_BK31_X
                End If
            Case Else
                If mBackY = -1 Then
                    PictureBox1.Image = My.Resources.RF1400_500_BK21_X 'ver 1.6.5.97
                Else
                    PictureBox1.Image = My.Resources.RF1400_500_BK31_X
                End If
        End Select
        ' backClicked and xBtnClicked are set after SetAllButtonsToFalse. btnDrive is hidden only
        ' after these flags, whereas the other handlers hide it first.
        SetAllButtonsToFalse()
        xBtnClicked = True
        backClicked = True
        btnDrive.Visible = False 'ver 1.6.5.79
        ' All eleven boxes read slot mBackX. txtYOffset therefore shows the back X axis's offset
        ' whenever mBackY = -1 makes the box visible.
        txtHomeVelocity.Text = CStr(Home_Velocity(mBackX))
        txtMoveVelocity.Text = CStr(Vel(mBackX))
        txtAcceleration.Text = CStr(accel(mBackX))
        txtTorqueLimit.Text = CStr(Move_Strength(mBackX))
        txtHomeTorque.Text = CStr(Home_Strength(mBackX))
        txtMinimum.Text = CStr(MinDim(mBackX))
        txtMaximum.Text = CStr(MaxDim(mBackX))
        txtCalibration.Text = CStr(YasCalibration(mBackX))
        txtToolIndex.Text = CStr(ToolIndex(mBackX))
        txtTolerance.Text = CStr(Tol(mBackX))
        txtYOffset.Text = CStr(NullCheckSingle(YOffset(mBackX), 0))     'ver 1.6.5.104
        btnX.Enabled = True
        If mBackY = -1 Then   'ver 1.6.5.92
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
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True 'ver 1.6.5.90
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True 'ver 1.6.5.90
        btnX.BackColor = Color.Green 'ver 1.6.5.90
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.Green 'ver 1.6.5.90
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.Black
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        ' Section buttons whose axis is -1 are disabled again after the blanket enables above. The
        ' same three checks run once more after WhitenTextboxes.
        If mTZ = -1 Then btnTop.Enabled = False
        If mFX = -1 Then btnFront.Enabled = False
        If mBZ = -1 Then btnBottom.Enabled = False
        bLoading = False
        WhitenTextboxes()
        If mTZ = -1 Then btnTop.Enabled = False
        If mFX = -1 Then btnFront.Enabled = False
        If mBZ = -1 Then btnBottom.Enabled = False
        Exit Sub
ErrLine:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    ''' <summary>
    ''' Selects the pusher section, which Load opens on. The pusher offers no X, Y, Z or R choice,
    ''' so every axis button ends up disabled and grey.
    ''' </summary>
    Private Sub btnPusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusher.Click
        On Error GoTo ErrLine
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
        btnPusher.Enabled = False
        ' The Then branches are empty, so a section whose axis is -1 keeps its current state
        ' instead of being enabled. Here the check guards the enable itself rather than undoing it
        ' afterwards.
        If mTZ = -1 Then
        Else
            btnTop.Enabled = True
        End If
        If mFX = -1 Then
        Else
            btnFront.Enabled = True
        End If
        If mBZ = -1 Then
        Else
            btnBottom.Enabled = True
        End If
        If mBackX = -1 Then 'Older machines without back clamp
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        ' The gripper and unloader are enabled only when OffloaderSystem is True; otherwise they
        ' keep their earlier state.
        If OffloaderSystem = True Then
            btnGripper.Enabled = True
        End If
        If OffloaderSystem = True Then
            btnUnloader.Enabled = True
        End If
        ' btnMiter is enabled for every version here, so the Select below changes nothing.
        btnMiter.Enabled = True
        ' The Y offset box is hidden and is not refilled below, so txtYOffset keeps the text of
        ' the last section shown.
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        btnBevelSaw.Enabled = True
        Select Case RhinoVersion
            Case RV.v1100, RV.v1400
                btnMiter.Enabled = True 'Miters available for these machines
        End Select
        ' The pusher picture depends only on feed direction, never on RhinoVersion.
        If FEED_LEFT_TO_RIGHT = True Then   'ver 1.6.5.97 
            PictureBox1.Image = My.Resources.RhinoPusher_Left
        Else
            PictureBox1.Image = My.Resources.RhinoPusher_Right
        End If
        ' Only pusherClicked is set after SetAllButtonsToFalse. xBtnClicked is not set, which
        ' matches the disabled, grey axis buttons.
        SetAllButtonsToFalse()
        pusherClicked = True
        ' Ten boxes read slot mPusher, and txtYOffset is the only one not refilled from it.
        txtHomeVelocity.Text = CStr(Home_Velocity(mPusher))
        txtMoveVelocity.Text = CStr(Vel(mPusher))
        txtAcceleration.Text = CStr(accel(mPusher))
        txtTorqueLimit.Text = CStr(Move_Strength(mPusher))
        txtHomeTorque.Text = CStr(Home_Strength(mPusher))
        txtMinimum.Text = CStr(MinDim(mPusher))
        txtMaximum.Text = CStr(MaxDim(mPusher))
        txtCalibration.Text = CStr(YasCalibration(mPusher))
        txtToolIndex.Text = CStr(ToolIndex(mPusher))
        txtTolerance.Text = CStr(Tol(mPusher))
        btnX.Enabled = False
        btnY.Enabled = False
        btnZ.Enabled = False
        btnR.Enabled = False
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True 'ver 1.6.5.90
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True 'ver 1.6.5.90
        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnGripper.BackColor = Color.DimGray
        btnUnloader.BackColor = Color.DimGray
        btnPusher.BackColor = Color.Green
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.DimGray
        btnGripper.ForeColor = Color.White
        btnUnloader.ForeColor = Color.White
        btnPusher.ForeColor = Color.Black
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.White
        ' As in the other handlers, bLoading is cleared before WhitenTextboxes. The pusher's
        ' section enables were already guarded above, so no checks follow.
        bLoading = False
        WhitenTextboxes()
        Exit Sub
ErrLine:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

End Class
