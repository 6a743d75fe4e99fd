' Runs a login dialog where the user picks a SQL Server instance and a user, and can change that
' user's password. Picking "<Refresh List>" in the server combo scans the network and rebuilds
' that list, with ServerName listed once. bCancelled starts True, and closing the form during the
' initial login while it is still True, outside override-only mode, ends the whole application. A
' password change writes the new value back through the row's data adapter and copies it into
' sPasswords at the user's combo position.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Runtime.InteropServices
Friend Class frmServerLogin
    Inherits Form
	
	Dim sPassword As String
	''' <summary>
	''' Holds one password per user, indexed by the user's position in cboUserList, so slots 0 to
	''' 200.
	''' </summary>
	Dim sPasswords(200) As String
	Dim bGetOverrideOnly As Boolean
    Public bCancelled As Boolean = True
	Public bInitialLogin As Boolean = True
	Dim bAllowChangeToLocal As Boolean = False

    ''' <summary>
    ''' This Win32 call is made on each activation to bring this form in front of other windows.
    ''' </summary>
    Private Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Long
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		bCancelled = True
		Me.Close()
	End Sub
	
	Private Sub cmdChangePassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangePassword.Click
		
		Dim sUserID As String
		Dim sUserPassword, sOldPassword, sNewPassword, sConfirmPassword As String
        Dim DC As DataCls
        Dim DBsys As DataCls

		
        sUserID = cboUserList.Text
		
		
        DBsys = DC
        ' The stored password comes from the first row of the user's table. With no table or no
        ' rows, the user is reported missing and the method ends before any prompt.
        If Not DC Is Nothing AndAlso DC.DT.Rows.Count > 0 Then
            sUserPassword = NullCheckStr(DC.DT.Rows(0).Item("Password"))
        Else
            MsgBox(sUserID & " was not found.  Contact an administrator to correct the problem.",  _
            MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "")
            If Not DC Is Nothing Then DC.Dispose()
            DC = Nothing
            Exit Sub
        End If
        DBsys = Nothing

' Each failed check jumps back here. The Dim of sRetStr below runs its initializer again, so the
' list of blank fields starts empty on every pass.
GetPasswords:

        Dim i As Integer


        Dim sPrompt As String
        Dim sRetStr As String = ""
        sPrompt = "Current Password:úPASSWORDúúú" & _
        "Enter the current password for this userú" & sOldPassword & "úÿ"

        sPrompt = sPrompt & "New Password:úPASSWORDúúú" & _
        "Enter a new password for this userú" & sNewPassword & "úÿ"

        sPrompt = sPrompt & "Confirm Password:úPASSWORDúúú" & _
        "Enter the new password againú" & sConfirmPassword & "úÿ"


        If sPrompt = "" Then Text1.Focus() : Exit Sub
        sPrompt = Replace(sPrompt, Chr(255), "")

        ' A blank current password is accepted only when the stored password is also blank.
        If sOldPassword = "" And sUserPassword <> "" Then
            If sRetStr = "" Then
                sRetStr = "Current Password"
            Else
                sRetStr = sRetStr & ", Current Password"
            End If
        End If

        If sNewPassword = "" Then
            If sRetStr = "" Then
                sRetStr = "Password"
            Else
                sRetStr = sRetStr & ", Password"
            End If
        End If


        If sConfirmPassword = "" Then
            If sRetStr = "" Then
                sRetStr = "Confirm Password"
            Else
                sRetStr = sRetStr & ", Confirm Password"
            End If
        End If


        If sRetStr <> "" Then
            ' The last comma becomes " and". For example, in "Current Password, Password" the
            ' comma is at 17, giving "Current Password and Password".
            i = InStrRev(sRetStr, ",")
            If i > 0 Then
                sRetStr = Mid(sRetStr, 1, i - 1) & " and" & Mid(sRetStr, i + 1)
            End If
            sRetStr = "" & sRetStr & " cannot be left blank.  Click OK and try again."
            MsgBox(sRetStr, MsgBoxStyle.OKOnly, "Invalid Information")
            GoTo GetPasswords
        End If


        ' The checks run in order: blanks, then the current password, then new against confirm.
        ' Each failure clears only the fields it concerns before looping.
        If sOldPassword <> sUserPassword Then
            MsgBox("The current password you entered is invalid.  Click OK and try again.", MsgBoxStyle.OKOnly, "Invalid Information")
            sOldPassword = ""

            GoTo GetPasswords
        End If


        If sNewPassword <> sConfirmPassword Then
            MsgBox("The new password does not match the confirmed password.  Click OK and try again.", MsgBoxStyle.OKOnly, "Invalid Information")
            sNewPassword = ""
            sConfirmPassword = ""


            GoTo GetPasswords
        End If

        ' The new password goes into the cached row and is pushed to the database before the local
        ' copy in sPasswords is updated.
        With DC
            .DT.Rows(0).Item("Password") = sNewPassword
            .DA.Update(.DT)
        End With

        sPasswords(cboUserList.SelectedIndex) = sNewPassword

        DC.Dispose()
        DC = Nothing


        Text1.Focus()
	End Sub
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetForegroundWindow(Me.Handle)
    End Sub
	Private Sub frmLogin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            ' Enter on TabIndex 0 moves to the user combo and on TabIndex 1 to OK. Any other
            ' TabIndex is left alone.
            Select Case Me.ActiveControl.TabIndex
                Case 0
                    cboUserList.Focus()
                Case 1
                    cmdOK.Focus()
            End Select
        End If
    End Sub
	Private Sub frmLogin_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Closing during the first login with bCancelled still True ends the process outright. In
		' override-only use, or after the initial login, the form just closes.
		If bInitialLogin And Not bGetOverrideOnly And bCancelled Then
            End
		End If
		
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        With Text1
            ' Selecting all the text on entry means typing replaces the previous entry.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
	End Sub
	
	
	Public Function GetOverrideOnly(ByRef LevelNeeded As Integer) As Boolean
		
	End Function
	
	
	
	Private Sub cboSqlServers_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSqlServers.KeyDown
		
	End Sub
	
	Private Sub cboSqlServers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSqlServers.SelectedIndexChanged


        If cboSqlServers.Text.ToUpper = "<REFRESH LIST>" Then
            frmMain.Cursor = Cursors.WaitCursor
            Cursor = Cursors.WaitCursor
            ' Disabling the form blocks input while GetDataSources waits on the network scan.
            Enabled = False

            Dim ssqlDataSources As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance
            Dim ssqlTable As DataTable = ssqlDataSources.GetDataSources()
            Dim i As Integer
            Dim sServer As String

            cboSqlServers.Items.Clear()
            If bAllowChangeToLocal Then
                cboSqlServers.Items.Add("LOCAL")
            End If
            ' ServerName is added ahead of the scan results, and matching rows are skipped below
            ' so it appears only once.
            If ServerName <> "" Then
                cboSqlServers.Items.Add(ServerName)
            End If


            For i = 0 To ssqlTable.Rows.Count - 1
                sServer = NullCheckStr(ssqlTable.Rows(i).Item(1))
                ' Column 0 gives the server and column 1 the instance, joined as
                ' "server\instance". For example, server A with instance B gives "A\B", while an
                ' empty instance leaves just "A".
                If If(sServer <> "", NullCheckStr(ssqlTable.Rows(i).Item(0)) & "\" & sServer, NullCheckStr(ssqlTable.Rows(i).Item(0))) = ServerName Then

                ElseIf sServer <> "" Then
                    cboSqlServers.Items.Add(ssqlTable.Rows(i).Item(0) & "\" & sServer)
                Else
                    cboSqlServers.Items.Add(ssqlTable.Rows(i).Item(0))
                End If
            Next i

            ' Turning Sorted on sorts the items already added. Turning it off again lets "<Refresh
            ' List>" be appended last.
            cboSqlServers.Sorted = True
            cboSqlServers.Sorted = False
            cboSqlServers.Items.Add("<Refresh List>")

            ssqlTable.Dispose()
            ssqlTable = Nothing

            frmMain.Cursor = Cursors.Default
            Cursor = Cursors.Default
            Enabled = True
        End If

	End Sub

    Private Sub cboUserList_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUserList.Leave

    End Sub
End Class
