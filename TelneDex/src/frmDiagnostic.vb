''' <summary>
''' A motor diagnostic window. On load it fills a combo box with motor names from the shared
''' motor-settings view. Choosing a name stores that motor's number in iCurrentMotor, which every
''' button and the timer then act on. Choosing a motor also fills the acceleration, torque-limit and
''' velocity boxes from the per-motor arrays, and the move and jog handlers read those boxes back
''' through Val. Timer1 polls the chosen motor's position, torque and velocity, and turns the torque
''' box red when torque exceeds Move_Strength.
''' </summary>
Public Class frmDiagnostic
    ''' <summary>
    ''' Number of the motor chosen in cbMotors; it stays 0 until a chosen name is found in the view.
    ''' </summary>
    Private iCurrentMotor As Integer
    Private Sub frmDiagnostic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo ErrHandler
        Timer1.Enabled = True
        Timer1.Start()
        ' Sorting by number makes the combo list follow motor order. cbMotors_SelectedIndexChanged
        ' later re-sorts the same shared view by name so that Find can look up the chosen text.
        dvGlobalMotorSettings.Sort = "Motor_Number"
        Dim iMotorNumber As Integer
        Dim iLoop As Integer
        For iLoop = 0 To dvGlobalMotorSettings.Count - 1
            iMotorNumber = NullCheckLong(dvGlobalMotorSettings.Item(iLoop)("motor_number"))
            ' The front drill X/Y motors are left out when the drill is shared, and the carousel
            ' is left out when no robot is available.
            If bHasSharedFrontDrill AndAlso (iMotorNumber = mFX Or iMotorNumber = mFY) Then
                Continue For
            End If
            If bRobotAvailable = False AndAlso iMotorNumber = mCarousel Then
                Continue For
            End If
            ' Names containing BEVELDRIVE, BEVELANGLE, DRILL or SAW are not listed; the name is
            ' upper-cased first, so the match ignores case.
            If dvGlobalMotorSettings.Item(iLoop)("Motor_Name").ToString.ToUpper.Contains("BEVELDRIVE") = False And
                dvGlobalMotorSettings.Item(iLoop)("Motor_Name").ToString.ToUpper.Contains("BEVELANGLE") = False And
                dvGlobalMotorSettings.Item(iLoop)("Motor_Name").ToString.ToUpper.Contains("DRILL") = False And
                dvGlobalMotorSettings.Item(iLoop)("Motor_Name").ToString.ToUpper.Contains("SAW") = False Then
                cbMotors.Items.Add(dvGlobalMotorSettings.Item(iLoop)("Motor_Name"))
            End If
        Next
        ' Setting index 0 raises SelectedIndexChanged, which fills iCurrentMotor and the setting
        ' boxes before the first timer tick can run. An empty list makes this line throw, and
        ' control goes to ErrHandler.
        cbMotors.SelectedIndex = 0
        If bRobot Then
            Robot_position = Yas1.Read_robot_position(True)
            robotloc.Text = Robot_position
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub chkKeepOnTop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKeepOnTop.CheckedChanged
        If chkKeepOnTop.Checked Then
            Me.BringToFront()
            Me.TopMost = True
            Me.SetTopLevel(True)
        Else
            Me.TopMost = False
        End If

    End Sub

    Private Sub btnMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveTo.Click
        btnMoveTo.Enabled = False
        If SystemHalt Then
            SystemHalt = False
        End If
        On Error GoTo ErrHandler
        txtFeedbackTorque.BackColor = Color.White
        frmKeypad.sValue = txtCurrentPos.Text
        frmKeypad.bPassCode = False
        ' The keypad opens with the current position. A move is sent only if the returned value
        ' differs, so leaving the value unchanged sends nothing.
        frmKeypad.ShowDialog()
        If frmKeypad.sValue <> txtCurrentPos.Text Then
            txtCurrentPos.Text = frmKeypad.sValue
            ' An unattended move passes only position and velocity; the normal move also passes
            ' acceleration and torque limit from the boxes. Val gives 0 for text that is not
            ' numeric.
            If chkUnattended.Checked Then
                Yas1.Y_UnattendedMove(iCurrentMotor, Val(frmKeypad.sValue), Val(txtTargetMoveVelocity.Text), False)
            Else
                Yas1.Y_Move(Val(frmKeypad.sValue), iCurrentMotor, False, Val(txtTargetMoveVelocity.Text), False, Val(txtTargetAccel.Text), Val(txtTorqueLimit.Text))
            End If
        End If
        btnMoveTo.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' The button is re-enabled on the error path too; without this, a failed move would leave
        ' it disabled.
        btnMoveTo.Enabled = True
        Exit Sub
        Resume

    End Sub

    Private Sub btnNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNeg.MouseDown

        ' Jogging lasts only while the mouse button is held: negative velocity here, positive in
        ' btnPos_MouseDown, and the shared MouseUp handler stops it.
        Yas1.SMJog(iCurrentMotor, -1 * Val(txtTargetJogVelocity.Text), Val(txtTargetAccel.Text))
    End Sub

    Private Sub btnNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNeg.MouseUp, btnPos.MouseUp
        ' Zero velocity and acceleration stop the jog, then the jog trigger is released. Both jog
        ' buttons share this handler.
        Yas1.SMJog(iCurrentMotor, 0, 0)
        Yas1.YasTriggerJog(iCurrentMotor, False)
    End Sub

    Private Sub btnPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPos.MouseDown
        Yas1.SMJog(iCurrentMotor, Val(txtTargetJogVelocity.Text), Val(txtTargetAccel.Text))
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' For the two pusher motors, txtPos shows the reading taken with True and the other two
        ' boxes show the reading taken with False.
        If iCurrentMotor = mPusher Or iCurrentMotor = mPusher2 Then
            txtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, True), 4)
            txtCurrentPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
            txtVirtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)

        Else
            txtCurrentPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
            txtPos.Text = NullCheckNum(Yas1.SMPosition(iCurrentMotor, False), 4)
        End If
        txtFeedbackTorque.Text = NullCheckNum(Yas1.YasReadTorque(iCurrentMotor), 0)
        ' Torque is read a second time for this comparison. The red colour stays until a new
        ' selection, homing or a new move sets it back to white.
        If Yas1.YasReadTorque(iCurrentMotor) > Move_Strength(iCurrentMotor) Then
            txtFeedbackTorque.BackColor = Color.Red
        End If
        txtFeedbackVel.Text = NullCheckNum(Yas1.ReadVelocity(iCurrentMotor), 0)
        If bRobot Then LastRobotloc.Text = LastRobotLocation
    End Sub


    Private Sub cbMotors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMotors.SelectedIndexChanged
        Dim iRow As Integer
        dvGlobalMotorSettings.Sort = "Motor_Name"
        ' Find needs the view sorted on Motor_Name and returns -1 when no row matches. In that
        ' case the previous motor stays selected and the boxes are not refreshed.
        iRow = dvGlobalMotorSettings.Find(cbMotors.Text)
        If iRow > -1 Then
            iCurrentMotor = dvGlobalMotorSettings.Item(iRow)("Motor_Number")
        Else
            Exit Sub
        End If
        lblMotor.Text = "Motor #" & iCurrentMotor
        ' The encoder-position box is shown only for pusher motors, and only when RhinoVersion is
        ' none of the three listed values.
        If (iCurrentMotor = mPusher Or iCurrentMotor = mPusher2) And RhinoVersion <> RV.v900_2 And RhinoVersion <> RV.vRhinoStop_1 And RhinoVersion <> RV.vRhinoStop_2 Then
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
        ' Jog speed starts at a fifth of the move velocity; for example, Vel 100 gives 20.
        txtTargetJogVelocity.Text = Vel(iCurrentMotor) / 5

    End Sub

    Private Sub chkFeedbackOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFeedbackOnly.CheckedChanged
        If chkFeedbackOnly.Checked Then
            Me.Width = 350
        Else
            Me.Width = 750
        End If
    End Sub


    Private Sub btnDisableMotor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisableMotor.Click
        ' The button caption doubles as the servo state: "Disable" means the servo is on, so a
        ' click turns it off and flips the caption.
        If btnDisableMotor.Text = "Disable" Then
            Yas1.YasServoON(iCurrentMotor, False)
            btnDisableMotor.Text = "Enable"
        Else
            Yas1.YasServoON(iCurrentMotor, True)
            btnDisableMotor.Text = "Disable"
        End If

    End Sub

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        Yas1.SMHome(iCurrentMotor, True)
        txtFeedbackTorque.BackColor = Color.White
    End Sub

    Private Sub btnFindMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindMax.Click
        Dim dNewMaxDim As Double
        Yas1.SMFindPartNew(iCurrentMotor, Home_Velocity(iCurrentMotor), dNewMaxDim, -1)
        ' The found dimension is rounded to two decimals, so 12.3456 becomes 12.35. It is stored
        ' in MaxDim and saved with Update_defaults only if the user confirms.
        dNewMaxDim = Math.Round(dNewMaxDim, 2)
        If OptYesNo("SAVE NEW MAX DIM OF " & dNewMaxDim & "?" & vbNewLine & "OLD MAX DIM: " & MaxDim(iCurrentMotor), False, 0) Then
            MaxDim(iCurrentMotor) = dNewMaxDim
            Update_defaults()
        End If

    End Sub

    Private Sub btnRefindMotorsAfterHighVoltageShutdown_Click(sender As Object, e As EventArgs) Handles btnRefindMotorsAfterHighVoltageShutdown.Click
        On Error GoTo ErrHandler
        Cursor = Cursors.WaitCursor
        frmMain.Cursor = Cursors.WaitCursor
        ' The form is disabled, and wait cursors are set on it and on frmMain. Both the normal
        ' path and the error path restore them.
        Me.Enabled = False
        Wait(1)
        'Turn off servos for motors other than drills and saws
        For iLoop As Integer = 0 To dvGlobalMotorSettings.Count - 1
            ' Drill and saw motors keep their servo state; every other motor in the view is
            ' switched off before the refind.
            If NullCheckStr(dvGlobalMotorSettings.Item(iLoop)("motor_name")).ToUpper.Contains("DRILL") Then
                Continue For
            End If
            If NullCheckStr(dvGlobalMotorSettings.Item(iLoop)("motor_name")).ToUpper.Contains("SAW") Then
                Continue For
            End If
            Yas1.YasServoON(NullCheckLong(dvGlobalMotorSettings.Item(iLoop)("Motor_Number")), False)
        Next
        Wait(1)
        ' If the controller write reports failure, motors are not searched again. Otherwise a
        ' two-second wait comes before FindYasMotors.
        Dim bBuildReadSuccess As Boolean = Yas1.YasControlSigma7.xWriteRefindMotors()
        If Not bBuildReadSuccess Then
            SafelyDisplayError("REFIND MOTORS WRITE TO CONTROLLER FAILED", "")
        Else
            Wait(2)
            Yas1.FindYasMotors(True)
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
End Class
