Imports System.ComponentModel

Partial Public Class ctlJogAxis
    Inherits BaseUC

    Private Sub btnStrokeMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeMove.Click
        btnStrokeMove.Enabled = False
        If SystemHalt Then SystemHalt = False
        ' The button is disabled before this, so errHandler must re-enable it.
        On Error GoTo errHandler

        With frmKeypad
            .sValue = lblStrokePos.Text
            .bPassCode = False
            .ShowDialog()
        End With 'frmKeypad
        ' An unchanged keypad value issues no move.
        If frmKeypad.sValue = lblStrokePos.Text Then
            'No Changes
        Else
            lblStrokePos.Text = frmKeypad.sValue
            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mStroke,,,,)
            If Stop_Button(0) Then
            ElseIf SystemHalt Then 'Any Motion Stops with System Halt TRUE
                SystemHalt = False
            End If
        End If

        btnStrokeMove.Enabled = True
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description)
        btnStrokeMove.Enabled = True
    End Sub

    Private Sub btnHomeSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw.Click    'Mod[4.00d]
        Dim bCutOffRemoved As Boolean
        Dim sMessage As String

        On Error GoTo errHandler
        btnHomeSaw.Enabled = False
        ' Every exit path, including errHandler, must restore the form, button and cursor.
        Me.Enabled = False
        sMessage = "HOME MITER STOKE ONLY?" & vbCrLf & "CLICK YES TO ONLY HOME THE MITER STROKE." & _
                        vbCrLf & "CLICK NO TO HOME THE MITER STROKE AND ANGLE."

        ' YES means stroke only. bCutOffRemoved then skips the miter homing below.
        If CALTENIX.OptYesNo(sMessage, False) Then
            bCutOffRemoved = True
        End If
        frmMain.Cursor = Cursors.WaitCursor
        ' Any motion stops while SystemHalt is TRUE, so clear it before homing.
        If SystemHalt Then SystemHalt = False
        ' Stroke homes first. A stop here returns before the miter is touched.
        Yas1.SMHome(mStroke)
        If Stop_Button(0) Then
            Me.Enabled = True
            btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If Not bCutOffRemoved Then
            ' The reset-origins checkbox is passed only to the miter homing call.
            Yas1.SMHome(mMiter, chkReSetOrigins.Checked)
        End If
        If Stop_Button(0) Then
            Me.Enabled = True
            btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Enabled = True
        btnHomeSaw.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description)
        Me.Enabled = True
        btnHomeSaw.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        MsgBox(Yas1.YasControl2.xBaseReadConnected().ToString())

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        MsgBox(Yas1.YasControl2.xBaseReadDLLError())

    End Sub

End Class
