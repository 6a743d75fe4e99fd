''' <summary>
''' Walks an operator through calibrating the saw's miter axis and, when mBevel is not -1, its bevel
''' axis. The steps are: set an origin, cut a test piece at a target angle, enter the angle actually
''' measured, then shift the origin by the difference. The radio buttons choose the axis that every
''' button acts on and renumber the on-screen steps for it. The code shares module-level state
''' (Yas1, mMiter, mBevel, FabRun) with the cutting code. Load publishes this instance in
''' CurctlCalibrateSaw before LoadScreen runs.
''' </summary>
Public Class ctlCalibrateSaw

    Private Sub ctlCalibrateSaw_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CurctlCalibrateSaw = Me

        '03/06/2018
        If mBevel = -1 Then
            rbBevel.Enabled = False
            rbBevel.Checked = False
        End If

        LoadScreen()

    End Sub

    ''' <summary>
    ''' Checking rbMiter raises rbMiter_CheckedChanged, which writes the miter step labels. With a
    ''' bevel axis, the part depth box takes over the target angle row and the controls below move
    ''' down by one textbox height plus 4. For example, a height of 20 moves each control 24 pixels
    ''' relative to where it currently sits.
    ''' </summary>
    Public Sub LoadScreen()
    On Error GoTo ErrHandler '07.26.17

    rbMiter.Checked = True

    btnSetOrigin.Text = "1. SET ORIGIN"

    '02.08.19
    If (Not mBevel = -1) Then

        'shift some items down to make room for part depth textbox and label
        txtPartDepth.Visible = True
        lblPartDepth.Visible = True

        ' Both controls take the target angle row's original Top, so these lines must stay ahead
        ' of the move of txtTargetCutAngle.
        txtPartDepth.Top = txtTargetCutAngle.Top
        lblPartDepth.Top = txtTargetCutAngle.Top

        btnCutPart.Top = btnCutPart.Top + txtTargetCutAngle.Height + 4
        txtTargetCutAngle.Top = txtTargetCutAngle.Top + txtTargetCutAngle.Height + 4
        lblDegrees.Top = lblDegrees.Top + txtTargetCutAngle.Height + 4
        lbl3.Top = lbl3.Top + txtTargetCutAngle.Height + 4

        txtMeasuredCutAngle.Top = txtMeasuredCutAngle.Top + txtTargetCutAngle.Height + 4
        btnAdjustOrigin.Top = btnAdjustOrigin.Top + txtTargetCutAngle.Height + 4

        lbl4.Top = lbl4.Top + txtTargetCutAngle.Height + 4

    End If

    Exit Sub

