' Lets an operator view and edit the motion parameters of one selected motor at a time. Group
' buttons (bevel saw, miter, pusher and others) and axis buttons pick which motor index fills the
' shared text boxes. Each selection handler first offers to save or discard pending edits, which
' are tracked in TxtEdited. It then raises bLoading while copying values from the parameter arrays
' indexed by motor into the text boxes, and finally calls WhitenTextboxes. StoreEdits compares the
' text boxes with those arrays for one motor, appends a change row to dvEdits for each field that
' differs, and may offer to home the motor. The selection flags are shared state that the Leave
' handlers read to enforce the miter R-axis limits.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Color
Imports C1.C1Excel
Imports System.IO.Ports
Imports System.Data.OleDb
Public Class ctlAxisParameter1400

    ''' <summary>
    ''' Axis selection flags: choosing a group or an axis clears the other axis flags, and the Leave
    ''' handlers check rBtnClicked together with miterClicked.
    ''' </summary>
    Private xBtnClicked As Boolean
    Private yBtnClicked As Boolean
    Private zBtnClicked As Boolean
    Private rBtnClicked As Boolean
    Private dblBtnClicked As Boolean
    ''' <summary>
    ''' Group selection flags: btnBevelSaw_Click sets bevelClicked and clears the others, while the
    ''' drive handler leaves all of them untouched.
    ''' </summary>
    Private topClicked As Boolean
    Private frontClicked As Boolean
    Private bottomClicked As Boolean
    Private backClicked As Boolean
    Private bevelClicked As Boolean
    Private miterClicked As Boolean
    Private pusherClicked As Boolean
    Private conveyorClicked As Boolean
    Private driveClicked As Boolean
    ''' <summary>
    ''' True only while a selection handler is writing array values into the text boxes, and set
    ''' back to False before WhitenTextboxes runs.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' A non-empty list is what makes the group and drive handlers ask whether to save before
    ''' switching motors.
    ''' </summary>
    Private TxtEdited As New List(Of String)
    ''' <summary>
    ''' View that StoreEdits appends one audit row to per changed field; it must reference a view
    ''' before StoreEdits runs, otherwise the first AddNew throws and the Catch reports it.
    ''' </summary>
    Private dvEdits As DataView

    ''' <summary>
    ''' Every parameter text box is routed to the one txtHomeVelocity_TextChanged handler, so edit
    ''' tracking is shared. btnDrive is not in this list because btnDouble_Click is bound to it
    ''' through a Handles clause.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler btnHomeVelocity.Click, AddressOf btnHomeVelocity_Click
        AddHandler btnHomeTorque.Click, AddressOf btnHomeTorque_Click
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
        AddHandler btnBack.Click, AddressOf btnBack_Click
        AddHandler txtYOffset.TextChanged, AddressOf txtHomeVelocity_TextChanged
        AddHandler btnYOffset.Click, AddressOf btnYOffset_Click
    End Sub

    ''' <summary>
    ''' Applies only with miter group and R axis both selected. Val reads up to the first
    ''' non-numeric character, so "40" or "abc" (Val gives 0) are both below the limit and get reset
    ''' to 43.5.
    ''' </summary>
    Private Sub txtMinimum_Leave(sender As Object, e As EventArgs) Handles txtMinimum.Leave
        If miterClicked = True And rBtnClicked = True Then

            If Val(txtMinimum.Text) < 43.5 Then
                MessageBox.Show("Minimum cannot be less than 43.5")
                txtMinimum.Text = 43.5
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same rule at the top end for the miter R axis: "150" gives 150 &gt; 136.5, so the box is
    ''' reset to 136.5; an exact 136.5 is accepted.
    ''' </summary>
    Private Sub txtMaximum_Leave(sender As Object, e As EventArgs) Handles txtMaximum.Leave
        If miterClicked = True And rBtnClicked = True Then

            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                txtMaximum.Text = 136.5
            End If
        End If
    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.OperatorMenu, True, True, True)
    End Sub


    ''' <summary>
    ''' Loads the bevel drive motor's parameters while keeping the currently selected group; all
    ''' four axis buttons are greyed and the drive button turns green.
    ''' </summary>
    Private Sub btnDouble_Click(sender As Object, e As EventArgs) Handles btnDrive.Click
        ' Any runtime error in this handler jumps to LocalError, where only Err.Description is
        ' shown.
        On Error GoTo LocalError

        If TxtEdited.Count > 0 Then
            ' MsgBox returns 6 for Yes, 7 for No and 2 for Cancel.
            Dim p = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If p = 6 Then 'Yes
                ' After saving, execution falls through and still loads the drive motor below.
                btnUpdate_Click(Nothing, Nothing)
            ElseIf p = 7 Then 'No
                ' Discarding only resets the box appearance; the values are overwritten by the
                ' loads below.
                WhitenTextboxes()
            ElseIf p = 2 Then
                'Cancel
                Exit Sub
            End If
        End If
        ' Raised before any Text assignment so the shared TextChanged handler runs while bLoading
        ' is True.
        bLoading = True
        'RESET OTHER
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
        ' Every field is read from index mBevelDrive. Assigning a number to Text converts it with
        ' the current culture.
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
        ' The Y offset row is hidden for the drive motor; only the bevel saw handler shows it.
        btnYOffset.Visible = False
        txtYOffset.Visible = False
        bLoading = False
        Call WhitenTextboxes()

        ' An index of -1 disables the matching group button; otherwise its enabled state is left
        ' as it was.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If

        ' Keeps the normal path from running into the error handler.
        Exit Sub
