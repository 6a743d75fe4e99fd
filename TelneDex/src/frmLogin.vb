''' <summary>
''' A login form that checks the typed user ID and password against the Users table in DataDB. On
''' success it stores the user's ID and clearance level and closes; closing it any other way ends
''' the program. When bUsePrideLix is set, it copies users from the PrideLix RhinoUsers table into
''' Users that are not there yet. This copy runs on load, on the reconnect link and after the user
''' list dialog. The user list opens only when the ID and password entered belong to a level 5 user.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' Set only after a matching Users row is found, and read in FormClosing to decide whether to
    ''' end the program.
    ''' </summary>
    Private bLoginAttempt As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        AddHandler FormClosing, AddressOf frmLogin_FormClosing
        AddHandler btnUserID.Click, AddressOf btnUserID_Click
        AddHandler btnPassword.Click, AddressOf btnPassword_Click
        AddHandler btnLogIn.Click, AddressOf btnLogIn_Click
        AddHandler btnUserList.Click, AddressOf btnNewUser_Click
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CenterOnPrimaryScreen(Me)

        ' The "*...*" pattern matches when either word appears anywhere in the upper-cased Mfg, so
        ' "X BRIVATIA LTD" hides both controls.
        If Mfg.ToUpper Like "*BRIVATIA*" Or Mfg.ToUpper Like "*ELVOVIO*" Then
            'do not log into pridelix with these options
            lblServerStatus.Visible = False
            lnkReconnect.Visible = False
        End If

        txtPassword.Text = ""
        txtUserID.Text = ""

        ' Pressing Enter anywhere on the form runs the log in check.
        AcceptButton = btnLogIn
        TopMost = True
        Me.BringToFront()
        RefreshUserList()

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs)
        RefreshUserList()
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtUserID.Focus()
    End Sub


    Private Sub lnkReconnect_Click(sender As Object, e As EventArgs) Handles lnkReconnect.Click
        ' The flag is set before the refresh, so ConnectToPrideLix runs with it already set.
        bRSAttemptConnect = True
        RefreshUserList()
    End Sub
    Private Sub btnUserID_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmKeypad.sValue = txtUserID.Text
        frmKeypad.ShowDialog()
        ' The keypad starts with the current text, and its value is copied back after the dialog
        ' closes.
        txtUserID.Text = frmKeypad.sValue
    End Sub

    Private Sub btnPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmKeypad.sValue = txtPassword.Text
        frmKeypad.bPassCode = True
        frmKeypad.ShowDialog()
        txtPassword.Text = frmKeypad.sValue
    End Sub

    ''' <summary>
    ''' Returns the Users row whose UserID and Password are the ones typed, or Nothing.
    ''' </summary>
    Private Function FindUser() As DataRow
        ' The typed text is passed as parameters, so it never becomes part of the SQL. Both
        ' columns must match the typed values.
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM Users WHERE UserID = @UserID AND Password = @Password", DataDB)
        cmd.Parameters.AddWithValue("@UserID", txtUserID.Text)
        cmd.Parameters.AddWithValue("@Password", txtPassword.Text)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        ' With no row the result is Nothing, which both callers treat as a failed check. If
        ' several rows match, only the first is used.
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    Private Sub btnLogIn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oRow As DataRow = FindUser()
        If oRow Is Nothing Then
            OPTMSG("INVALID USER ID OR PASSWORD", True)
            ' Only the password is cleared, so the user ID stays for the next try.
            txtPassword.Text = ""
            Exit Sub
        End If
        CurrentUserID = NullCheckStr(oRow("UserID"))
        CurrentClearanceLevel = NullCheckStr(oRow("ClearanceLevel"))
        ' This must be set before Close, because FormClosing ends the program when the flag is
        ' still False.
        bLoginAttempt = True
        Close()
    End Sub

    ''' <summary>
    ''' The user list opens only for the ID and password of a level 5 user.
    ''' </summary>
    Private Sub btnNewUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oRow As DataRow = FindUser()
        ' OrElse reads ClearanceLevel only when a row exists. The level is compared as the text
        ' "5".
        If oRow Is Nothing OrElse NullCheckStr(oRow("ClearanceLevel")) <> "5" Then
            OPTMSG("ENTER THE USER ID AND PASSWORD OF A LEVEL 5 USER", True)
            Exit Sub
        End If
        frmUsers.ShowDialog()
        RefreshUserList()
    End Sub

    ''' <summary>
    ''' Without a successful log in the program ends.
    ''' </summary>
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' Covers every close path, such as the window's close box, so the program cannot go on
        ' without a logged-in user.
        If Not bLoginAttempt Then End
    End Sub

    ''' <summary>
    ''' Shows whether PrideLix answers and, when it does, adds its users (RhinoUsers) that this
    ''' machine does not have yet to the Users table.
    ''' </summary>
    Private Sub RefreshUserList()
        If Not bUsePrideLix Then
            lblServerStatus.Text = "PRIDELIX STATUS: NOT USED"
            Exit Sub
        End If
        ConnectToPrideLix()
        If RSMultiDataDB Is Nothing Then
            lblServerStatus.Text = "PRIDELIX STATUS: NOT CONNECTED"
            Exit Sub
        End If
        lblServerStatus.Text = "PRIDELIX STATUS: CONNECTED"
        Dim dvRS As DataView = GetDataView("SELECT * FROM RhinoUsers", RSMultiDataDB, "", False)
        ' With no view, the status still reads CONNECTED but no users are copied.
        If dvRS Is Nothing Then Exit Sub
        For Each rv As DataRowView In dvRS
            ' NOT EXISTS inserts only IDs missing from Users and never changes existing rows. For
            ' example, with A and B in RhinoUsers and A in Users, only B is added, and A keeps its
            ' local password and level.
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO Users (UserID, Password, ClearanceLevel) SELECT @UserID, @Password, @ClearanceLevel WHERE NOT EXISTS (SELECT * FROM Users WHERE UserID = @UserID)", DataDB)
            cmd.Parameters.AddWithValue("@UserID", NullCheckStr(rv("UserID")))
            cmd.Parameters.AddWithValue("@Password", NullCheckStr(rv("Password")))
            cmd.Parameters.AddWithValue("@ClearanceLevel", NullCheckStr(rv("ClearanceLevel")))
            cmd.ExecuteNonQuery()
        Next
    End Sub
End Class
