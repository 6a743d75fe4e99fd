''' <summary>
''' Shows a message with several choices and hands the user's pick back to the caller through public
''' fields: returnStr takes the clicked button's caption, and bOK or bCancel mark an affirmative or
''' negative answer. When bIsSigma7 is set at load, a timer polls inputs so that the CONTINU input
''' acts like pressing the affirmative button.
''' </summary>
Public Class frmConveyorMSG

    Public bOK As Boolean = False
    Public bCancel As Boolean = False


    Public returnStr As String


    Private Sub btnAffirmative_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAffirmative.Click
        bOK = True
        returnStr = btnAffirmative.Text
        Me.Close()
    End Sub


    Private Sub btnNegative_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNegative.Click
        On Error GoTo ErrHandler
        returnStr = btnNegative.Text
        bCancel = True
        Me.Close()
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next


    End Sub
    Private Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMainMenu.Click

        ' bOK and bCancel stay False here, so callers can recognise this choice only by returnStr.
        returnStr = btnMainMenu.Text
        Me.Close()
    End Sub
    Private Sub btnSelectPart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectPart.Click

        returnStr = btnSelectPart.Text
        Me.Close()
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        ' Once the form is hidden, it is closed and polling stops, so inputs are not read for a
        ' form nobody sees.
        If Me.Visible = False Then
            Me.Close()
            Timer1.Stop()
        Else
            Yas1.Read_Inputs()
            If Input_Array(CONTINU) Then
                ' Both arguments are Nothing because the handler never reads them.
                btnAffirmative_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub frmConveyorMSG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bIsSigma7 Then Timer1.Start()
        CenterOnPrimaryScreen(Me)
    End Sub
End Class
