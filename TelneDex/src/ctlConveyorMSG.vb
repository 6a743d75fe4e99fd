Public Class ctlConveyorMSG
    ''' <summary>
    ''' 4/2/13 - this control will hold all aspects for each of the three types of messages.
    ''' </summary>
    Public bOK As Boolean = False
    Public bCancel As Boolean = False
    ''' <summary>
    ''' Holds the Text of the pressed button, so renaming a caption in the designer changes the
    ''' value callers receive.
    ''' </summary>
    Public returnStr As String

    Private Sub btnAffirmative_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAffirmative.Click
        bOK = True
        returnStr = btnAffirmative.Text
        Me.Hide()
    End Sub

    Private Sub btnNegative_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNegative.Click
        On Error GoTo ErrHandler

        returnStr = btnNegative.Text
        bCancel = True
        Me.Hide()

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        'Resume
    End Sub

    '2/5/13 - This button pressed when HMI control increments to the main menu. 
    Private Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' Main menu and select part set neither bOK nor bCancel, so callers tell these two apart
        ' by returnStr alone.
        returnStr = btnMainMenu.Text
        Me.Hide()
    End Sub
    '4/11/13
    Private Sub btnSelectPart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectPart.Click
        returnStr = btnSelectPart.Text
        Me.Hide()
    End Sub
End Class
