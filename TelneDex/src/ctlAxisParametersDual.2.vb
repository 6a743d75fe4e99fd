''' <summary>
''' Lets an operator view and change the motion settings of two pusher motors on one screen, with
''' the values held in shared per-motor arrays indexed by motor number. LoadScreen fills the text
''' boxes from the first pusher's entries and marks that pusher as selected. Each value button opens
''' the keypad dialog to edit its matching text box. Update first calls StoreEdits, which logs each
''' changed field as a row in an edits view and may offer to home the motor, and only then writes
''' the text box values into the arrays for the selected pusher. The bLoading flag keeps the value
''' buttons idle while the screen is being filled.
''' </summary>
Public Class ctlAxisParametersDual
    ''' <summary>
    ''' Selection flags for the two pushers; btnUpdate_Click writes the text box values to each
    ''' pusher whose flag is True, and LoadScreen starts with only the first one set.
    ''' </summary>
    Dim bPusher1Clicked As Boolean
    Dim bPusher2Clicked As Boolean
    ''' <summary>
    ''' True while LoadScreen fills the text boxes, so btnHomeTorque_Click returns at once instead
    ''' of opening the keypad.
    ''' </summary>
    Dim bLoading As Boolean
    ''' <summary>
    ''' Holds the rows added by StoreEdits, one per changed field, with motor name, field, old and
    ''' new value and a timestamp.
    ''' </summary>
    Dim dvEdits As DataView
    ''' <summary>
    ''' Emptied after each successful update.
    ''' </summary>
    Dim TxtEdited As New List(Of String)()

    ''' <summary>
    ''' All eight value text boxes share one TextChanged handler, and each pusher button has its own
    ''' Click handler; these are wired here rather than with Handles clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        AddHandler txtMinimum.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtMaximum.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtHomeVelocity.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtMoveVelocity.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtAcceleration.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtTorqueLimit.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtHomeTorque.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtTolerance.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnPusher1.Click, AddressOf btnPusher_Click
        AddHandler btnPusher2.Click, AddressOf btnPusher2_Click
    End Sub

    ''' <summary>
    ''' Publishes this instance and its bottom menu panel through shared variables before loading,
    ''' so other code can reach the live screen.
    ''' </summary>
    Private Sub ctlAxisParametersDual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CurctlAxisParametersDual = Me

            BottomMenu = tlpBottomMenu

            LoadScreen()

        Catch ex As Exception
            ' Frame 0 of the exception's trace is where it was thrown; GetFileLineNumber gives 0
            ' when no debug symbols are available, so the message can read "Line: 0".
            Dim trace As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame = trace.GetFrame(0)
            Dim line As Integer = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub
    Public Sub LoadScreen()
        Try
            bLoading = True

            ' The screen opens on the first pusher: its button is disabled and green to show the
            ' selection, while the second stays clickable in gray.
            bPusher1Clicked = True
            bPusher2Clicked = False

            btnPusher1.Enabled = False
            btnPusher2.Enabled = True

            btnPusher1.BackColor = Color.Green
            btnPusher2.BackColor = Color.DimGray
            btnPusher1.ForeColor = Color.Black
            btnPusher2.ForeColor = Color.White

            ' Values come from the first pusher's slot in each array, matching the selection flags
            ' set above.
            txtHomeVelocity.Text = Home_Velocity(mPusher)
            txtMoveVelocity.Text = Vel(mPusher)
            txtAcceleration.Text = accel(mPusher)
            txtTorqueLimit.Text = Move_Strength(mPusher)
            txtHomeTorque.Text = Home_Strength(mPusher)

            txtMinimum.Text = MinDim(mPusher)
            txtMaximum.Text = MaxDim(mPusher)

            txtTolerance.Text = Tol(mPusher)

            ' A new view is made on every load, so edit rows from an earlier visit to this screen
            ' are not kept in it.
            dvEdits = CreateDataView("MotorName, FieldName, OldValue, NewValue, DateModified", "S,S,D,D,S")

            If FEED_LEFT_TO_RIGHT Then
                PictureBox1.Image = My.Resources.RhinoPusher_Left
            Else
                PictureBox1.Image = My.Resources.RhinoPusher_Right
            End If
            ' Called after the text boxes are filled, which itself raises TextChanged on each of
            ' them, and before bLoading is cleared.
            WhitenTextboxes()

            bLoading = False

        Catch ex As Exception
            Dim trace As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame = trace.GetFrame(0)
            Dim line As Integer = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all eight value buttons and finds its text box from the button's name.
    ''' </summary>
    Private Sub btnHomeTorque_Click(sender As Object, e As EventArgs) Handles btnHomeTorque.Click, btnHomeVelocity.Click, btnMoveVelocity.Click, btnAcceleration.Click, btnTorqueLimit.Click, btnTolerance.Click, btnMinimum.Click, btnMaximum.Click
        Try
            If bLoading Then Exit Sub

            Dim btn As Button = sender
            Dim txt As TextBox = Nothing
            ' Select Case True takes the first Case whose test is True; for example
            ' btnMoveVelocity upper-cases to BTNMOVEVELOCITY, which matches only MOVEVELOCITY. A
            ' button whose name matches none leaves txt as Nothing, and reading txt.Text then
            ' throws into the Catch below.
            Select Case True
                Case btn.Name.ToUpper.Contains("MOVEVELOCITY") : txt = txtMoveVelocity
                Case btn.Name.ToUpper.Contains("ACCELERATION") : txt = txtAcceleration
                Case btn.Name.ToUpper.Contains("TORQUELIMIT") : txt = txtTorqueLimit
                Case btn.Name.ToUpper.Contains("TOLERANCE") : txt = txtTolerance
                Case btn.Name.ToUpper.Contains("MINIMUM") : txt = txtMinimum
                Case btn.Name.ToUpper.Contains("MAXIMUM") : txt = txtMaximum
                Case btn.Name.ToUpper.Contains("HOMEVELOCITY") : txt = txtHomeVelocity
                Case btn.Name.ToUpper.Contains("HOMETORQUE") : txt = txtHomeTorque
            End Select
            ' The keypad form's sValue carries the value in and, after the modal dialog closes,
            ' back out; bPassCode is set False for a plain value entry.
            frmKeypad.sValue = txt.Text
            frmKeypad.bPassCode = False

            frmKeypad.ShowDialog()

            ' Whatever the keypad leaves in sValue replaces the text unchecked; conversion to a
            ' number happens only on update.
            txt.Text = frmKeypad.sValue
            txt.Focus()
            btn.Enabled = True

        Catch ex As Exception
            Dim trace As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame = trace.GetFrame(0)
            Dim line As Integer = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' The control is disabled with a wait cursor for the whole update, and both are restored on
    ''' success and in the Catch.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Try
            Me.Enabled = False
            frmMain.Cursor = Cursors.WaitCursor

            If bPusher1Clicked Then
                ' StoreEdits must run before the writes below, because it finds changes by
                ' comparing the arrays' current values with the text boxes; writing first would
                ' leave nothing to log. For example Home_Velocity 10 with text "12" logs OldValue
                ' 10 and NewValue 12.
                StoreEdits(mPusher)

                ' CSng throws on text that is not a number; the Catch then stops the writes at
                ' that field, so fields assigned before it keep their new values.
                Home_Velocity(mPusher) = CSng(txtHomeVelocity.Text)

                Vel(mPusher) = CSng(txtMoveVelocity.Text)
                accel(mPusher) = CSng(txtAcceleration.Text)
                Move_Strength(mPusher) = CSng(txtTorqueLimit.Text)
                Home_Strength(mPusher) = CSng(txtHomeTorque.Text)

                MinDim(mPusher) = CSng(txtMinimum.Text)
                MaxDim(mPusher) = CSng(txtMaximum.Text)

                Tol(mPusher) = txtTolerance.Text

            End If
            If bPusher2Clicked Then
                StoreEdits(mPusher2)

                Home_Velocity(mPusher2) = CSng(txtHomeVelocity.Text)

                Vel(mPusher2) = CSng(txtMoveVelocity.Text)
                accel(mPusher2) = CSng(txtAcceleration.Text)
                Move_Strength(mPusher2) = CSng(txtTorqueLimit.Text)
                Home_Strength(mPusher2) = CSng(txtHomeTorque.Text)

                MinDim(mPusher2) = CSng(txtMinimum.Text)
                MaxDim(mPusher2) = CSng(txtMaximum.Text)

                Tol(mPusher2) = txtTolerance.Text

            End If
            ' Runs once, after whichever pusher was written.
            PID_TPS.Update_defaults()

            WhitenTextboxes()

            frmMain.Cursor = Cursors.Default
            Me.Enabled = True

            TxtEdited.Clear()

        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            Me.Enabled = True

            Dim trace As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame = trace.GetFrame(0)
            Dim line As Integer = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Compares each array entry for Motor with its text box and adds one edit row per difference;
    ''' it logs and prompts but leaves the arrays unchanged. Its own Catch shows any error and
    ''' returns normally, so the caller still goes on to its writes.
    ''' </summary>
    Private Sub StoreEdits(Motor As Integer)
        Try
            ' Set once the operator has been offered a home for a home velocity or home torque
            ' change, whatever the answer, so later checks in this call do not ask again.
            Dim bCanHome As Boolean = False

            Dim drEdit As DataRowView
            ' Both sides are Singles after CSng, so text "12.0" against a stored 12 counts as
            ' unchanged and logs nothing.
            If Home_Velocity(Motor) <> CSng(txtHomeVelocity.Text) Then
                If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False) Then
                    ' Outputs are turned off before homing starts, and homing runs only on a Yes.
                    Yas1.TurnOffAllOutput()
                    Yas1.SMHome(Motor, False)
                End If
                bCanHome = True

                ' AddNew opens a row on the view and EndEdit commits it; each changed field
                ' follows this same pattern.
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Home Velocity"
                drEdit.Item("OldValue") = Home_Velocity(Motor)
                drEdit.Item("NewValue") = Val(txtHomeVelocity.Text)
                ' The "/" in this custom format is the culture's date separator, so the stored
                ' text follows the machine's regional settings.
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            If Vel(Motor) <> CSng(txtMoveVelocity.Text) Then
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Move Velocity"
                drEdit.Item("OldValue") = Vel(Motor)
                drEdit.Item("NewValue") = Val(txtMoveVelocity.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            If accel(Motor) <> CSng(txtAcceleration.Text) Then
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Acceleration"
                drEdit.Item("OldValue") = accel(Motor)
                drEdit.Item("NewValue") = Val(txtAcceleration.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            If Move_Strength(Motor) <> CSng(txtTorqueLimit.Text) Then
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Torque"
                drEdit.Item("OldValue") = Move_Strength(Motor)
                drEdit.Item("NewValue") = Val(txtTorqueLimit.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            If Home_Strength(Motor) <> CSng(txtHomeTorque.Text) Then
                ' If a home velocity change already prompted, a home torque change is logged
                ' without asking again; when both change, the operator sees one prompt.
                If Not bCanHome Then
                    If OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False) Then
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                bCanHome = True
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Home Torque"
                drEdit.Item("OldValue") = Home_Strength(Motor)
                drEdit.Item("NewValue") = Val(txtHomeTorque.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            ' A min dim change is logged whether or not the homing prompt below is shown.
            If MinDim(Motor) <> CSng(txtMinimum.Text) Then
                ' For either pusher, this prompt appears only when no homing prompt came earlier in
                ' this call. For the miter, it appears only when the Sigma7 flag is off and a
                ' miter is fitted.
                If (Not bCanHome AndAlso _
                    (Motor = mPusher OrElse Motor = mPusher2)) Or _
                   (Not bIsSigma7 And bHasMiter And _
                    Motor = mMiter) Then
                    If OptYesNo("THE MOTOR MUST BE HOMED IN ORDER FOR THE NEW MINDIM TO TAKE EFFECT. DO YOU WANT TO HOME?", False) Then
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If

                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Min Dim"
                drEdit.Item("OldValue") = MinDim(Motor)
                drEdit.Item("NewValue") = Val(txtMinimum.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            ' Max dim and tolerance changes are logged with no homing prompt.
            If MaxDim(Motor) <> CSng(txtMaximum.Text) Then
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Max Dim"
                drEdit.Item("OldValue") = MaxDim(Motor)
                drEdit.Item("NewValue") = Val(txtMaximum.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            If Tol(Motor) <> CSng(txtTolerance.Text) Then
                drEdit = dvEdits.AddNew
                drEdit.Item("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit.Item("FieldName") = "Tolerance"
                drEdit.Item("OldValue") = Tol(Motor)
                drEdit.Item("NewValue") = Val(txtTolerance.Text)
                drEdit.Item("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

        Catch ex As Exception
            Dim trace As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            Dim frame As Diagnostics.StackFrame = trace.GetFrame(0)
            Dim line As Integer = frame.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' This handler writes nothing back, so text not applied through Update does not reach the
    ''' arrays.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Call ShowScreen(ShowScreenTypes.TPSTippingSetup, True, True, True)
    End Sub

End Class
