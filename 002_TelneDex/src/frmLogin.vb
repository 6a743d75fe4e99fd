Public Class frmLogin

    Private bLoginAttempt As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' Handlers are wired here, so adding Handles clauses for these events would run them
        ' twice.
        AddHandler FormClosing, AddressOf frmLogin_FormClosing
        AddHandler btnUserID.Click, AddressOf btnUserID_Click
        AddHandler btnPassword.Click, AddressOf btnPassword_Click
        AddHandler btnLogIn.Click, AddressOf btnLogIn_Click
        AddHandler btnUserList.Click, AddressOf btnNewUser_Click
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CenterOnPrimaryScreen(Me)

        ' ToUpper makes this case-insensitive; either name anywhere in Mfg hides the server status
        ' controls.
        If Mfg.ToUpper Like "*BRIVATIA*" Or Mfg.ToUpper Like "*ELVOVIO*" Then
            'do not log into pridelix with these options
            lblServerStatus.Visible = False
            lnkReconnect.Visible = False
        End If

        txtPassword.Text = ""
        txtUserID.Text = ""

        AcceptButton = btnLogIn
        TopMost = True
        Me.BringToFront()
        RefreshUserList()

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs)
        RefreshUserList()
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set here, not in Load, because it does not take on a control that is not yet
        ' visible.
        Me.txtUserID.Focus()
    End Sub


    Private Sub lnkReconnect_Click(sender As Object, e As EventArgs) Handles lnkReconnect.Click
        bRSAttemptConnect = True
        RefreshUserList()
    End Sub
End Class
