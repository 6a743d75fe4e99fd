' Event handlers for a machine jog panel: they set the angle speed, home the drills, fences,
' pusher and saw, move the pusher, angle and stroke axes, and select the top drill face. Motion
' handlers disable their button or the whole control, take input from the shared frmKeypad dialog
' or a yes/no prompt, and drive axes through Yas1. After each motion they poll Stop_Button(0) and
' the shared SystemHalt flag and re-enable the control before leaving. Axis index fields set to -1
' are skipped, and the miterClicked/bevelClicked flags choose which axis the angle and stroke
' buttons drive.
Imports BELLENO.Util
Imports System.ComponentModel
Partial Public Class ctlJogAxis1400
    Inherits BaseUC

    ''' <summary>
    ''' Prefills the keypad with the shown velocity and accepts the entry only from 0.1 up to
    ''' Vel(mMiter), both inclusive. A rejected entry leaves angleVelocity unchanged, and the label
    ''' is rewritten from angleVelocity either way, so it always shows the stored value. For
    ''' example, with a maximum of 10, entering 12 shows the warning and the label goes back to the
    ''' old speed.
    ''' </summary>
    Private Sub btnVelocity_Click(sender As System.Object, e As System.EventArgs) Handles btnVelocity.Click
        On Error GoTo Err_Handler
        btnVelocity.Enabled = False

        My.Forms.frmKeypad.sValue = lblVelocity.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()

        ' Val reads only the leading numeric part, so "abc" gives 0 and is rejected as too slow
        ' rather than raising an error.
        Dim value As Double = Val(My.Forms.frmKeypad.sValue)

        If value > Vel(mMiter) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mMiter), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf value < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: " & "0.1", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            angleVelocity = CSng(value)
        End If

        ' Runs on all three branches, which reverts the label after a rejected entry and reformats
        ' it with UoMformat after an accepted one.
        lblVelocity.Text = Format$(angleVelocity, UoMformat)

        btnVelocity.Enabled = True
        Exit Sub
Err_Handler:
        ' The handler re-enables the button so a failure cannot leave it greyed out.
        SafelyDisplayError(Err.Description)
        btnVelocity.Enabled = True
    End Sub


    ''' <summary>
    ''' Turns off outputs, the conveyor, drills and clamps, then homes axes one at a time in a fixed
    ''' order: back drill Z, X, Y; top drill Z, X, Y; bottom drill Z, X, Y; fence X and Z; then
    ''' fence Y. Axes whose index is -1 are skipped. After each home, a stop press aborts the
    ''' sequence. A SystemHalt instead jumps back to StartHere, so the outputs are switched off
    ''' again and homing restarts from the first axis. The conveyor program runs only after the
    ''' whole sequence completes.
    ''' </summary>
    Private Sub btnHomeDrills_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeDrills.Click
        Const EXTRA As Single = 0.5

        On Error GoTo Err_Handler
        ' The whole control is disabled so no other jog handler can start motion mid-sequence, and
        ' each exit path re-enables it and restores the cursor.
        Me.Enabled = False

        ' In demo mode it returns before any output or axis is touched.
        If Demo Then
            Me.Enabled = True
            Exit Sub
        End If

        ' A true result from SMStop(0) ends the handler before the wait cursor is set or any
        ' output changes.
        If Yas1.SMStop(0) Then
            Me.Enabled = True
            Exit Sub
        End If

        My.Forms.frmMain.Cursor = Cursors.WaitCursor
        ' Module 80
        SystemHalt = False
' Restart target for every SystemHalt seen below, so the shutdown steps are repeated before homing
' begins again.
StartHere:
        'Turn off all outputs
        'MARK OIL OFF]
        Yas1.TurnOffOutput(OIL_FNT)
        Yas1.TurnOffOutput(OIL_TOP)
        Yas1.TurnOffOutput(OIL_BTM)
        Yas1.TurnOffOutput(DUST)
        Yas1.TurnOffOutput(PLUNGER)
        Yas1.TurnOffOutput(OIL_SAW)
        Yas1.TurnOffOutput(CLAMP_F_IN)
        Yas1.TurnOffOutput(CLAMP_F_OUT)
        Yas1.TurnOffOutput(CLAMP_SAW)
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        Yas1.TurnOffOutput(GREEN_LIGHT)
        Yas1.TurnOffOutput(ROLL_F_IN)
        Yas1.TurnOffOutput(ROLL_S_OUT)

        ' Stop Conveyor
        Yas1.ConveyorOff()

        'Turn off all drills(set all drill RPM to 0 in datatable)
        Yas1.AllDrillsOff()
        'Turn off all clamps
        Yas1.AllClampsOff()

        '********************************  Module 80   Home drills
        Wait(EXTRA)
        'Determine if user has elected to re-set all axis starting positions
        Dim bSetStart As Boolean = chkReSetOrigins.Checked
        'HOME DRILLS
        'MARK HOME DRILL BACK
        'MARK MOVE BACK DRILL Z TO HOME]
        If mBackX <> -1 Then
            ' bSetStart, taken from chkReSetOrigins, goes to every home call in this sequence. The
            ' whole back-drill group, Z and Y included, depends on the back X index, not on each
            ' axis's own index.
            Yas1.SMHome(mBackZ, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
            'MARK MOVE BACK DRILL X TO HOME]
            Yas1.SMHome(mBackX, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
            'MARK MOVE BACK DRILL Y TO HOME]
            Yas1.SMHome(mBackY, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
        End If
        'MARK MOVE TOP DRILL Z TO HOME]
        Yas1.SMHome(mTZ, bSetStart)
        If Stop_Button(0) Then
            Me.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo StartHere
        End If
        'MARK MOVE TOP DRILL X TO HOME]
        Yas1.SMHome(mTX, bSetStart)
        If Stop_Button(0) Then
            Me.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo StartHere
        End If
        'MARK MOVE TOP DRILL Y TO HOME]
        If mTY <> -1 Then
            ' The top Y axis is optional, unlike top Z and X, which are always homed.
            Yas1.SMHome(mTY, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
        End If
        'MARK MOVE BOTTOM DRILL Z TO HOME]
        Yas1.SMHome(mBZ, bSetStart)
        If Stop_Button(0) Then
            Me.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo StartHere
        End If
        'MARK MOVE BOTTOM DRILL X TO HOME]
        Yas1.SMHome(mBX, bSetStart)
        If Stop_Button(0) Then
            Me.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo StartHere
        End If
        'MARK MOVE BOTTOM DRILL Y TO HOME]
        If mBY <> -1 Then
            ' Bottom Y is optional in the same way as top Y.
            Yas1.SMHome(mBY, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
        End If

        'Home the fences Fx, Fz, Fy
        'MARK MOVE FENCES Fx 0N]
        If mFX <> -1 Then
            ' The fence Z home sits inside this block, so it is skipped whenever the fence X index
            ' is -1.
            Yas1.SMHome(mFX, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
            'MARK MOVE FENCES Fz]
            Yas1.SMHome(mFZ, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
        End If

        ' Fence Y is checked on its own, so it can be homed even when fence X and Z are absent.
        If mFY <> -1 Then
            Yas1.SMHome(mFY, bSetStart)
            If Stop_Button(0) Then
                Me.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo StartHere
            End If
        End If

        ' Stop_Button for HomeDrills
        If Stop_Button(0) Then
            Me.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo StartHere
        End If

        ' Reached only when no stop or halt was seen after the last home.
        Yas1.ConveyorProgramRUN(mConveyor)
        Me.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        ' Restores the control and the cursor after any runtime error in the sequence.
        SafelyDisplayError(Err.Description)
        Me.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves the pusher to a keypad value. No move happens if the returned text equals the label
    ''' text, so "5" and "5.0" count as different and do trigger a move. CheckMoveTo decides whether
    ''' the target is allowed.
    ''' </summary>
    Private Sub btnPusherMove_Click(sender As System.Object, e As System.EventArgs) Handles btnPusherMove.Click

        btnPusherMove.Enabled = False

        On Error GoTo Err_Handler

        ' Clears any leftover halt so the check after the move reacts only to a halt raised during
        ' this move.
        If SystemHalt = True Then SystemHalt = False

        My.Forms.frmKeypad.sValue = lblPusherPos.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        If Not (My.Forms.frmKeypad.sValue = lblPusherPos.Text) Then

            ' CSng raises an error on non-numeric text, which lands in Err_Handler before any
            ' motion.
            If CheckMoveTo(mPusher, CSng(My.Forms.frmKeypad.sValue)) = False Then btnPusherMove.Enabled = True : Exit Sub

            ' The label is updated before the move, so it shows the target even if the move is
            ' then stopped.
            lblPusherPos.Text = My.Forms.frmKeypad.sValue
            Yas1.SMMove(CSng(Val(My.Forms.frmKeypad.sValue)), mPusher, False, False, pusherVelocity)
            ' Here a stop or a halt only ends the handler, with no restart as in the drill homing.
            If Stop_Button(0) Then
                btnPusherMove.Enabled = True
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                btnPusherMove.Enabled = True
                Exit Sub
            End If

        End If
        btnPusherMove.Enabled = True
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
        btnPusherMove.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves the bottom and top Z, top X and fence Z axes to 0.125, sends fence X and bottom X to
    ''' their home positions, and moves the stroke to 0.25 on machines with a miter. It then shuts
    ''' off outputs, homes the pusher and offsets it. A stop or halt between steps ends the handler,
    ''' and the wait cursor is reset on each exit.
    ''' </summary>
    Private Sub btnHomePusher_Click(sender As System.Object, e As System.EventArgs) Handles btnHomePusher.Click
        On Error GoTo Err_Handler

        btnHomePusher.Enabled = False

        If Demo Then btnHomePusher.Enabled = True : Exit Sub

        If Yas1.SMStop(0) Then btnHomePusher.Enabled = True : Exit Sub
        ' Cleared only after the SMStop check, so a halt raised before the click does not end the
        ' first step.
        SystemHalt = False

        My.Forms.frmMain.Cursor = Cursors.WaitCursor

        '******************** MOVE DEPTH STOP Z DOWN********************
        Yas1.SMMove(0.125, mBZ) 'Bottom Z
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        Yas1.SMMove(0.125, mTZ) 'TOP Z
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        Yas1.SMMoveAxisToHomePosition(mFX)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        Yas1.SMMove(0.125, mTX)  'TX
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        Yas1.SMMoveAxisToHomePosition(mBX)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        Yas1.SMMove(0.125, mFZ) 'Fz
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        If bHasMiter Then
            Yas1.SMMove(0.25, mStroke)
        End If
        ' These checks run whether or not the stroke move was made.
        If Stop_Button(0) Then btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then SystemHalt = False : btnHomePusher.Enabled = True : My.Forms.frmMain.Cursor = Cursors.Default : Exit Sub

        '************ OIL OFF***************************************
        'Turn off all oil, dust, clamp, and dust solenoids.
        'MARK OIL OFF]
        Yas1.TurnOffOutput(OIL_FNT)
        Yas1.TurnOffOutput(OIL_TOP)
        Yas1.TurnOffOutput(OIL_BTM)
        Yas1.TurnOffOutput(DUST)
        Yas1.TurnOffOutput(PLUNGER)
        Yas1.TurnOffOutput(OIL_SAW)
        Yas1.TurnOffOutput(CLAMP_F_IN)
        Yas1.TurnOffOutput(CLAMP_F_OUT)
        Yas1.TurnOffOutput(CLAMP_SAW)
        Yas1.TurnOffOutput(YELLOW_LIGHT)
        Yas1.TurnOffOutput(GREEN_LIGHT)
        Yas1.TurnOffOutput(ROLL_F_IN)
        Yas1.TurnOffOutput(ROLL_S_OUT)

        ' Stop Conveyor
        Yas1.ConveyorOff()

        'Turn off all drills(set all drill RPM to 0 in datatable)
        Yas1.AllDrillsOff()
        'Turn off all clamps
        Yas1.AllClampsOff()

        '************************ HOME PUSHER TO ZERO ********************************************
        Const EXTRA As Single = 0.5
        Wait(EXTRA)
        ' The pusher is homed without the origin-reset flag, so chkReSetOrigins has no effect on
        ' it.
        ' The position timer rests while the pusher homes, as during its own tick.
        tmrJog.Enabled = False
        ' Called without the flag, so the pusher home does not depend on chkReSetOrigins.
        Yas1.SMHome(mPusher)
        tmrJog.Enabled = True
        ' Only the stop button is checked after the pusher home and offset; SystemHalt is not
        ' polled there.
        If Stop_Button(0) Then
            btnHomePusher.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The offset is MinDim + 0.125 + Backup when MinDim is positive, otherwise 0.125 + Backup.
        ' For example, with MinDim 20 and Backup 1 the pusher goes to 21.125; with MinDim 0 it
        ' goes to 1.125.
        If (MinDim(mPusher) > 0) Then  'position pusher w/ back face at miminum dimension
            Yas1.SMMove(CSng(MinDim(mPusher) + 0.125 + Backup), mPusher)
        Else
            Yas1.SMMove(CSng(0.125 + Backup), mPusher)
        End If

        If Stop_Button(0) Then
            btnHomePusher.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        '-----------------------------------------------------------------------------------------

        btnHomePusher.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default

        Exit Sub
