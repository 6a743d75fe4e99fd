''' <summary>
''' Lets the operator view and edit eight motion settings for two pusher motors, mPusher and
''' mPusher2, one motor at a time, using the shared per-motor arrays as the source and destination
''' of the values. Loading fills the text boxes for the first pusher, and the two pusher buttons
''' swap which motor is shown, offering to save first if any box was edited. Edits are tracked by
''' TextChanged, which turns a box yellow and records it in TxtEdited, while bLoading suppresses
''' that tracking whenever the code itself fills the boxes. On Update, StoreEdits logs each changed
''' field into dvEdits and may offer to home the motor, then the arrays are overwritten from the
''' boxes and Update_defaults is called. WhitenTextboxes ends each edit session by clearing the
''' highlights and the edit list.
''' </summary>
Public Class ctlAxisParametersDual
    ''' <summary>
    ''' Marks which pusher the boxes currently show, and btnUpdate_Click saves to the motor whose
    ''' flag is set. LoadScreen and both pusher handlers set exactly one of the pair to True.
    ''' </summary>
    Private bPusher1Clicked As Boolean
    Private bPusher2Clicked As Boolean
    ''' <summary>
    ''' While True, the TextChanged and keypad handlers return at once, so values filled in by code
    ''' are not treated as user edits.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' Audit log of changed fields with old and new values. It is created in LoadScreen and
    ''' receives rows from StoreEdits.
    ''' </summary>
    Dim dvEdits As DataView
    ''' <summary>
    ''' Names of edited boxes, appended on every TextChanged, so the same name can appear many
    ''' times. Only Count is checked, as the "unsaved changes" test.
    ''' </summary>
    Dim TxtEdited As New List(Of String)

    ''' <summary>
    ''' Registers this control and its bottom menu panel in the shared variables before filling the
    ''' screen.
    ''' </summary>
    Private Sub ctlAxisParametersDual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' '/// Set reference to the current screen
            CurctlAxisParametersDual = Me
            '/// Assign the bottom menu's table layout panel
            BottomMenu = Me.tlpBottomMenu

            LoadScreen()

        Catch ex As Exception
            ' Reports the file line number of the exception's top stack frame, which is 0 when no
            ' debug symbols are available.
            SafelyDisplayError("Line: " & (New StackTrace(ex, True)).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the screen to show the first pusher with no pending edits.
    ''' </summary>
    Public Sub LoadScreen()
        Try
            bLoading = True
            bPusher1Clicked = True
            bPusher2Clicked = False
            btnPusher1.Enabled = False
            btnPusher2.Enabled = True
            btnPusher1.BackColor = Color.Green
            btnPusher2.BackColor = Color.DimGray
            btnPusher1.ForeColor = Color.Black
            btnPusher2.ForeColor = Color.White
            txtHomeVelocity.Text = Home_Velocity(mPusher)
            txtMoveVelocity.Text = Vel(mPusher)
            txtAcceleration.Text = accel(mPusher)
            txtTorqueLimit.Text = Move_Strength(mPusher)
            txtHomeTorque.Text = Home_Strength(mPusher)
            txtMinimum.Text = MinDim(mPusher)
            txtMaximum.Text = MaxDim(mPusher)
            txtTolerance.Text = Tol(mPusher)
            ' Builds a fresh edit log with one type code per column. Because it runs on every
            ' LoadScreen, rows logged earlier are no longer referenced by dvEdits.
            dvEdits = CreateDataView("MotorName, FieldName, OldValue, NewValue, DateModified", "S,S,D,D,S")
            ' The picture depends only on the feed direction, not on which pusher is selected.
            If FEED_LEFT_TO_RIGHT Then
                PictureBox1.Image = My.Resources.RhinoPusher_Left
            Else
                PictureBox1.Image = My.Resources.RhinoPusher_Right
            End If
            ' Also clears TxtEdited, so the values just loaded do not count as unsaved changes.
            WhitenTextboxes()
            bLoading = False
        Catch ex As Exception
            SafelyDisplayError("Line: " & (New StackTrace(ex, True)).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try
    End Sub



    ''' <summary>
    ''' Shows the first pusher. It first offers to save, discard or cancel when any box has been
    ''' edited.
    ''' </summary>
    Private Sub btnPusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusher1.Click
        On Error GoTo err

        If TxtEdited.Count > 0 Then
            Dim Response As Integer = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If Response = vbYes Then
                ' The flags are still those of the pusher being shown, so Yes saves the edits to
                ' that motor before the switch.
                btnUpdate_Click(Nothing, Nothing)
            ElseIf Response = vbNo Then
                ' No only clears the highlights, and the edited text is replaced by the values
                ' loaded below.
                WhitenTextboxes()
            ElseIf Response = vbCancel Then
                Exit Sub
            End If

        End If

        ' Suppresses TextChanged tracking while the boxes are refilled from the mPusher arrays.
        bLoading = True
        btnPusher2.Enabled = True
        btnPusher1.Enabled = False
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.RhinoPusher_Left
        Else
            PictureBox1.Image = My.Resources.RhinoPusher_Right
        End If
        bPusher1Clicked = True
        bPusher2Clicked = False
        txtHomeVelocity.Text = Home_Velocity(mPusher)
        txtMoveVelocity.Text = Vel(mPusher)
        txtAcceleration.Text = accel(mPusher)
        txtTorqueLimit.Text = Move_Strength(mPusher)
        txtHomeTorque.Text = Home_Strength(mPusher)
        txtMinimum.Text = MinDim(mPusher)
        txtMaximum.Text = MaxDim(mPusher)
        txtTolerance.Text = Tol(mPusher)
        btnPusher1.BackColor = Color.Green
        btnPusher2.BackColor = Color.DimGray
        btnPusher1.ForeColor = Color.Black
        btnPusher2.ForeColor = Color.White
        bLoading = False
        ' Runs after bLoading is cleared. This is harmless because it changes only colours, not
        ' Text, so no TextChanged fires.
        WhitenTextboxes()
        Exit Sub
err:    SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Mirror of btnPusher_Click for the second pusher, loading the boxes from the mPusher2
    ''' entries.
    ''' </summary>
    Private Sub btnPusher2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusher2.Click
        On Error GoTo err
        If TxtEdited.Count > 0 Then
            Dim Response As Integer = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If Response = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            ElseIf Response = vbNo Then
                WhitenTextboxes()
            ElseIf Response = vbCancel Then
                Exit Sub
            End If

        End If
        bLoading = True
        btnPusher1.Enabled = True
        btnPusher2.Enabled = False
        If FEED_LEFT_TO_RIGHT Then
            PictureBox1.Image = My.Resources.RhinoPusher_Left
        Else
            PictureBox1.Image = My.Resources.RhinoPusher_Right
        End If
        bPusher2Clicked = True
        bPusher1Clicked = False
        txtHomeVelocity.Text = Home_Velocity(mPusher2)
        txtMoveVelocity.Text = Vel(mPusher2)
        txtAcceleration.Text = accel(mPusher2)
        txtTorqueLimit.Text = Move_Strength(mPusher2)
        txtHomeTorque.Text = Home_Strength(mPusher2)
        txtMinimum.Text = MinDim(mPusher2)
        txtMaximum.Text = MaxDim(mPusher2)
        txtTolerance.Text = Tol(mPusher2)
        btnPusher2.BackColor = Color.Green
        btnPusher1.BackColor = Color.DimGray
        btnPusher2.ForeColor = Color.Black
        btnPusher1.ForeColor = Color.White
        bLoading = False
        WhitenTextboxes()
        Exit Sub
err:    SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Only controls whose exact type is TextBox are whitened, so a subclass of TextBox in either
    ''' panel keeps its colour.
    ''' </summary>
    Private Sub WhitenTextboxes()
        On Error GoTo err
        For Each ctl As Object In TableLayoutPanel3.Controls
            If ctl.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = ctl
                txt.BackColor = Color.White
            End If
        Next
        For Each ctl As Object In TableLayoutPanel4.Controls
            If ctl.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = ctl
                txt.BackColor = Color.White
            End If
        Next
        TxtEdited.Clear()
        Exit Sub
err:    SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Shared handler for the eight keypad buttons. It picks the target box by a substring of the
    ''' clicked button's name, and Select Case True takes the first name that matches.
    ''' </summary>
    Private Sub btnHomeTorque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeVelocity.Click, btnHomeTorque.Click, btnMoveVelocity.Click, btnAcceleration.Click, btnTorqueLimit.Click, btnTolerance.Click, btnMinimum.Click, btnMaximum.Click
        Try

            Dim txt As TextBox
            If bLoading Then Exit Sub
            Dim x As Button = sender
            ' A button whose name matches none of these cases leaves txt as Nothing, and the use
            ' of txt below then falls into the Catch.
            Select Case True
                Case x.Name.ToUpper.Contains("MOVEVELOCITY")
                    txt = txtMoveVelocity
                Case x.Name.ToUpper.Contains("ACCELERATION")
                    txt = txtAcceleration
                Case x.Name.ToUpper.Contains("TORQUELIMIT")
                    txt = txtTorqueLimit
                Case x.Name.ToUpper.Contains("TOLERANCE")
                    txt = txtTolerance
                Case x.Name.ToUpper.Contains("MINIMUM")
                    txt = txtMinimum
                Case x.Name.ToUpper.Contains("MAXIMUM")
                    txt = txtMaximum
                Case x.Name.ToUpper.Contains("HOMEVELOCITY")
                    txt = txtHomeVelocity
                Case x.Name.ToUpper.Contains("HOMETORQUE")
                    txt = txtHomeTorque
            End Select

            ' Passes the current text to the modal keypad through its default instance and reads
            ' the result back after the dialog closes.
            frmKeypad.sValue = txt.Text
            frmKeypad.bPassCode = False
            frmKeypad.ShowDialog()
            ' A changed value raises TextChanged, which highlights the box and records the edit.
            txt.Text = frmKeypad.sValue
            txt.Focus()
            x.Enabled = True
        Catch ex As Exception
            SafelyDisplayError("Line: " & (New StackTrace(ex, True)).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try

    End Sub


    ''' <summary>
    ''' Shared TextChanged handler that turns a box yellow and records its name for the
    ''' unsaved-changes check.
    ''' </summary>
    Private Sub txtHomeVelocity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
             txtHomeVelocity.TextChanged, _
             txtMoveVelocity.TextChanged, _
             txtAcceleration.TextChanged, _
             txtTorqueLimit.TextChanged, _
             txtHomeTorque.TextChanged, _
             txtTolerance.TextChanged, _
             txtMinimum.TextChanged, _
             txtMaximum.TextChanged

        On Error GoTo err
        If bLoading Then Exit Sub
        Dim txt As TextBox = sender
        txt.BackColor = Color.Yellow
        TxtEdited.Add(txt.Name)
        Exit Sub
err:    SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Saves the boxes to whichever pusher is selected, with the control disabled and a wait cursor
    ''' shown during the save.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Me.Enabled = False
            frmMain.Cursor = Cursors.WaitCursor
            ' StoreEdits must run before the assignments, because it compares the old array values
            ' with the box text. For example, with Vel = 10 and the box showing "12", it logs Old
            ' 10 and New 12, and only then is Vel set to 12.
            If bPusher1Clicked Then
                StoreEdits(mPusher)
                Home_Velocity(mPusher) = txtHomeVelocity.Text
                Vel(mPusher) = txtMoveVelocity.Text
                accel(mPusher) = txtAcceleration.Text
                Move_Strength(mPusher) = txtTorqueLimit.Text
                Home_Strength(mPusher) = txtHomeTorque.Text
                MinDim(mPusher) = txtMinimum.Text
                MaxDim(mPusher) = txtMaximum.Text
                Tol(mPusher) = txtTolerance.Text
            End If
            If bPusher2Clicked Then
                StoreEdits(mPusher2)
                Home_Velocity(mPusher2) = txtHomeVelocity.Text
                Vel(mPusher2) = txtMoveVelocity.Text
                accel(mPusher2) = txtAcceleration.Text
                Move_Strength(mPusher2) = txtTorqueLimit.Text
                Home_Strength(mPusher2) = txtHomeTorque.Text
                MinDim(mPusher2) = txtMinimum.Text
                MaxDim(mPusher2) = txtMaximum.Text
                Tol(mPusher2) = txtTolerance.Text
            End If
            ' Called after both possible writes, so it sees the updated array values.
            Update_defaults()
            ' Clears the highlights and the edit list, so switching pushers afterwards does not
            ' prompt to save.
            WhitenTextboxes()
            frmMain.Cursor = Cursors.Default
            Me.Enabled = True
            TxtEdited.Clear()
        Catch ex As Exception
            ' Re-enables the control and resets the cursor so a failed save does not leave the
            ' screen locked.
            frmMain.Cursor = Cursors.Default
            Me.Enabled = True
            SafelyDisplayError("Line: " & (New StackTrace(ex, True)).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' For each of the eight fields whose array value differs from CSng of its box text, adds one
    ''' dvEdits row. It also offers homing when a home setting or the minimum changes.
    ''' </summary>
    Private Sub StoreEdits(ByVal Motor As Integer)
        Try
            ' Set once homing has been offered, whether or not the user accepted, so later fields
            ' in the same call do not ask again.
            Dim bHome As Boolean = False
            Dim dr As DataRowView
            ' Non-numeric box text makes CSng throw. The Catch below then reports it, and the
            ' fields after that point are not compared in this call.
            If Home_Velocity(Motor) <> CSng(txtHomeVelocity.Text) Then
                If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False, 0) Then
                    ' Outputs are switched off before homing starts.
                    Yas1.TurnOffAllOutput(False)
                    Yas1.SMHome(Motor, False)
                End If
                bHome = True
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Home Velocity"
                dr("OldValue") = Home_Velocity(Motor)
                ' The new value is logged through Val, while the comparison above used CSng.
                dr("NewValue") = Val(txtHomeVelocity.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                ' Commits the new row so it stays in the view.
                dr.EndEdit()
            End If
            If Vel(Motor) <> CSng(txtMoveVelocity.Text) Then
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Move Velocity"
                dr("OldValue") = Vel(Motor)
                dr("NewValue") = Val(txtMoveVelocity.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            If accel(Motor) <> CSng(txtAcceleration.Text) Then
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Acceleration"
                dr("OldValue") = accel(Motor)
                dr("NewValue") = Val(txtAcceleration.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            If Move_Strength(Motor) <> CSng(txtTorqueLimit.Text) Then
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Torque"
                dr("OldValue") = Move_Strength(Motor)
                dr("NewValue") = Val(txtTorqueLimit.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            ' Offers homing only when the home velocity change above has not already offered it.
            If Home_Strength(Motor) <> CSng(txtHomeTorque.Text) Then
                If Not bHome Then
                    If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False, 0) Then
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If
                End If


                bHome = True
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Home Torque"
                dr("OldValue") = Home_Strength(Motor)
                dr("NewValue") = Val(txtHomeTorque.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            If MinDim(Motor) <> CSng(txtMinimum.Text) Then
                ' For either pusher, asks only if no homing question was asked earlier in this save.
                ' When mMiter applies (a miter is fitted and the drive is not bIsSigma7), it asks
                ' regardless of bHome.
                If (Not bHome AndAlso (Motor = mPusher OrElse Motor = mPusher2)) Or (Not bIsSigma7 And bHasMiter And Motor = mMiter) Then
                    ' Accepting homes this motor straight away, before the remaining fields are
                    ' compared and before the new values are written to the arrays.
                    If OptYesNo("THE MOTOR MUST BE HOMED IN ORDER FOR THE NEW MINDIM TO TAKE EFFECT. DO YOU WANT TO HOME?", False, 0) Then
                        Yas1.TurnOffAllOutput(False)
                        Yas1.SMHome(Motor, False)
                    End If

                End If
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Min Dim"
                dr("OldValue") = MinDim(Motor)
                dr("NewValue") = Val(txtMinimum.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            If MaxDim(Motor) <> CSng(txtMaximum.Text) Then
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Max Dim"
                dr("OldValue") = MaxDim(Motor)
                dr("NewValue") = Val(txtMaximum.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
            ' Tolerance is the last field checked, and a change to it never offers homing.
            If Tol(Motor) <> CSng(txtTolerance.Text) Then
                dr = dvEdits.AddNew
                dr("MotorName") = GetMotorNameFromIndex(Motor)
                dr("FieldName") = "Tolerance"
                dr("OldValue") = Tol(Motor)
                dr("NewValue") = Val(txtTolerance.Text)
                dr("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                dr.EndEdit()
            End If
        Catch ex As Exception
            SafelyDisplayError("Line: " & (New StackTrace(ex, True)).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the machine setup menu without the save prompt that the pusher buttons show.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub

End Class
