' Wires this security control's passkey and update buttons to their click handlers, keeps Label3
' centred on resize, and routes Cancel back to the security screen.
Partial Public Class ctlSecurity
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler btnNewPasskey.Click, AddressOf btnNewPasskey_Click
        AddHandler btnOldPasskey.Click, AddressOf btnOldPasskey_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
    End Sub

    Private Sub ctlSecurity_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Centres Label3 using Panel3's width, e.g. width 400 and label 100 gives Left 150.
        Label3.Left = (Panel3.Width / 2) - (Label3.Width / 2)
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ShowScreen(ShowScreenTypes.SecurityScreen, True, False, True)
    End Sub

End Class
