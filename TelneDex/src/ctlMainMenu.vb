''' <summary>
''' The first screen: one button for each top-level screen. ShowScreen picks the machine model's
''' variant of the screen.
''' </summary>
Public Class ctlMainMenu

    ''' <summary>
    ''' Every button here calls ShowScreen with the same three flags, True, False, True, and only
    ''' the screen type changes. A new button should pass the same flags so that it opens its screen
    ''' the way the others do.
    ''' </summary>
    Private Sub btnFabJob_Click(sender As System.Object, e As System.EventArgs) Handles btnFabJob.Click
        ShowScreen(ShowScreenTypes.Fab1Job, True, False, True)
    End Sub

    Private Sub btnManual_Click(sender As System.Object, e As System.EventArgs) Handles btnManual.Click
        ' The manual cutting screen's Main Menu, Back and Exit buttons return here by calling
        ' ShowScreen with True, True, True. Its Main Menu and Back handlers set CancelMouseClick,
        ' so the screen history is not cleared.
        ShowScreen(ShowScreenTypes.Manual, True, False, True)
    End Sub

    Private Sub btnDatabases_Click(sender As System.Object, e As System.EventArgs) Handles btnDatabases.Click
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
    End Sub

    Private Sub btnMachineSetup_Click(sender As System.Object, e As System.EventArgs) Handles btnMachineSetup.Click
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)
    End Sub

    Private Sub btnCalibration_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibration.Click
        ShowScreen(ShowScreenTypes.CalibrationMenu, True, False, True)
    End Sub

    Private Sub btnHomeAxis_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeAxis.Click
        ShowScreen(ShowScreenTypes.HomeAxis, True, False, True)
    End Sub

    Private Sub btnSystemSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnSystemSettings.Click
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
    End Sub

    Private Sub btnSecurity_Click(sender As System.Object, e As System.EventArgs) Handles btnSecurity.Click
        ShowScreen(ShowScreenTypes.Security, True, False, True)
    End Sub

    Private Sub btnReports_Click(sender As System.Object, e As System.EventArgs) Handles btnReports.Click
        ShowScreen(ShowScreenTypes.Reports, True, False, True)
    End Sub
End Class
