''' <summary>
''' Lets the user replace the stored passkey. Both keypad buttons fill masked text boxes through the
''' shared modal keypad form. Update checks the old value before overwriting MainPasscode, and both
''' Update and Cancel then return to the previous screen.
''' </summary>
Public Class ctlSecurity
    Private Sub ctlSecurity_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Centers Label3 in Panel3; for example, a width of 400 and a label of 100 gives Left =
        ' 200 - 50 = 150.
        Label3.Left = Panel3.Width / 2 - Label3.Width / 2
    End Sub
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo L0
        ' An empty new passkey skips the check and shows no message, but still navigates back.
        If txtNewPasskey.Text <> "" Then
            ' Val reads leading digits, so "0123" compares as 123.
            If (Val(txtOldPasskey.Text) = MainPasscode) Or (Val(txtOldPasskey.Text) = MyKey) Then
                MainPasscode = txtNewPasskey.Text
                MsgBox("PASSKEY HAS BEEN CHANGED", vbOKOnly, "PASSWORD CHANGE VERIFICATION")
                ' Update_defaults runs only after a successful change.
                Update_defaults()
            Else
                MsgBox("PASSKEY HAS NOT BEEN CHANGED", vbOKOnly, "PASSWORD CHANGE FAILED")
            End If
        End If
        ' Runs whether or not the passkey changed.
        ShowScreen(ShowScreenTypes.Back, True, False, True)
        Exit Sub
L0:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnOldPasskey_Click(sender As Object, e As EventArgs) Handles btnOldPasskey.Click
        On Error GoTo L0

        ' ShowDialog blocks, so the keypad is seeded with the current text and its value is read
        ' back after it closes.
        frmKeypad.sValue = txtOldPasskey.Text
        frmKeypad.bPassCode = True
        frmKeypad.ShowDialog()
        txtOldPasskey.Text = frmKeypad.sValue
        txtOldPasskey.PasswordChar = "*"
        txtOldPasskey.UseSystemPasswordChar = True
        Exit Sub

L0:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnNewPasskey_Click(sender As Object, e As EventArgs) Handles btnNewPasskey.Click
        On Error GoTo L0
        frmKeypad.sValue = txtNewPasskey.Text
        frmKeypad.bPassCode = True
        frmKeypad.ShowDialog()

        txtNewPasskey.PasswordChar = "*"
        txtNewPasskey.UseSystemPasswordChar = True
        txtNewPasskey.Text = frmKeypad.sValue
        Exit Sub

L0:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ShowScreen(ShowScreenTypes.Back, True, False, True)
    End Sub
End Class
