''' <summary>
''' An on-screen keypad control that builds an entry string from button clicks and reports the
''' outcome through public flags. Digit and symbol buttons append to sKeypadValue, Clear removes the
''' last character, and Enter sets bEnter and copies the string into TextBox1. ProcessCmdKey lets
''' the physical keyboard take part: Return submits once the string has at least two characters,
''' listed keys move focus to TextBox1, and other keys reset TextBox1 to the built string. The key
''' list is filled in Load, so this filtering depends on Load having run. IsPasscode switches the
''' control into a masked mode with fewer buttons.
''' </summary>
Public Class ctlKeypad2
    ''' <summary>
    ''' The accumulated entry, changed only by the button handlers and never read back from TextBox1
    ''' in this class.
    ''' </summary>
    Public sKeypadValue As String = ""
    ''' <summary>
    ''' Set to True by Enter, whether clicked or triggered by Return, and never set back to False
    ''' here.
    ''' </summary>
    Public bEnter As Boolean = False
    Public bCancel As Boolean = False
    Public bIsOrder As Boolean = False
    ''' <summary>
    ''' An upper bound of 30 gives 31 slots, one for each entry set in Load. Until Load runs, every
    ''' slot is 0.
    ''' </summary>
    Dim AcceptableKeys(30) As Integer
    Dim bPasscode As Boolean
    ''' <summary>
    ''' Setting True masks TextBox1 and hides the point, space, divide, add and subtract buttons.
    ''' Setting False only turns off UseSystemPasswordChar, so the hidden buttons and PasswordChar
    ''' stay as they were.
    ''' </summary>
    Property IsPasscode() As Boolean
        Get
            Return bPasscode
        End Get
        Set(ByVal value As Boolean)
            bPasscode = value
            If bPasscode Then
                TextBox1.PasswordChar = "*"c
                TextBox1.UseSystemPasswordChar = True
                btnPoint.Visible = False
                btnSpace.Visible = False
                btnDiv.Visible = False
                btnAdd.Visible = False
                btnSub.Visible = False
            Else
                TextBox1.UseSystemPasswordChar = False
            End If
        End Set
    End Property

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As System.Windows.Forms.Keys) As Boolean
        ' keyData includes modifier bits, so only a plain Return matches. With "75" built, Return
        ' submits and is consumed; with "7", it falls through to the checks below.
        If sKeypadValue.Length > 1 And keyData = Keys.Return Then
            btnEnter_Click(Nothing, Nothing)
            Return True
        Else
            ' Because CInt(keyData) carries modifier flags, a key held with Shift or Ctrl gives a
            ' different number and is not found in the list.
            If AcceptableKeys.Contains(CInt(keyData)) Then
                TextBox1.Focus()
            Else
                ' Unlisted keys overwrite anything typed into TextBox1 with the built string. F21
                ' and Return are excluded, and Return reaching this point means the string is
                ' shorter than two characters.
                If keyData <> Keys.F21 Then
                    If keyData <> Keys.Return Then
                        TextBox1.Text = sKeypadValue
                    End If
                End If
            End If

            ' Every key that is not a submitting Return still gets the base handling.
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    ''' <summary>
    ''' Fills all 31 slots, which ProcessCmdKey compares against the incoming key code.
    ''' </summary>
    Private Sub ctlKeypad2_Load(sender As Object, e As EventArgs) Handles Me.Load
        AcceptableKeys(0) = 13
        AcceptableKeys(1) = 50
        AcceptableKeys(2) = 52
        AcceptableKeys(3) = 53
        AcceptableKeys(4) = 54
        AcceptableKeys(5) = 55
        AcceptableKeys(6) = 56
        AcceptableKeys(7) = 57
        AcceptableKeys(8) = 109
        AcceptableKeys(9) = 110
        AcceptableKeys(10) = 111
        AcceptableKeys(11) = 112
        AcceptableKeys(12) = 113
        AcceptableKeys(13) = 114
        AcceptableKeys(14) = 115
        AcceptableKeys(15) = 116
        AcceptableKeys(16) = 117
        AcceptableKeys(17) = 118
        AcceptableKeys(18) = 119
        AcceptableKeys(19) = 120
        AcceptableKeys(20) = 121
        AcceptableKeys(21) = 122
        AcceptableKeys(22) = 186
        AcceptableKeys(23) = 188
        AcceptableKeys(24) = 190
        AcceptableKeys(25) = 191
        AcceptableKeys(26) = 219
        AcceptableKeys(27) = 220
        AcceptableKeys(28) = 222
        AcceptableKeys(29) = 48
        AcceptableKeys(30) = 49

    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        sKeypadValue = sKeypadValue & btn1.Text
    End Sub

    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        sKeypadValue = sKeypadValue & btn2.Text
    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        sKeypadValue = sKeypadValue & btn3.Text
    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles btn4.Click
        sKeypadValue = sKeypadValue & btn4.Text
    End Sub

    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles btn5.Click
        sKeypadValue = sKeypadValue & btn5.Text
    End Sub

    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles btn6.Click
        sKeypadValue = sKeypadValue & btn6.Text
    End Sub

    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles btn7.Click
        sKeypadValue = sKeypadValue & btn7.Text
    End Sub

    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles btn8.Click
        sKeypadValue = sKeypadValue & btn8.Text
    End Sub

    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles btn9.Click
        sKeypadValue = sKeypadValue & btn9.Text
    End Sub

    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles btn0.Click
        sKeypadValue = sKeypadValue & btn0.Text
    End Sub

    Private Sub btnPoint_Click(sender As Object, e As EventArgs) Handles btnPoint.Click
        sKeypadValue = sKeypadValue & btnPoint.Text
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' The guard keeps Left from getting a negative length, so Clear on an empty entry does
        ' nothing. For example, "123" becomes "12".
        If sKeypadValue.Length > 0 Then
            sKeypadValue = Strings.Left(sKeypadValue, sKeypadValue.Length - 1)
        End If

    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        Me.bEnter = True
        ' TextBox1 is updated only here and in ProcessCmdKey, so clicking digit buttons alone does
        ' not change what it shows.
        TextBox1.Text = sKeypadValue
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.bCancel = True
    End Sub

    Private Sub btnSpace_Click(sender As Object, e As EventArgs) Handles btnSpace.Click
        sKeypadValue = sKeypadValue & " "
    End Sub

    Private Sub btnSub_Click(sender As Object, e As EventArgs) Handles btnSub.Click
        sKeypadValue = sKeypadValue & "-"
    End Sub

    Private Sub btnDiv_Click(sender As Object, e As EventArgs) Handles btnDiv.Click
        sKeypadValue = sKeypadValue & "/"
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        sKeypadValue = sKeypadValue & "+"
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
