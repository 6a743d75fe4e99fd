' Returns to the main menu screen by calling ShowScreen with the MainMenu type.
Partial Public Class ctlJogAxis1400
    Inherits BaseUC

    Private Sub btnMainMenu_Click(sender As Object, e As EventArgs)
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub

End Class
