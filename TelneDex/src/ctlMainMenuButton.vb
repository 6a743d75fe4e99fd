Public Class ctlMainMenuButton
    Public CancelMouseClick As Boolean = False
    Public Event MouseClickCustom(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Handlers of MouseClickCustom run first, so a handler can set CancelMouseClick to stay on
    ''' its screen. Otherwise the history is cleared and the main menu is shown.
    ''' </summary>
    Private Sub btnMainMenu_Click(sender As Object, e As EventArgs) Handles btnMainMenu.Click
        RaiseEvent MouseClickCustom(sender, e)
        If CancelMouseClick Then
            CancelMouseClick = False
        Else
            ScreenStack.Clear()
            ShowScreen(ShowScreenTypes.MainMenu)
        End If
    End Sub
End Class
