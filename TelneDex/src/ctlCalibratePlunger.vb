''' <summary>
''' The plunger calibration screen (ShowScreenTypes.CalibratePlunger), opened from the calibration
''' menu and, on machines without drills, from the machine setup menu. CALIBRATE runs
''' YASKAWA.SetPlungerOffset, which measures the plunger's travel on the clamped part and saves
''' PlungerOffset.
''' </summary>
Public Class ctlCalibratePlunger
    Inherits TelneDex.BaseUC

    Private Sub ctlCalibratePlunger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BottomMenu = tlpBottomMenu
    End Sub

    Private Sub btnCalibrate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrate.Click
        On Error GoTo ErrHandler
        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Yas1.SetPlungerOffset()
        Label1.Text = "PLUNGER OFFSET = " & Math.Round(PlungerOffset, 4)

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, True, True)
    End Sub
End Class
