''' <summary>
''' A message form that closes when a button is clicked and stores the clicked button's caption in
''' returnStr, with only the affirmative button also setting bOK. When bIsSigma7 is True at load, a
''' timer polls the inputs and treats CONTINU as an affirmative click, and it closes the form if it
''' is no longer visible.
''' </summary>
Public Class frmConveyorMSG
    Public bOK As Boolean = False
    Public bCancel As Boolean = False
    Public returnStr As String

    Public Sub New()
        InitializeComponent()
        AddHandler btnNegative.Click, AddressOf btnNegative_Click
    End Sub

    Private Sub btnAffirmative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAffirmative.Click
        bOK = True
        returnStr = btnAffirmative.Text
        Me.Close()
    End Sub
    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        returnStr = btnMainMenu.Text
        Me.Close()
    End Sub
    Private Sub btnSelectPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPart.Click
        returnStr = btnSelectPart.Text
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not Me.Visible Then
            Me.Close()
            Timer1.Stop()
            Exit Sub
        End If

        Yas1.Read_Inputs()
        If Input_Array(CONTINU) = True Then
            ' Passing Nothing is fine because the handler never reads sender or e, so the result
            ' matches a real button click.
            btnAffirmative_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmConveyorMSG_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If bIsSigma7 = True Then Timer1.Start()
        modScreens.CenterOnPrimaryScreen(Me)
    End Sub
End Class
