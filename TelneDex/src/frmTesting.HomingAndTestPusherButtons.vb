' Button handlers on the testing form that home the pusher, the saw axes and the drill axes, and
' run a repeated pusher stroke test. Each handler sends motion commands to Yas1 one at a time.
' After each command it checks Stop_Button(0), which aborts, and the shared SystemHalt flag, which
' either restarts the sequence or aborts it. Every exit path re-enables the button or form and
' restores the default cursor on frmMain. The pusher handlers command the other tool axes to fixed
' low positions before the pusher moves. Runtime errors jump to a local label that reports
' Err.Description and restores the UI the same way.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commands the tool axes to clearance positions, switches the listed outputs off, then homes
    ''' the pusher and backs it off by Backup. The button stays disabled for the whole sequence so a
    ''' second click cannot start an overlapping run.
    ''' </summary>
    Private Sub btnHomePusher_Click(sender As System.Object, e As System.EventArgs) Handles btnHomePusher.Click
        ' Any runtime error in a motion or output call lands at BTN_ERROR, which shows the message
        ' and re-enables the button.
        On Error GoTo BTN_ERROR
        btnHomePusher.Enabled = False

        ' In demo mode no hardware call is made; the button is simply re-enabled.
        If Demo Then
            btnHomePusher.Enabled = True
            Exit Sub
        End If

        'Check to see if this command is going to work (axes) 
        If (Yas1.SMStop(0, False)) Then
            btnHomePusher.Enabled = True
            Exit Sub
        End If

        ' Clears any halt left over from an earlier operation, so the first check after a move is
        ' not triggered by a stale flag.
        SystemHalt = False

        frmMain.Cursor = Cursors.WaitCursor
' A halt raised during any later move jumps back here, so the whole clearance sequence is replayed
' from the first axis. The wait cursor stays set while it retries.
Retry:
        ' Each clearance move targets position 0.125, in the order BZ, TZ, FX, BackX, TX; the
        ' bottom X axis instead goes through SMMoveAxisToHomePosition.
        Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
        ' A True from Stop_Button(0) abandons the sequence; the single-line form restores the
        ' button and cursor before leaving.
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        ' The flag is cleared before the jump so that Retry starts from a clean state instead of
        ' looping at once.
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If
        Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If
        Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If
        Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If
        Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If

        Yas1.SMMoveAxisToHomePosition(mBX, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If

        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If
        Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If SystemHalt Then
            SystemHalt = False : GoTo Retry
        End If

        ' A stroke axis index of -1 is skipped; present stroke axes go to 0.25 rather than 0.125.
        If mStroke <> -1 Then
            Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
            If SystemHalt Then
                SystemHalt = False : GoTo Retry
            End If
        End If
        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2, False, False, 0, False, False, 0)
            If Stop_Button(0) Then btnHomePusher.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
            If SystemHalt Then
                SystemHalt = False : GoTo Retry
            End If
        End If

        ' Outputs are switched off only after every axis move has finished; an abort above leaves
        ' them in their current state.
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
        Yas1.ConveyorOff()
        Yas1.AllDrillsOff(False)
        ' Half-second pause after the outputs and drills are switched off, before the pusher is
        ' homed.
        Wait(0.5)
        'Finally Pusher
        Yas1.SMHome(mPusher, False)
        ' From this point only Stop_Button is checked, so a SystemHalt raised during the pusher
        ' moves does not trigger a retry.
        If Stop_Button(0) Then
            btnHomePusher.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The pusher moves off home to 0.125 past Backup; for example, a Backup of 1 gives a
        ' target of 1.125.
        Yas1.SMMove(0.125 + Backup, mPusher, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            btnHomePusher.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        btnHomePusher.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
' Error exit: reports the message, then restores the same UI state as a normal exit.
BTN_ERROR:
        SafelyDisplayError(Err.Description, "")
        btnHomePusher.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Homes the saw stroke axis, the optional second stroke axis and the optional miter axis in
    ''' that order. The whole form is locked while this runs.
    ''' </summary>
    Private Sub btnHomeSaw_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeSaw.Click
        On Error GoTo BTN_ERROR
        btnHomeSaw.Enabled = False
        Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        ' No Demo check is made here, and no SMStop pre-check; the handler clears any pending halt
        ' and goes straight to homing.
        If SystemHalt Then SystemHalt = False

        ' mStroke is homed without a -1 check; the two axes after it are homed only when
        ' configured.
        Yas1.SMHome(mStroke, False)
        If Stop_Button(0) Then Enabled = True : btnHomeSaw.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        If mStroke2 <> -1 Then
            Yas1.SMHome(mStroke2, False)
            If Stop_Button(0) Then Enabled = True : btnHomeSaw.Enabled = True : frmMain.Cursor = Cursors.Default : Exit Sub
        End If
        If mMiter <> -1 Then Yas1.SMHome(mMiter, False)
        ' Both branches restore the same state; the Stop_Button call still runs after the miter
        ' step even when mMiter is -1.
        If Stop_Button(0) Then
            Enabled = True
            btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        Else
            Enabled = True
            btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
BTN_ERROR:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        btnHomeSaw.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Switches off the listed outputs, drills and clamps, then homes each drill head axis one at a
    ''' time and finally runs the conveyor program.
    ''' </summary>
    Private Sub btnHomeDrills_Click(sender As System.Object, e As System.EventArgs) Handles btnHomeDrills.Click
        On Error GoTo BTN_ERROR

        ' Disables the whole form, not just the button, until the sequence ends or aborts.
        Enabled = False
        If Demo Then
            Enabled = True
            Exit Sub
        End If

        'Remember that this sends each axis Home independent of the other axes.
        'Check to see if this command is going to work (axes) 
        If Yas1.SMStop(0, False) Then
            ' A True from the SMStop pre-check means the axes cannot take commands, so the form is
            ' re-enabled and nothing moves.
            Enabled = True
            Exit Sub
        End If

        frmMain.Cursor = Cursors.WaitCursor

        SystemHalt = False
' Retry sits above the output shutdown, so a halt repeats the shutdown as well as every homing
' step.
Retry:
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
        Yas1.ConveyorOff()
        Yas1.AllDrillsOff(False)
        ' Unlike the pusher homing, this sequence also releases all clamps before moving any axis.
        Yas1.AllClampsOff()
        Wait(0.5)

        ' The back head is homed only when mBackX is configured; its Z axis is homed before X and
        ' Y. The other heads follow the same Z-then-X-then-Y order.
        If mBackX <> -1 Then
            Yas1.SMHome(mBackZ, False)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo Retry
            End If

            Yas1.SMHome(mBackX, False)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo Retry
            End If

            Yas1.SMHome(mBackY, False)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo Retry
            End If

        End If

        ' Top head, then bottom head, then front head.
        Yas1.SMHome(mTZ, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mTX, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mTY, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mBZ, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mBX, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mBY, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mFX, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mFZ, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        Yas1.SMHome(mFY, False)
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        ' Last check after the final axis, just before the conveyor program is started.
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            GoTo Retry
        End If

        ' Reached only when every homing step has passed its stop and halt checks.
        Yas1.ConveyorProgramRUN(mConveyor, -1, False)

        Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
BTN_ERROR:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Runs the pusher back and forth between its travel limits the number of times entered in
    ''' txtPusherQty, updating a counter label after each cycle.
    ''' </summary>
    Private Sub btnTestPusher_Click(sender As System.Object, e As System.EventArgs) Handles btnTestPusher.Click
        Dim i As Integer
        Dim sMsg As String

        On Error GoTo BTN_ERR
        frmMain.Cursor = Cursors.WaitCursor

        ' The test needs homed motors; if CheckForHomedMotors reports False, the handler shows a
        ' message and exits without moving anything.
        If CheckForHomedMotors("PUSHER", False) = False Then
            sMsg = "UNABLE TO HOME ALL MOTORS"
            OPTMSG(sMsg, False)
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' SetTempSettings runs before any motion in the test.
        SetTempSettings()

        ' The red "TESTING..." caption marks the run; every exit path resets it to "TEST PUSHER"
        ' on dim gray.
        btnTestPusher.Text = "TESTING..."
        btnTestPusher.BackColor = Color.Red

        ' On machines with drills, the tool axes are first commanded to 0.125, the same way as in
        ' the pusher homing, before the pusher moves.
        If bHasDrills Then
            Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If

            Yas1.SMMoveAxisToHomePosition(mBX, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If

            Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mTY, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mBY, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
            Yas1.SMMove(0.125, mBackY, False, False, 0, False, False, 0)
            If Stop_Button(0) Then RestorePusherTestButton() : Exit Sub
            If SystemHalt Then
                SystemHalt = False : RestorePusherTestButton() : Exit Sub
            End If
        End If
        ' Val of NullCheckNum's result sets the cycle count; a count of 0 or less runs no cycles
        ' and goes straight to the Backup move.
        For i = 1 To Val(NullCheckNum(txtPusherQty.Text, 0))
            ' bStopAll is checked once at the top of each cycle, so a request made mid-cycle takes
            ' effect before the next cycle starts.
            If bStopAll Then RestorePusherTestButton() : Exit Sub

            ' One cycle goes to 0.125 inside each end of the pusher's range; with MinDim 2 and
            ' MaxDim 120, the targets are 2.125 then 119.875.
            Yas1.SMMove(MinDim(mPusher) + 0.125, mPusher, False, False, 0, False, False, 0)
            ' This inline restore matches RestorePusherTestButton but leaves SystemHalt untouched.
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestPusher.Text = "TEST PUSHER"
                btnTestPusher.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                RestorePusherTestButton()
                Exit Sub
            End If
            Yas1.SMMove(MaxDim(mPusher) - 0.125, mPusher, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestPusher.Text = "TEST PUSHER"
                btnTestPusher.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                RestorePusherTestButton()
                Exit Sub
            End If
            ' The label shows only cycles in which both moves passed their checks.
            lblPusherCount.Text = CStr(i)
        Next i
        ' After the last cycle, the pusher is parked at Backup.
        Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestPusher.Text = "TEST PUSHER"
            btnTestPusher.BackColor = Color.DimGray
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            RestorePusherTestButton()
            Exit Sub
        End If
        btnTestPusher.Text = "TEST PUSHER"
        btnTestPusher.BackColor = Color.DimGray

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
' Resets the caption and color before showing the error, so the button is already usable when the
' message appears.
BTN_ERR:
        btnTestPusher.Text = "TEST PUSHER"
        btnTestPusher.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Shared restore for the pusher test: resets the caption and color, re-enables the form and
    ''' clears the wait cursor.
    ''' </summary>
    Private Sub RestorePusherTestButton()
        btnTestPusher.Text = "TEST PUSHER"
        btnTestPusher.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

End Class
