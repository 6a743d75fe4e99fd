' A settings screen for a machine axis that lets the operator view and change its motion
' parameters. Each parameter has a text box and a button that opens the shared frmKeypad modally
' and copies the typed value back. Changes made outside loading turn the box yellow and add its
' name to TxtEdited, until WhitenTextboxes resets both. btnDrive_Click first settles any pending
' edits, then fills the boxes from the per-motor arrays at index mBevelDrive, with bLoading set so
' the load is not counted as editing. StoreEdits compares the boxes against those same arrays,
' logs one dvEdits row per changed field and offers to home the motor.
Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    ''' <summary>
    ''' Preloads the shared keypad with the current home velocity text and writes whatever sValue
    ''' holds after the dialog closes back into the box. The other keypad buttons below repeat these
    ''' steps for their own box.
    ''' </summary>
    Private Sub btnHomeVelocity_Click(sender As Object, e As EventArgs) Handles btnHomeVelocity.Click
        ' With On Error GoTo, a run without errors also falls into errHandler; Err.Number is then
        ' 0, so only the re-enable step runs.
        On Error GoTo errHandler
        ' The button stays disabled while the modal keypad is open, so it cannot be clicked again;
        ' it is re-enabled at the end on both the normal path and the error path.
        btnHomeVelocity.Enabled = False
        frmKeypad.sValue = txtHomeVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' When the text actually differs, this write raises TextChanged, which marks the box
        ' yellow and records it in TxtEdited.
        txtHomeVelocity.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnHomeVelocity.Enabled = True
    End Sub

    ''' <summary>
    ''' Same keypad round trip as btnHomeVelocity_Click, for the move velocity box.
    ''' </summary>
    Private Sub btnMoveVelocity_Click(sender As Object, e As EventArgs) Handles btnMoveVelocity.Click
        On Error GoTo errHandler
        btnMoveVelocity.Enabled = False
        frmKeypad.sValue = txtMoveVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMoveVelocity.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnMoveVelocity.Enabled = True
    End Sub

    ''' <summary>
    ''' Same keypad round trip, for the acceleration box.
    ''' </summary>
    Private Sub btnAcceleration_Click(sender As Object, e As EventArgs) Handles btnAcceleration.Click
        On Error GoTo errHandler
        btnAcceleration.Enabled = False
        frmKeypad.sValue = txtAcceleration.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtAcceleration.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnAcceleration.Enabled = True
    End Sub

    Private Sub btnTorqueLimit_Click(sender As Object, e As EventArgs) Handles btnTorqueLimit.Click
        On Error GoTo errHandler
        btnTorqueLimit.Enabled = False
        frmKeypad.sValue = txtTorqueLimit.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTorqueLimit.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnTorqueLimit.Enabled = True
    End Sub

    Private Sub btnHomeTorque_Click(sender As Object, e As EventArgs) Handles btnHomeTorque.Click
        On Error GoTo errHandler
        btnHomeTorque.Enabled = False
        frmKeypad.sValue = txtHomeTorque.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtHomeTorque.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnHomeTorque.Enabled = True
    End Sub

    ''' <summary>
    ''' The keypad does not range-check the value; the only check is in txtMinimum_Leave, which runs
    ''' when the box loses focus.
    ''' </summary>
    Private Sub btnMinimum_Click(sender As Object, e As EventArgs) Handles btnMinimum.Click
        On Error GoTo errHandler
        btnMinimum.Enabled = False
        frmKeypad.sValue = txtMinimum.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMinimum.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnMinimum.Enabled = True
    End Sub

    ''' <summary>
    ''' The upper limit is enforced in txtMaximum_Leave, not here.
    ''' </summary>
    Private Sub btnMaximum_Click(sender As Object, e As EventArgs) Handles btnMaximum.Click
        On Error GoTo errHandler
        btnMaximum.Enabled = False
        frmKeypad.sValue = txtMaximum.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMaximum.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnMaximum.Enabled = True
    End Sub

    Private Sub btnCalibration_Click(sender As Object, e As EventArgs) Handles btnCalibration.Click
        On Error GoTo errHandler
        btnCalibration.Enabled = False
        frmKeypad.sValue = txtCalibration.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtCalibration.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnCalibration.Enabled = True
    End Sub

    Private Sub btnToolIndex_Click(sender As Object, e As EventArgs) Handles btnToolIndex.Click
        On Error GoTo errHandler
        btnToolIndex.Enabled = False
        frmKeypad.sValue = txtToolIndex.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtToolIndex.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnToolIndex.Enabled = True
    End Sub

    Private Sub btnConveyorStep_Click(sender As Object, e As EventArgs) Handles btnConveyorStep.Click
        On Error GoTo errHandler
        btnConveyorStep.Enabled = False
        frmKeypad.sValue = txtConveyorStep.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtConveyorStep.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnConveyorStep.Enabled = True
    End Sub

    ''' <summary>
    ''' Checked only while miterClicked and rBtnClicked are both set. Val reads just the leading
    ''' number, so empty or non-numeric text counts as 0: for example "" or "40" is replaced by 43.5
    ''' with a message, while "50" is kept.
    ''' </summary>
    Private Sub txtMinimum_Leave(sender As Object, e As EventArgs) Handles txtMinimum.Leave
        If miterClicked And rBtnClicked Then
            If Val(txtMinimum.Text) < 43.5 Then
                MessageBox.Show("Minimum cannot be less than 43.5")
                ' Assigning the number stores the text "43.5"; outside loading, this raises
                ' TextChanged, so the corrected box is also marked as edited.
                txtMinimum.Text = 43.5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtMinimum_Leave for the upper limit: for example "150" becomes 136.5 with a
    ''' message, while "120" or empty text (Val gives 0) is left alone.
    ''' </summary>
    Private Sub txtMaximum_Leave(sender As Object, e As EventArgs) Handles txtMaximum.Leave
        If miterClicked And rBtnClicked Then
            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                txtMaximum.Text = 136.5
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all twelve parameter boxes, so highlighting and edit tracking work the
    ''' same for each of them.
    ''' </summary>
    Private Sub txtHomeVelocity_TextChanged(sender As Object, e As EventArgs) Handles txtHomeVelocity.TextChanged,
            txtMoveVelocity.TextChanged,
            txtAcceleration.TextChanged,
            txtTorqueLimit.TextChanged,
            txtHomeTorque.TextChanged,
            txtMinimum.TextChanged,
            txtMaximum.TextChanged,
            txtCalibration.TextChanged,
            txtToolIndex.TextChanged,
            txtConveyorStep.TextChanged,
            txtTolerance.TextChanged,
            txtYOffset.TextChanged

        On Error GoTo errhandler
        ' bLoading is true while btnDrive_Click fills the boxes from stored values, so those
        ' writes by the code are not treated as user edits.
        If bLoading Then
            Exit Sub
        End If


        ' The sender is the box whose text changed, so whichever box raised the event is the one
        ' highlighted and recorded.
        Dim txt As TextBox = sender
        txt.BackColor = Color.Yellow

        ' Add is called on every change, even repeated ones to the same box; btnDrive_Click only
        ' checks whether Count is above zero.
        TxtEdited.Add(txt.Name)
errhandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If

    End Sub

    ''' <summary>
    ''' Clears the yellow highlight and TxtEdited together, so afterwards the screen counts as
    ''' having no pending changes.
    ''' </summary>
    Private Sub WhitenTextboxes()
        On Error GoTo errhandler
        For Each ctl In TableLayoutPanel3.Controls
            ' This is an exact type comparison, so controls derived from TextBox are skipped, and
            ' only direct children of the two panels are visited.
            If ctl.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = ctl
                txt.BackColor = Color.White
            End If
        Next
        For Each ctl In TableLayoutPanel4.Controls
            If ctl.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = ctl
                txt.BackColor = Color.White
            End If
        Next

        ' Emptying the list here is what stops btnDrive_Click from asking about saving again.
        TxtEdited.Clear()

errhandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
    End Sub

    ''' <summary>
    ''' Goes back to the machine setup menu without checking TxtEdited.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub


    ''' <summary>
    ''' Same keypad round trip, for the tolerance box.
    ''' </summary>
    Private Sub btnTolerance_Click(sender As Object, e As EventArgs) Handles btnTolerance.Click
        On Error GoTo errHandler
        btnTolerance.Enabled = False
        frmKeypad.sValue = txtTolerance.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTolerance.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnTolerance.Enabled = True
    End Sub

    ''' <summary>
    ''' Same keypad round trip, for the Y offset box, which btnDrive_Click hides.
    ''' </summary>
    Private Sub btnYOffset_Click(sender As Object, e As EventArgs) Handles btnYOffset.Click
        On Error GoTo errHandler
        btnYOffset.Enabled = False
        frmKeypad.sValue = txtYOffset.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtYOffset.Text = frmKeypad.sValue
errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
        btnYOffset.Enabled = True
    End Sub

    ''' <summary>
    ''' Makes the bevel drive the selected motor: it settles pending edits, loads that motor's
    ''' stored values and highlights the drive button.
    ''' </summary>
    Private Sub btnDrive_Click(sender As Object, e As EventArgs) Handles btnDrive.Click
        On Error GoTo errHandler
        ' Cancel leaves the current selection and the edited boxes as they are. No discards only
        ' the highlight and the list, since the boxes are overwritten below anyway.
        If TxtEdited.Count > 0 Then
            Select Case MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
                Case vbYes
                    ' Called directly, passing Nothing for both the sender and the event
                    ' arguments.
                    btnUpdate_Click(Nothing, Nothing)
                Case vbNo
                    WhitenTextboxes()
                Case vbCancel
                    Exit Sub
            End Select
        End If


        ' Set before the boxes are filled so the TextChanged handler ignores these writes, and
        ' cleared before WhitenTextboxes runs.
        bLoading = True
        ' Clearing rBtnClicked also switches off the minimum and maximum checks in the two Leave
        ' handlers.
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        driveClicked = True

        btnX.BackColor = Color.DimGray
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.Green
        driveClicked = True

        ' Each box takes the element at index mBevelDrive of its matching array; StoreEdits later
        ' compares against these same arrays to find changes.
        txtHomeVelocity.Text = Home_Velocity(mBevelDrive)
        txtMoveVelocity.Text = Vel(mBevelDrive)
        txtAcceleration.Text = accel(mBevelDrive)
        txtTorqueLimit.Text = Move_Strength(mBevelDrive)
        txtHomeTorque.Text = Home_Strength(mBevelDrive)
        txtMinimum.Text = MinDim(mBevelDrive)
        txtMaximum.Text = MaxDim(mBevelDrive)
        txtCalibration.Text = YasCalibration(mBevelDrive)
        txtToolIndex.Text = ToolIndex(mBevelDrive)
        txtTolerance.Text = Tol(mBevelDrive)


        ' The Y offset field is hidden for this motor, and txtYOffset is not reloaded here.
        btnYOffset.Visible = False
        txtYOffset.Visible = False

        bLoading = False

        ' Runs after loading so every box starts white and TxtEdited starts empty.
        WhitenTextboxes()

        ' A value of -1 in mTZ, mFX or mBZ disables the Top, Front or Bottom button; this method
        ' never re-enables them.
        If mTZ = -1 Then btnTop.Enabled = False
        If mFX = -1 Then btnFront.Enabled = False
        If mBZ = -1 Then btnBottom.Enabled = False



errHandler:
        If Err.Number <> 0 Then
            SafelyDisplayError(Err.Description, "")
        End If
    End Sub
    ''' <summary>
    ''' Appends one history row to dvEdits for each field whose box differs from the stored value
    ''' for Motor. It does not write the new values into the arrays, and it must run before they are
    ''' overwritten, because both the comparisons and OldValue read the arrays.
    ''' </summary>
    Private Sub StoreEdits(ByVal Motor As Integer)
        'Check for changes and save them in history
        Dim bEdits As Boolean
        Dim row As DataRowView
        Try
            bEdits = False
            ' CSng throws on text it cannot convert, which jumps to the Catch and skips every
            ' later field; rows already added stay in dvEdits.
            If Home_Velocity(Motor) <> CSng(txtHomeVelocity.Text) Then
                Dim sMsg As String = "WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & "?"
                ' Accepting the prompt turns off all outputs before starting the home move on this
                ' motor.
                If OptYesNo(sMsg, False, 0) Then
                    Yas1.TurnOffAllOutput(False)
                    Yas1.SMHome(Motor, False)
                End If
                ' bEdits records that the homing question has already been asked, so the home
                ' torque check below does not ask again.
                bEdits = True
                ' AddNew returns a new DataRowView and EndEdit commits it. OldValue comes from the
                ' array and NewValue from Val of the text, so a stored 10 with the text "12.5"
                ' produces a row going from 10 to 12.5.
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Home Velocity"
                row.Item("OldValue") = Home_Velocity(Motor)
                row.Item("NewValue") = Val(txtHomeVelocity.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If Vel(Motor) <> CSng(txtMoveVelocity.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Move Velocity"
                row.Item("OldValue") = Vel(Motor)
                row.Item("NewValue") = Val(txtMoveVelocity.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If accel(Motor) <> CSng(txtAcceleration.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Acceleration"
                row.Item("OldValue") = accel(Motor)
                row.Item("NewValue") = Val(txtAcceleration.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If Move_Strength(Motor) <> CSng(txtTorqueLimit.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Torque"
                row.Item("OldValue") = Move_Strength(Motor)
                row.Item("NewValue") = Val(txtTorqueLimit.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If Home_Strength(Motor) <> CSng(txtHomeTorque.Text) Then
                ' For example, if both home velocity and home torque changed, the operator is
                ' asked only once, in the home velocity block.
                If Not bEdits Then
                    Dim sMsg As String = "WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?"
                    If OptYesNo(sMsg, False, 0) Then
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If
                    bEdits = True
                End If
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Home Torque"
                row.Item("OldValue") = Home_Strength(Motor)
                row.Item("NewValue") = Val(txtHomeTorque.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If MinDim(Motor) <> CSng(txtMinimum.Text) Then
                ' Homing is offered for the pusher only if no earlier prompt was shown. For the
                ' miter, when bHasMiter is set and bIsSigma7 is not, it is offered whether or not
                ' an earlier prompt was shown. Or evaluates both sides, and bEdits is not updated
                ' here.
                If (Not bEdits AndAlso Motor = mPusher) _
                    Or ((Not bIsSigma7) And bHasMiter And (Motor = mMiter)) Then
                    Dim sMsg As String = "WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR ?"
                    If OptYesNo(sMsg, False, 0) Then
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Min Dim"
                row.Item("OldValue") = MinDim(Motor)
                row.Item("NewValue") = Val(txtMinimum.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            ' From here on, a changed field is only logged and no homing is offered.
            If MaxDim(Motor) <> CSng(txtMaximum.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Max Dim"
                row.Item("OldValue") = MaxDim(Motor)
                row.Item("NewValue") = Val(txtMaximum.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If YasCalibration(Motor) <> CSng(txtCalibration.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Calibration"
                row.Item("OldValue") = YasCalibration(Motor)
                row.Item("NewValue") = Val(txtCalibration.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If ToolIndex(Motor) <> CSng(txtToolIndex.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Tool Index"
                row.Item("OldValue") = ToolIndex(Motor)
                row.Item("NewValue") = Val(txtToolIndex.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

            If Tol(Motor) <> CSng(txtTolerance.Text) Then
                row = dvEdits.AddNew
                row.Item("MotorName") = GetMotorNameFromIndex(Motor)
                row.Item("FieldName") = "Tolerance"
                row.Item("OldValue") = Tol(Motor)
                row.Item("NewValue") = Val(txtTolerance.Text)
                row.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                row.EndEdit()
            End If

        Catch ex As Exception
            ' Reports the line number of the top frame of the exception's trace; GetFileLineNumber
            ' returns 0 when no debug symbols are available.
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim iLine As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & iLine & " - " & ex.Message, "")
        End Try
    End Sub

End Class
