' Handles this jog control's operator buttons for the Z heads, saw mode, bevel drive and gripper.
' The jog buttons never move a motor themselves. MouseDown picks a motor into the shared JogMotor,
' from the head flags or as the gripper, and sets JogDir to -1 or 1. MouseUp sets JogDir to 0,
' leaving the motion to code that reads these fields. The velocity, RPM and gripper-move buttons
' share one pattern: disable the button, seed frmKeypad.sValue with the current text, show the
' keypad modally, read sValue back, then re-enable the button on both the normal and the error
' path. Gripper moves and homing call Yas1 directly and check Stop_Button(0) and SystemHalt after
' the motion call returns.
Partial Public Class ctlJogAxis1400
    Inherits BaseUC


    ''' <summary>
    ''' Select Case True takes the first true flag in the order top, front, bottom, back. If none is
    ''' set, for example after btnBevelDrive_Click, no motor is chosen (JogMotor -1), so the tick
    ''' jogs nothing.
    ''' </summary>
    Private Sub btnZNeg_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select
        ' JogDir is set to -1 even when JogMotor was set to -1, so the direction is recorded with
        ' no motor chosen.
        JogDir = -1
    End Sub

    ''' <summary>
    ''' With no Case Else, a release while no head flag is set leaves JogMotor at whatever it held
    ''' before, for example mGripper after a gripper jog; only JogDir changes.
    ''' </summary>
    Private Sub btnZNeg_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
        End Select
        JogDir = 0
    End Sub

    ''' <summary>
    ''' Same as btnZNeg_MouseDown but with JogDir 1, and the same flag order applies: with
    ''' topClicked and frontClicked both True, mTZ is chosen.
    ''' </summary>
    Private Sub btnZPos_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select
        JogDir = 1
    End Sub

    ''' <summary>
    ''' Clearing JogDir to 0 is what ends the jog; the motor reselection only matters when a head
    ''' flag is set.
    ''' </summary>
    Private Sub btnZPos_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
        End Select
        JogDir = 0
    End Sub

    Private Sub btnVelocityStroke_Click(sender As System.Object, _
            e As System.EventArgs) _
            Handles btnVelocityStroke.Click
        '*********************************************************
        '* Description: To Adjust the Vel of the X axis
        '* Parameters:
        '* Returns:
        '*********************************************************
        On Error GoTo modErr
        ' Disabled for the whole edit; every exit path, including modErr, re-enables it.
        btnVelocityStroke.Enabled = False
        frmKeypad.sValue = txtVelocityStroke.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        'get value from form and check for setting too high
        Dim NewVelocity As Double
        ' Val reads only the leading number, so "12abc" gives 12 and "abc" gives 0, which the 0.1
        ' minimum then rejects.
        NewVelocity = Val(frmKeypad.sValue)
        ' Both limits are inclusive: with Vel(mStroke) = 20, an entry of 20 is stored, 20.5 shows
        ' the TOO FAST box, and 0.1 itself passes.
        If NewVelocity > Vel(mStroke) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mStroke), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf NewVelocity < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            strokeVelocity = NewVelocity
        End If
        ' Rewritten on every path, so after a rejected entry the box shows the previous
        ' strokeVelocity again rather than the typed value.
        txtVelocityStroke.Text = Format(strokeVelocity, UoMformat)
        btnVelocityStroke.Enabled = True
        Exit Sub
modErr:
        ' A failure in the keypad or the conversion lands here; re-enabling the button lets the
        ' operator try again.
        SafelyDisplayError(Err.Description)
        btnVelocityStroke.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnDrillVelocity_Click(sender As System.Object, _
           e As System.EventArgs) _
           Handles btnDrillVelocity.Click
        '*********************************************************
        '* Description: To Adjust the Vel of the X axis
        '* Parameters:
        '* Returns:
        '*********************************************************
        On Error GoTo modErr
        btnDrillVelocity.Enabled = False
        frmKeypad.sValue = txtDrillVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        'get value from form and check for setting too high
        Dim NewVelocity As Double
        NewVelocity = Val(frmKeypad.sValue)
        ' The drill speed is capped by the top X axis maximum Vel(mTX) rather than by a motor of
        ' its own.
        If NewVelocity > Vel(mTX) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mTX), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf NewVelocity < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            drillVelocity = NewVelocity
        End If
        ' As with the stroke speed, the box falls back to the stored drillVelocity when the entry
        ' is rejected.
        txtDrillVelocity.Text = Format(drillVelocity, UoMformat)
        btnDrillVelocity.Enabled = True
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        btnDrillVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnPusherVelocity_Click(ByVal sender As System.Object, _
             ByVal e As System.EventArgs) Handles btnPusherVelocity.Click
        '*******************************
        'To Adjust the Velocity of the Pusher
        '*******************************
        On Error GoTo modErr
        btnPusherVelocity.Enabled = False
        frmKeypad.sValue = txtPusherVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        'get value from form and check for setting too high
        Dim NewVelocity As Double
        NewVelocity = Val(frmKeypad.sValue)
        ' Same bounds as the other speeds: at most Vel(mPusher), at least 0.1, otherwise
        ' pusherVelocity is left unchanged.
        If NewVelocity > Vel(mPusher) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mPusher), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf NewVelocity < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            pusherVelocity = NewVelocity
        End If
        txtPusherVelocity.Text = Format(pusherVelocity, UoMformat)

        btnPusherVelocity.Enabled = True
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        btnPusherVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True unless Position lies outside MinDim(Motor) to MaxDim(Motor). Both ends are
    ''' allowed, so with MinDim 0 and MaxDim 100, a value of 100 passes and 100.5 fails. On a
    ''' failure the operator is shown the axis name and the broken limit through OPTMSG before False
    ''' is returned.
    ''' </summary>
    Private Function CheckMoveTo(ByVal Motor As Integer, ByVal Position As Single) As Boolean
        CheckMoveTo = True
        Dim msg As String
        If Position < MinDim(Motor) Then
            msg = GetMotorName(AXIS_NAME(Motor)) & " Position is too Small! Must be larger than " & Format(MinDim(Motor), UoMformat)
            Call OPTMSG(msg)
            CheckMoveTo = False
            Exit Function
        ElseIf Position > MaxDim(Motor) Then
            msg = GetMotorName(AXIS_NAME(Motor)) & " Position is too Large! Must be smaller than " & Format(MaxDim(Motor), UoMformat)
            Call OPTMSG(msg)
            CheckMoveTo = False
            Exit Function
        End If
    End Function


    ''' <summary>
    ''' Bevel and miter modes exclude each other. Each click sets its own flag, clears the other,
    ''' greys the other button and disables itself, so only the inactive mode can be clicked.
    ''' </summary>
    Private Sub btnBevelSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnBevelSaw.Click
        btnMiterSaw.BackColor = Color.DimGray
        btnMiterSaw.ForeColor = Color.White
        btnBevelSaw.BackColor = Color.Green
        btnBevelSaw.ForeColor = Color.Black
        bevelClicked = True
        miterClicked = False
        btnBevelSaw.Enabled = False
        btnMiterSaw.Enabled = True

        ' Bevel mode labels the stroke axis X on blue; miter mode shows Z on green.
        lblStroke.BackColor = Color.Blue
        lblStroke.Text = "X"
        picSaw.Image = My.Resources.RF1350_600_1
    End Sub


    Private Sub btnMiterSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnMiterSaw.Click
        btnMiterSaw.BackColor = Color.Green
        btnMiterSaw.ForeColor = Color.Black
        btnBevelSaw.BackColor = Color.DimGray
        btnBevelSaw.ForeColor = Color.White
        miterClicked = True
        bevelClicked = False
        btnMiterSaw.Enabled = False
        btnBevelSaw.Enabled = True

        lblStroke.BackColor = Color.Green
        lblStroke.Text = "Z"

        ' The miter picture depends on feed direction, which the bevel picture ignores.
        If FEED_LEFT_TO_RIGHT Then
            picSaw.Image = My.Resources.RF345_500_L2
        Else
            picSaw.Image = My.Resources.RF345_500_R2
        End If

    End Sub

    ''' <summary>
    ''' All four head flags are cleared and bevelDriveClicked is set. The four head buttons are
    ''' re-enabled and drawn grey so any head can be picked next, while the bevel drive button is
    ''' disabled as the active one.
    ''' </summary>
    Private Sub btnBevelDrive_Click(sender As System.Object, e As System.EventArgs) Handles btnBevelDrive.Click

        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = False
        bevelDriveClicked = True

        btnBevelDrive.BackColor = Color.Green
        btnBevelDrive.ForeColor = Color.Black
        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White
        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White
        btnBack.BackColor = Color.DimGray
        btnBack.ForeColor = Color.White

        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = True
        btnBevelDrive.Enabled = False

        lblFabPosition.Text = "TOP"
    End Sub

    Private Sub btnBevelRPM_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnBevelRPM.Click
        '*******************************
        'to change the rpm of the bevel Drive
        '*******************************
        On Error GoTo modErr
        btnBevelRPM.Enabled = False
        frmKeypad.sValue = txtBevelRPM.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        'get value from form and set global variable
        Dim NewVelocity As Double
        ' Unlike the velocity handlers, the value is stored with no upper or lower bound, so an
        ' entry of 0 or a negative number is kept as bevelDriveRPM.
        NewVelocity = Val(frmKeypad.sValue)
        bevelDriveRPM = NewVelocity
        txtBevelRPM.Text = Format(bevelDriveRPM, UoMformat)
        btnBevelRPM.Enabled = True
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        btnBevelRPM.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnEnableBevel_Click(sender As System.Object, e As System.EventArgs) Handles btnEnableBevel.Click
        ' The caption is the only record of the servo state here. A caption containing DISABLE
        ' means the servo was last switched on, so the click turns it off and flips the caption.
        ' ToUpper makes the test case-insensitive.
        If btnEnableBevel.Text.ToUpper.Contains("DISABLE") Then
            Yas1.YasServoON(mBevelDrive, False)
            btnEnableBevel.Text = "ENABLE BEVEL"
        Else
            Yas1.YasServoON(mBevelDrive, True)
            btnEnableBevel.Text = "DISABLE BEVEL"
        End If
    End Sub

    Private Sub btnClampsOn_Click(sender As System.Object, e As System.EventArgs) Handles btnClampsOn.Click
        ' Chooses by caption: a caption such as "CLAMPS ON" contains ON, while "CLAMPS OFF" does
        ' not. The caption is not changed here, so repeated clicks take the same branch.
        If btnClampsOn.Text.ToUpper.Contains("ON") Then
            ' The servo is switched on before the jog at 50 starts; on the other branch the jog is
            ' set to 0 before the servo is switched off.
            Yas1.YasServoON(mBevelDrive, True)
            Yas1.SMJog(mBevelDrive, 50!)
        Else
            Yas1.SMJog(mBevelDrive, 0)
            Yas1.YasServoON(mBevelDrive, False)
        End If

    End Sub

    ''' <summary>
    ''' Jogging the gripper overrides any head choice. JogMotor stays mGripper until another jog
    ''' button is pressed.
    ''' </summary>
    Private Sub btnGripperNeg_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnGripperNeg.MouseDown
        ' Only the two shared jog fields are written, so the error handler is reached only if that
        ' assignment fails.
        On Error GoTo modErr
        '******************************************************
        ' To Jog the Gripper in the Negative Direction
        '******************************************************
        JogMotor = mGripper
        JogDir = -1
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same as the negative gripper button but with JogDir 1.
    ''' </summary>
    Private Sub btnGripperPos_MouseDown(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnGripperPos.MouseDown
        On Error GoTo modErr
        '******************************************************
        ' To Jog the Gripper in the Positive Direction
        '******************************************************
        JogMotor = mGripper
        JogDir = 1
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' MouseUp names mGripper again, so the stop applies to the gripper even if JogMotor was
    ''' changed while the button was held.
    ''' </summary>
    Private Sub btnGripperNeg_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnGripperNeg.MouseUp
        On Error GoTo modErr
        '*******************************************************
        ' to stop the Jog of the Gripper motor
        '********************************************************
        JogMotor = mGripper
        JogDir = 0
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same stop as the negative gripper release.
    ''' </summary>
    Private Sub btnGripperPos_MouseUp(eventSender As Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnGripperPos.MouseUp
        On Error GoTo modErr
        '*******************************************************
        ' to stop the Jog of the Gripper motor
        '********************************************************
        JogMotor = mGripper
        JogDir = 0
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub


    Private Sub btnGripperMove_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles btnGripperMove.Click
        '******************************************************
        'To Move the Gripper Motor
        '******************************************************
        btnGripperMove.Enabled = False
        ' The button is disabled before On Error is armed; any error after this point still
        ' re-enables it at modErr.
        On Error GoTo modErr
        ' A halt left over from earlier is cleared first, so only a halt raised during this move
        ' aborts the steps below.
        If SystemHalt = True Then
            SystemHalt = False
        End If
        frmKeypad.sValue = lblGripperPos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' The comparison is on text. An unchanged entry does nothing, but "5" against a label of
        ' "5.000" counts as a change and goes on to a move.
        If frmKeypad.sValue <> lblGripperPos.Text Then
            ' sValue is converted to Single for CheckMoveTo. Text that cannot convert raises an
            ' error and ends at modErr with no move made.
            If CheckMoveTo(mGripper, frmKeypad.sValue) = False Then
                btnGripperMove.Enabled = True
                Exit Sub
            End If
            ' The label takes the target before the move, so after a stop or halt it shows the
            ' requested position, not the reached one.
            lblGripperPos.Text = frmKeypad.sValue
            ' The V clamp is switched on only for targets below GripperOutsidePos. With
            ' GripperOutsidePos 10, a target of 8 turns it on and a target of 12 does not.
            If frmKeypad.sValue < GripperOutsidePos Then
                Call Yas1.Turn_On_GripperVClamp()
            End If
            'SMMove and check stop condition or halt condition
            Yas1.SMMove(Val(frmKeypad.sValue), mGripper, False)
            ' A stop or halt returns here with the V clamp left as it was.
            If Stop_Button(0) = True Then
                btnGripperMove.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnGripperMove.Enabled = True
                Exit Sub
            End If
            'If no Stop and no Halt then turn off Gripper Vclamp
            If Yas1.SMPosition(mGripper, False) >= GripperOutsidePos Then
                Yas1.Turn_Off_GripperVClamp()
            End If
        End If

        btnGripperMove.Enabled = True
        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        btnGripperMove.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnHomeGripper_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnHomeGripper.Click
        '********************************
        'To Home the Gripper Axis
        '********************************
        On Error GoTo modErr
        btnHomeGripper.Enabled = False

        ' In Demo mode homing is skipped and the button is simply re-enabled.
        If Demo Then
            btnHomeGripper.Enabled = True
            Exit Sub
        End If

        ' A True result from Yas1.SMStop(0) cancels the homing before any motion or cursor change.
        If Yas1.SMStop(0) Then
            btnHomeGripper.Enabled = True
            Exit Sub
        End If
        ' Cleared only here, after the early exits, so the halt checked below is one raised during
        ' SMHome.
        SystemHalt = False

        ' Every exit after this point resets the cursor to Default.
        frmMain.Cursor = Cursors.WaitCursor

        ' The position timer rests while the gripper homes, as during its own tick.
        tmrJog.Enabled = False
        Yas1.SMHome(mGripper, False)
        tmrJog.Enabled = True

        'If Stop Button hit then exit
        If Stop_Button(0) Then
            btnHomeGripper.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        'If Halted then exit
        If SystemHalt Then
            ' A halt during homing is passed on to Halt_ALL_Runs before the handler leaves.
            Halt_ALL_Runs()
            btnHomeGripper.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
        End If

        'If Not Halt and Not Stop set Flags to WayPoint2 conditions
        If Input_Array(GRIPPER_V_RETRACTED) = True Then
            Yas1.TurnOffOutput(GRIPPER_V_CLAMP)
        End If

        btnHomeGripper.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
modErr:
        SafelyDisplayError(Err.Description)
        btnHomeGripper.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub btnGripperVelocity_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnGripperVelocity.Click
        '*********************************************************
        '* Description: To Adjust the Vel of the x axis
        '* Parameters:
        '* Returns:
        '*********************************************************
        On Error GoTo modErr
        btnGripperVelocity.Enabled = False
        frmKeypad.sValue = txtGripperVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        'get value from form and check for setting too high
        Dim NewVelocity As Double
        NewVelocity = Val(frmKeypad.sValue)
        ' Capped by Vel(mGripper). With a maximum of 5, an entry of 5 is stored, while 6 shows the
        ' TOO FAST box and GripperVelocity keeps its old value.
        If NewVelocity > Vel(mGripper) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mGripper), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf NewVelocity < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            GripperVelocity = NewVelocity
        End If
        ' The box always shows the stored GripperVelocity, so a rejected entry reverts on screen.
        txtGripperVelocity.Text = Format(GripperVelocity, UoMformat)
        btnGripperVelocity.Enabled = True
        Exit Sub
modErr:

        ' Re-enables the button after a keypad or conversion failure, as the other velocity
        ' handlers do.
        SafelyDisplayError(Err.Description)
        btnGripperVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

End Class
