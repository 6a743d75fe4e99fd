' Edits four torque values that are held outside the form. On load, each value is copied into its
' text box, and each Set button opens PopNumPad on its matching box. The Update button parses all
' four boxes back into those values.
Imports C1.Win.C1Input

Public Class frmCalibrationTorque
    Private TopTorque As Single
    Private FrontTorque As Single
    Private BottomTorque As Single
    Private BackTorque As Single
    Private AttemptCount As Integer
    Private CurrentPosition As Single

    ''' <summary>
    ''' Each Set button only hands its text box to PopNumPad; the stored torque changes only when
    ''' Update is clicked.
    ''' </summary>
    Private Sub btnSetTopTorque_Click(sender As Object, e As EventArgs) Handles btnSetTopTorque.Click
        PopNumPad(txtTopTorque)
    End Sub

    Private Sub btnSetFrontTorque_Click(sender As Object, e As EventArgs) Handles btnSetFrontTorque.Click
        PopNumPad(txtFrontTorque)
    End Sub

    Private Sub btnSetBottomTorque_Click(sender As Object, e As EventArgs) Handles btnSetBottomTorque.Click
        PopNumPad(txtBottomTorque)
    End Sub

    Private Sub btnSetBackTorque_Click(sender As Object, e As EventArgs) Handles btnSetBackTorque.Click
        PopNumPad(txtBackTorque)
    End Sub

    Private Sub frmCalibrationTorque_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Shown with any fractional part kept, so updating
        ' writes the stored value back.
        txtTopTorque.Text = CType(ATISTopTorque, String)
        txtFrontTorque.Text = CType(ATISFrontTorque, String)
        txtBottomTorque.Text = CType(ATISBottomTorque, String)
        txtBackTorque.Text = CType(ATISBackTorque, String)

    End Sub

    ''' <summary>
    ''' Blank boxes become "0" first, so clearing a box stores zero instead of failing the
    ''' conversion below.
    ''' </summary>
    Private Sub btnUpdateTorques_Click(sender As Object, e As EventArgs) Handles btnUpdateTorques.Click
        If txtTopTorque.Text = "" Then
            txtTopTorque.Text = "0"
        End If
        If txtFrontTorque.Text = "" Then
            txtFrontTorque.Text = "0"
        End If
        If txtBottomTorque.Text = "" Then
            txtBottomTorque.Text = "0"
        End If
        If txtBackTorque.Text = "" Then
            txtBackTorque.Text = "0"
        End If

        ' CType raises InvalidCastException on non-numeric text, and because the four assignments
        ' run in order, any value assigned before the failing one stays changed.
        ATISTopTorque = CType(txtTopTorque.Text, Single)
        ATISFrontTorque = CType(txtFrontTorque.Text, Single)
        ATISBottomTorque = CType(txtBottomTorque.Text, Single)
        ATISBackTorque = CType(txtBackTorque.Text, Single)
    End Sub
End Class
