' Handles the system-settings screen's buttons, each opening a settings dialog modally or
' switching screens through ShowScreen. The merge-format button picks its screen from the Mfg
' text. The advanced-settings button asks for a passcode on a keypad first and opens its dialog
' only when the entry matches.
Partial Public Class ctlSystemSettings
    Inherits TelneDex.BaseUC

    '⬇⬇⬇⬇ BUTTON EVENTS ⬇⬇⬇⬇
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub btnMergeFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeFormat.Click
        ' 02/02/2023
        If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            frmTorroLioSettings.ShowDialog()
        Else
            ShowScreen(ShowScreenTypes.FrmUserFieldChooser, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnUserList.
    ''' </summary>
    Private Sub btnSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserList.Click
        frmUsers.ShowDialog()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.FrmProductionMain, True, True, True)
    End Sub

    Private Sub btnClampPositions_Click(sender As Object, e As EventArgs) Handles btnClampPositions.Click
        frmClampPositions.ShowDialog()
    End Sub

    Private Sub btnQCSettings_Click(sender As Object, e As EventArgs) Handles btnQCSettings.Click
        frmQCSettings.ShowDialog()
    End Sub

    Private Sub btnViewTotals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewTotals.Click
        frmTotals.ShowDialog()
    End Sub

    Private Sub btnLabelSetup_Click(sender As Object, e As EventArgs) Handles btnLabelSetup.Click
        frmLabelSetup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Wired to btnRSDBSettings rather than a button named after this method.
    ''' </summary>
    Private Sub btnChangeServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRSDBSettings.Click
        frmRSLogin.ShowDialog()
    End Sub

    Private Sub btnChangePrinter_Click(sender As Object, e As EventArgs) Handles btnChangePrinter.Click
        frmSelectPrinter.ShowDialog()
    End Sub

    Private Sub btnExtDBSettings_Click(sender As Object, e As EventArgs) Handles btnExtDBSettings.Click
        frmExternalDBSettings.ShowDialog()
    End Sub

    Private Sub btnPPDBSettings_Click(sender As Object, e As EventArgs) Handles btnPPDBSettings.Click
        frmPPDBSettings.ShowDialog()
    End Sub

    Private Sub btnAdvancedSettings_Click(sender As Object, e As EventArgs) Handles btnAdvancedSettings.Click
        Dim sEntry As String = ""

        ' Using disposes the keypad once its value has been read, so each click gets a new one.
        Using Keypad = New frmKeypad
            Keypad.Text = "ENTER PASSCODE"
            Keypad.sValue = ""
            Keypad.bPassCode = True
            Keypad.ShowDialog()
            sEntry = Keypad.sValue
        End Using

        ' The keypad's returned value must equal MainPasscode's string form; for example, with
        ' MainPasscode 1234 only the entry "1234" opens the dialog.
        If sEntry = MainPasscode.ToString Then
            ' A fresh dialog is created for each successful entry and disposed when it closes.
            Using frmAdvancedSettings As New frmAdvancedSettings
                frmAdvancedSettings.ShowDialog()
            End Using
        Else
            ' A wrong or cancelled entry just returns without showing anything.
            Exit Sub
        End If

    End Sub

End Class