LocalError:
        SafelyDisplayError(Err.Description, "")

    End Sub
    ''' <summary>
    ''' Compares each text box with the stored array value for Motor. Each mismatch adds one row, so
    ''' several changed fields give several rows in one call.
    ''' </summary>
    Private Sub StoreEdits(ByVal Motor As Integer)
        ' ADDS FIELD EDITS TO THE PARAMETER DATAVIEW OBJECT
        Try

            ' Ensures at most one homing prompt across the Home Velocity and Home Torque checks,
            ' even when both change.
            Dim bAlreadyHomed As Boolean = False
            Dim drEdit As DataRowView


            'HOME VELO
            If Home_Velocity(Motor) <> CSng(txtHomeVelocity.Text) Then
                ' Declining skips homing, but bAlreadyHomed is still set, so a Home Torque change
                ' is not asked about again.
                If Not CALTENIX.OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & "?", False) Then
                Else
                    Yas1.TurnOffAllOutput()
                    Yas1.SMHome(Motor, False)
                End If
                bAlreadyHomed = True

                ' Each row stores the motor name, a fixed field label, the old array value, the
                ' Val of the box and a formatted timestamp string; EndEdit commits it to the view.
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Home Velocity"
                drEdit("OldValue") = Home_Velocity(Motor)
                drEdit("NewValue") = Val(txtHomeVelocity.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()

            End If

            'MOVE VELO
            If Vel(Motor) <> CSng(txtMoveVelocity.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Move Velocity"
                drEdit("OldValue") = Vel(Motor)
                drEdit("NewValue") = Val(txtMoveVelocity.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'ACCEL
            If accel(Motor) <> CSng(txtAcceleration.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Acceleration"
                drEdit("OldValue") = accel(Motor)
                drEdit("NewValue") = Val(txtAcceleration.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'TORQUE LIMIT
            If Move_Strength(Motor) <> CSng(txtTorqueLimit.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Torque"
                drEdit("OldValue") = Move_Strength(Motor)
                drEdit("NewValue") = Val(txtTorqueLimit.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'HOME STRENGTH
            If Home_Strength(Motor) <> CSng(txtHomeTorque.Text) Then
                'cascading if clause...should short circuit if they already homed before
                If bAlreadyHomed = False Then
                    If Not CALTENIX.OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR?", False) Then
                        ' DO NOTHING
                    Else
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If
                bAlreadyHomed = True

                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Home Torque"
                drEdit("OldValue") = Home_Strength(Motor)
                drEdit("NewValue") = Val(txtHomeTorque.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'MIN DIM
            If MinDim(Motor) <> CSng(txtMinimum.Text) Then
                ' Asks for the pusher only when no homing prompt has occurred yet. For the miter
                ' on a non-Sigma7 machine with a miter, bAlreadyHomed is not checked, so it asks
                ' whenever Min Dim changes. This block does not set bAlreadyHomed.
                If (bAlreadyHomed = False AndAlso Motor = mPusher) Or (bIsSigma7 = False And bHasMiter = True And Motor = mMiter) Then
                    If Not CALTENIX.OptYesNo("WOULD YOU LIKE TO HOME THE " & GetMotorNameFromIndex(Motor) & " MOTOR ?", False) Then
                        ' DO NOTHING
                    Else
                        Yas1.TurnOffAllOutput()
                        Yas1.SMHome(Motor, False)
                    End If
                End If

                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Min Dim"
                drEdit("OldValue") = MinDim(Motor)
                drEdit("NewValue") = Val(txtMinimum.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'MAX DIM
            If MaxDim(Motor) <> CSng(txtMaximum.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Max Dim"
                drEdit("OldValue") = MaxDim(Motor)
                drEdit("NewValue") = Val(txtMaximum.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'CALIBRATION
            If YasCalibration(Motor) <> CSng(txtCalibration.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Calibration"
                drEdit("OldValue") = YasCalibration(Motor)
                drEdit("NewValue") = Val(txtCalibration.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'TOOL INDEX
            If ToolIndex(Motor) <> CSng(txtToolIndex.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Tool Index"
                drEdit("OldValue") = ToolIndex(Motor)
                drEdit("NewValue") = Val(txtToolIndex.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

            'TOLERANCE
            If Tol(Motor) <> CSng(txtTolerance.Text) Then
                drEdit = dvEdits.AddNew
                drEdit("MotorName") = GetMotorNameFromIndex(Motor)
                drEdit("FieldName") = "Tolerance"
                drEdit("OldValue") = Tol(Motor)
                drEdit("NewValue") = Val(txtTolerance.Text)
                drEdit("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
                drEdit.EndEdit()
            End If

        Catch ex As Exception
            ' Frame 0 is the frame where the exception was thrown. Its file line number is put in
            ' front of the message shown to the operator.
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)

            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Selects the bevel saw group, loads the bevel stroke motor as the X axis and sets which
    ''' buttons are usable for that group. There is no error trap here, unlike the drive handler.
    ''' </summary>
    Private Sub btnBevelSaw_Click(sender As Object, e As EventArgs) Handles btnBevelSaw.Click
        If TxtEdited.Count > 0 Then
            Dim p = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)
            If p = 6 Then 'Yes
                btnUpdate_Click(Nothing, Nothing)
            ElseIf p = 7 Then 'No
                WhitenTextboxes()
            ElseIf p = 2 Then
                'Cancel
                Exit Sub
            End If
        End If
        ' Set after the save prompt, so a save via btnUpdate_Click runs with bLoading False.
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' The Back button is usable only when mBackX is not -1.
        If mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        ' The active group's own button is disabled and shown green with black text, while the
        ' other group buttons are DimGray with white text.
        btnBevelSaw.Enabled = False
        btnMiter.Enabled = True
        btnDrive.Text = "XX"
        btnMiter.Enabled = True
        btnX.Enabled = True
        ' The drive button is hidden when bIs3_0 is True. Its caption ends as "SAW DRIVE", because
        ' the "XX" set above is overwritten.
        If bIs3_0 Then
            btnDrive.Visible = False
        Else
            btnDrive.Visible = True
        End If
        btnDrive.Text = "SAW DRIVE"

        ' The picture is switched to the RF1350_600_1 resource for this group.
        PictureBox1.Image = My.Resources.RF1350_600_1
        ' X is the default axis on entering this group, and every other group flag is cleared.
        xBtnClicked = True
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        bevelClicked = True
        ' X for this group reads every field from index mBevelStroke.
        txtHomeVelocity.Text = Home_Velocity(mBevelStroke)
        txtMoveVelocity.Text = Vel(mBevelStroke)
        txtAcceleration.Text = accel(mBevelStroke)
        txtTorqueLimit.Text = Move_Strength(mBevelStroke)
        txtHomeTorque.Text = Home_Strength(mBevelStroke)
        txtMinimum.Text = MinDim(mBevelStroke)
        txtMaximum.Text = MaxDim(mBevelStroke)
        txtCalibration.Text = YasCalibration(mBevelStroke)
        txtToolIndex.Text = ToolIndex(mBevelStroke)
        txtTolerance.Text = Tol(mBevelStroke)
        ' The Y offset is passed through NullCheckSingle before display. This group shows and
        ' enables the Y offset row, which the drive handler hides.
        txtYOffset.Text = NullCheckSingle(YOffset(mBevelStroke))
        btnYOffset.Visible = True
        txtYOffset.Visible = True
        btnYOffset.Enabled = True
        txtYOffset.Enabled = True

        btnX.Enabled = True
        ' Z and Y are disabled for this group. X, R and the drive stay enabled.
        btnZ.Enabled = False
        btnR.Enabled = True
        btnDrive.Enabled = True
        btnYOffset.Visible = True
        txtYOffset.Visible = True


        btnY.Enabled = False
        ' Conveyor step editing is disabled here and tool index editing is enabled.
        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray

        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray
        btnBack.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.Green
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray

        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White
        btnBack.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.Black
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White

        ' These checks override the unconditional enabling of Top, Front and Bottom at the start
        ' of this handler.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If
        bLoading = False
        Call WhitenTextboxes()

        ' The same -1 checks run again after WhitenTextboxes, so they are the last word on these
        ' three buttons when the handler returns.
        If mTZ = -1 Then
            btnTop.Enabled = False
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If

    End Sub

End Class
