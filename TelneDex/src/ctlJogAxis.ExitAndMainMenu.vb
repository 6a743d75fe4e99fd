' Two button handlers each call ShowScreen with the MainMenu screen type.
Imports System.Threading

Partial Public Class ctlJogAxis
    Inherits TelneDex.BaseUC

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

    Private Sub btnMainMenu_Click(sender As Object, e As EventArgs)
        ' This call differs from btnExit_Click only in passing False as the second flag.
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub

End Class
