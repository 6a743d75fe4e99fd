''' <summary>
''' A user control that, on load, registers itself with modScreens, sets its bottom menu and calls
''' LoadScreen. Its refind button turns servos off for motors except drills and saws, writes a
''' refind request, then rescans motors, with the control disabled and a wait cursor shown
''' meanwhile.
''' </summary>
Public Class ctlHighVoltageShutdown
    Inherits TelneDex.BaseUC

    Private D1on As Boolean
    Private D2on As Boolean
    Private D3on As Boolean


    Private Sub ctlHighVoltageShutdown_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrHandler
        ' Other code can reach this instance through modScreens.CurctlHighVoltageShutdown.
        modScreens.CurctlHighVoltageShutdown = Me

        Me.BottomMenu = tlpBottomMenu

        LoadScreen()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

#Region "Public Functions"
    Sub LoadScreen()
        On Error GoTo ErrHandler

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

#End Region

    Private Sub btnRefindMotors_Click(sender As System.Object, e As System.EventArgs) Handles btnRefindMotors.Click
        On Error GoTo ErrHandler
        frmMain.Cursor = Cursors.WaitCursor
        ' Disabling the control blocks a second click while the paused sequence runs.
        Me.Enabled = False

        Dim i As Integer

        Wait(1)

        Dim bPath As Boolean

        For i = 0 To dvGlobalMotorSettings.Count - 1
            ' The upper-cased match catches any case, so "Drill 2" is skipped too.
            If NullCheckStr(dvGlobalMotorSettings(i)("motor_name")).ToUpper.Contains("DRILL") Then
                Continue For
            End If
            If NullCheckStr(dvGlobalMotorSettings(i)("motor_name")).ToUpper.Contains("SAW") Then
                Continue For
            End If
            Yas1.YasServoON(NullCheckLong(dvGlobalMotorSettings(i)("Motor_Number")), False)
        Next

        Wait(1)

        bPath = Yas1.YasControlSigma7.xWriteRefindMotors

        ' The rescan waits two units after the refind write.
        Wait(2)


        Yas1.FindYasMotors(True)

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default


        Exit Sub
ErrHandler:
        ' An error jumps past the normal restore, so the control and cursor are restored here too.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub
End Class
