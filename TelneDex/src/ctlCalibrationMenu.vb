''' <summary>
''' Routes the machine's calibration menu buttons either to calibration screens through
''' modScreens.ShowScreen or to modal dialogs. On load, global machine flags such as RhinoVersion,
''' bIsSigma7, bHasDrills, mBevel, mMiter, bNoSaw, bRobot and the unloader flags decide which
''' buttons are visible, enabled or relabelled. Drill calibration first checks the stored
''' CalibrationTorque of up to four motors and opens the torque dialog when a configured motor has
''' none. The saw, bevel and miter saw screens are reached only after a keypad passcode equal to
''' MainPasscode.
''' </summary>
Public Class ctlCalibrationMenu
    Private Sub btnCalibratePusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibratePusher.Click
        Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibratePusher, True, False, True)
    End Sub

    Private Sub btnCalibratePlunger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibratePlunger.Click
        Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibratePlunger, True, False, True)
    End Sub

    Private Sub btnCalibrateDrills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrateDrills.Click

        Dim DV As System.Data.DataView
        Dim bUpdateCalibration As Boolean = False

        DV = modDbsUtils.GetDataView("SELECT PKey, Motor_Number,  CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & RhinoVersion, DataDB, "", True)
        ' DataView.Find searches the Sort column, so the sort must be set before the Find calls
        ' below; Find returns -1 when no row has that motor number.
        DV.Sort = "Motor_Number"
        Dim Row As Integer = DV.Find(mTZ)
        Dim Row1 As Integer = DV.Find(mFX)
        Dim Row2 As Integer = DV.Find(mBZ)
        ' When mBackX is -1, Row3 stays 0, but the check further down tests mBackX first, so that
        ' row is never read.
        Dim Row3 As Integer
        If mBackX <> -1 Then
            Row3 = DV.Find(mBackX)
        End If


        Dim bTorqueValue1 As Boolean = True
        Dim bTorqueValue2 As Boolean = True
        Dim bTorqueValue3 As Boolean = True
        Dim bTorqueValue4 As Boolean = True

        ' A motor fails only when it is configured (not -1), has a settings row, and its torque is
        ' zero or null, since NullCheckNum maps null to 0. For example, if mTZ is found with a
        ' null torque, bTorqueValue1 becomes False; an unconfigured or unlisted motor counts as
        ' passing.
        If mTZ = -1 Then
            bTorqueValue1 = True
        ElseIf Row = -1 Then
            bTorqueValue1 = True
        ElseIf NullCheckNum(DV(Row)("CalibrationTorque"), 0) = 0 Then
            bTorqueValue1 = False
        Else
            bTorqueValue1 = True
        End If

        If mFX = -1 Then
            bTorqueValue2 = True
        ElseIf Row1 = -1 Then
            bTorqueValue2 = True
        ElseIf NullCheckNum(DV(Row1)("CalibrationTorque"), 0) = 0 Then
            bTorqueValue2 = False
        Else
            bTorqueValue2 = True
        End If

        If mBZ = -1 Then
            bTorqueValue3 = True
        ElseIf Row2 = -1 Then
            bTorqueValue3 = True
        ElseIf NullCheckNum(DV(Row2)("CalibrationTorque"), 0) = 0 Then
            bTorqueValue3 = False
        Else
            bTorqueValue3 = True
        End If

        If mBackX = -1 Then
            bTorqueValue4 = True
        ElseIf Row3 = -1 Then
            bTorqueValue4 = True
        ElseIf NullCheckNum(DV(Row3)("CalibrationTorque"), 0) = 0 Then
            bTorqueValue4 = False
        Else
            bTorqueValue4 = True
        End If

        ' Any single failing motor opens the torque dialog once, modally, before the drill screen.
        If bTorqueValue1 = False Or bTorqueValue2 = False Or bTorqueValue3 = False Or bTorqueValue4 = False Then
            Using F As New frmCalibrationTorque
                F.ShowDialog()
            End Using
            bUpdateCalibration = True
        End If


        ' The drill screen opens whether or not the torque dialog was shown or changed anything.
        Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateDrills, True, False, True)
    End Sub

    Private Sub ctlCalibrationMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The checks below run in order, so later ones override earlier ones. For example, mMiter
        ' = -1 hides the saw button even on a Sigma7 machine where it was left visible.
        If bIsSigma7 = True Then
            Select Case RhinoVersion
                Case RV.v1400
                    btnCalibratePlunger.Enabled = False
                Case RV.v900_Sigma7
                    btnCalibrateSaw.Visible = False
            End Select
        Else
            btnCalibrateSaw.Visible = False
        End If
        If bRobot = True Then
            btnCalibrateRobot.Visible = True
        Else
            btnCalibrateRobot.Visible = False
        End If

        If bHasDrills = False Then
            btnCalibrateDrills.Enabled = False
            btnCalibratePlunger.Enabled = False
            btnCalibrationTorque.Enabled = False
        End If

        If mBevel = -1 Then
            btnCalibrateBevel.Visible = False
        End If
        If mMiter = -1 Then
            btnCalibrateMiterSaw.Visible = False
            btnCalibrateSaw.Visible = False
        End If
        ' This only disables the saw button and blanks its text; its visibility stays as set
        ' above.
        If bNoSaw = True Then
            btnCalibrateSaw.Enabled = False
            btnCalibrateSaw.Text = ""
        End If
        ' On door machines the plunger button is hidden and the rollers button is shown, and
        ' SwapControlLocations is called on the plunger/torque and rollers/saw pairs.
        If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Then
            btnCalibratePlunger.Text = ""
            btnCalibratePlunger.Enabled = False
            SwapControlLocations(btnCalibratePlunger, btnCalibrationTorque)
            btnCalibrateSaw.Visible = False
            btnCalibratePlunger.Visible = False
            btnCalibrateRollers.Visible = True
            SwapControlLocations(btnCalibrateRollers, btnCalibrateSaw)
        Else
            If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                btnCalibrateRollers.Visible = True
            Else
                btnCalibrateRollers.Visible = False
            End If
        End If

        ' The unloader button appears only when both OffloaderSystem and bUseUnloader are True.
        If OffloaderSystem = True And bUseUnloader = True Then
            btnCalibrateUnloader.Visible = True
        Else
            btnCalibrateUnloader.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the drill button, this opens the torque dialog directly, without checking stored
    ''' values.
    ''' </summary>
    Private Sub btnCalibrationTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrationTorque.Click
        Using F As New frmCalibrationTorque
            F.ShowDialog()
        End Using
    End Sub

    Private Sub btnCalibrateSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateSaw.Click

        Dim passcode As String = ""

        ' The keypad runs in passcode mode, and its sValue is read inside the Using block, before
        ' the form is disposed.
        Using f As New frmKeypad
            f.Text = "ENTER PASSCODE"
            f.sValue = ""
            f.bPassCode = True
            f.ShowDialog()

            passcode = f.sValue
        End Using

        ' The entry is compared as text with MainPasscode.ToString. On a mismatch or a cancelled
        ' entry nothing happens and no message is shown.
        If passcode = MainPasscode.ToString Then
            Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateSaw, True, False, True)
        End If

    End Sub

    Private Sub btnCalibrateBevel_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateBevel.Click

        Dim passcode As String = ""

        ' Uses the same passcode gate as the saw button, here leading to the bevel saw screen.
        Using f As New frmKeypad
            f.Text = "ENTER PASSCODE"
            f.sValue = ""
            f.bPassCode = True
            f.ShowDialog()

            passcode = f.sValue
        End Using

        If passcode = MainPasscode.ToString Then
            Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateBevelSaw, True, False, True)
        End If

    End Sub

    Private Sub btnCalibrateMiterSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateMiterSaw.Click

        Dim passcode As String = ""

        ' Uses the same passcode gate again, here for the miter saw screen.
        Using f As New frmKeypad
            f.Text = "ENTER PASSCODE"
            f.sValue = ""
            f.bPassCode = True
            f.ShowDialog()

            passcode = f.sValue
        End Using

        If passcode = MainPasscode.ToString Then
            Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateMiterSaw, True, False, True)
        End If

    End Sub

    Private Sub btnCalibrateRollers_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateRollers.Click
        ' The rollers dialog is modal, and the Using block disposes it once it closes.
        Using F As New frmCalibrateRollers
            F.ShowDialog()
        End Using
    End Sub

    Private Sub btnCalibrateRobot_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateRobot.Click
        ' The robot and unloader screens open without a passcode. Their buttons are only visible
        ' when the flags checked on load allow it.
        Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateRobot, True, False, True)
    End Sub

    Private Sub btnCalibrateUnloader_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrateUnloader.Click
        Call modScreens.ShowScreen(modScreens.ShowScreenTypes.CalibrateUnloader, True, False, True)
    End Sub
End Class
