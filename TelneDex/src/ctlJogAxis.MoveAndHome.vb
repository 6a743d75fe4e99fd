' Handles the jog panel's move and home buttons. Each move button opens the keypad preset to the
' axis's shown position and, when the entered text differs, writes it back to the label and
' commands Yas1.SMMove. Each home button runs Yas1.SMHome over one or more motors in a fixed
' order. Move and home buttons are disabled while their action runs and re-enabled on each exit
' path, including the On Error handlers. SystemHalt is cleared before motion starts, and
' Stop_Button(0) is checked after each command to end a sequence early.
Imports System.ComponentModel

Partial Public Class ctlJogAxis
    Inherits BaseUC

    Private Sub btnStrokeMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeMove.Click
        btnStrokeMove.Enabled = False
        ' Clears any earlier halt so the new move is not stopped at once; MoveAxisTo clears it
        ' unconditionally, to the same effect.
        If SystemHalt Then SystemHalt = False
        On Error GoTo errHandler

        With frmKeypad
            .sValue = lblStrokePos.Text
            .bPassCode = False
            .ShowDialog()
        End With 'frmKeypad
        ' Comparing text means the axis moves only when the keypad returns a different string, so
        ' confirming the same value sends no command.
        If frmKeypad.sValue = lblStrokePos.Text Then
            'No Changes
        Else
            lblStrokePos.Text = frmKeypad.sValue
            ' Val reads the leading number, so "12.5mm" gives 12.5 and text with no leading number
            ' gives 0; CSng narrows the result to Single before the move.
            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mStroke,,,,)
            ' After a stop the halt flag is left as it is; otherwise a halt raised during the move
            ' is cleared here.
            If Stop_Button(0) Then
            ElseIf SystemHalt Then 'Any Motion Stops with System Halt TRUE
                SystemHalt = False
            End If
        End If

        btnStrokeMove.Enabled = True
        Exit Sub
