Option Explicit On
Option Strict On
Imports System.Windows.Forms

''' <summary>
''' The caller reads sKeypadValue after the parent form closes. bEnter or bCancel shows which button
''' closed it, and both stay False if the window was closed any other way.
''' </summary>
Public Class ctlKeypad2
    Public sKeypadValue As String = ""
    Public bEnter As Boolean = False
    Public bCancel As Boolean = False
    Public bIsOrder As Boolean = False

    Public Property IsPasscode As Boolean
        Get
            Return bPasscode
        End Get
        Set(value As Boolean)
            bPasscode = value
            ' Switching passcode mode off clears the password characters; the buttons come back
            ' only through Load.
            If bPasscode Then
                TextBox1.PasswordChar = "*"c
                TextBox1.UseSystemPasswordChar = True
                btnPoint.Visible = False
                btnSpace.Visible = False
                btnDiv.Visible = False
                btnAdd.Visible = False
                btnSub.Visible = False
            Else
                TextBox1.PasswordChar = ChrW(0)
                TextBox1.UseSystemPasswordChar = False
            End If
        End Set
    End Property

    Private bPasscode As Boolean

    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles btn7.Click
        On Error GoTo Whoa
        ' Load selects all the text, so the first digit replaces a preset value and later digits
        ' append.
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "7"
            TextBox1.Text = sKeypadValue
        Else
            ' Clearing first makes the next assignment a real change. Otherwise the same text
            ' would stay selected and the next digit would replace it again instead of appending.
            If TextBox1.Text = "7" Then TextBox1.Text = ""
            sKeypadValue = "7"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles btn8.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "8"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "8" Then TextBox1.Text = ""
            sKeypadValue = "8"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles btn9.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "9"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "9" Then TextBox1.Text = ""
            sKeypadValue = "9"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles btn4.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "4"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "4" Then TextBox1.Text = ""
            sKeypadValue = "4"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles btn5.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "5"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "5" Then TextBox1.Text = ""
            sKeypadValue = "5"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles btn6.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "6"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "6" Then TextBox1.Text = ""
            sKeypadValue = "6"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "1"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "1" Then TextBox1.Text = ""
            sKeypadValue = "1"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles btn2.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "2"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "2" Then TextBox1.Text = ""
            sKeypadValue = "2"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles btn3.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "3"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "3" Then TextBox1.Text = ""
            sKeypadValue = "3"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles btn0.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            sKeypadValue = sKeypadValue + "0"
            TextBox1.Text = sKeypadValue
        Else
            If TextBox1.Text = "0" Then TextBox1.Text = ""
            sKeypadValue = "0"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnPoint_Click(sender As Object, e As EventArgs) Handles btnPoint.Click
        On Error GoTo Whoa

        ' A point is refused right after a space, so it cannot begin the fraction part.
        If TextBox1.Text.Length > 0 Then
            If TextBox1.Text.Substring(TextBox1.Text.Length - 1, 1) = " " Then
                Exit Sub
            End If
        End If

        If TextBox1.SelectedText.Length < 1 Then
            ' Order entries may hold several points; other entries allow only one.
            If bIsOrder Then
                ' no logic needed
            Else
                If TextBox1.Text.Contains(".") Then Exit Sub
            End If

            sKeypadValue = sKeypadValue + "."
            TextBox1.Text = sKeypadValue
        Else
            sKeypadValue = "."
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Enter from the keyboard submits only when the value has two or more characters; a
    ''' single-character value needs the ENTER button. The call returns False, so the key is
    ''' reported as not handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean


        ' keyData carries modifier bits, so a key held with Shift or Ctrl does not match the table
        ' and falls to the last branch.
        If sKeypadValue.Length > 1 And keyData = Keys.Enter Then
            btnEnter_Click(Nothing, Nothing)
            Return True
        ElseIf AcceptableKeys.Contains(keyData) Then
            TextBox1.Focus()
        ElseIf keyData = Keys.F21 Then

        ElseIf keyData = Keys.Enter Then

        Else
            ' Any other key puts the stored value back in the box before the key is passed on.
            TextBox1.Text = sKeypadValue
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Dim AcceptableKeys(28) As Integer

    Private Sub ctlKeypad2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Whoa
        ' fill out keys to be accepted in ProcessCmdKey
        AcceptableKeys(0) = 97
        AcceptableKeys(1) = 98
        AcceptableKeys(2) = 99
        AcceptableKeys(3) = 100
        AcceptableKeys(4) = 101
        AcceptableKeys(5) = 102
        AcceptableKeys(6) = 103
        AcceptableKeys(7) = 104
        AcceptableKeys(8) = 105
        AcceptableKeys(9) = 96
        AcceptableKeys(10) = 222
        AcceptableKeys(11) = 191
        AcceptableKeys(12) = 189
        AcceptableKeys(13) = 8
        AcceptableKeys(14) = 48
        AcceptableKeys(15) = 49
        AcceptableKeys(16) = 50
        AcceptableKeys(17) = 51
        AcceptableKeys(18) = 52
        AcceptableKeys(19) = 53
        AcceptableKeys(20) = 54
        AcceptableKeys(21) = 55
        AcceptableKeys(22) = 56
        AcceptableKeys(23) = 57
        AcceptableKeys(24) = 110
        AcceptableKeys(25) = 190
        AcceptableKeys(26) = 111
        AcceptableKeys(27) = 109

        ' fill out textbox and sel
        TextBox1.Text = sKeypadValue
        ' HideSelection is off, so this selection stays visible until the first key press replaces
        ' it.
        TextBox1.SelectAll()

        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = TextBox1.Text.Length

        ' Button visibility is decided here from IsPasscode, which overrides the designer setting
        ' that hides the add button. IsPasscode must be set before Load to take effect at startup.
        If IsPasscode Then
            btnPoint.Visible = False
            btnSpace.Visible = False
            btnDiv.Visible = False
            btnAdd.Visible = False
            btnSub.Visible = False
        Else
            btnPoint.Visible = True
            btnSpace.Visible = True
            btnDiv.Visible = True
            btnAdd.Visible = True
            btnSub.Visible = True
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnEnter_Click(sender As Object, e As EventArgs) Handles btnEnter.Click
        On Error GoTo Whoa
        Dim foot As String
        ' Feet are converted before the fraction check. The result is a plain number from
        ' inc.ToString, so the fraction step below does not see the inch part again.
        If sKeypadValue.Contains("'") = True Then
            foot = CALTENIX.FtToIn(sKeypadValue.Substring(0, sKeypadValue.IndexOf("'")))
            Dim inc As Double
            If sKeypadValue.Contains(" ") = True Then
                ' The part after the first space is taken as the inches fraction.
                inc = Val(foot) + Val(CALTENIX.FracToDec(sKeypadValue.Substring(sKeypadValue.IndexOf(" ") + 1)))
            Else
                inc = Val(foot) + Val(sKeypadValue.Substring(sKeypadValue.IndexOf("'") + 1))
            End If
            sKeypadValue = inc.ToString
        End If
        Dim bDecimalAndFraction As Boolean = sKeypadValue.Contains(".") AndAlso sKeypadValue.Contains("/")
        If sKeypadValue.Contains("/") = True Then
            For x = 0 To sKeypadValue.Length - 1
                If sKeypadValue(x) = "/" Then
                    sKeypadValue = CALTENIX.FracToDec(sKeypadValue)
                    Exit For
                End If
            Next
        End If
        ' For example, ".5" becomes "0.5", which also covers a value made only by the point
        ' button.
        If sKeypadValue.StartsWith(".") Then
            sKeypadValue = "0" & sKeypadValue
        End If
        Dim result As Integer
        ' The space warning checks the value after conversion; the decimal and fraction warning
        ' uses the value from before the fraction was converted. Yes closes with bEnter set; No returns
        ' and leaves the keypad open for editing.
        If sKeypadValue.Contains(" ") = True AndAlso sKeypadValue.Contains("/") = False Then
            result = MsgBox("You have a space with no fraction, are you sure you wish to continue?",
            MsgBoxStyle.YesNo)
            If result = MsgBoxResult.Yes Then
                bEnter = True
                ' The control must sit on a form. If ParentForm is Nothing, the error handler
                ' reports it instead.
                Me.ParentForm.Close()
            Else
                Exit Sub
            End If
        End If
        If bDecimalAndFraction Then
            result = MsgBox("You have a decimal and a fraction, are you sure you wish to continue?",
            MsgBoxStyle.YesNo)
            If result = MsgBoxResult.Yes Then
                bEnter = True
                Me.ParentForm.Close()
            Else
                Exit Sub
            End If
        End If
        bEnter = True
        Me.ParentForm.Close()

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        On Error GoTo Whoa

        bCancel = True

        'close this form
        Me.ParentForm.Close()

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        On Error GoTo Whoa

        TextBox1.Clear()
        sKeypadValue = ""

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        On Error GoTo Whoa

        sKeypadValue = sKeypadValue & "+"
        TextBox1.Text = sKeypadValue

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnDiv_Click(sender As Object, e As EventArgs) Handles btnDiv.Click
        On Error GoTo Whoa
        ' This guards the Substring call below against empty text.
        If TextBox1.Text.Length = 0 Then
            Exit Sub
        End If
        ' A slash needs a digit before it and is allowed only once. While text is selected, the
        ' button does nothing.
        If TextBox1.SelectedText.Length < 1 Then
            ' sometimes the text box has stuff already in it
            If IsNumeric(TextBox1.Text.Substring(TextBox1.Text.Length - 1, 1)) = False Then Exit Sub
            If TextBox1.Text.Contains("/") Then Exit Sub
            If TextBox1.Text.Length = 0 Then Exit Sub

            sKeypadValue = sKeypadValue & "/"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnSub_Click(sender As Object, e As EventArgs) Handles btnSub.Click
        On Error GoTo Whoa
        If TextBox1.SelectedText.Length < 1 Then
            ' A minus is accepted only as the first character. When text is selected, it replaces
            ' the whole value.
            If TextBox1.Text.Contains("-") Then Exit Sub
            If TextBox1.Text.Length > 0 Then Exit Sub

            sKeypadValue = sKeypadValue + "-"
            TextBox1.Text = sKeypadValue
        Else
            sKeypadValue = "-"
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnSpace_Click(sender As Object, e As EventArgs) Handles btnSpace.Click
        On Error GoTo Whoa
        ' A space may not be first and is allowed only once; it separates the whole number from
        ' its fraction. Unlike the digit buttons, a selection does not cause replacement here.
        If TextBox1.SelectedText.Length < 1 Then
            If TextBox1.Text.Contains(" ") Then Exit Sub
            If TextBox1.Text.Length = 0 Then Exit Sub

            sKeypadValue = sKeypadValue + " "
            TextBox1.Text = sKeypadValue
        Else
            ' sometimes the TextBox has stuff in there.
            If TextBox1.Text.Contains(" ") Then Exit Sub
            sKeypadValue = sKeypadValue + " "
            TextBox1.Text = sKeypadValue
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        On Error GoTo Whoa
        If TextBox1.Text <> "" Then
            ' Only the last character is checked, so typed text is kept when it ends in a digit,
            ' point, foot mark, slash, space or minus. Otherwise the box goes back to the stored
            ' value. The foot mark can only come from the keyboard because no button supplies it.
            If IsNumeric(TextBox1.Text) = False Then
                Dim catchStr As String = TextBox1.Text.Substring(TextBox1.Text.Length - 1)

                If catchStr = "." Or catchStr = "'" Or catchStr = "/" Or catchStr = " " Or catchStr = "-" Or IsNumeric(catchStr) = True Then
                    sKeypadValue = TextBox1.Text
                Else
                    TextBox1.Text = sKeypadValue
                End If
            Else
                sKeypadValue = TextBox1.Text
            End If
        Else
            sKeypadValue = TextBox1.Text
        End If

        Exit Sub
Whoa:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
