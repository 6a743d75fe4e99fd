' Lets an operator review and edit motion parameters for one motor at a time, with each value
' entered through a modal numeric keypad and written back into the matching textbox. Any textbox
' change made outside a load turns the box yellow and records its name in TxtEdited.
' WhitenTextboxes clears both the highlight and that list, and btnStroke45_Click checks the list
' before switching motors. StoreEdits compares the textboxes with per-motor parameter arrays
' indexed by motor number and appends one audit row to dvEdits for each changed field, offering to
' home the motor when homing-related values change. The bLoading flag must be raised around any
' programmatic fill so those assignments are not taken as user edits.
Partial Public Class ctlAxisParameter1
    Inherits TelneDex.BaseUC

    Private Sub btnHomeVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeVelocity.Click
        ' Any runtime error jumps to ErrHandler, which shows the message and leaves through
        ' Exit_Function.
        On Error GoTo ErrHandler
        ' The button stays disabled while the keypad dialog is open and is re-enabled only after
        ' the result has been copied back.
        btnHomeVelocity.Enabled = False
        ' sValue carries the current text into the keypad and, after ShowDialog returns, the
        ' entered value back out; bPassCode is reset to False on every call.
        frmKeypad.sValue = txtHomeVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Assigning the returned text raises TextChanged only when it differs, which highlights
        ' the box and adds it to TxtEdited; an unchanged value leaves the field unmarked.
        txtHomeVelocity.Text = frmKeypad.sValue
        btnHomeVelocity.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnMoveVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveVelocity.Click
        On Error GoTo ErrHandler
        btnMoveVelocity.Enabled = False
        frmKeypad.sValue = txtMoveVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMoveVelocity.Text = frmKeypad.sValue
        btnMoveVelocity.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnAcceleration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceleration.Click
        On Error GoTo ErrHandler
        btnAcceleration.Enabled = False

        frmKeypad.sValue = txtAcceleration.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtAcceleration.Text = frmKeypad.sValue
        btnAcceleration.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub

    Private Sub btnTorqueLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTorqueLimit.Click
        On Error GoTo ErrHandler
        btnTorqueLimit.Enabled = False
        frmKeypad.sValue = txtTorqueLimit.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTorqueLimit.Text = frmKeypad.sValue
        btnTorqueLimit.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    ''' <summary>
    ''' A home torque change made here later makes StoreEdits offer homing, unless a home velocity
    ''' change in the same pass already did.
    ''' </summary>
    Private Sub btnHomeTorque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeTorque.Click
        On Error GoTo ErrHandler
        btnHomeTorque.Enabled = False
        frmKeypad.sValue = txtHomeTorque.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtHomeTorque.Text = frmKeypad.sValue
        btnHomeTorque.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnMinimum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimum.Click
        On Error GoTo ErrHandler
        btnMinimum.Enabled = False
        frmKeypad.sValue = txtMinimum.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMinimum.Text = frmKeypad.sValue
        btnMinimum.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnMaximum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaximum.Click
        On Error GoTo ErrHandler
        btnMaximum.Enabled = False
        frmKeypad.sValue = txtMaximum.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMaximum.Text = frmKeypad.sValue
        btnMaximum.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibration.Click
        On Error GoTo ErrHandler
        btnCalibration.Enabled = False
        frmKeypad.sValue = txtCalibration.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtCalibration.Text = frmKeypad.sValue
        btnCalibration.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnToolIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToolIndex.Click
        On Error GoTo ErrHandler
        btnToolIndex.Enabled = False
        frmKeypad.sValue = txtToolIndex.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtToolIndex.Text = frmKeypad.sValue
        btnToolIndex.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    ''' <summary>
    ''' txtConveyorStep is not compared in StoreEdits, so keypad changes here turn the box yellow
    ''' but produce no audit row.
    ''' </summary>
    Private Sub btnConveyorStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyorStep.Click
        On Error GoTo ErrHandler
        btnConveyorStep.Enabled = False
        frmKeypad.sValue = txtConveyorStep.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtConveyorStep.Text = frmKeypad.sValue
        btnConveyorStep.Enabled = True
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub txtMinimum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinimum.Leave
        ' And binds to miterClicked and the result of rBtnClicked = True, so the check runs only
        ' when both flags are set; on any other axis any minimum is accepted.
        If (miterClicked And rBtnClicked = True) Then
            ' Val reads the leading number and yields 0 for text without one, so an empty or
            ' non-numeric box is also raised to the floor; for example 40 becomes 43.5, while 43.5
            ' itself is kept.
            If Val(txtMinimum.Text) < 43.5 Then
                MessageBox.Show("Minimum cannot be less than 43.5")
                ' Writing the limit back raises TextChanged, so the corrected box is still marked
                ' as edited.
                txtMinimum.Text = 43.5
            End If
        End If
    End Sub
    Private Sub txtMaximum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaximum.Leave
        If (miterClicked And rBtnClicked = True) Then
            ' Same rule as the minimum: 140 is cut to 136.5, while 136.5 or anything below it is
            ' left as typed.
            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                txtMaximum.Text = 136.5
            End If
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves all eleven parameter textboxes listed in Handles.
    ''' </summary>
    Private Sub txtHomeVelocity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHomeVelocity.TextChanged, txtMoveVelocity.TextChanged, txtAcceleration.TextChanged, txtTorqueLimit.TextChanged, txtHomeTorque.TextChanged, txtMinimum.TextChanged, txtMaximum.TextChanged, txtCalibration.TextChanged, txtToolIndex.TextChanged, txtConveyorStep.TextChanged, txtTolerance.TextChanged
        On Error GoTo ErrHandler
        ' Programmatic fills set bLoading first, so loading a motor's stored values does not mark
        ' the boxes as edited.
        If bLoading Then Exit Sub
        ' sender is always one of the textboxes named in Handles, so the implicit conversion
        ' holds.
        Dim t As TextBox = sender

        t.BackColor = Color.Yellow
        ' bPusherMinDimChanged is raised only for a minimum edit while the pusher axis is
        ' selected; nothing in this class clears it.
        If pusherClicked Then
            If t.Name = "txtMinimum" Then
                bPusherMinDimChanged = True
            End If
        End If
        ' Callers here only test whether TxtEdited holds any entry, not which names it holds.
        TxtEdited.Add(t.Name)
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub

    ''' <summary>
    ''' Only controls whose exact type is TextBox and that sit directly inside the two table panels
    ''' are reset; boxes placed elsewhere, or subclassed, keep their colour.
    ''' </summary>
    Private Sub WhitenTextboxes()
        On Error GoTo ErrHandler
        Dim c As Object
        Dim t As TextBox
        For Each c In TableLayoutPanel3.Controls
            If c.GetType Is GetType(TextBox) Then
                t = CType(c, TextBox)
                t.BackColor = Color.White
            End If
        Next
        For Each c In TableLayoutPanel4.Controls
            If c.GetType Is GetType(TextBox) Then
                t = CType(c, TextBox)
                t.BackColor = Color.White
            End If
        Next
        ' Clearing the list together with the colours keeps the yellow highlight and the
        ' pending-change check in step.
        TxtEdited.Clear()
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' No check of TxtEdited is made before leaving this screen.
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub
    Private Sub btnTolerance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTolerance.Click
        On Error GoTo ErrHandler
        btnTolerance.Enabled = False
        frmKeypad.sValue = txtTolerance.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTolerance.Text = frmKeypad.sValue
        btnTolerance.Enabled = True

Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' The error path also re-enables the button, so a failure during the keypad round trip
        ' leaves it usable.
        btnTolerance.Enabled = True
        Resume Exit_Function
    End Sub

    ''' <summary>
    ''' Compares each field against the stored values for motor Motor and logs one row per
    ''' difference to dvEdits. It records and prompts only; no array is assigned here.
    ''' </summary>
    Private Sub StoreEdits(Motor As Integer)
        Try
            ' bHomed marks that a homing prompt was already offered in this pass, so a later field
            ' does not ask again.
            Dim bHomed As Boolean = False

            ' CSng throws on empty or non-numeric text, which jumps to the Catch; rows already
            ' added for earlier fields stay in dvEdits and the remaining fields are skipped.
            If Not Home_Velocity(Motor) = CSng(txtHomeVelocity.Text) Then
                If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False, 0) Then
                    Yas1.TurnOffAllOutput(False)
                    Yas1.SMHome(Motor, False)
                End If
                ' Set even when the operator declines, so declining once also suppresses the home
                ' torque prompt and the pusher min dim prompt.
                bHomed = True 'when we rehome, last values are stored to sigma motor eSTOP/homing sequence
                ' AddNew followed by EndEdit commits one audit row holding the motor name, a field
                ' label, the old and new values and a month/day/year 24-hour timestamp.
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Home Velocity"
                drEdit.Item("OldValue") = Home_Velocity(Motor)
                ' The old value comes from the array, while the new one is the textbox parsed by
                ' Val as a Double.
                drEdit.Item("NewValue") = Val(txtHomeVelocity.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not Vel(Motor) = CSng(txtMoveVelocity.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Move Velocity"
                drEdit.Item("OldValue") = Vel(Motor)
                drEdit.Item("NewValue") = Val(txtMoveVelocity.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not accel(Motor) = CSng(txtAcceleration.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Acceleration"
                drEdit.Item("OldValue") = accel(Motor)
                drEdit.Item("NewValue") = Val(txtAcceleration.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not Move_Strength(Motor) = CSng(txtTorqueLimit.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Torque"
                drEdit.Item("OldValue") = Move_Strength(Motor)
                drEdit.Item("NewValue") = Val(txtTorqueLimit.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            ' For example, if both home velocity and home torque differ, the operator is asked
            ' once, at the home velocity step.
            If Not Home_Strength(Motor) = CSng(txtHomeTorque.Text) Then
                If Not bHomed Then
                    If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False, 0) Then
                        'MUST UPDATE TO HOMED ON SIGMA 7 THEREFORE MUST HOME
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                bHomed = True

                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Home Torque"
                drEdit.Item("OldValue") = Home_Strength(Motor)
                drEdit.Item("NewValue") = Val(txtHomeTorque.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not MinDim(Motor) = CSng(txtMinimum.Text) Then
                ' Pusher min dim prompts only if no earlier homing prompt was offered, whereas a
                ' miter (when bIsSigma7 is False and bHasMiter is True) prompts on every min dim
                ' change, even after a prior prompt.
                If ((Not bHomed) AndAlso (Motor = mPusher)) Or ((bIsSigma7 = False) And (bHasMiter = True) And (Motor = mMiter)) Then
                    If OptYesNo("THE MOTOR MUST BE HOMED IN ORDER FOR THE NEW MINDIM TO TAKE EFFECT. DO YOU WANT TO HOME?", False, 0) _
                    Then
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Min Dim"
                drEdit.Item("OldValue") = MinDim(Motor)
                drEdit.Item("NewValue") = Val(txtMinimum.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            ' Max dim, calibration, tool index and tolerance changes are logged without any homing
            ' prompt.
            If Not MaxDim(Motor) = CSng(txtMaximum.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Max Dim"
                drEdit.Item("OldValue") = MaxDim(Motor)
                drEdit.Item("NewValue") = Val(txtMaximum.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not YasCalibration(Motor) = CSng(txtCalibration.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Calibration"
                drEdit.Item("OldValue") = YasCalibration(Motor)
                drEdit.Item("NewValue") = Val(txtCalibration.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not ToolIndex(Motor) = CSng(txtToolIndex.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Tool Index"
                drEdit.Item("OldValue") = ToolIndex(Motor)
                drEdit.Item("NewValue") = Val(txtToolIndex.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
            If Not Tol(Motor) = CSng(txtTolerance.Text) Then
                Dim drEdit As DataRowView = dvEdits.AddNew()
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Tolerance"
                drEdit.Item("OldValue") = Tol(Motor)
                drEdit.Item("NewValue") = Val(txtTolerance.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown; GetFileLineNumber returns 0 when no debug
            ' symbols are available, so the message can read Line: 0.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim iLine As Integer = sf.GetFileLineNumber
            SafelyDisplayError("Line: " & iLine & " - " & ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Selects mStroke as the axis shown on this screen, after first resolving any unsaved edits.
    ''' </summary>
    Private Sub btnStroke45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStroke45.Click
        On Error GoTo ErrHandler
        Dim iRes As Integer
        ' Yes hands off to the update handler, No drops the highlights and the edit list, and
        ' Cancel abandons the switch, keeping the current axis and its edits.
        If TxtEdited.Count > 0 Then
            iRes = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If iRes = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            ElseIf iRes = vbNo Then
                WhitenTextboxes()
            ElseIf iRes = vbCancel Then
                Exit Sub
            End If
        End If

        ' Raised before any field is filled so the TextChanged handler ignores these assignments;
        ' it is lowered only after WhitenTextboxes at the end.
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnMiter.Enabled = True
        ' The selected axis button is disabled and shown green with black text, and every other
        ' axis button is re-enabled in dim grey with white text.
        btnStroke45.Enabled = False
        btnStroke135.Enabled = True

        PictureBox1.Image = My.Resources.RF645_600_45
        ' Clearing every selection flag means neither the miter-with-R limits in the Leave
        ' handlers nor the pusher min dim tracking applies while the stroke axis is shown.
        yBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        stroke45Click = True
        stroke135Click = False

        xBtnClicked = False
        zBtnClicked = False

        ' Each stored Single is converted to text implicitly when assigned.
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

        ' X, Y and Z are disabled; Z alone is coloured green, while R stays enabled.
        btnX.Enabled = False
        btnZ.Enabled = False
        btnX.BackColor = Color.DimGray

        btnZ.BackColor = Color.Green

        btnY.Enabled = False
        btnR.Enabled = True
        ' On this axis only the tool index field and its button are enabled; conveyor step is
        ' switched off.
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
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray
        btnStroke45.BackColor = Color.Green
        btnStroke135.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White
        btnStroke45.ForeColor = Color.Black
        btnStroke135.ForeColor = Color.White

        ' Clears the highlights and TxtEdited again, covering the Yes path and any box still
        ' marked from before the fill.
        WhitenTextboxes()
        bLoading = False
Exit_Function:
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Exit_Function
    End Sub

End Class
