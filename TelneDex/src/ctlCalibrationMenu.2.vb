''' <summary>
''' A calibration menu control that sends each button click to a calibration screen or a modal
''' dialog. On load it shows, hides, enables or moves buttons according to machine-configuration
''' globals such as RhinoVersion, bIsSigma7, bHasDrills, bNoSaw and the motor numbers for bevel and
''' miter. Before opening the drill calibration screen it checks the MotorSettings table and opens
''' the torque dialog first when an assigned motor has no calibration torque. The saw, bevel and
''' miter buttons open a passcode keypad and open their screen only when the entry matches
''' MainPasscode; otherwise the click does nothing.
''' </summary>
Public Class ctlCalibrationMenu

    Private Sub btnCalibratePusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibratePusher.Click
        ShowScreen(ShowScreenTypes.CalibrationPusher, True, False, True)
    End Sub

    Private Sub btnCalibratePlunger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibratePlunger.Click
        ShowScreen(ShowScreenTypes.CalibrationPlunger, True, False, True)
    End Sub


    Private Sub btnCalibrateDrills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrateDrills.Click

        Dim bWarningShown As Boolean = False

        ' Loads the motor rows for the current machine number and sorts them by Motor_Number,
        ' because DataView.Find searches on the Sort key and returns -1 when no row matches.
        Dim dvMotorSettings As DataView = GetDataView("SELECT PKey, Motor_Number,  CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & RhinoVersion, DataDB, "", True)
        dvMotorSettings.Sort = "Motor_Number"

        Dim iMotorRowTZ As Integer = dvMotorSettings.Find(mTZ)
        Dim iMotorRowYU As Integer = dvMotorSettings.Find(mFX)
        Dim iMotorRowBZ As Integer = dvMotorSettings.Find(mBZ)
        Dim iMotorRowXB1 As Integer
        ' The back X motor is looked up only when one is assigned; otherwise iMotorRowXB1 stays 0,
        ' but that value is never read because the mBackX = -1 branch is tested first.
        If mBackX <> -1 Then
            iMotorRowXB1 = dvMotorSettings.Find(mBackX)
        End If

        Dim bCalibTorqueTZ As Boolean = True
        Dim bCalibTorqueYU As Boolean = True
        Dim bCalibTorqueBZ As Boolean = True
        Dim bCalibTorqueXB1 As Boolean = True

        ' A flag becomes False only when the motor is assigned, its row exists, and NullCheckNum
        ' of CalibrationTorque with default 0 gives 0. An unassigned motor or a missing row counts
        ' as fine. Example: mTZ = 3, a row is found, and the torque is 0, so bCalibTorqueTZ =
        ' False and the torque dialog opens.
        If mTZ = -1 Then
            bCalibTorqueTZ = True
        ElseIf iMotorRowTZ = -1 Then
            bCalibTorqueTZ = True
        ElseIf NullCheckNum(dvMotorSettings(iMotorRowTZ)("CalibrationTorque"), 0) = 0 Then
            bCalibTorqueTZ = False
        Else
            bCalibTorqueTZ = True
        End If

        If mFX = -1 Then
            bCalibTorqueYU = True
        ElseIf iMotorRowYU = -1 Then
            bCalibTorqueYU = True
        ElseIf NullCheckNum(dvMotorSettings(iMotorRowYU)("CalibrationTorque"), 0) = 0 Then
            bCalibTorqueYU = False
        Else
            bCalibTorqueYU = True
        End If

        If mBZ = -1 Then
            bCalibTorqueBZ = True
        ElseIf iMotorRowBZ = -1 Then
            bCalibTorqueBZ = True
        ElseIf NullCheckNum(dvMotorSettings(iMotorRowBZ)("CalibrationTorque"), 0) = 0 Then
            bCalibTorqueBZ = False
        Else
            bCalibTorqueBZ = True
        End If

        If mBackX = -1 Then
            bCalibTorqueXB1 = True
        ElseIf iMotorRowXB1 = -1 Then
            bCalibTorqueXB1 = True
        ElseIf NullCheckNum(dvMotorSettings(iMotorRowXB1)("CalibrationTorque"), 0) = 0 Then
            bCalibTorqueXB1 = False
        Else
            bCalibTorqueXB1 = True
        End If

        ' One missing torque among the four motors is enough to open the torque dialog modally, so
        ' the user can fill in the values before drill calibration.
        If bCalibTorqueTZ = False Or bCalibTorqueYU = False Or bCalibTorqueBZ = False Or bCalibTorqueXB1 = False Then
            ' Lets just show the torque screen and make sure all torques are set.
            frmCalibrationTorque.ShowDialog()

            bWarningShown = True
        End If

        ' Reached on both paths, so the drill screen opens after the torque dialog closes whether
        ' or not the torques were entered.
        ShowScreen(ShowScreenTypes.CalibrationDrills, True, False, True)

    End Sub

    Private Sub ctlCalibrationMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Sigma7 machines, v1400 only disables the plunger button and v900_Sigma7 hides the saw
        ' button. On every other machine the saw button is always hidden.
        If bIsSigma7 Then
            Select Case RhinoVersion
                Case RV.v1400
                    btnCalibratePlunger.Enabled = False
                Case RV.v900_Sigma7
                    btnCalibrateSaw.Visible = False
            End Select
        Else
            btnCalibrateSaw.Visible = False
        End If

        ' Machines without drills cannot use drill, plunger or torque calibration, so those
        ' buttons are disabled but left visible.
        If bHasDrills = False Then
            btnCalibrateDrills.Enabled = False
            btnCalibratePlunger.Enabled = False
            btnCalibrationTorque.Enabled = False
        End If

        ' A motor number of -1 means the axis is not assigned, so its calibration button is
        ' hidden.
        If mBevel = -1 Then
            btnCalibrateBevel.Visible = False
        End If

        If mMiter = -1 Then
            btnCalibrateMiterSaw.Visible = False
        End If

        ' The saw button is blanked and disabled rather than hidden, so it keeps its place in the
        ' layout.
        If bNoSaw Then
            btnCalibrateSaw.Enabled = False
            btnCalibrateSaw.Text = ""
        End If

        ' On the door machine the plunger button is blanked, disabled and moved to the torque
        ' button's spot before being hidden. The roller button then takes the saw button's
        ' location. The swaps must run after the earlier visibility steps.
        If RhinoVersion = RV.vDoorMachine Then
            btnCalibratePlunger.Text = ""
            btnCalibratePlunger.Enabled = False
            SwapControlLocations(btnCalibratePlunger, btnCalibrationTorque)
            btnCalibrateSaw.Visible = False
            btnCalibratePlunger.Visible = False
            btnCalibrateRollers.Visible = True
            SwapControlLocations(btnCalibrateRollers, btnCalibrateSaw)
        Else
            btnCalibrateRollers.Visible = False
        End If

    End Sub

    Private Sub btnCalibrationTorque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrationTorque.Click
        Call frmCalibrationTorque.ShowDialog()
    End Sub

    Private Sub btnCalibrateSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrateSaw.Click
        Dim inputString As String

        ' The keypad value is copied into inputString inside the Using block, before the form is
        ' disposed. If the user enters nothing, the empty string will not match the passcode.
        Using MyLocalKeypad As New frmKeypad
            With MyLocalKeypad
                .Text = "ENTER PASSCODE"
                .sValue = ""
                .bPassCode = True
                .ShowDialog()
                inputString = .sValue
            End With
        End Using

        'if the passcode was successfully entered then take us to the calibration screen
        If inputString = MainPasscode.ToString Then
            ' The Return is the last statement, so a wrong passcode also simply ends the handler
            ' without a message.
            ShowScreen(ShowScreenTypes.CalibrationSaw, True, False, True)
            Return
        End If
    End Sub

    Private Sub btnCalibrateBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrateBevel.Click
        Dim inputString As String

        Using MyLocalKeypad As New frmKeypad
            With MyLocalKeypad
                .Text = "ENTER PASSCODE"
                .sValue = ""
                .bPassCode = True
                .ShowDialog()
                inputString = .sValue
            End With
        End Using

        'if the passcode was successfully entered then take us to the calibration screen
        If inputString = MainPasscode.ToString Then
            ShowScreen(ShowScreenTypes.CalibrationBevel, True, False, True)
            Return
        End If

    End Sub

    Private Sub btnCalibrateMiterSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrateMiterSaw.Click
        Dim inputString As String

        Using MyLocalKeypad As New frmKeypad
            With MyLocalKeypad
                .Text = "ENTER PASSCODE"
                .sValue = ""
                .bPassCode = True
                .ShowDialog()
                inputString = .sValue
            End With
        End Using

        'if the passcode was successfully entered then take us to the calibration screen
        If inputString = MainPasscode.ToString Then
            ShowScreen(ShowScreenTypes.CalibrationMiterSaw, True, False, True)
            Return
        End If
    End Sub

    ''' <summary>
    ''' The roller torque dialog is only shown on the door machine, because Load hides this button
    ''' everywhere else.
    ''' </summary>
    Private Sub btnSetRollerTorque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalibrateRollers.Click
        frmCalibrateRollers.ShowDialog()
    End Sub
End Class
