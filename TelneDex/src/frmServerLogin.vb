' A login dialog that collects a user ID and a SQL Server instance and reports the outcome through
' the public bCancelled flag. Load fills both combo boxes from Chr(250)-separated lists, with the
' server list always ending in a "<Refresh List>" entry; picking that entry rebuilds the list from
' a network scan. OK validates both boxes, clears bCancelled and closes, while Cancel sets it and
' closes. On close, a cancelled initial login ends the whole application unless bGetOverrideOnly
' is set.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmServerLogin
    Inherits System.Windows.Forms.Form
    Dim sPassword As String
    ''' <summary>
    ''' Has 201 slots (indexes 0 to 200) and is written at the user combo's SelectedIndex after a
    ''' password change, so that index must name a list item within this range.
    ''' </summary>
    Dim sPasswords(200) As String

    ''' <summary>
    ''' Read in FormClosed; while True, closing the dialog never ends the application.
    ''' </summary>
    Private bGetOverrideOnly As Boolean
    Public bCancelled As Boolean = True 'True means the user cancelled or did not login at startup
    ''' <summary>
    ''' When False, FormClosed never ends the application, whatever bCancelled holds.
    ''' </summary>
    Public bInitialLogin As Boolean = True
    ''' <summary>
    ''' When True, Load and the refresh path both put "LOCAL" first in the server list.
    ''' </summary>
    Private bAllowChangeToLocal As Boolean = False
    ' SQL server list (Chr(250)-separated) and the last user to log in.
    Private sSQLServerList As String = ""
    ''' <summary>
    ''' Load preselects the user entry whose text equals this value exactly.
    ''' </summary>
    Private sLastLogin As String = ""

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Set before Close because FormClosed reads this flag to decide whether to end the
        ' program.
        bCancelled = True
        Close()


    End Sub

    ''' <summary>
    ''' Takes the stored password from row 0 of oMyTBL's table and loops until the three entries
    ''' pass validation. Only then does it write the new password to that row, save it with
    ''' DA.Update and copy it into sPasswords. A missing table or one with no rows shows "not found"
    ''' and returns without changes.
    ''' </summary>
    Private Sub cmdChangePassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangePassword.Click
        Dim iCommaIndex As Integer
        Dim sCheckPwd As String
        Dim sMessage As String

        Dim sCurPassword, sPwd, sNewPwd, sCnfmPwd, sUser As String
        Dim oMyTBL As DataCls
        sUser = cboUserList.Text
        With oMyTBL
            If oMyTBL IsNot Nothing AndAlso oMyTBL.DT.Rows.Count > 0 Then
                sCurPassword = NullCheckStr(oMyTBL.DT.Rows(0).Item("Password"))
            Else
                MsgBox(sUser & " was not found.  Contact an administrator to correct the problem.", MsgBoxStyle.Information)
                If oMyTBL IsNot Nothing Then oMyTBL.Dispose()
                oMyTBL = Nothing
                Exit Sub
            End If
        End With
        Do While True
            sCheckPwd = ""


            ' Fields are separated by ú (Chr(250)) and each record ends with ÿ (Chr(255)), which
            ' is removed again below.
            sMessage = "Current Password:úPASSWORDúúúEnter the current password for this userú" & sPwd & "úÿ"

            sMessage = sMessage & "New Password:úPASSWORDúúúEnter a new password for this userú" & sNewPwd & "úÿ"

            sMessage = sMessage & "Confirm Password:úPASSWORDúúúEnter the new password againú" & sCnfmPwd & "úÿ"

            If sMessage = "" Then
                Text1.Focus()
                Exit Sub
            End If

            sMessage = Replace(sMessage, VB.Chr(255), "")

            'If the current password was not blank, but it was entered blank
            If sPwd = "" And sCurPassword <> "" Then
                If sCheckPwd = "" Then
                    sCheckPwd = "Current Password"
                Else
                    sCheckPwd = sCheckPwd & ", Current Password"
                End If
            End If

            ' Each blank field appends its label, so one message can name all missing fields.
            If sNewPwd = "" Then
                If sCheckPwd = "" Then
                    sCheckPwd = "Password"
                Else
                    sCheckPwd = sCheckPwd & ", Password"
                End If
            End If

            If sCnfmPwd = "" Then
                If sCheckPwd = "" Then
                    sCheckPwd = "Confirm Password"
                Else
                    sCheckPwd = sCheckPwd & ", Confirm Password"
                End If
            End If

            If sCheckPwd <> "" Then
                ' Only the last comma becomes " and". Example: "Current Password, Password,
                ' Confirm Password" becomes "Current Password, Password and Confirm Password".
                iCommaIndex = InStrRev(sCheckPwd, ",")
                If iCommaIndex > 0 Then
                    sCheckPwd = Mid(sCheckPwd, 1, iCommaIndex - 1) & " and" & Mid(sCheckPwd, iCommaIndex + 1)
                End If
                sCheckPwd = "" & sCheckPwd & " cannot be left blank.  Click OK and try again."
                MsgBox(sCheckPwd, MsgBoxStyle.OkOnly, "Invalid Information")
            ElseIf sPwd <> sCurPassword Then
                MsgBox("The current password you entered is invalid.  Click OK and try again.", MsgBoxStyle.OkOnly, "Invalid Information")
                sPwd = ""
            ElseIf sNewPwd <> sCnfmPwd Then
                MsgBox("The new password does not match the confirmed password.  Click OK and try again.", MsgBoxStyle.OkOnly, "Invalid Information")
                sNewPwd = ""
                sCnfmPwd = ""
            Else
                Exit Do
            End If
        Loop
        With oMyTBL
            .DT.Rows(0).Item("Password") = sNewPwd
            .DA.Update(.DT)
        End With
        ' Uses the combo's selected position, so a user must be chosen from the list rather than
        ' typed.
        sPasswords(cboUserList.SelectedIndex) = sNewPwd
        oMyTBL.Dispose()
        oMyTBL = Nothing
        Text1.Focus()


    End Sub

    ''' <summary>
    ''' Validates the user box first and then the server box, restoring the cursor on each early
    ''' exit. It adds a newly typed user name to the list before closing.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error GoTo cmdOK_Error

        frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim lRowsAffected As Integer = 0
        If cboUserList.Text = "" Then
            MsgBox("You must select a User ID and enter a valid password.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Invalid Password")
            cboUserList.Focus()
            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        If cboSqlServers.Text = "" Then
            MsgBox("You must select a valid SQL Server Instance.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Invalid SQL Server")
            cboSqlServers.Focus()
            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        If Not cboUserList.Items.Contains(cboUserList.Text) Then
            cboUserList.Items.Add(cboUserList.Text)
            ' Setting Sorted re-sorts the items, so the added name takes its alphabetical place.
            cboUserList.Sorted = True
        End If

        bCancelled = False
        Close()
        Me.Visible = False


cmdOK_Click_Exit:
        Exit Sub

cmdOK_Error:
        ' Access-denied and login-failed errors are retried. Each retry yields to the message
        ' loop, waits briefly and resumes the failing statement. lRowsAffected counts attempts, so
        ' the 5000th such error falls through to the message. All other errors are shown at once,
        ' then the method exits.
        If VB.InStr(VB.Err.Description.ToUpper, "ACCESS IS DENIED") > 0 Or VB.InStr(VB.Err.Description.ToUpper, "LOGIN FAILED") > 0 Then
            System.Windows.Forms.Application.DoEvents()
            Wait(0.01)
            lRowsAffected = lRowsAffected + 1
            If lRowsAffected < 5000 Then
                Resume
            End If
        End If
        SafelyDisplayError(VB.Err.Description)
        Resume cmdOK_Click_Exit


    End Sub

    Private Sub frmServerLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation and forces the dialog in front of other windows.
        SetForegroundWindow(Me.Handle)


    End Sub

    Private Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Long

    Private Sub frmServerLogin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = VB.Asc(eventArgs.KeyChar)

        ' Enter moves focus from tab index 0 to the user list and from index 1 to OK; other
        ' controls ignore it.
        If KeyAscii = 13 Then
            Select Case Me.ActiveControl.TabIndex
                Case 0
                    cboUserList.Focus()
                Case 1
                    cmdOK.Focus()
            End Select

        End If

    End Sub

    Private Sub frmServerLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo frmServerLogin_Load_Error

        Dim lCurrentUser As Short = -1
        Dim sUserList As String = "", sServerList As String
        Dim aUsers() As String
        Dim aServers() As String
        Dim iIndex, iServerIDX As Short

        ' Reset on every load so that any close other than OK counts as a cancel.
        bCancelled = True

        If bAllowChangeToLocal Then
            cboSqlServers.Items.Add("LOCAL")
        End If

        ' The list is split on Chr(250) and sorted, with empty and duplicate entries skipped.
        ' Without a list, only a non-empty ServerName is offered.
        If sSQLServerList <> "" Then
            Dim aSQL() = sSQLServerList.Split(Chr(250))
            System.Array.Sort(aSQL)
            For iIndex = 0 To aSQL.Count - 1
                If aSQL(iIndex) = "" Then
                    Continue For
                End If
                If Not cboSqlServers.Items.Contains(aSQL(iIndex)) Then
                    cboSqlServers.Items.Add(aSQL(iIndex))
                End If
            Next
        Else
            If ServerName <> "" Then
                cboSqlServers.Items.Add(ServerName)
            End If
        End If

        ' Always added last, after the real server names.
        cboSqlServers.Items.Add("<Refresh List>")

        ' Shows ServerName even if it is not among the items.
        cboSqlServers.Text = ServerName

        ' iServerIDX counts only added names, so it holds the combo index of the match. Example:
        ' sorted {"", "ann", "bob"} with sLastLogin "bob" skips "", puts ann at 0 and bob at 1,
        ' and selects 1.
        aUsers = sUserList.Split(Chr(250))
        System.Array.Sort(aUsers)
        For iIndex = 0 To aUsers.Count - 1
            If aUsers(iIndex) = "" Then Continue For
            If aUsers(iIndex) = sLastLogin Then
                lCurrentUser = iServerIDX
            End If
            cboUserList.Items.Add(aUsers(iIndex))
            iServerIDX = iServerIDX + 1
        Next
        If lCurrentUser > -1 Then
            cboUserList.SelectedIndex = lCurrentUser
        End If

        CenterOnPrimaryScreen(Me)
        Text1.PasswordChar = "*"

        Exit Sub

frmServerLogin_Load_Error:

        ' Load errors are only displayed, and the form still opens with whatever was filled.
        SafelyDisplayError(VB.Err.Description)

    End Sub

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811")> Private Sub frmServerLogin_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed


        ' End stops the whole application, not just this form.
        If bInitialLogin And Not bGetOverrideOnly And bCancelled = True Then
            End
        End If


    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter

        ' Selecting all existing text lets typing replace it.
        Text1.SelectionStart = 0
        Text1.SelectionLength = Len(Text1.Text)

    End Sub
    Public Function GetOverrideOnly(ByRef LevelNeeded As Integer) As Boolean

    End Function

    Private Sub cboSqlServers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSqlServers.KeyDown

    End Sub

    Private Sub cboSqlServers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSqlServers.SelectedIndexChanged

        ' The form is disabled with wait cursors while GetDataSources scans the network, which
        ' blocks until it returns.
        If cboSqlServers.Text.ToUpper = "<REFRESH LIST>" Then
            frmMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False

            Dim Instance = System.Data.Sql.SqlDataSourceEnumerator.Instance
            Dim sInstanceName As String

            Dim theTable As DataTable = Instance.GetDataSources()

            cboSqlServers.Items.Clear()

            If bAllowChangeToLocal Then
                cboSqlServers.Items.Add("LOCAL")
            End If
            If ServerName <> "" Then
                cboSqlServers.Items.Add(ServerName)
            End If

            ' Column 0 holds the server name and column 1 the instance name. Example:
            ' ("SRV1","SQLEXPRESS") gives "SRV1\SQLEXPRESS", and ("SRV2", null) gives "SRV2". A
            ' row equal to ServerName is skipped because that name was already added.
            For iIndex As Integer = 0 To theTable.Rows.Count - 1
                sInstanceName = NullCheckStr(theTable.Rows(iIndex).Item(1))
                If If(sInstanceName <> "", NullCheckStr(theTable.Rows(iIndex).Item(0)) & "\" & sInstanceName, NullCheckStr(theTable.Rows(iIndex).Item(0))) = ServerName Then
                    'Added the Server name manually as the FIRST item in the list If it appears in the DataTable, don't display it twice
                ElseIf sInstanceName <> "" Then
                    cboSqlServers.Items.Add(theTable.Rows(iIndex).Item(0) & "\" & sInstanceName)
                Else
                    cboSqlServers.Items.Add(theTable.Rows(iIndex).Item(0))
                End If
            Next
            ' Sorting orders every item, including LOCAL and ServerName. Turning Sorted off again
            ' keeps "<Refresh List>" at the end, since "<" would otherwise sort before letters and
            ' land first.
            cboSqlServers.Sorted = True
            cboSqlServers.Sorted = False   'handles the instance of the default value being inserted in the middle of the list, now its at the top.
            cboSqlServers.Items.Add("<Refresh List>")

            ' The cursors and the form are restored only after the list has been rebuilt.
            theTable.Dispose()
            theTable = Nothing
            frmMain.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End If

    End Sub

    Private Sub cboUserList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUserList.Leave

    End Sub
End Class
