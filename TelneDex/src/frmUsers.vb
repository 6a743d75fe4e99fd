''' <summary>
''' Maintains the Users table from a grid and a set of edit fields. Selecting a grid row copies its
''' UserID, Password and ClearanceLevel into the fields. The New, Edit and Delete buttons write
''' those fields back through the data helpers, then reload the grid. Edit and Delete take the PKey
''' from the grid's current row, and any save first requires the password and confirmation to match.
''' Each field can be filled through a modal keypad dialog, and every handler routes errors to
''' SafelyDisplayError.
''' </summary>
Public Class frmUsers

    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        RefreshUsersGrid()

        ' The combo offers only the levels 1 and 5, and its Text is what gets saved as
        ' ClearanceLevel.
        cboLevel.Items.Clear()
        cboLevel.Items.Add("1")
        cboLevel.Items.Add("5")
        ' In WinForms, UseSystemPasswordChar takes precedence over PasswordChar when both are set.
        txtPassword.PasswordChar = "*"c
        txtPassword.UseSystemPasswordChar = True
        txtConfirmPassword.PasswordChar = "*"c
        txtConfirmPassword.UseSystemPasswordChar = True

        Me.TopMost = True
        Me.BringToFront()

        CenterOnPrimaryScreen(Me)

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditUser.Click
        On Error GoTo ErrHandler

        Dim oData As DataCls
        Dim oRow As DataRow

        ' On a mismatch nothing is written and the grid is left unchanged.
        If txtPassword.Text <> txtConfirmPassword.Text Then
            OPTMSG("PASSWORDS DO NOT MATCH", False)
            Exit Sub
        End If

        ' Loads only the row whose PKey matches the grid's current row; if none matches, the
        ' update is skipped without a message.
        oData = New DataCls("SELECT * FROM Users WHERE PKey = " & fgUserList(fgUserList.Row, "PKey"), DataDB, True, True, True)
        If oData.DT.Rows.Count > 0 Then
            oRow = oData.DT.Rows(0)
            oRow("UserID") = txtUserID.Text
            oRow("Password") = txtPassword.Text
            oRow("ClearanceLevel") = cboLevel.Text
            oData.UpdateTable()
        End If
        ' Releases the data object before the grid reloads.
        If Not oData Is Nothing Then
            oData.Dispose()
            oData = Nothing
        End If

        RefreshUsersGrid()

        Exit Sub
ErrHandler:
        ' An error may be raised after DataCls was created, so it is released here too.
        If Not oData Is Nothing Then
            oData.Dispose()
            oData = Nothing
        End If
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewUser.Click
        On Error GoTo ErrHandler

        Dim oData As DataCls
        Dim oRow As DataRow

        If txtPassword.Text <> txtConfirmPassword.Text Then
            OPTMSG("PASSWORDS DO NOT MATCH", False)
            Exit Sub
        End If

        ' Querying PKey -1 gives a table with the Users columns to build NewRow from; PKey itself
        ' is never assigned here.
        oData = New DataCls("SELECT * FROM Users WHERE PKey = -1", DataDB, True, True, True)

        oRow = oData.DT.NewRow
        oRow("UserID") = txtUserID.Text
        oRow("Password") = txtPassword.Text
        oRow("ClearanceLevel") = cboLevel.Text
        oData.AddRow(oRow)
        oData.UpdateTable()

        If Not oData Is Nothing Then
            oData.Dispose()
            oData = Nothing
        End If

        RefreshUsersGrid()

        Exit Sub
ErrHandler:
        If Not oData Is Nothing Then
            oData.Dispose()
            oData = Nothing
        End If
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        On Error GoTo ErrHandler

        ' Deletes the current grid row's user at once, with no confirmation prompt.
        ExecuteSQL("DELETE FROM Users WHERE PKey = " & fgUserList(fgUserList.Row, "PKey"), DataDB)

        RefreshUsersGrid()

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub RefreshUsersGrid()
        On Error GoTo ErrHandler

        Dim oDv As DataView

        oDv = GetDataView("SELECT * FROM Users", DataDB, "", True)
        fgUserList.DataSource = oDv
        ' Hides the key and password columns. The two visible columns each take 47% of the grid
        ' width, so a 400-pixel grid gives 188 each and leaves 24 spare.
        fgUserList.Cols("PKey").Visible = False
        fgUserList.Cols("Password").Visible = False
        fgUserList.Cols("UserID").Width = CInt(fgUserList.Width * 0.47)
        fgUserList.Cols("ClearanceLevel").Width = CInt(fgUserList.Width * 0.47)

        ' Processes pending messages so the rebound grid repaints before the handler returns.
        My.Application.DoEvents()

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnUserID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserID.Click
        On Error GoTo ErrHandler

        ' The keypad is seeded with the current text and its sValue is copied back after
        ' ShowDialog whatever the dialog result; bPassCode is False for the user ID.
        Using oKeypad As New frmKeypad
            With oKeypad
                .sValue = txtUserID.Text : .bPassCode = False : .ShowDialog() : txtUserID.Text = .sValue
            End With
        End Using

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPassword.Click
        On Error GoTo ErrHandler

        Using oKeypad As New frmKeypad
            With oKeypad
                ' The password fields open the keypad with bPassCode set to True.
                .sValue = txtPassword.Text : .bPassCode = True : .ShowDialog() : txtPassword.Text = .sValue
            End With
        End Using

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnConfirmPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmPassword.Click

        On Error GoTo ErrHandler

        Using oKeypad As New frmKeypad
            With oKeypad
                .sValue = txtConfirmPassword.Text : .bPassCode = True : .ShowDialog() : txtConfirmPassword.Text = .sValue
            End With
        End Using

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub fgUserList_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgUserList.RowColChange
        On Error GoTo ErrHandler

        ' A Row of -1 means the grid has no current row, so there is nothing to copy.
        If fgUserList.Row = -1 Then Exit Sub

        ' Skips the copy when the grid has no UserID column.
        If fgUserList.Cols("UserID") Is Nothing = False Then
            txtUserID.Text = CStr(fgUserList(fgUserList.Row, "UserID"))
            ' The confirmation is cleared while Password is filled, so Edit fails the match check
            ' until the password is confirmed again.
            txtConfirmPassword.Text = ""
            txtPassword.Text = CStr(fgUserList(fgUserList.Row, "Password"))
            cboLevel.Text = CStr(fgUserList(fgUserList.Row, "ClearanceLevel"))
            Exit Sub
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
