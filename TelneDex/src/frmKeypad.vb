''' <summary>
''' Wraps a keypad control in a topmost, centred form. Callers set sValue and bPassCode before
''' showing it. Load copies them into the control, and closing copies the typed value back only
''' after Enter.
''' </summary>
Public Class frmKeypad

	Public sValue As String = ""
	Public bPassCode As Boolean = False

	Private Sub frmKeypad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If ctlKeypad21.bEnter Then
			sValue = ctlKeypad21.sKeypadValue
			ctlKeypad21.bEnter = False
		End If

		If ctlKeypad21.bCancel Then
			ctlKeypad21.bCancel = False
		End If

		' bPassCode resets on every close, so callers must set it again before each showing.
		bPassCode = False
	End Sub

	Private Sub frmKeypad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Me.Focus()
	End Sub

	Private Sub frmKeypad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		ctlKeypad21.sKeypadValue = sValue
		ctlKeypad21.IsPasscode = bPassCode
		ctlKeypad21.TextBox1.Text = ctlKeypad21.sKeypadValue

        Me.TopMost = True
        Me.BringToFront()

        CenterOnPrimaryScreen(Me)
    End Sub
End Class
