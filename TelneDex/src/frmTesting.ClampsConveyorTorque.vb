' Runs manual bench tests of machine outputs and motors through Yas1, pausing with CALTENIX.Wait.
' The repeat tests pulse the back oiler, conveyor lift, horizontal clamps or vertical clamps the
' number of times typed in a text box, and show the current cycle number in a label. The shared
' flags bStopAll and bCancelTorque let the stop and cancel buttons end the loops. cbMotors sets
' iCurrentMotor, which the torque buttons use, so a motor must be selected before a torque move.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub btnBackOiler_Click(sender As Object, e As EventArgs) Handles btnBackOiler.Click
        Dim iStartPos As Integer = 1
        Dim i As Integer
        ' Val gives 0 for empty or non-numeric text, so the loop body never runs; "3" gives three
        ' pulses, each 1/8 on then 1/4 off.
        Dim iTotalQty As Integer = Val(txtBackOilerQty.Text)

        For i = iStartPos To iTotalQty
            ' The flag is checked only at the start of a cycle, so a cycle that has begun always
            ' ends with the output turned off before the loop exits.
            If (bStopAll = True) Then
                Exit Sub
            Else
                Yas1.TurnOnOutput(OIL_BACK)
                CALTENIX.Wait(1 / 8)
                Yas1.TurnOffOutput(OIL_BACK)
                CALTENIX.Wait(1 / 4)
                lblBackOilerCount.Text = i
            End If
        Next i
    End Sub

    Private Sub btnTestConveyor_Click(sender As Object, e As EventArgs) Handles btnTestConveyor.Click
        Dim iStartPos As Integer = 1
        Dim i As Integer
        Dim iTotalQty As Integer = Val(txtConveyorQty.Text)

        For i = iStartPos To iTotalQty
            If (bStopAll = True) Then
                Exit Sub
            Else
                Yas1.TurnOnOutput(CONV_LIFT)
                ' Same on/off cycle as the oiler test, but with waits of 2 on and 2 off.
                CALTENIX.Wait(2)
                Yas1.TurnOffOutput(CONV_LIFT)
                CALTENIX.Wait(2)
                lblConveyorLiftCount.Text = i
            End If
        Next i


    End Sub

    Private Sub btnTestHClamps_Click(sender As Object, e As EventArgs) Handles btnTestHClamps.Click
        Dim iStartPos As Integer = 1
        Dim i As Integer
        Dim iTotalQty As Integer = Val(txtHClampsQty.Text)

        For i = iStartPos To iTotalQty
            If (bStopAll = True) Then
                Exit Sub
            Else
                Yas1.HorizontalClampsOn()
                ' Both clamp tests hold the clamps on and off for 2 each, checking bStopAll before
                ' every cycle.
                CALTENIX.Wait(2)
                Yas1.HorizontalClampsOff()
                CALTENIX.Wait(2)
                lblHClampsCount.Text = i
            End If
        Next i
    End Sub

    Private Sub btnTestVClamps_Click(sender As Object, e As EventArgs) Handles btnTestVClamps.Click
        Dim iStartPos As Integer = 1
        Dim i As Integer
        Dim iTotalQty As Integer = Val(txtVClampQty.Text)

        For i = iStartPos To iTotalQty
            If (bStopAll = True) Then
                Exit Sub
            Else
                Yas1.VerticalClampsOn()
                CALTENIX.Wait(2)
                Yas1.VerticalClampsOff()
                CALTENIX.Wait(2)
                lblVClampsCount.Text = i
            End If
        Next i
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' Both flags are set before the shutdown so the repeat loops and the auto torque test exit
        ' at their next check.
        bStopAll = True
        bCancelTorque = True
        Yas1.EmergencyShutDown()
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub btnConveyor_Click(sender As Object, e As EventArgs) Handles btnConveyor.Click
        Yas1.ConveyorProgramRUN(mConveyor, Val(txtConveyorDisance.Text), True)
    End Sub

    Private Sub tsTestRun_CheckedChanged(sender As Object, e As EventArgs) Handles tsTestRun.CheckedChanged
        If tsTestRun.Checked = True Then
            gbTestSettings.Visible = True
        Else
            gbTestSettings.Visible = False
        End If
    End Sub

    Private Sub btnTorqueMove_Click(sender As Object, e As EventArgs) Handles btnTorqueMove.Click
        ' A single torque-limited move to the typed position with the typed torque value;
        ' non-numeric text gives 0 for either.
        Yas1.Y_TorqueLimitMove(Val(txtTMPosition.Text), iCurrentMotor, Val(txtTMTorqueVal.Text), 2)
    End Sub

    Private Sub cbMotors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMotors.SelectedIndexChanged
        ' After sorting, index 0 in the combo box maps to the row with the lowest Motor_Number.
        dvGlobalMotorSettings.Sort = "Motor_Number"
        iCurrentMotor = dvGlobalMotorSettings(cbMotors.SelectedIndex)("Motor_Number")
    End Sub

    Private Sub btnCancelTorqueMove_Click(sender As Object, e As EventArgs) Handles btnCancelTorqueMove.Click
        Yas1.ResetTorqueMove(iCurrentMotor)
        ' This reset-then-move pair is the same step the auto test runs after each cycle.
        Yas1.SMMove(1, iCurrentMotor, False, False, 0, False, False, 0)
        bCancelTorque = True
    End Sub

    Private Sub btnTMAutoTest_Click(sender As Object, e As EventArgs) Handles btnTMAutoTest.Click
        bCancelTorque = False
        ' A cancel takes effect once the current cycle, including its waits, has finished; a STOP
        ' (which also cancels) ends it before the reset and move that follow the waits.
        Do Until bCancelTorque = True
            Yas1.Y_TorqueLimitMove(Val(txtTMPosition.Text), iCurrentMotor, Val(txtTMTorqueVal.Text), 2)
            ' Polls every 0.125 until the speed falls to 0.5 or below, so the move has stopped at
            ' its position or torque limit.
            Do While Yas1.ReadVelocity(iCurrentMotor) > 0.5
                CALTENIX.Wait(0.125)
            Loop

            CALTENIX.Wait(1)
            ' A STOP arriving during the waits ends the test here, before the reset and return
            ' move.
            If bStopAll Then Exit Sub
            Yas1.ResetTorqueMove(iCurrentMotor)
            Yas1.SMMove(1, iCurrentMotor, False, False, 0, False, False, 0)
        Loop
    End Sub

End Class