ErrHandler:
    SafelyDisplayError(Err.Description, "") '7.18.17
    Exit Sub
    Resume
    End Sub

    Private Sub btnCutPart_Click(sender As Object, e As EventArgs) Handles btnCutPart.Click
    On Error GoTo ErrHandler '07.26.17

    ' The control stays disabled with a wait cursor for the whole cut, and every exit below,
    ' including ErrHandler, restores both.
    frmMain.Cursor = Cursors.WaitCursor
    Dim mMsg As String

    Me.Enabled = False

    ' Val returns 0 for empty or non-numeric text, so a blank target cuts at 0.
    Dim mCutAngle As Double = Val(txtTargetCutAngle.Text)

    ' Resets the run's part length and pre-miter position so the test cut starts from zero.
    FabRun.CurrentPartLength = 0 '02.08.19

    PreMiterPosition = 0 '02.08.19

    If rbMiter.Checked Then

        '02.08.19

        'open rollers
        Yas1.TurnOnOutput(ROLL_S_IN)
        ' Opens the rollers, pauses with Wait(0.3), then turns on both saw clamps before cutting.
        Yas1.TurnOnOutput(ROLL_S_OUT)
        Wait(0.3)

        Yas1.TurnOnOutput(CLAMP_SAW_IN)
        Yas1.TurnOnOutput(CLAMP_SAW_OUT)

        ' When the cut reports False, the code halts all runs and leaves only if a stop signal
        ' (SMStop or Stop_Button) is present. Otherwise it falls through to release the clamps.
        If ExecuteCutorTrim(CSng(mCutAngle), 90, True, False, "MITER", 0, "", -99, False) = False Then

            If Yas1.SMStop(0, False) Or Stop_Button(0) Then

                Halt_ALL_Runs()
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                Exit Sub

            End If

            If SystemHalt Then Stop

        End If

        Yas1.AllClampsOff()

        '06.06.18
        Select Case RhinoVersion

            ' In the miter path the roller door is turned off only for these RhinoVersion values.
            ' The bevel path instead checks bHasDoorMachineCabinet.
            Case RV.v9600, RV.v9600FS, RV.v9700, RV.v9700FS

                Yas1.TurnOffRollerDoor(mRoller4, False, False)

        End Select

        Yas1.YasTriggerJog(SAW_MOTOR, False)

    Else

        '02.08.19
        If Val(txtPartDepth.Text) <= 0 Then

            mMsg = "PLEASE ENTER A VALID PART DEPTH."
            OPTMSG(mMsg, False)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            txtPartDepth.Focus()

            Exit Sub

        End If

        FabRun.PartDepth = Val(txtPartDepth.Text)

        ' The bevel test cut always uses a fixed part height of 4.5.
        FabRun.PartHeight = 4.5 '02.08.19

        'open rollers
        Yas1.TurnOnOutput(ROLL_S_IN)
        Yas1.TurnOnOutput(ROLL_S_OUT)
        Wait(0.3)

        Yas1.TurnOnOutput(CLAMP_SAW_IN)
        Yas1.TurnOnOutput(CLAMP_SAW_OUT)

        If ExecuteCutorTrim(CSng(mCutAngle), 90, True, False, "BEVEL", 0, "", -99, False) = False Then

            If Yas1.SMStop(0, False) Or Stop_Button(0) Then

                Halt_ALL_Runs()
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                Exit Sub

            End If

            If SystemHalt Then Stop

        End If

        Yas1.AllClampsOff()
        If bHasDoorMachineCabinet Then Yas1.TurnOffRollerDoor(mRoller4, False, False)

        '02.08.19
        If Not mBevel = -1 Then

            Yas1.YasTriggerJog(mBevelDrive, False)
            Yas1.SMMove(0.125, mBevelStroke, False, False, 0, False, False, 0)
            Yas1.SMBevelAngleMove(180)

        End If

    End If

    ' This is also reached when ExecuteCutorTrim returned False without any stop signal.
    mMsg = "CUT COMPLETE"
    OPTMSG(mMsg, False)

    Me.Enabled = True
    frmMain.Cursor = Cursors.Default

    Exit Sub

ErrHandler:
    Me.Enabled = True
    frmMain.Cursor = Cursors.Default
    SafelyDisplayError(Err.Description, "") '7.18.17
    Me.Enabled = True
    Exit Sub
    Resume
    End Sub


    Private Sub rbMiter_CheckedChanged(sender As Object, e As EventArgs) Handles rbMiter.CheckedChanged
    On Error GoTo ErrHandler '07.26.17

    ' The handler acts only on the newly checked button. The origin caption reads RE-SET once
    ' home_complete reports the miter axis homed.
    If rbMiter.Checked Then

        If FEED_LEFT_TO_RIGHT Then

            pic1.Image = My.Resources.RF345_500_L2

        Else

            pic1.Image = My.Resources.RF345_500_R2

        End If

        '02.08.19
        If Not Yas1.home_complete(mMiter) Then

            btnSetOrigin.Text = "1. SET ORIGIN"

        Else

            btnSetOrigin.Text = "1. RE-SET ORIGIN"

        End If

        ' Hides the bevel-only controls and numbers the miter steps 1 to 6.
        lblBevelOrigin.Visible = False
        lbl1.Visible = False
        btnDisableMotor.Visible = False

        lbl1.Visible = False
        lbl2.Text = "2. Insert extrusion into the saw window"
        btnCutPart.Text = "3. MAKE CUT AT"
        lbl3.Text = "4. Enter measured angle"
        btnAdjustOrigin.Text = "5. ADJUST ORIGIN"
        lbl4.Text = "6. Repeat steps 2-5 until satisfied with cut"

    End If

    Exit Sub

