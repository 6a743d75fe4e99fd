' Lets the operator edit one motor's parameters and records each change as an audit row. The
' constructor wires every button to its own click handler, and sends every parameter text box's
' TextChanged to one shared handler, txtHomeVelocity_TextChanged. For the miter axis with
' rBtnClicked set, the Leave handlers pull the minimum and maximum back into range. StoreEdits
' compares each text box with the stored per-motor values and adds one row to dvEdits for each
' value that differs. It offers to home the motor when a homing-related value changes. It reads
' the shared arrays and does not write them.
Partial Public Class ctlAxisParameter1

    Public Sub New()
        InitializeComponent()
        ' Load is wired here by hand, while txtMinimum, txtMaximum and btnExit use Handles clauses
        ' below, so a new control can be wired either way.
        AddHandler Load, AddressOf ctlAxisParameter1_Load
        AddHandler btnHomeVelocity.Click, AddressOf btnHomeVelocity_Click
        AddHandler btnHomeTorque.Click, AddressOf btnHomeTorque_Click
        ' This handler is shared by every parameter text box in this constructor, so any change to
        ' it affects all of them.
        AddHandler txtHomeVelocity.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnMoveVelocity.Click, AddressOf btnMoveVelocity_Click
        AddHandler btnAcceleration.Click, AddressOf btnAcceleration_Click
        AddHandler btnTorqueLimit.Click, AddressOf btnTorqueLimit_Click
        AddHandler txtMoveVelocity.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtAcceleration.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtTorqueLimit.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtHomeTorque.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnConveyorStep.Click, AddressOf btnConveyorStep_Click
        AddHandler btnMinimum.Click, AddressOf btnMinimum_Click
        AddHandler txtMinimum.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnMaximum.Click, AddressOf btnMaximum_Click
        AddHandler btnCalibration.Click, AddressOf btnCalibration_Click
        AddHandler btnToolIndex.Click, AddressOf btnToolIndex_Click
        AddHandler txtMaximum.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtCalibration.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtToolIndex.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler txtConveyorStep.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnPusher.Click, AddressOf btnPusher_Click
        AddHandler btnBottom.Click, AddressOf btnBottom_Click
        AddHandler btnFront.Click, AddressOf btnFront_Click
        AddHandler btnConveyor.Click, AddressOf btnConveyor_Click
        AddHandler btnMiter.Click, AddressOf btnMiter_Click
        AddHandler btnTop.Click, AddressOf btnTop_Click
        AddHandler btnY.Click, AddressOf btnY_Click
        AddHandler btnZ.Click, AddressOf btnZ_Click
        AddHandler btnR.Click, AddressOf btnR_Click
        AddHandler btnX.Click, AddressOf btnX_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler txtTolerance.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnTolerance.Click, AddressOf btnTolerance_Click
        AddHandler btnStroke45.Click, AddressOf btnStroke45_Click
    End Sub

    Private Sub txtMinimum_Leave(sender As Object, e As EventArgs) Handles txtMinimum.Leave
        ' Both flags must be True; otherwise the minimum is not checked at all.
        If miterClicked = True And rBtnClicked = True Then
            ' Val reads only the leading number and returns 0 for empty or non-numeric text. So an
            ' empty box or "40abc" is below 43.5 and is reset.
            If Val(txtMinimum.Text) < 43.5 Then
                MessageBox.Show("Minimum cannot be less than 43.5")
                ' The Double is converted implicitly to the string "43.5" when it is assigned to
                ' Text.
                txtMinimum.Text = 43.5
            End If

        End If

    End Sub
    Private Sub txtMaximum_Leave(sender As Object, e As EventArgs) Handles txtMaximum.Leave
        If miterClicked = True And rBtnClicked = True Then
            ' Val returns 0 for non-numeric text, which never exceeds 136.5, so only a numeric
            ' value above the limit is clamped.
            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                txtMaximum.Text = 136.5
            End If
        End If

    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Leaves this control by switching to the sstSystemJobs screen, without calling
        ' StoreEdits.
        ShowScreen(ShowScreenTypes.sstSystemJobs, True, True, True)
    End Sub

    ''' <summary>
    ''' Motor indexes the shared per-motor arrays (Home_Velocity, Vel, accel, and the rest). For
    ''' each field, CSng converts the box text for the comparison and Val supplies the logged
    ''' NewValue. CSng throws on text that is not a number, so the Catch block is reached and any
    ''' rows already added for earlier fields stay in dvEdits.
    ''' </summary>
    Private Sub StoreEdits(ByVal Motor As Integer)
        Try
            ' Tracks whether the homing question was already asked during this call, so the user
            ' is asked at most once for the two home settings.
            Dim bHomeUpdated = False

            Dim tmpString As String
            If Home_Velocity(Motor) <> CSng(txtHomeVelocity.Text) Then

                'it's a good idea to go home after changing home velocity, or torque -- but it's not required.
                tmpString$ = "WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?"
                ' The user's answer only decides whether homing runs now. The audit row below is
                ' added either way.
                Dim gohome As Boolean = OptYesNo(tmpString$, False)
                If gohome Then
                    'also go home if user wants to.
                    Yas1.TurnOffAllOutput()
                    Yas1.SMHome(Motor, False)
                End If
                'they've changed the home velocity, so we need to store the new value of Home Velocity to the database
                bHomeUpdated = True
                ' AddNew followed by EndEdit commits one new row to the view's table. Each row
                ' holds the motor name, field label, old and new values, and a month/day/year
                ' 24-hour timestamp.
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Home Velocity"
                r("OldValue") = Home_Velocity(Motor)
                r("NewValue") = Val(txtHomeVelocity.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If

            If Vel(Motor) <> CSng(txtMoveVelocity.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Move Velocity"
                r("OldValue") = Vel(Motor)
                r("NewValue") = Val(txtMoveVelocity.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If

            If accel(Motor) <> CSng(txtAcceleration.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Acceleration"
                r("OldValue") = accel(Motor)
                r("NewValue") = Val(txtAcceleration.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If

            If Move_Strength(Motor) <> CSng(txtTorqueLimit.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Torque"
                r("OldValue") = Move_Strength(Motor)
                r("NewValue") = Val(txtTorqueLimit.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If

            If Home_Strength(Motor) <> CSng(txtHomeTorque.Text) Then
                'it's a good idea to go home after changing home velocity, or torque -- but it's not required.
                If Not bHomeUpdated Then 'don't ask to home twice.
                    tmpString$ = "WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?"
                    Dim gohome As Boolean = OptYesNo(tmpString$, False)
                    If gohome Then
                        'also go home if user wants to.
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                ' Set even when the question was asked earlier, so the pusher MinDim check below
                ' sees that homing was already offered.
                bHomeUpdated = True
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Home Torque"
                r("OldValue") = Home_Strength(Motor)
                r("NewValue") = Val(txtHomeTorque.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If
            If MinDim(Motor) <> CSng(txtMinimum.Text) Then
                ' There are two separate cases. For the pusher, the user is asked only if neither
                ' home setting changed. For the miter on a non-Sigma7 machine that has a miter,
                ' the user is always asked. Example: if Home Torque changed for the pusher,
                ' bHomeUpdated is True, so no second question appears.
                If (bHomeUpdated = False AndAlso Motor = mPusher) Or (bIsSigma7 = False And bHasMiter = True And Motor = mMiter) Then
                    tmpString$ = "THE MOTOR MUST BE HOMED IN ORDER FOR THE NEW MINDIM TO TAKE EFFECT. DO YOU WANT TO HOME?"
                    Dim gohome As Boolean = OptYesNo(tmpString$, False)
                    If gohome Then
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                'most of the motors use MinDim for homing -- so in that case we have to re-home
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Min Dim"
                r("OldValue") = MinDim(Motor)
                r("NewValue") = Val(txtMinimum.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If
            ' Unlike MinDim, changing MaxDim never prompts for homing.
            If MaxDim(Motor) <> CSng(txtMaximum.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Max Dim"
                r("OldValue") = MaxDim(Motor)
                r("NewValue") = Val(txtMaximum.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If
            If YasCalibration(Motor) <> CSng(txtCalibration.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Calibration"
                r("OldValue") = YasCalibration(Motor)
                r("NewValue") = Val(txtCalibration.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If
            ' ToolIndex is compared as a Single like the other fields, so a fractional entry such
            ' as 2.5 counts as a change if the stored value is 2.
            If ToolIndex(Motor) <> CSng(txtToolIndex.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Tool Index"
                r("OldValue") = ToolIndex(Motor)
                r("NewValue") = Val(txtToolIndex.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If
            ' Tolerance is the last field checked. A conversion failure in any earlier field skips
            ' it.
            If Tol(Motor) <> CSng(txtTolerance.Text) Then
                Dim r As DataRowView = dvEdits.AddNew()
                r("MotorName") = GetMotorNameFromIndex(Motor)
                r("FieldName") = "Tolerance"
                r("OldValue") = Tol(Motor)
                r("NewValue") = Val(txtTolerance.Text)
                r("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                r.EndEdit()
            End If


        Catch ex As Exception
            Dim st As Diagnostics.StackTrace = New Diagnostics.StackTrace(ex, True)
            ' Frame 0 of a trace built from the exception is the method where the exception was
            ' thrown. When no symbol file is present, GetFileLineNumber returns 0, so the message
            ' shows "Line: 0".
            Dim sf As Diagnostics.StackFrame = st.GetFrame(0)
            Dim lineNumber As Integer = sf.GetFileLineNumber()
            ' The error is reported with an empty second argument and then swallowed, so the
            ' caller continues as if StoreEdits had finished.
            SafelyDisplayError("Line: " & lineNumber & " - " & ex.Message, "")
        End Try

    End Sub
End Class
