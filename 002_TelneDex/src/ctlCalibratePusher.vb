Public Class ctlCalibratePusher

    Private iPusherMotor As Integer = iPusherMotor

    Public Sub New()

        InitializeComponent()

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

    Private Sub ctlCalibrateMeasuring_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set current control reference.
        CurctlCalibratePusher = Me

        If RhinoVersion = RV.v245 Then
            cbTrackSelection.Visible = True
        Else
            cbTrackSelection.Visible = False
            cbTrackSelection.Text = "Track 1"
            ' Every model except the v245 runs the pusher on mPusher; this must be set before
            ' LoadScreen, which reads iPusherMotor for the torque and the move-to marks.
            iPusherMotor = mPusher
        End If

        LoadScreen()

    End Sub

    Public Sub LoadScreen()

        Yas1.ParkDrills("")
        FabRun.CurrentPartLength = 0

        CheckForHomedMotors("PUSHER", False)

        ResetControls()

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

        ' This block runs after the layout choice above and overrides its column widths, so it
        ' must stay after it.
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

        ' The track must pick the motor before the move-to marks below are worked out from its
        ' limits.
        If RhinoVersion = RV.v245 Then
            ' If the text holds neither digit, the motor stays as it was.
            If cbTrackSelection.Text.Contains("1") Then
                iPusherMotor = mPusher
            ElseIf cbTrackSelection.Text.Contains("2") Then
                iPusherMotor = mPusher2
            End If
            btnSawOutClamp.Visible = False
        End If

        ' The marks sit just inside the travel, e.g. MinDim 10 and MaxDim 200 give 11 and 185.
        txtMoveTo1.Text = MinDim(iPusherMotor) + 1
        txtMoveTo2.Text = MaxDim(iPusherMotor) - 15


    End Sub

    ''' <summary>
    ''' Only the first step of each sequence starts enabled.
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
        ShowScreen(ShowScreenTypes.ctlMainMenu, True, True, True)
    End Sub

    Private Sub btnSawOutClamp_Click(sender As Object, e As EventArgs) Handles btnSawOutClamp.Click
        ' The button colour is the only record of the roller state, so its starting DimGray means
        ' off.
        If btnSawOutClamp.BackColor = System.Drawing.Color.DimGray Then
            Yas1.TurnOnOutput(ROLL_S_OUT)
            btnSawOutClamp.BackColor = System.Drawing.Color.Green
        Else
            Yas1.TurnOffOutput(ROLL_S_OUT)
            btnSawOutClamp.BackColor = System.Drawing.Color.DimGray
        End If
    End Sub

    ''' <summary>
    ''' Any edit, even clearing the box, enables the adjustment.
    ''' </summary>
    Private Sub txtMeasuredMove_TextChanged(sender As Object, e As EventArgs) Handles txtMeasuredMove.TextChanged
        btnAdjustCalibration.Enabled = True
    End Sub

    Private Sub btnMeasureRail_Click(sender As Object, e As EventArgs) Handles btnMeasureRail.Click
        Dim dFoundDim As Double
        ' Blocks other buttons while the pusher searches for the rail end.
        Me.Enabled = False
        Yas1.SMFindPart(iPusherMotor, Home_Velocity(iPusherMotor), dFoundDim, -1)
        ' Rounded before asking, so the saved value is the one shown.
        dFoundDim = Math.Round(dFoundDim, 2)
        Dim sQuestion As String = "SAVE NEW MAX DIM OF " & dFoundDim & "?"

        If OptYesNo(sQuestion, False) Then
            MaxDim(iPusherMotor) = dFoundDim
            Update_defaults()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the motor changes here; the move-to marks keep the old track's values until LoadScreen
    ''' runs again.
    ''' </summary>
    Private Sub cbTrackSelection_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbTrackSelection.SelectedValueChanged
        If RhinoVersion = RV.v245 Then
            If cbTrackSelection.Text.Contains("1") Then
                iPusherMotor = mPusher
            ElseIf cbTrackSelection.Text.Contains("2") Then
                iPusherMotor = mPusher2
            End If
        End If
    End Sub
End Class
