''' <summary>
''' A user control that walks an operator through calibrating a pusher axis. It sets the minimum
''' dimension by cutting and measuring a part, and the motor calibration by measuring a commanded
''' travel. It also finds the maximum dimension, corrects the eye-to-saw measuring offset and sets a
''' measuring torque. iPusherMotor picks the motor index that every move and stored setting uses,
''' and is set at load or by the track combo on v245. Each step's handler enables the next control
''' only after its move completes without Stop_Button(0), so the steps must run in order. Adjusted
''' values go into shared arrays and are saved through Update_defaults only after a yes/no prompt.
''' </summary>
Public Class ctlCalibratePusher

    ''' <summary>
    ''' Starts at mPusher and is switched to mPusher2 only on v245 when the track combo text
    ''' contains "2".
    ''' </summary>
    Private iPusherMotor As Integer = mPusher

    Public Sub New()

        InitializeComponent()

        ' These handlers have no Handles clause, so these AddHandler lines are their only wiring;
        ' dropping one leaves that button inert.
        AddHandler btnAdjustMindim.Click, AddressOf btnAdjustMindim_Click
        AddHandler btnExecuteCut.Click, AddressOf btnExecuteCut_Click
        AddHandler btnMovePusher.Click, AddressOf btnMovePusher_Click
        AddHandler btnAdjustCalibration.Click, AddressOf btnAdjustCalibration_Click
        AddHandler btnMoveTo.Click, AddressOf btnMoveTo_Click
        AddHandler btnMoveTo1.Click, AddressOf btnMoveTo1_Click
        AddHandler btnTest.Click, AddressOf btnTest_Click
        AddHandler btnCalibrate.Click, AddressOf btnCalibrate_Click
        AddHandler btnMeasuringTorque.Click, AddressOf btnMeasuringTorque_Click
    End Sub

    Private Sub ctlCalibratePusher_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set current control reference.
        CurctlCalibratePusher = Me

        ' On every other model the combo is hidden and forced to "Track 1", so the motor stays
        ' mPusher; LoadScreen runs afterwards and on v245 reads whatever track the combo shows.
        If RhinoVersion = RV.v245 Then
            cbTrackSelection.Visible = True
        Else
            cbTrackSelection.Visible = False
            cbTrackSelection.Text = "Track 1"
            iPusherMotor = mPusher
        End If

        LoadScreen()

    End Sub

    Public Sub LoadScreen()

        ' Drills are parked and the current part length is cleared, homing is checked for the
        ' pusher, and ResetControls returns both sequences to their first step before the layout
        ' is chosen.
        Yas1.ParkDrills("")
        FabRun.CurrentPartLength = 0

        CheckForHomedMotors("PUSHER", False)

        ResetControls()

        ' A 43.7/56.3 split shows both columns of TableLayoutPanel3, while Case Else collapses
        ' column 0 to zero width. The door machine hides the table and shows the stored
        ' CalibrationTorque of the current motor instead.
        If EncoderNumerator = 2 Then
            TableLayoutPanel3.ColumnStyles(0).Width = 43.7
            TableLayoutPanel3.ColumnStyles(1).Width = 56.3
            Panel7.Visible = True

        Else
            Select Case RhinoVersion
                Case RV.v900_2
                    TableLayoutPanel3.ColumnStyles(0).Width = 43.7
                    TableLayoutPanel3.ColumnStyles(1).Width = 56.3
                    Panel7.Visible = True
                Case RV.vDoorMachine
                    TableLayoutPanel3.Visible = False
                    Panel7.Visible = True
                    btnMeasuringTorque.Visible = True
                    txtMeasuringTorque.Visible = True
                    txtMeasuringTorque.Text = CalibrationTorque(iPusherMotor)
                Case Else
                    TableLayoutPanel3.ColumnStyles(0).Width = 0.0
                    TableLayoutPanel3.ColumnStyles(1).Width = 100.0
                    Panel7.Visible = True
            End Select
        End If

        ' The four Rhino pusher and stop models override the layout chosen above, and relabel step
        ' 3 because btnExecuteCut_Click backs the positioner up on these models instead of
        ' cutting.
        If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoStop_1 Or
            RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_2 Then
            TableLayoutPanel3.ColumnStyles(0).Width = 43.7
            TableLayoutPanel3.ColumnStyles(1).Width = 56.3
            Panel7.Visible = False
            Label12.Text = "2. Push part against stop and make cut"
            btnExecuteCut.Text = "BACKUP POSITIONER"
            btnExecuteCut.BackColor = System.Drawing.Color.DimGray
            btnExecuteCut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.0!)
            btnSawOutClamp.Visible = False
        End If

        ' "1" is tested first, so text holding both digits selects mPusher; text holding neither
        ' leaves iPusherMotor unchanged.
        If RhinoVersion = RV.v245 Then
            If cbTrackSelection.Text.Contains("1") Then
                iPusherMotor = mPusher
            ElseIf cbTrackSelection.Text.Contains("2") Then
                iPusherMotor = mPusher2
            End If
            btnSawOutClamp.Visible = False
        End If

        ' Default marks sit 1 inside MinDim and 15 inside MaxDim, for example 10 and 300 give 11
        ' and 285. They must be set after the track is resolved so they belong to the chosen
        ' motor.
        txtMoveTo1.Text = MinDim(iPusherMotor) + 1
        txtMoveTo2.Text = MaxDim(iPusherMotor) - 15


    End Sub

    ''' <summary>
    ''' Only the first action of each sequence is enabled; every later control waits for its
    ''' predecessor to succeed.
    ''' </summary>
    Private Sub ResetControls()

        txtExpectedCut.Enabled = True
        btnMovePusher.Enabled = True

        txtMeasuredCut.Enabled = False
        btnAdjustMindim.Enabled = False
        btnExecuteCut.Enabled = False

        txtMeasuredMove.Enabled = False
        btnAdjustCalibration.Enabled = False
        btnMoveTo1.Enabled = True
        btnMoveTo.Enabled = False
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

    Private Sub btnSawOutClamp_Click(sender As Object, e As EventArgs) Handles btnSawOutClamp.Click
        ' The button colour holds the clamp state: DimGray means off and turns the output on; any
        ' other colour turns it off.
        If btnSawOutClamp.BackColor = System.Drawing.Color.DimGray Then
            Yas1.TurnOnOutput(ROLL_S_OUT)
            btnSawOutClamp.BackColor = System.Drawing.Color.Green
        Else
            Yas1.TurnOffOutput(ROLL_S_OUT)
            btnSawOutClamp.BackColor = System.Drawing.Color.DimGray
        End If
    End Sub

    Private Sub txtMeasuredMove_TextChanged(sender As Object, e As EventArgs) Handles txtMeasuredMove.TextChanged
        ' Any edit enables the adjust button; btnAdjustCalibration_Click itself rejects zero or
        ' negative values.
        btnAdjustCalibration.Enabled = True
    End Sub

    Private Sub btnMeasureRail_Click(sender As Object, e As EventArgs) Handles btnMeasureRail.Click
        Dim dFoundDim As Double
        Me.Enabled = False
        ' dFoundDim is read back after the search and rounded to two places, so 287.456 becomes
        ' 287.46; MaxDim changes only if the operator answers yes.
        Yas1.SMFindPartNew(iPusherMotor, Home_Velocity(iPusherMotor), dFoundDim, -1)
        dFoundDim = Math.Round(dFoundDim, 2)
        Dim sQuestion As String = "SAVE NEW MAX DIM OF " & dFoundDim & "?"

        If OptYesNo(sQuestion, False) Then
            MaxDim(iPusherMotor) = dFoundDim
            Update_defaults()
        End If
        Me.Enabled = True
    End Sub

    Private Sub cbTrackSelection_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbTrackSelection.SelectedValueChanged
        If RhinoVersion = RV.v245 Then
            If cbTrackSelection.Text.Contains("1") Then
                iPusherMotor = mPusher
            ElseIf cbTrackSelection.Text.Contains("2") Then
                iPusherMotor = mPusher2
            End If
        End If
    End Sub
#Region "Calibrate mindim"
    ''' <summary>
    ''' Step 2: moves the pusher to the expected cut length so the part can be pushed against it.
    ''' </summary>
    Private Sub btnMovePusher_Click(sender As Object, e As EventArgs)
        ' Val yields 0 for blank or non-numeric text, so an empty field commands a move to 0.
        On Error GoTo ErrHandler
        If SystemHalt Then SystemHalt = False
        Me.Enabled = False
        Yas1.SMMove(Val(txtExpectedCut.Text), iPusherMotor)
        Me.Enabled = True
        ' When the stop button is set, the next step stays disabled and the operator must repeat
        ' this move.
        If Stop_Button(0) Then Exit Sub
        txtExpectedCut.Enabled = False
        btnExecuteCut.Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Step 3: cuts the part at the pusher (on the stop models the button backs the positioner
    ''' up instead, see LoadScreen).
    ''' </summary>
    Private Sub btnExecuteCut_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        If SystemHalt Then SystemHalt = False
        Me.Enabled = False
        ' The cursor and form are restored on both the normal and the error path.
        frmMain.Cursor = Cursors.WaitCursor
        If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoStop_1 Or
            RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_2 Then
            ' The stop models move to the expected length plus Backup instead of cutting.
            Yas1.SMMove(CSng(Val(txtExpectedCut.Text)) + Backup, iPusherMotor)
        Else
            ' Both saw clamps close for the cut and open afterwards.
            Yas1.TurnOnOutput(CLAMP_SAW_IN)
            Yas1.TurnOnOutput(CLAMP_SAW_OUT)
            ExecuteCutorTrim(90, 90, True, False, "MITER", 0, "", -99, False)
            Yas1.TurnOffOutput(CLAMP_SAW_IN)
            Yas1.TurnOffOutput(CLAMP_SAW_OUT)
        End If
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        If Stop_Button(0) Then Exit Sub
        txtMeasuredCut.Enabled = True
        btnAdjustMindim.Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Step 4: a cut longer than expected means the pusher stands that much further from the saw
    ''' than it reads, so MinDim (the position set at home) grows by the difference.
    ''' </summary>
    Private Sub btnAdjustMindim_Click(sender As Object, e As EventArgs)
        ' Expected 100 and measured 100.25 give dDiff 0.25, so a MinDim of 12.5 becomes 12.75; a
        ' short cut gives a negative dDiff and lowers MinDim.
        Dim dDiff As Double = Val(txtMeasuredCut.Text) - Val(txtExpectedCut.Text)
        If OptYesNo("ADJUST MINDIM BY " & Math.Round(dDiff, 3) & "?", False) Then
            MinDim(iPusherMotor) = MinDim(iPusherMotor) + dDiff
            Update_defaults()
            OPTMSG("MINDIM IS NOW " & Math.Round(MinDim(iPusherMotor), 3) & ". HOME THE PUSHER BEFORE CUTTING.", False)
        End If
        ' Runs whatever the answer, so a new calibration starts again from the move step.
        ResetControls()
    End Sub
#End Region

#Region "Calibrate positioner"
    ''' <summary>
    ''' Reaching mark 1 enables the move to mark 2, which in turn enables entry of the measured
    ''' travel.
    ''' </summary>
    Private Sub btnMoveTo1_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        If SystemHalt Then SystemHalt = False
        Me.Enabled = False
        Yas1.SMMove(Val(txtMoveTo1.Text), iPusherMotor)
        Me.Enabled = True
        If Stop_Button(0) Then Exit Sub
        btnMoveTo.Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
    End Sub

    Private Sub btnMoveTo_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        If SystemHalt Then SystemHalt = False
        Me.Enabled = False
        Yas1.SMMove(Val(txtMoveTo2.Text), iPusherMotor)
        Me.Enabled = True
        If Stop_Button(0) Then Exit Sub
        txtMeasuredMove.Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The pusher was told to travel from mark 1 to mark 2; the measured travel scales the
    ''' motor's calibration (counts per unit) so the next move of that length comes out right.
    ''' </summary>
    Private Sub btnAdjustCalibration_Click(sender As Object, e As EventArgs)
        ' Marks 11 and 285 expect 274. A measured 273.5 with a calibration of 8000 gives 8000 *
        ' 274 / 273.5 = 8014.625, which CInt rounds to 8015.
        Dim dExpected As Double = Val(txtMoveTo2.Text) - Val(txtMoveTo1.Text)
        Dim dMeasured As Double = Val(txtMeasuredMove.Text)
        ' Equal marks or a zero or negative measurement leave without a prompt, which also avoids
        ' dividing by zero; the controls are not reset on this path.
        If dExpected = 0 OrElse dMeasured <= 0 Then Exit Sub
        Dim iNew As Integer = CInt(YasCalibration(iPusherMotor) * dExpected / dMeasured)
        If OptYesNo("CHANGE CALIBRATION FROM " & YasCalibration(iPusherMotor) & " TO " & iNew & "?", False) Then
            YasCalibration(iPusherMotor) = iNew
            Update_defaults()
        End If
        ResetControls()
    End Sub
#End Region

#Region "Calibrate/test measuring"
    ''' <summary>
    ''' Measures the extrusion with the infeed eye and shows the length in the status bar.
    ''' </summary>
    Private Sub btnTest_Click(sender As Object, e As EventArgs)
        Me.Enabled = False
        lblStatus.Text = "MEASURING PART LENGTH..."
        Dim dMeasured As Single = PID_TPS.MeasureStock()
        ' MeasureStock returns -1 when it finds no part.
        If dMeasured = -1 Then
            lblStatus.Text = "NO PART MEASURED"
        Else
            lblStatus.Text = "MEASURED LENGTH = " & Math.Round(dMeasured, 3)
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Measures the extrusion whose length was entered and moves the eye-to-saw distance by the
    ''' error, so the same part then measures at the entered length.
    ''' </summary>
    Private Sub btnCalibrate_Click(sender As Object, e As EventArgs)
        Me.Enabled = False
        lblStatus.Text = "MEASURING PART LENGTH..."
        Dim dMeasured As Single = PID_TPS.MeasureStock()
        Me.Enabled = True
        ' A blank, zero or negative entered length is reported the same way as a failed
        ' measurement.
        If dMeasured = -1 OrElse Val(txtStockSize.Text) <= 0 Then
            lblStatus.Text = "NO PART MEASURED"
            Exit Sub
        End If
        ' Entered 240 and measured 240.5 give dDiff 0.5, so PhotoEYE_to_SAW grows by 0.5.
        Dim dDiff As Single = dMeasured - CSng(Val(txtStockSize.Text))
        lblStatus.Text = "MEASURED LENGTH = " & Math.Round(dMeasured, 3)
        If OptYesNo("ADJUST MEASURING OFFSET BY " & Math.Round(dDiff, 3) & "?", False) Then
            PhotoEYE_to_SAW = PhotoEYE_to_SAW + dDiff
            Update_defaults()
        End If
    End Sub

    ''' <summary>
    ''' Sets the torque the pusher measures with and stores it in MotorSettings, as
    ''' frmCalibrationTorque does for the drills.
    ''' </summary>
    Private Sub btnMeasuringTorque_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        frmKeypad.sValue = txtMeasuringTorque.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' The keypad is preloaded with the current text, so an unchanged value ends here without
        ' touching memory or the database.
        If frmKeypad.sValue = txtMeasuringTorque.Text Then Exit Sub
        txtMeasuringTorque.Text = frmKeypad.sValue
        CalibrationTorque(iPusherMotor) = Val(frmKeypad.sValue)

        Dim DataClass1 As New DataCls("SELECT PKey, Motor_Number, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " &
                    RhinoVersion, DataDB, True, True, True)
        ' The view is sorted on Motor_Number so that Find can locate this motor's row. When no row
        ' matches, only the in-memory torque changes.
        DataClass1.DT.DefaultView.Sort = "Motor_Number"
        Dim nRow As Integer = DataClass1.DT.DefaultView.Find(iPusherMotor)
        If nRow <> -1 Then
            DataClass1.DT.DefaultView.Item(nRow).Item("CalibrationTorque") = CalibrationTorque(iPusherMotor)
            DataClass1.UpdateTable()
        End If
        DataClass1.Dispose()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
#End Region

End Class
