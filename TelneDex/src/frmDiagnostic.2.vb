''' <summary>
''' Provides a diagnostic window where an operator picks one motor from the global motor settings,
''' then jogs it, homes it, switches its servo, or runs a find-part move to save a new maximum
''' dimension. On load, the combo box and lMotorNumbers are filled in the same order, so the combo
''' index maps straight to a motor number. Selecting an entry sets iCurrentMotor and loads that
''' motor's defaults into the text boxes. Every button handler and the timer act on iCurrentMotor,
''' and the timer keeps polling position, torque and velocity for display.
''' </summary>
Public Class frmDiagnostic
    Dim iCurrentMotor As Integer
    ''' <summary>
    ''' Parallel to cbMotors.Items, where entry i holds the motor number for combo item i, so both
    ''' must always be added together.
    ''' </summary>
    Dim lMotorNumbers As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
        AddHandler btnMoveTo.Click, AddressOf btnMoveTo_Click
    End Sub

    Private Sub frmDiagnostic_Load(sender As Object, e As EventArgs) Handles Me.Load
        Timer1.Enabled = True
        Timer1.Start()
        ' Sorting by motor number makes the combo list appear in motor-number order.
        dvGlobalMotorSettings.Sort = "Motor_Number"
        For i = 0 To dvGlobalMotorSettings.Count - 1
            ' Skips any motor whose upper-cased name contains BEVELDRIVE, BEVELANGLE, DRILL or
            ' SAW, so a name like "Saw Feed" never appears in the list.
            If Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("BEVELDRIVE") And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("BEVELANGLE") And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("DRILL") And Not dvGlobalMotorSettings(i).Item("Motor_Name").ToString.ToUpper.Contains("SAW") Then
                lMotorNumbers.Add(CInt(dvGlobalMotorSettings(i).Item("Motor_Number")))
                cbMotors.Items.Add(dvGlobalMotorSettings(i).Item("Motor_Name"))
            End If
        Next i
        ' Requires at least one motor to survive the filter; selecting index 0 raises
        ' SelectedIndexChanged, which sets iCurrentMotor and fills the defaults.
        cbMotors.SelectedIndex = 0
    End Sub

    Private Sub chkKeepOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkKeepOnTop.CheckedChanged
        If chkKeepOnTop.Checked Then
            Me.BringToFront()
            Me.TopMost = True
            Me.SetTopLevel(True)
        Else
            Me.TopMost = False
        End If
    End Sub

    Private Sub btnZNeg_MouseDown(sender As Object, e As MouseEventArgs) Handles btnNeg.MouseDown
        ' Val returns 0 for text that is not numeric, so an empty velocity box jogs at zero speed.
        Yas1.SMJog(iCurrentMotor, -Val(txtTargetJogVelocity.Text), Val(txtTargetAccel.Text))
    End Sub

    ''' <summary>
    ''' Shared by both jog buttons: releasing either one sends zero velocity and then clears the jog
    ''' trigger.
    ''' </summary>
    Private Sub btnZNeg_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPos.MouseUp, btnNeg.MouseUp
        Yas1.SMJog(iCurrentMotor, 0, 0)
        Yas1.YasTriggerJog(iCurrentMotor, False)
    End Sub

    Private Sub btnZPos_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPos.MouseDown
        Yas1.SMJog(iCurrentMotor, Val(txtTargetJogVelocity.Text), Val(txtTargetAccel.Text))
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' For pusher motors, txtPos shows the reading taken with the flag set to True, while the
        ' other two boxes show the False reading.
        If iCurrentMotor = mPusher Or iCurrentMotor = mPusher2 Then
            txtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, True), 4)
            txtCurrentPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
            txtVirtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
        Else
            txtCurrentPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
            txtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
        End If
        txtFeedbackTorque.Text = NullCheckNum(Yas1.YasReadTorque(iCurrentMotor), 0)
        ' The red colour stays on after torque drops again; only a motor change or Home resets it
        ' to white.
        If Yas1.YasReadTorque(iCurrentMotor) > Move_Strength(iCurrentMotor) Then
            txtFeedbackTorque.BackColor = Color.Red
        End If
        txtFeedbackVel.Text = NullCheckNum(Yas1.ReadVelocity(iCurrentMotor), 0)
    End Sub

    Private Sub cbMotors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMotors.SelectedIndexChanged
        dvGlobalMotorSettings.Sort = "Motor_Number"
        iCurrentMotor = lMotorNumbers(cbMotors.SelectedIndex)
        lblMotor.Text = "Motor #" & iCurrentMotor
        ' The encoder-position box is shown only for pusher motors, and only when RhinoVersion is
        ' none of the three listed versions.
        If (iCurrentMotor = mPusher Or iCurrentMotor = mPusher2) And (Not RhinoVersion = RV.v900_2 And Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoStop_2) Then
            txtVirtPos.Visible = True
            lblEncoderPos.Visible = True
        Else
            txtVirtPos.Visible = False
            lblEncoderPos.Visible = False
        End If
        txtFeedbackTorque.BackColor = Color.White
        txtTargetAccel.Text = accel(iCurrentMotor)
        txtTorqueLimit.Text = Move_Strength(iCurrentMotor)
        txtTargetMoveVelocity.Text = Vel(iCurrentMotor)
        ' The jog default is one fifth of the move velocity, so Vel 100 gives 20.
        txtTargetJogVelocity.Text = Vel(iCurrentMotor) / 5
    End Sub

    Private Sub chkFeedbackOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeedbackOnly.CheckedChanged
        If chkFeedbackOnly.Checked Then
            Me.Width = 350
        Else
            Me.Width = 750
        End If
    End Sub

    Private Sub btnDisableMotor_Click(sender As Object, e As EventArgs) Handles btnDisableMotor.Click
        ' The button caption itself records the servo state, so toggling depends on the caption
        ' text matching exactly "Disable".
        If btnDisableMotor.Text = "Disable" Then
            Yas1.YasServoON(iCurrentMotor, False)
            btnDisableMotor.Text = "Enable"
        Else
            Yas1.YasServoON(iCurrentMotor, True)
            btnDisableMotor.Text = "Disable"
        End If
    End Sub

    Private Sub btnHome_Click(sender As Object, e As EventArgs) Handles btnHome.Click
        Yas1.SMHome(iCurrentMotor, True)
        txtFeedbackTorque.BackColor = Color.White
    End Sub

    Private Sub btnFindMax_Click(sender As Object, e As EventArgs) Handles btnFindMax.Click
        Dim dLastLength As Double
        Yas1.SMFindPart(iCurrentMotor, Home_Velocity(iCurrentMotor), dLastLength, -1)
        ' Rounds to two decimals, so 123.456 becomes 123.46 before it is offered.
        dLastLength = Math.Round(dLastLength, 2)
        ' MaxDim changes and the defaults are written only when the operator answers yes.
        If CALTENIX.OptYesNo("SAVE NEW MAX DIM OF " & dLastLength & "?" & vbNewLine & "OLD MAX DIM: " & MaxDim(iCurrentMotor), False) Then
            MaxDim(iCurrentMotor) = dLastLength
            PID_TPS.Update_defaults()
        End If
    End Sub
End Class
