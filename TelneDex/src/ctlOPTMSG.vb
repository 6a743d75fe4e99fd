''' <summary>
''' A message control whose affirmative button sets bOK and copies the label text into ReturnKeyStr,
''' and whose negative button sets bCancel and puts "NO" in ReturnKeyStr; either button then hides
''' the control. Layout is recomputed on load, on resize and whenever either button's visibility
''' changes, so placement follows the current button set.
''' </summary>
Public Class ctlOPTMSG

    ''' <summary>
    ''' Both flags are only ever set to True here; nothing in this class resets them.
    ''' </summary>
    Public bOK As Boolean = False
    Public bCancel As Boolean = False

    Private Sub btnAffirmative_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAffirmative.Click
        bOK = True
        ReturnKeyStr = lblMessageLabel.Text
        Me.Hide()
    End Sub

    Private Sub btnNegative_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNegative.Click
        On Error GoTo err_

        ReturnKeyStr = "NO"
        ReturnKeyStr = "NO"
        bCancel = True
        Me.Hide()
        Exit Sub
err_:
        SafelyDisplayError(Err.Description, "")
        ' Resume re-executes the statement that raised the error.
        Resume
    End Sub

    Private Sub ctlOPTMSG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetControlLocations()
    End Sub

    Private Sub SetControlLocations()
        On Error Resume Next
        If btnAffirmative.Visible = False And btnNegative.Visible = False Then
            ' With no buttons, the label is centered vertically, e.g. Height 200 and label Height
            ' 40 give Top 80.
            lblMessageLabel.Top = (Me.Height - lblMessageLabel.Height) / 2
        Else
            lblMessageLabel.Top = 23
        End If

        ' Do this to ensure that in a one-option situation that the button shows up centered
        If btnAffirmative.Visible = True And btnNegative.Visible = False Then
            btnAffirmative.Left = (Me.Width - btnAffirmative.Width) / 2
        ElseIf btnAffirmative.Visible = False And btnNegative.Visible = True Then
            btnNegative.Left = (Me.Width - btnNegative.Width) / 2
        Else
            btnAffirmative.Left = 303
            btnNegative.Left = 117
        End If
    End Sub

    Private Sub btnAffirmative_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAffirmative.VisibleChanged
        Call SetControlLocations()
    End Sub

    Private Sub btnNegative_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNegative.VisibleChanged
        Call SetControlLocations()
    End Sub

    Private Sub ctlOPTMSG_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call SetControlLocations()
    End Sub

End Class
