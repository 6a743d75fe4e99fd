' Each jog button on the calibration screen moves one slide axis one step in a fixed direction
' through Adjust_Slide_Position. It then reads that axis back from Yas1.SMPosition and shows it,
' to at most three decimals, in the text box tied to that button. The Back buttons come in two
' sets that pass identical axis keys and signs and differ only in which box they refresh. The
' second-set Top, Bottom and Front buttons pair TOPX..FRONTZ keys with the mTX..mFZ read-back
' handles. Every handler disables the form and shows the wait cursor while it runs, and its error
' path restores both after reporting through SafelyDisplayError. BtnStepRobot_Click drives the
' robot itself to a typed position number instead of jogging a slide.
Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Jogs BACKX one step in the minus direction; no distance is passed, so how far the slide
    ''' moves is decided entirely inside Adjust_Slide_Position.
    ''' </summary>
    Private Sub BackX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackX_Minus_32.Click
        ' Any error in the move or the read-back jumps to ErrorHandler, which re-enables the form and
        ' restores the cursor, so a failed jog never leaves the screen locked.
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor is set before the form is disabled, and both are undone on every exit
        ' path, so the operator cannot start a second jog from this screen while this one is still
        ' running.
        Me.Enabled = False

        ' The same "BACKX" and "-" pair is passed by BACK2X_MINUS_32_Click, so the two buttons
        ' have the same effect on the slide.
        Call Adjust_Slide_Position("BACKX", "-")
        ' The value shown is what SMPosition reports after the move, not the old text plus a step.
        ' "0.###" keeps at most three decimals and drops trailing zeros and a bare decimal point:
        ' 12.34567 shows as 12.346, 12.5 as 12.5, and 3 as 3.
        txtBackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        ' On this path the text box is not assigned, so after a failed jog it still shows the
        ' value from before the click.
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same sequence as BackX_Minus_32_Click with the sign reversed, writing to the same txtBackX
    ''' box, so a plus jog followed by a minus jog updates one display.
    ''' </summary>
    Private Sub BackX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackX_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKX", "+")
        txtBackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Y counterpart of the BackX pair: key BACKY, read-back handle mBackY, display txtBackY.
    ''' </summary>
    Private Sub BackY_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackY_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKY", "-")
        txtBackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The plus Y handler shares its key, handle and box with the minus one; only the "+" sign
    ''' differs.
    ''' </summary>
    Private Sub BackY_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackY_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKY", "+")
        txtBackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Z counterpart of the Back pairs: key BACKZ, read-back from mBackZ into txtBackZ.
    ''' </summary>
    Private Sub BackZ_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackZ_Minus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "-")
        txtBackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BackZ_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackZ_Plus_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "+")
        ' Precision is set separately in each handler, so changing the displayed format means
        ' editing "0.###" in every handler of this file.
        txtBackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Second-set Top buttons pair the key TOPX with the read-back handle mTX. A change to either
    ''' one must keep them matched, or the box will show a different axis from the one that moved.
    ''' </summary>
    Private Sub TOP2X_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2X_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPX", "-")
        ' The result goes to the second-set box txt2TopX; nothing in this handler refreshes any
        ' other box.
        txt2TopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub TOP2X_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2X_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPX", "+")
        txt2TopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Top Y uses key TOPY with handle mTY and box txt2TopY.
    ''' </summary>
    Private Sub TOP2Y_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2Y_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPY", "-")
        txt2TopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub TOP2Y_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2Y_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPY", "+")
        txt2TopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Top Z uses key TOPZ with handle mTZ and box txt2TopZ.
    ''' </summary>
    Private Sub TOP2Z_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2Z_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPZ", "-")
        txt2TopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub TOP2Z_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOP2Z_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("TOPZ", "+")
        txt2TopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Bottom buttons pair BOTTOMX with mBX, BOTTOMY with mBY and BOTTOMZ with mBZ, each shown in
    ''' the matching txt2Bottom box.
    ''' </summary>
    Private Sub BOTTOM2X_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2X_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMX", "-")
        txt2BottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BOTTOM2X_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2X_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMX", "+")
        txt2BottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Bottom Y: key BOTTOMY, handle mBY, box txt2BottomY, with minus and plus differing only in
    ''' the sign string.
    ''' </summary>
    Private Sub BOTTOM2Y_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2Y_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMY", "-")
        txt2BottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BOTTOM2Y_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2Y_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMY", "+")
        txt2BottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Bottom Z: key BOTTOMZ, handle mBZ, box txt2BottomZ.
    ''' </summary>
    Private Sub BOTTOM2Z_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2Z_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMZ", "-")
        txt2BottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BOTTOM2Z_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTTOM2Z_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BOTTOMZ", "+")
        txt2BottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Front buttons pair FRONTX with mFX, FRONTY with mFY and FRONTZ with mFZ, each shown in the
    ''' matching txt2Front box.
    ''' </summary>
    Private Sub FRONT2X_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2X_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTX", "-")
        txt2FrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub FRONT2X_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2X_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTX", "+")
        txt2FrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Front Y: key FRONTY, handle mFY, box txt2FrontY.
    ''' </summary>
    Private Sub FRONT2Y_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2Y_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTY", "-")
        txt2FrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub FRONT2Y_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2Y_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTY", "+")
        txt2FrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Front Z: key FRONTZ, handle mFZ, box txt2FrontZ.
    ''' </summary>
    Private Sub FRONT2Z_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2Z_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTZ", "-")
        txt2FrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub FRONT2Z_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT2Z_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("FRONTZ", "+")
        txt2FrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Sends exactly the same key and sign as BackX_Minus_32_Click and reads the same mBackX
    ''' handle. Only txt2BackX is refreshed, so txtBackX keeps whatever it last showed after a jog
    ''' from this set, and the reverse holds for the first set.
    ''' </summary>
    Private Sub BACK2X_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2X_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKX", "-")
        txt2BackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BACK2X_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2X_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKX", "+")
        txt2BackX.Text = Format(Yas1.SMPosition(mBackX, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Second-set Back Y uses BACKY and mBackY like the first set but writes to txt2BackY.
    ''' </summary>
    Private Sub BACK2Y_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2Y_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKY", "-")
        txt2BackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BACK2Y_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2Y_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKY", "+")
        txt2BackY.Text = Format(Yas1.SMPosition(mBackY, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Second-set Back Z uses BACKZ and mBackZ like the first set but writes to txt2BackZ.
    ''' </summary>
    Private Sub BACK2Z_MINUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2Z_MINUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "-")
        txt2BackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub BACK2Z_PLUS_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BACK2Z_PLUS_32.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Call Adjust_Slide_Position("BACKZ", "+")
        txt2BackZ.Text = Format(Yas1.SMPosition(mBackZ, False), "0.###")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Moves the robot to the position number typed in txtStepRobot in a single move, then writes
    ''' the position the robot reports afterwards back into the same box.
    ''' </summary>
    Private Sub BtnStepRobot_Click(sender As Object, e As EventArgs) Handles BtnStepRobot.Click
        On Error GoTo ErrorHandler
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Robot_position is not declared in this handler, so it is shared state; it is overwritten
        ' here before the move and again after it.
        Robot_position = Yas1.Read_robot_position(True)
        ' Val reads the leading number and ignores the rest, so "12 mm" gives 12 and blank or
        ' non-numeric text gives 0. The Double it returns is rounded into the Integer, so "7.6"
        ' becomes 8.
        Dim desired_position As Integer = Val(Me.txtStepRobot.Text)

        '****************************
        'CHECK IF ALREADY AT THAT POSITION
        '****************************
        If Robot_position = desired_position Then
            ' When the positions are equal, the handler shows a message and exits with nothing
            ' moved and the typed text left as it was. For example, a robot at 0 with a blank box
            ' takes this branch.
            Dim x As String
            x = "ALREADY AT THAT POSITION"
            Call CALTENIX.OPTMSG(x, False)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' No move is tried unless the robot reports a position above 0. A reading of 0 or below
        ' falls through to the read-back without moving.
        If Robot_position > 0 Then
            '****************************
            '   ONE INCREMENTAL MOVE Place The Robot Move To The Next Postition
            '****************************
            If desired_position > 0 And desired_position < 500 Then
                ' Only targets from 1 to 499 are sent, and anything else skips the move without a
                ' message. The read-back below then replaces the entry with the current position:
                ' with the robot at 5 and an entry of 600, the box ends up showing 5.
                Call Yas1.Move_Robot_ONE_Move(desired_position, False)
            End If

        End If

        ' This read runs whether or not a move was made, so the box always ends up showing what
        ' the robot reports rather than the requested target.
        Robot_position = Yas1.Read_robot_position(True)
        txtStepRobot.Text = Robot_position
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        ' If the first read, the move or the second read fails, the box keeps the typed target
        ' rather than the robot's position.
        Call SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

End Class