Err_Handler:
        ' Restores the button and the cursor after any runtime error.
        SafelyDisplayError(Err.Description)
        btnHomePusher.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Sends the keypad value to the miter or the bevel, depending on which selection flag is set.
    ''' A miter target must lie within MinDim..MaxDim of mMiter, inclusive. CDbl raises an error on
    ''' non-numeric text, which goes to Err_Handler. The label takes the entered text whenever it
    ''' differs from the old text and no branch returned early, including when neither flag is set.
    ''' </summary>
    Private Sub btnAngleMove_Click(sender As System.Object, e As System.EventArgs) Handles btnAngleMove.Click

        On Error GoTo Err_Handler

        btnAngleMove.Enabled = False

        If SystemHalt = True Then SystemHalt = False

        My.Forms.frmKeypad.sValue = lblAnglePos.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        If Not (My.Forms.frmKeypad.sValue = lblAnglePos.Text) Then

            ' The miter check wins when both flags are set.
            If (miterClicked) Then
                Dim s1 As String
                If CDbl(My.Forms.frmKeypad.sValue) < MinDim(mMiter) Then
                    s1 = GetMotorName(AXIS_NAME(mMiter)) & " Position is too Small! Must be larger than " & Format$(MinDim(mMiter), UoMformat)
                    OPTMSG(s1)
                    btnAngleMove.Enabled = True
                    Exit Sub
                ElseIf CDbl(My.Forms.frmKeypad.sValue) > MaxDim(mMiter) Then
                    s1 = GetMotorName(AXIS_NAME(mMiter)) & " Position is too Large! Must be smaller than " & Format$(MaxDim(mMiter), UoMformat)
                    OPTMSG(s1)
                    btnAngleMove.Enabled = True
                    Exit Sub
                End If
                Yas1.SMMove(CSng(Val(My.Forms.frmKeypad.sValue)), mMiter)
                If Stop_Button(0) Then btnAngleMove.Enabled = True : Exit Sub
                If SystemHalt = True Then
                    SystemHalt = False
                    btnAngleMove.Enabled = True
                    Exit Sub
                End If
            ElseIf bevelClicked Then
                Dim s1 As String
                ' An entry of exactly 180 makes a plain SMMove on mBevel. If no stop or halt
                ' follows, execution continues past the If to SMBevelAngleMove with the same 180.
                If Val(My.Forms.frmKeypad.sValue) = 180 Then
                    Yas1.SMMove(180, mBevel)
                    If Stop_Button(0) Then btnAngleMove.Enabled = True : Exit Sub
                    If SystemHalt = True Then
                        SystemHalt = False
                        btnAngleMove.Enabled = True
                        Exit Sub
                    End If
                ElseIf Val(My.Forms.frmKeypad.sValue) > 155 Then
                    s1 = "INVALID ANGLE ENTERED"
                    OPTMSG(s1)
                    btnAngleMove.Enabled = True
                    Exit Sub
                End If
                Yas1.SMBevelAngleMove(CSng(Val(My.Forms.frmKeypad.sValue)))
            End If

            lblAnglePos.Text = My.Forms.frmKeypad.sValue
        End If
        btnAngleMove.Enabled = True
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
        btnAngleMove.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves the miter stroke axis or the bevel stroke axis, chosen by the selection flags, after
    ''' CheckMoveTo accepts the value. In both branches the label is set before the move. Only the
    ''' bevel branch polls Stop_Button and SystemHalt afterwards. With neither flag set, nothing
    ''' moves and the label is left as it was.
    ''' </summary>
    Private Sub btnStrokeMove_Click(sender As System.Object, e As System.EventArgs) Handles btnStrokeMove.Click
        btnStrokeMove.Enabled = False

        If SystemHalt = True Then SystemHalt = False

        ' The halt flag is cleared before error trapping starts, so only the keypad and move steps
        ' are trapped.
        On Error GoTo Err_Handler
        My.Forms.frmKeypad.sValue = lblStrokePos.Text
        My.Forms.frmKeypad.bPassCode = False
        My.Forms.frmKeypad.ShowDialog()
        If Not (My.Forms.frmKeypad.sValue = lblStrokePos.Text) Then
            If miterClicked Then

                If CheckMoveTo(mStroke, CSng(My.Forms.frmKeypad.sValue)) = False Then btnStrokeMove.Enabled = True : Exit Sub

                lblStrokePos.Text = My.Forms.frmKeypad.sValue
                Yas1.SMMove(CSng(Val(My.Forms.frmKeypad.sValue)), mStroke)
            ElseIf bevelClicked Then
                If CheckMoveTo(mBevelStroke, CSng(My.Forms.frmKeypad.sValue)) = False Then btnStrokeMove.Enabled = True : Exit Sub

                lblStrokePos.Text = My.Forms.frmKeypad.sValue
                Yas1.SMMove(CSng(Val(My.Forms.frmKeypad.sValue)), mBevelStroke)
                If Stop_Button(0) Then
                    btnStrokeMove.Enabled = True
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    btnStrokeMove.Enabled = True
                    Exit Sub
                End If
            End If
        End If
        btnStrokeMove.Enabled = True
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
        btnStrokeMove.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks whether to home only the miter stroke. The stroke is always homed first, and the miter
    ''' angle follows only if the answer was No and the stop button was not pressed after the
    ''' stroke. Both homes pass chkReSetOrigins.Checked. SystemHalt is cleared beforehand but not
    ''' checked afterwards.
    ''' </summary>
    Private Sub btnHomeSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeSaw.Click
        Dim MiterstrokeOnly As Boolean
        Dim s1 As String

        On Error GoTo Err_Handler

        btnHomeSaw.Enabled = False
        Me.Enabled = False

        s1 = "HOME MITER STOKE ONLY?" & vbCrLf & "CLICK YES TO ONLY HOME THE MITER STROKE." & vbCrLf & "CLICK NO TO HOME THE MITER STROKE AND ANGLE."
        ' MiterstrokeOnly is set only when OptYesNo returns True; otherwise it keeps its default
        ' of False.
        If OptYesNo(s1) Then MiterstrokeOnly = True
        My.Forms.frmMain.Cursor = Cursors.WaitCursor
        ' Home Miter Stroke

        If SystemHalt Then SystemHalt = False

        Yas1.SMHome(mStroke, chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Me.Enabled = True
            btnHomeSaw.Enabled = True
            My.Forms.frmMain.Cursor = Cursors.Default
            Exit Sub
        Else
            If Not MiterstrokeOnly Then Yas1.SMHome(mMiter, chkReSetOrigins.Checked)
            If Stop_Button(0) Then
                Me.Enabled = True
                btnHomeSaw.Enabled = True
                My.Forms.frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Me.Enabled = True
        btnHomeSaw.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
        Me.Enabled = True
        btnHomeSaw.Enabled = True
        My.Forms.frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Shows the connection state read through Yas1.YasControlSigma7 in a message box. There is
        ' no error trap here.
        MsgBox(Yas1.YasControlSigma7.xBaseReadConnected().ToString)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Shows the DLL error text read through Yas1.YasControlSigma7.
        MsgBox(Yas1.YasControlSigma7.xBaseReadDLLError())
    End Sub

    ''' <summary>
    ''' Selects the top face. It sets topClicked, clears the front, bottom, back and bevel flags,
    ''' colours the top button green and the other face buttons grey, and disables only the top
    ''' button so it cannot be chosen twice. miterClicked is left as it was.
    ''' </summary>
    Private Sub btnTop_Click(sender As System.Object, e As System.EventArgs) Handles btnTop.Click

        On Error GoTo Err_Handler
        topClicked = True
        frontClicked = False
        bottomClicked = False
        backClicked = False
        bevelClicked = False
        btnTop.BackColor = Color.Green
        btnTop.ForeColor = Color.Black
        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White
        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White
        btnBack.BackColor = Color.DimGray
        btnBack.ForeColor = Color.White
        btnBevelDrive.BackColor = Color.DimGray
        btnBevelDrive.ForeColor = Color.White
        btnTop.Enabled = False
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = True
        btnBevelDrive.Enabled = True

        ' With no top Y axis (-1), the Y jog and move controls are disabled and the TP21 picture
        ' is shown. Otherwise they are enabled and the picture follows FEED_LEFT_TO_RIGHT.
        If mTY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            Label3.BackColor = Color.DimGray
            ' The picture is chosen only from the top Y index and FEED_LEFT_TO_RIGHT.
            picFab.Image = My.Resources.RF1400_500_TP21
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            Label3.BackColor = Color.Red
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_TP31L
            Else
                picFab.Image = My.Resources.RF1400_500_TP31R
            End If
        End If

        ' The position label is set only after the controls and the picture have been updated.
        lblFabPosition.Text = "TOP"

        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description)
        ' After an error only the top button is re-enabled; the flags and colours already set keep
        ' their values.
        btnTop.Enabled = True
    End Sub


End Class
