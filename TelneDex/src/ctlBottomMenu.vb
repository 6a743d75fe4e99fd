' Class binding btnMainMenu's Click event through a Handles clause on btnMainMenu_Click.
Imports System.Windows.Forms

Public Class ctlBottomMenu
    Private Sub btnMainMenu_Click(sender As System.Object, e As System.EventArgs) Handles btnMainMenu.Click

    End Sub
End Class
