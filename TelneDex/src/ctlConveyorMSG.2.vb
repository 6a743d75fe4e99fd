''' <summary>
''' Records which button the user pressed: each shown click handler stores that button's caption in
''' returnStr and hides the control. The caller reads bOK and returnStr once it is hidden, and of
''' the shown handlers only the affirmative one sets bOK.
''' </summary>
Public Class ctlConveyorMSG

    ' -----------------------------------------------------------------------
    ' Declarations
    ' -----------------------------------------------------------------------
    Public bOK As Boolean = False
    Public bCancel As Boolean = False
    Public returnStr As String

    Public Sub New()
        InitializeComponent()
        ' The negative button's handler is attached at run time, after InitializeComponent has
        ' created the button.
        AddHandler btnNegative.Click, AddressOf btnNegative_Click
    End Sub

    ' -----------------------------------------------------------------------
    ' Object Functions
    ' -----------------------------------------------------------------------
    Private Sub btnAffirmative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAffirmative.Click
        bOK = True
        returnStr = btnAffirmative.Text
        Me.Hide()
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' Neither this handler nor the select-part one sets bOK, so only the caption in returnStr
        ' tells them apart.
        returnStr = btnMainMenu.Text
        Me.Hide()
    End Sub

    Private Sub btnSelectPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPart.Click
        returnStr = btnSelectPart.Text
        Me.Hide()
    End Sub
End Class
