' A hand-operated test panel for a machine, driving every action through the Yas1 controller
' object. SetTempSettings reloads default motion settings and then writes the speeds typed on the
' form into the shared Vel and accel arrays. The drill, oiler, conveyor-lift and clamp buttons
' either toggle a spindle or pulse an output a typed number of times, and each loop checks the
' shared bStopAll flag before every cycle. The torque-move buttons act on iCurrentMotor, which is
' picked in cbMotors, and the auto-test loop repeats until btnCancelTorqueMove sets bCancelTorque
' or btnStop sets bStopAll.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub SetTempSettings()
        ' Defaults are reloaded first, so any field left out below keeps its default rather than
        ' an earlier override. Val gives 0 for empty or non-numeric text, so a 0 means "keep
        ' default": "" is skipped, while "12.5" sets 12.5.
        PID_TPS.Load_Defaults(False)

        If Val(txtPusherVel.Text) <> 0 Then Vel(mPusher) = Val(txtPusherVel.Text)
        If Val(txtPusherAcc.Text) <> 0 Then accel(mPusher) = Val(txtPusherAcc.Text)

        If Val(txtXYVel.Text) <> 0 Then
            ' An index of -1 marks an axis this machine lacks, and each check keeps that -1 out of
            ' the array index.
            If Not mTX = -1 Then Vel(mTX) = Val(txtXYVel.Text)
            If Not mFX = -1 Then Vel(mFX) = Val(txtXYVel.Text)
            If Not mBX = -1 Then Vel(mBX) = Val(txtXYVel.Text)
            ' The front and bottom Y motors are written only when the top Y motor exists, because
            ' they sit inside this check.
            If Not mTY = -1 Then
                If Not mTY = -1 Then Vel(mTY) = Val(txtXYVel.Text)
                If Not mFY = -1 Then Vel(mFY) = Val(txtXYVel.Text)
                If Not mBY = -1 Then Vel(mBY) = Val(txtXYVel.Text)
            End If
            ' The back Y motor is written only when the back X motor exists.
            If Not mBackX = -1 Then
                Vel(mBackX) = Val(txtXYVel.Text)
                If Not mBackY = -1 Then Vel(mBackY) = Val(txtXYVel.Text)
            End If
        End If

        If Val(txtXYAcc.Text) <> 0 Then
            If Not mTX = -1 Then accel(mTX) = Val(txtXYAcc.Text)
            If Not mFX = -1 Then accel(mFX) = Val(txtXYAcc.Text)
            If Not mBX = -1 Then accel(mBX) = Val(txtXYAcc.Text)
            If Not mTY = -1 Then
                accel(mTY) = Val(txtXYAcc.Text)
                If Not mFY = -1 Then accel(mFY) = Val(txtXYAcc.Text)
                If Not mBY = -1 Then accel(mBY) = Val(txtXYAcc.Text)
            End If
            If Not mBackX = -1 Then
                accel(mBackX) = Val(txtXYAcc.Text)
                If Not mBackY = -1 Then accel(mBackY) = Val(txtXYAcc.Text)
            End If
        End If

        If Val(txtZVel.Text) <> 0 Then
            If Not mTZ = -1 Then Vel(mTZ) = Val(txtZVel.Text)
            If Not mFZ = -1 Then Vel(mFZ) = Val(txtZVel.Text)
            If Not mBZ = -1 Then Vel(mBZ) = Val(txtZVel.Text)
            If Not mBackZ = -1 Then Vel(mBackZ) = Val(txtZVel.Text)
        End If

        If Val(txtZAcc.Text) <> 0 Then
            If Not mTZ = -1 Then accel(mTZ) = Val(txtZAcc.Text)
            If Not mFZ = -1 Then accel(mFZ) = Val(txtZAcc.Text)
            If Not mBZ = -1 Then accel(mBZ) = Val(txtZAcc.Text)
            If Not mBackZ = -1 Then accel(mBackZ) = Val(txtZAcc.Text)
        End If

        ' Both stroke motors get the same stroke velocity and acceleration.
        If Not mStroke = -1 Then
            If Not Val(txtStrokeVel.Text) = 0 Then Vel(mStroke) = Val(txtStrokeVel.Text)
            If Not Val(txtStrokeAcc.Text) = 0 Then accel(mStroke) = Val(txtStrokeAcc.Text)
        End If
        If Not mStroke2 = -1 Then
            If Not Val(txtStrokeVel.Text) = 0 Then Vel(mStroke2) = Val(txtStrokeVel.Text)
            If Not Val(txtStrokeAcc.Text) = 0 Then accel(mStroke2) = Val(txtStrokeAcc.Text)
        End If

        If Not mMiter = -1 Then
            If Not Val(txtAngleVel.Text) = 0 Then Vel(mMiter) = Val(txtAngleVel.Text)
            If Not Val(txtAngleAcc.Text) = 0 Then accel(mMiter) = Val(txtAngleAcc.Text)
        End If
    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs)
        ' The four drill spindle velocities are shown as text on every tick.
        lblTopRPM.Text = Yas1.YasReadVelocity(DRILL_TOP)
        lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_FNT)
        lblBottomRPM.Text = Yas1.YasReadVelocity(DRILL_BTM)
        lblBackRPM.Text = Yas1.YasReadVelocity(DRILL_BACK)
    End Sub

    Private Sub btnTopDrill_Click(sender As System.Object, e As System.EventArgs)
        ' A velocity above 1 counts as running, so the click stops the drill; otherwise it starts
        ' at the typed speed. These handlers pass 1 to 4 for top, bottom, front and back.
        If Yas1.YasReadVelocity(DRILL_TOP) > 1 Then
            Yas1.Drill_OFF(1)
        Else
            Yas1.Drill_ON(1, Val(txtTopDrill.Text), True, False)
        End If
    End Sub

    Private Sub btnBottomDrill_Click(sender As System.Object, e As System.EventArgs)
        If Yas1.YasReadVelocity(DRILL_BTM) > 1 Then
            Yas1.Drill_OFF(2)
        Else
            Yas1.Drill_ON(2, Val(txtBottomDrill.Text), True, False)
        End If
    End Sub

    Private Sub btnFrontDrill_Click(sender As System.Object, e As System.EventArgs)
        If Yas1.YasReadVelocity(DRILL_FNT) > 1 Then
            Yas1.Drill_OFF(3)
        Else
            Yas1.Drill_ON(3, Val(txtFrontDrill.Text), True, False)
        End If

    End Sub

    Private Sub btnBackDrill_Click(sender As System.Object, e As System.EventArgs)
        If Yas1.YasReadVelocity(DRILL_BACK) > 1 Then
            Yas1.Drill_OFF(4)
        Else
            Yas1.Drill_ON(4, Val(txtBackDrill.Text), True, False)
        End If
    End Sub

    Private Sub btnTopOiler_Click(sender As System.Object, e As System.EventArgs)
        Dim i As Integer
        ' The loop bound is taken once from the text, so an empty or zero quantity runs no pulses.
        ' Each pulse lasts 0.125 s on and 0.25 s off, so 8 pulses take about 3 s.
        For i = 1 To Val(txtTopOilerQty.Text)
            ' Stop is checked only at the start of a cycle, so a running loop ends after its
            ' current pulse, with the output left off.
            If bStopAll Then Exit Sub
            Yas1.TurnOnOutput(OIL_TOP)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_TOP)
            Wait(0.25)
            lblTopOilerCount.Text = i
        Next
    End Sub

    Private Sub btnFrontOiler_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        For I = 1 To Val(txtFrontOilerQty.Text)
            If bStopAll Then Exit Sub
            Yas1.TurnOnOutput(OIL_FNT)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_FNT)
            Wait(0.25)
            lblFrontOilerCount.Text = I
        Next
    End Sub

    Private Sub btnBottomOiler_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        For I = 1 To Val(txtBottomOilerQty.Text)
            If bStopAll Then Exit Sub
            Yas1.TurnOnOutput(OIL_BTM)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_BTM)
            Wait(0.25)
            lblBotOilerCount.Text = I
        Next
    End Sub

    Private Sub btnBackOiler_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        For I = 1 To Val(txtBackOilerQty.Text)
            If bStopAll Then Exit Sub
            Yas1.TurnOnOutput(OIL_BACK)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_BACK)
            Wait(0.25)
            lblBackOilerCount.Text = I
        Next
    End Sub

    Private Sub btnTestConveyor_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        ' Each lift cycle lasts 2 s up and 2 s down, so 5 cycles take about 20 s.
        For I = 1 To Val(txtConveyorQty.Text)
            If bStopAll Then Exit Sub
            Yas1.TurnOnOutput(CONV_LIFT)
            Wait(2)
            Yas1.TurnOffOutput(CONV_LIFT)
            Wait(2)
            lblConveyorLiftCount.Text = I
        Next
    End Sub

    Private Sub btnTestHClamps_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        For I = 1 To Val(txtHClampsQty.Text)
            If bStopAll Then Exit Sub
            ' The clamp loops cycle the same way as the conveyor lift, 4 s per count.
            Yas1.HorizontalClampsOn()
            Wait(2)
            Yas1.HorizontalClampsOff()
            Wait(2)
            lblHClampsCount.Text = I
        Next
    End Sub

    Private Sub btnTestVClamps_Click(sender As System.Object, e As System.EventArgs)
        Dim I As Integer
        For I = 1 To Val(txtVClampQty.Text)
            If bStopAll Then Exit Sub
            Yas1.VerticalClampsOn()
            Wait(2)
            Yas1.VerticalClampsOff()
            Wait(2)
            lblVClampsCount.Text = I
        Next
    End Sub

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs)
        ' The flag is set before shutdown, so the pulse and torque loops exit at their next check.
        bStopAll = True
        Yas1.EmergencyShutDown()

        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub btnConveyor_Click(sender As System.Object, e As System.EventArgs)
        ' The conveyor motor moves by the distance typed in txtConveyorDisance.
        Yas1.ConveyorProgramRUN(mConveyor, Val(txtConveyorDisance.Text), True)
    End Sub

    Private Sub tsTestRun_CheckedChanged_1(sender As System.Object, e As System.EventArgs)
        ' The test-settings group is shown only while the test-run switch is on.
        If tsTestRun.Checked Then
            gbTestSettings.Visible = True
        Else
            gbTestSettings.Visible = False
        End If
    End Sub

    Private Sub btnTorqueMove_Click(sender As System.Object, e As System.EventArgs)
        ' The move acts on whatever motor iCurrentMotor holds, so pick a motor in cbMotors first.
        Yas1.Y_TorqueLimitMove(Val(txtTMPosition.Text), iCurrentMotor, Val(txtTMTorqueVal.Text), 2)
    End Sub

    Private Sub cbMotors_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        ' The view is sorted so that SelectedIndex matches a row in Motor_Number order, which
        ' means the combo items must be listed in that same order.
        dvGlobalMotorSettings.Sort = "Motor_Number"
        iCurrentMotor = dvGlobalMotorSettings.Item(cbMotors.SelectedIndex)("Motor_Number")
    End Sub

    Private Sub btnCancelTorqueMove_Click(sender As System.Object, e As System.EventArgs)
        ' This clears the torque move on the selected motor and issues a follow-up move. Setting
        ' bCancelTorque makes the auto-test loop stop after its current cycle.
        Yas1.ResetTorqueMove(iCurrentMotor)
        Yas1.SMMove(1, iCurrentMotor, False, False, 0, False, False, 0)
        bCancelTorque = True
    End Sub

    Private Sub btnTMAutoTest_Click(sender As System.Object, e As System.EventArgs) Handles btnTMAutoTest.Click
        ' The flag is cleared first, so a cancel from an earlier run does not stop this run at
        ' once.
        bCancelTorque = False
        While Not bCancelTorque AndAlso Not bStopAll
            Yas1.Y_TorqueLimitMove(Val(txtTMPosition.Text), iCurrentMotor, Val(txtTMTorqueVal.Text), 2)
            ' The loop polls every 0.125 s until the motor slows to 0.5 or less, then waits 1 s
            ' more before resetting.
            While Yas1.ReadVelocity(iCurrentMotor) > 0.5
                Wait(0.125)
            End While
            Wait(1)
            ' Stop is checked again here, so no reset or return move is issued after btnStop.
            If bStopAll Then Exit Sub
            Yas1.ResetTorqueMove(iCurrentMotor)
            Yas1.SMMove(1, iCurrentMotor, False, False, 0, False, False, 0)

        End While

    End Sub

End Class
