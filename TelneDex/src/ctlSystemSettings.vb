Imports TelneDex.modDatabase
Imports TelneDex.modCritical

Partial Public Class ctlSystemSettings
    Inherits BaseUC

    ''' <summary>
    ''' Customers matched by manufacturer name get their own settings dialog in place of the
    ''' merge-formatting screen.
    ''' </summary>
    Private Sub btnMergeFormat_Click(sender As Object, e As EventArgs) Handles btnMergeFormat.Click
        ' The match is case-insensitive and on a substring, so any Mfg value containing either
        ' name takes this branch. Mfg must be set before the button is clicked, because ToUpper is
        ' called on it directly. Or evaluates both Contains calls, and either one matching is
        ' enough.
        If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            ' The dialog is modal, so this handler blocks until the operator closes it.
            frmTorroLioSettings.ShowDialog()
        Else
            ShowScreen(ShowScreenTypes.MergeFileFormat, , , True)
        End If
    End Sub
    ''' <summary>
    ''' Opens the user list as a modal dialog; control returns here only once that dialog is
    ''' closed.
    ''' </summary>
    Private Sub btnUserList_Click(sender As Object, e As EventArgs) Handles btnUserList.Click
        frmUsers.ShowDialog()
    End Sub

End Class
