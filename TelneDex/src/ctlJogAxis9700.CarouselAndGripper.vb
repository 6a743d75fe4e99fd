' Event handlers for homing the bevel stroke, gripper and carousel axes, moving the carousel and
' gripper to entered positions, jogging the gripper, and setting gripper speed, all through the
' Yas1 motion object. Long-running handlers disable their button or the whole control, show a wait
' cursor, and restore both on every exit path, including the On Error handler that reports
' Err.Description. The gripper jog buttons share JogMotor and JogDir: MouseDown writes a direction
' and MouseUp writes 0. After a move or home, Stop_Button(0) and the shared SystemHalt flag decide
' whether follow-up output changes are skipped.
Partial Public Class ctlJogAxis9700
    Inherits BaseUC


    Private Sub btnHomeBevelStroke_Click(sender As Object, e As EventArgs) Handles btnHomeBevelStroke.Click
        On Error GoTo ErrorHandler
        btnHomeBevelStroke.Enabled = False
        ' Disabling the whole control as well as the button blocks other axis commands while
        ' SMHome runs.
        Enabled = False
        frmMain.Cursor = Cursors.WaitCursor

        ' A leftover halt flag is cleared so it does not carry over from an earlier stop into this
        ' home.
        If SystemHalt Then
            SystemHalt = False
        End If
        ' The Reset Origins checkbox state is passed straight to the home routine.
        Yas1.SMHome(mBevelStroke, chkReSetOrigins.Checked)
        ' Both the stop path and the normal path run the same restore steps.
        If Stop_Button(0) = True Then
            Enabled = True
            btnHomeBevelStroke.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        Enabled = True
        btnHomeBevelStroke.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
        Enabled = True
        btnHomeBevelStroke.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnMoveCarousel_Click(sender As Object, e As EventArgs) Handles btnMoveCarousel.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor

        Enabled = False

        ' The carousel target comes directly from numCarousel.Value, with no keypad or range check
        ' here.
        Yas1.SMMove(numCarousel.Value, mCarousel)

        Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "ctlJogAxis9700:btnHomeCarousel_Click")
        Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnHomeCarousel_Click(sender As Object, e As EventArgs) Handles btnHomeCarousel.Click
        On Error GoTo ErrorHandler
        frmMain.Cursor = Cursors.WaitCursor

        Enabled = False

        Call HomeCarousel()

        Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "ctlJogAxis9700:btnHomeCarousel_Click")
        Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnGripperNeg_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles btnGripperNeg.MouseDown
        On Error GoTo ErrorHandler
        JogMotor = mGripper
        ' MouseDown writes -1 for the negative button and 1 for the positive one, and MouseUp on
        ' either button writes 0.
        JogDir = -1
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnGripperPos_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles btnGripperPos.MouseDown
        On Error GoTo ErrorHandler
        JogMotor = mGripper
        JogDir = 1
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnGripperNeg_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles btnGripperNeg.MouseUp
        On Error GoTo ErrorHandler
        JogMotor = mGripper
        JogDir = 0
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnGripperPos_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles btnGripperPos.MouseUp
        On Error GoTo ErrorHandler
        JogMotor = mGripper
        JogDir = 0
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnGripperMove_Click(sender As Object, e As EventArgs) Handles btnGripperMove.Click
        ' The button is disabled before On Error is armed, so the error handler can re-enable it.
        btnGripperMove.Enabled = False
        On Error GoTo ErrorHandler
        If SystemHalt Then
            SystemHalt = False
        End If
        frmKeypad.sValue = lblGripperPos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        ' The keypad opens with the current position, and an unchanged value skips the move
        ' entirely.
        If frmKeypad.sValue <> lblGripperPos.Text Then
            ' If CheckMoveTo rejects the target, the label keeps its old text.
            If Not CheckMoveTo(mGripper, frmKeypad.sValue) Then
                btnGripperMove.Enabled = True
                Exit Sub
            End If

            lblGripperPos.Text = frmKeypad.sValue

            ' Targets below GripperOutsidePos lie outside the machine, so the vacuum clamp, and
            ' the back fence stopper when a miter is present, are switched on before the move.
            If frmKeypad.sValue < GripperOutsidePos Then
                'Outside of the machine
                Yas1.Turn_On_GripperVClamp()
                If bHasMiter Then
                    Yas1.TurnOnOutput(BACKFENCE_STOPPER)
                End If
            Else

            End If

            Yas1.SMMove(Val(frmKeypad.sValue), mGripper)

            ' On stop or halt the handler returns with the clamp outputs left as they were set
            ' before the move.
            If Stop_Button(0) = True Then
                btnGripperMove.Enabled = True
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnGripperMove.Enabled = True
                Exit Sub
            End If
            ' The position read back, not the requested value, decides release: at or beyond
            ' GripperOutsidePos the clamp and stopper are turned off.
            If Yas1.SMPosition(mGripper) >= GripperOutsidePos Then
                Yas1.Turn_Off_GripperVClamp()
                If bHasMiter Then
                    Yas1.TurnOffOutput(BACKFENCE_STOPPER)
                End If
            End If
        End If
        btnGripperMove.Enabled = True
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
        btnGripperMove.Enabled = True
    End Sub

    Private Sub btnHomeGripper_Click(sender As Object, e As EventArgs) Handles btnHomeGripper.Click
        On Error GoTo ErrorHandler
        btnHomeGripper.Enabled = False
        ' In demo mode homing is skipped.
        If Demo Then
            btnHomeGripper.Enabled = True
            Exit Sub
        End If
        ' When SMStop(0) returns True, homing is not started.
        If Yas1.SMStop(0) Then
            btnHomeGripper.Enabled = True
            Exit Sub
        End If
        SystemHalt = False
        frmMain.Cursor = Cursors.WaitCursor
        Yas1.SMHome(mGripper)
        If Stop_Button(0) = True Then
            btnHomeGripper.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt Then
            ' A halt during homing calls Halt_ALL_Runs instead of only clearing the flag.
            Halt_ALL_Runs()
            btnHomeGripper.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
        End If
        ' The clamp output is switched off only if the GRIPPER_V_RETRACTED input reads True.
        If Input_Array(GRIPPER_V_RETRACTED) = True Then Yas1.TurnOffOutput(GRIPPER_V_CLAMP)

        btnHomeGripper.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)
        btnHomeGripper.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnGripperVelocity_Click(sender As Object, e As EventArgs) Handles btnGripperVelocity.Click
        Dim dblTemp As Double
        On Error GoTo ErrorHandler
        btnGripperVelocity.Enabled = False

        frmKeypad.sValue = txtGripperVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        dblTemp = Val(frmKeypad.sValue)
        ' Val turns non-numeric text into 0, which fails the 0.1 minimum. For example, with
        ' Vel(mGripper) = 50, an entry of 60 is rejected, 0.05 is rejected, and 25 is stored.
        If dblTemp > Vel(mGripper) Then
            MessageBox.Show("SPEED IS TOO FAST", ("MAXIMUM: " & Vel(mGripper)), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf dblTemp < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", ("MINIMUM: " & "0.1"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            GripperVelocity = dblTemp
        End If
        ' The box is rewritten from GripperVelocity in every case, so a rejected entry shows the
        ' previous speed again.
        txtGripperVelocity.Text = Format(GripperVelocity, UoMformat)
        btnGripperVelocity.Enabled = True
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description)

        btnGripperVelocity.Enabled = True

    End Sub


End Class