ErrHandler:
    SafelyDisplayError(Err.Description, "") '7.18.17
    Exit Sub
    Resume
    End Sub

    Private Sub rbBevel_CheckedChanged(sender As Object, e As EventArgs) Handles rbBevel.CheckedChanged
    On Error GoTo ErrHandler '07.26.17

        If rbBevel.Checked Then

        pic1.Image = My.Resources.BevelOriginPosition

        ' The bevel steps are numbered 3 to 8, and lbl1, lblBevelOrigin and the motor button are
        ' shown.
        If Not Yas1.home_complete(mBevel) Then

            btnSetOrigin.Text = "3. SET ORIGIN"

        Else

            btnSetOrigin.Text = "3. RE-SET ORIGIN"

        End If

        lblBevelOrigin.Visible = True

        btnDisableMotor.Visible = True

        lbl1.Visible = True

        lbl2.Text = "4. Insert extrusion into the saw window"

        btnCutPart.Text = "5. MAKE CUT AT"

        lbl3.Text = "6. Enter measured angle"

        btnAdjustOrigin.Text = "7. ADJUST ORIGIN"

        lbl4.Text = "8. Repeat steps 4-7 until satisfied with cut"

    End If

    Exit Sub

ErrHandler:
    SafelyDisplayError(Err.Description, "") '7.18.17
    Exit Sub
    Resume
    End Sub

    Private Sub btnSetOrigin_Click(sender As Object, e As EventArgs) Handles btnSetOrigin.Click

    On Error GoTo ErrHandler '07.26.17

    frmMain.Cursor = Cursors.WaitCursor
    Me.Enabled = False
    ' The miter origin comes from homing the axis. The bevel origin is instead assigned the value
    ' 180 through YasSetOrigin.
    If rbMiter.Checked Then

        Yas1.SMHome(mMiter, True)

    Else

        Yas1.YasSetOrigin(mBevel, 180)

    End If

    Dim mMsg As String = "ORIGIN SET"
    OPTMSG(mMsg, False)

    frmMain.Cursor = Cursors.Default
    Me.Enabled = True

    Exit Sub

ErrHandler:
    frmMain.Cursor = Cursors.Default
    Me.Enabled = True
    SafelyDisplayError(Err.Description, "") '7.18.17
    Exit Sub
    Resume
    End Sub

    Private Sub btnAdjustOrigin_Click(sender As Object, e As EventArgs) Handles btnAdjustOrigin.Click
    On Error GoTo ErrHandler '07.26.17

    Dim mError As Double
    Dim mBevError As Double

    ' Only the measured angle is validated; a non-numeric target is read by Val as 0.
    If Not IsNumeric(txtMeasuredCutAngle.Text) Then
        OPTMSG("PLEASE ENTER A VALID MEASURED ANGLE.", False)
        txtMeasuredCutAngle.Focus()
        Exit Sub
    End If

    If rbMiter.Checked Then

        ' The error is measured minus target, added to the axis's read position and set as the new
        ' origin. For example, target 45, measured 45.5 and read 45.0 passes 45.5 to YasSetOrigin.
        mError = Val(txtMeasuredCutAngle.Text) - Val(txtTargetCutAngle.Text)
        Yas1.YasSetOrigin(mMiter, Yas1.YasReadPosition(mMiter, False) + mError)

    Else

        mBevError = Val(txtMeasuredCutAngle.Text) - Val(txtTargetCutAngle.Text)
        Yas1.YasSetOrigin(mBevel, Yas1.YasReadPosition(mBevel, False) + mBevError)

    End If

    Dim mMsg As String = "ORIGIN CHANGE COMPLETE"
    OPTMSG(mMsg, False)

    Exit Sub

ErrHandler:
    SafelyDisplayError(Err.Description, "") '7.18.17
    Exit Sub
    Resume
    End Sub

    Private Sub btnDisableMotor_Click(sender As Object, e As EventArgs) Handles btnDisableMotor.Click

    Dim mMsg As String

    ' The button's own text is the only record of the servo state. Text containing DISABLE in any
    ' case turns the bevel servo off; anything else turns it back on.
    If btnDisableMotor.Text.ToUpper.Contains("DISABLE") Then
        Yas1.YasServoON(mBevel, False)
        btnDisableMotor.Text = "ENABLE"

        mMsg = "BEVEL ROTATION MOTOR DISABLED"
        OPTMSG(mMsg, False)

    Else

        Yas1.YasServoON(mBevel, True)
        btnDisableMotor.Text = "DISABLE"

        mMsg = "BEVEL ROTATION MOTOR ENABLED"
        OPTMSG(mMsg, False)

    End If


    End Sub


End Class