' Any runtime error above lands here, and the button is re-enabled so it can be pressed again.
errHandler:
        SafelyDisplayError(Err.Description)
        btnStrokeMove.Enabled = True
    End Sub

    Private Sub btnHomeSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw.Click    'Mod[4.00d]
        Dim bCutOffRemoved As Boolean
        Dim sMessage As String

        On Error GoTo errHandler
        btnHomeSaw.Enabled = False
        Me.Enabled = False
        sMessage = "HOME MITER STOKE ONLY?" & vbCrLf & "CLICK YES TO ONLY HOME THE MITER STROKE." & _
                        vbCrLf & "CLICK NO TO HOME THE MITER STROKE AND ANGLE."

        ' Yes sets bCutOffRemoved, which skips the miter homing below; No leaves it False so both
        ' axes home.
        If CALTENIX.OptYesNo(sMessage, False) Then
            bCutOffRemoved = True
        End If
        frmMain.Cursor = Cursors.WaitCursor
        If SystemHalt Then SystemHalt = False
        ' The stroke always homes first, and a stop afterwards returns before the miter is
        ' touched.
        Yas1.SMHome(mStroke)
        If Stop_Button(0) Then
            Me.Enabled = True
            btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If Not bCutOffRemoved Then
            ' Only the miter homing receives the reset-origins checkbox state.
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

        ' Diagnostic button that shows the controller's connection state as text in a message box.
        MsgBox(Yas1.YasControl2.xBaseReadConnected().ToString())

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Diagnostic button that shows the last error text reported by the controller's DLL.
        MsgBox(Yas1.YasControl2.xBaseReadDLLError())

    End Sub

    Private Sub btnTopXmove_Click(sender As Object, e As EventArgs) Handles btnTopXmove.Click
        MoveAxisTo(btnTopXmove, lblTopXpos, mTX)
    End Sub

    Private Sub btnTopYmove_Click(sender As Object, e As EventArgs) Handles btnTopYmove.Click
        MoveAxisTo(btnTopYmove, lblTopYpos, mTY)
    End Sub

    Private Sub btnTopZmove_Click(sender As Object, e As EventArgs) Handles btnTopZmove.Click
        MoveAxisTo(btnTopZmove, lblTopZpos, mTZ)
    End Sub

    Private Sub btnFntXmove_Click(sender As Object, e As EventArgs) Handles btnFntXmove.Click
        MoveAxisTo(btnFntXmove, lblFntXpos, mFX)
    End Sub

    Private Sub btnFntYmove_Click(sender As Object, e As EventArgs) Handles btnFntYmove.Click
        MoveAxisTo(btnFntYmove, lblFntYpos, mFY)
    End Sub

    Private Sub btnFntZmove_Click(sender As Object, e As EventArgs) Handles btnFntZmove.Click
        MoveAxisTo(btnFntZmove, lblFntZpos, mFZ)
    End Sub

    Private Sub btnBtmXmove_Click(sender As Object, e As EventArgs) Handles btnBtmXmove.Click
        MoveAxisTo(btnBtmXmove, lblBtnXpos, mBX)
    End Sub

    Private Sub btnBtmYmove_Click(sender As Object, e As EventArgs) Handles btnBtmYmove.Click
        MoveAxisTo(btnBtmYmove, lblBtnYpos, mBY)
    End Sub

    Private Sub btnBtmZmove_Click(sender As Object, e As EventArgs) Handles btnBtmZmove.Click
        MoveAxisTo(btnBtmZmove, lblBtnZpos, mBZ)
    End Sub

    Private Sub btnPusherMove_Click(sender As Object, e As EventArgs) Handles btnPusherMove.Click
        MoveAxisTo(btnPusherMove, lblPusherPos, mPusher)
    End Sub

    Private Sub btnAngleMove_Click(sender As Object, e As EventArgs) Handles btnAngleMove.Click
        MoveAxisTo(btnAngleMove, lblAnglePos, mMiter)
    End Sub

    Private Sub btnHomePusher_Click(sender As Object, e As EventArgs) Handles btnHomePusher.Click
        HomeAxes(btnHomePusher, mPusher)
    End Sub

    ''' <summary>
    ''' The Z axes are homed first so the drills are clear of the part before X and Y move.
    ''' </summary>
    Private Sub btnHomeDrills_Click(sender As Object, e As EventArgs) Handles btnHomeDrills.Click
        ' With all nine motors fitted, a stop after mFZ leaves mBZ and every X and Y axis unhomed.
        HomeAxes(btnHomeDrills, mTZ, mFZ, mBZ, mTX, mFX, mBX, mTY, mFY, mBY)
    End Sub
    ''' <summary>
    ''' Opens the keypad at the shown position and moves the motor to the entered value, as
    ''' btnStrokeMove does for the stroke.
    ''' </summary>
    Private Sub MoveAxisTo(btn As Button, txtPos As Control, Motor As Integer)
        btn.Enabled = False
        SystemHalt = False
        On Error GoTo errHandler

        With frmKeypad
            .sValue = txtPos.Text
            .bPassCode = False
            .ShowDialog()
        End With 'frmKeypad
        If frmKeypad.sValue <> txtPos.Text Then
            txtPos.Text = frmKeypad.sValue
            ' Passes the Val result directly, without the CSng narrowing used for the stroke move.
            Yas1.SMMove(Val(frmKeypad.sValue), Motor)
            If Stop_Button(0) Then
            ElseIf SystemHalt Then 'Any Motion Stops with System Halt TRUE
                SystemHalt = False
            End If
        End If

        btn.Enabled = True
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description)
        btn.Enabled = True
    End Sub

    ''' <summary>
    ''' Homes the given motors one after another (a motor of -1 is not fitted and is skipped);
    ''' a stop ends the sequence.
    ''' </summary>
    Private Sub HomeAxes(btn As Button, ParamArray Motors() As Integer)
        On Error GoTo errHandler
        btn.Enabled = False
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        ' The position timer rests while the axes home, as during its own tick.
        tmrJog.Enabled = False
        ' Motors home in the order passed; an empty list homes nothing but still toggles the timer
        ' and the enabled state.
        For Each Motor As Integer In Motors
            If Motor <> -1 Then
                SystemHalt = False
                Yas1.SMHome(Motor)
                ' Exit For skips the remaining motors but still falls through to restore the timer
                ' and controls.
                If Stop_Button(0) Then Exit For
            End If
        Next
        tmrJog.Enabled = True
        Me.Enabled = True
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
' An error mid-sequence leaves later motors unhomed; the timer and controls are restored just as
' on the normal path.
errHandler:
        SafelyDisplayError(Err.Description)
        tmrJog.Enabled = True
        Me.Enabled = True
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

End Class
