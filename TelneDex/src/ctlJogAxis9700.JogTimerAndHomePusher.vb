' Handles manual jogging of the machine's motion axes through Yas1, a sequence that parks the
' drill axes and homes the pusher, and entry of the miter angle jog speed. A repeating timer tick
' reads axis positions into the shared pos array and refreshes the position labels. The same tick
' then starts or stops a jog using the shared JogMotor and JogDir values, which other handlers
' set. MotorON and a static record of the last jogged motor keep a running jog from being sent
' again on every tick. The homing button checks Stop_Button and SystemHalt between moves, and each
' handler restores the enabled state it turned off before it leaves.
Partial Public Class ctlJogAxis9700
    Inherits BaseUC

    ''' <summary>
    ''' Runs on every timer interval. The timer is switched off at the start of the work and
    ''' switched back on at every later exit, so a slow tick or the DoEvents call below cannot start
    ''' a second tick partway through.
    ''' </summary>
    Private Sub tmrJog_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrJog.Tick
        On Error GoTo ErrHandler
        Dim YasDone As Boolean
        ' The motor that the last SMJog was sent to, so it can be stopped if another axis is
        ' pressed before a stop tick.
        Static JogStartedMotor As Integer = -1

        ' A stop button or halt clears the jog direction before anything else, so the stop holds
        ' through the early exits. Those two exits come before the timer is switched off, so
        ' polling keeps running until the stop condition clears.
        If Stop_Button(0) Or SystemHalt Then JogDir = 0
        If Yas1.SMStop(0, False) Then Exit Sub
        If Stop_Button(0) Then Exit Sub

        ' SystemHalt is cleared only once neither stop condition holds.
        SystemHalt = False
        tmrJog.Enabled = False

        ' A bevel axis may jog only after MoveBevelGateDown reports success. A failure turns the
        ' request into a stop, and the stop branch below then sends a stop trigger.
        If JogMotor = mBevelStroke Or JogMotor = mBevel Then
            If JogDir <> 0 Then
                If Not Yas1.MoveBevelGateDown(-1, True) Then
                    JogDir = 0
                End If
            End If
        End If

        ' An axis index of -1 marks an axis this machine lacks, so reads are guarded before pos is
        ' indexed. The bottom and back heads are keyed on one index each, and their companion X or
        ' Z axes are read without a check of their own.
        If OffloaderSystem And bUseUnloader Then pos(mGripper) = Yas1.SMPosition(mGripper, False)
        pos(mPusher) = Yas1.SMPosition(mPusher, False)
        If bHasMiter Then
            pos(mMiter) = Yas1.SMPosition(mMiter, False)
            pos(mStroke) = Yas1.SMPosition(mStroke, False)
        End If
        If bHasDrills Then
            If mTX <> -1 Then pos(mTX) = Yas1.SMPosition(mTX, False)
            If mTY <> -1 Then
                pos(mTY) = Yas1.SMPosition(mTY, False)
            End If
            If mTZ <> -1 Then pos(mTZ) = Yas1.SMPosition(mTZ, False)
            If mFX <> -1 Then
                pos(mFX) = Yas1.SMPosition(mFX, False)
            End If
            If mFY <> -1 Then
                pos(mFY) = Yas1.SMPosition(mFY, False)
            End If
            If mFZ <> -1 Then
                pos(mFZ) = Yas1.SMPosition(mFZ, False)
            End If
            If mBZ <> -1 Then
                pos(mBX) = Yas1.SMPosition(mBX, False)
                If mBY <> -1 Then
                    pos(mBY) = Yas1.SMPosition(mBY, False)
                End If
                pos(mBZ) = Yas1.SMPosition(mBZ, False)
            End If
            If mBackX <> -1 Then
                pos(mBackX) = Yas1.SMPosition(mBackX, False)
                If mBackY <> -1 Then
                    pos(mBackY) = Yas1.SMPosition(mBackY, False)
                End If
                pos(mBackZ) = Yas1.SMPosition(mBackZ, False)
            End If
        End If

        If mBevel <> -1 Then
            pos(mBevel) = Yas1.SMPosition(mBevel, False)
            pos(mBevelStroke) = Yas1.SMPosition(mBevelStroke, False)
            If bevelDriveClicked Then pos(mBevelDrive) = Yas1.SMPosition(mBevelDrive, False)
        End If

        If OffloaderSystem And bUseUnloader Then lblGripperPos.Text = Format(pos(mGripper), UoMformat)
        lblPusherPos.Text = Format(pos(mPusher), UoMformat)
        If mMiter <> -1 Then
            ' The tab caption is trimmed and upper-cased before the comparison, so "miter " also
            ' matches.
            If Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "MITER" Then
                lblStrokePos.Text = Format(pos(mStroke), UoMformat)
                lblStrokePosBevel.Text = Format(pos(mStroke), UoMformat)
                lblAnglePos.Text = Format(pos(mMiter), UoMformat)
            ElseIf Me.TabControl1.SelectedTab.Text.ToUpper.Trim = "BEVEL" Then
                If mBevelStroke <> -1 Then lblStrokePos.Text = Format(pos(mBevelStroke), UoMformat)
                If mBevelStroke <> -1 Then lblStrokePosBevel.Text = Format(pos(mBevelStroke), UoMformat)
                If mBevel <> -1 Then lblAnglePos.Text = Format(pos(mBevel), UoMformat)
            End If

            lblStrokePos.Text = Format(pos(mStroke), UoMformat)
            If mBevelStroke <> -1 Then lblStrokePosBevel.Text = Format(pos(mBevelStroke), UoMformat)
        End If

        If mBevelStroke <> -1 Then
            lblAnglePos.Text = Format(pos(mMiter), UoMformat)
            lblAnglePosBevel.Text = Format(pos(mBevel), UoMformat)
        End If

        ' Select Case True runs only the first flag that is True. If several head flags are set,
        ' the earliest one in this order owns the shared X, Y and Z labels.
        Select Case True
            Case topClicked
                If mTZ <> -1 Then
                    lblXPos.Text = Format(pos(mTX), UoMformat)
                    If mTY <> -1 Then
                        lblYPos.Text = Format(pos(mTY), UoMformat)
                    End If
                    lblZPos.Text = Format(pos(mTZ), UoMformat)
                End If
            Case frontClicked
                If mFX <> -1 Then
                    lblXPos.Text = Format(pos(mFX), UoMformat)
                    If mFY <> -1 Then
                        lblYPos.Text = Format(pos(mFY), UoMformat)
                    End If
                    lblZPos.Text = Format(pos(mFZ), UoMformat)
                End If
            Case bottomClicked
                If mBZ <> -1 Then
                    lblXPos.Text = Format(pos(mBX), UoMformat)
                    If mBY <> -1 Then
                        lblYPos.Text = Format(pos(mBY), UoMformat)
                    End If
                    lblZPos.Text = Format(pos(mBZ), UoMformat)
                End If
            Case backClicked
                If mBackX <> -1 Then
                    lblXPos.Text = Format(pos(mBackX), UoMformat)
                    If mBackY <> -1 Then
                        lblYPos.Text = Format(pos(mBackY), UoMformat)
                    End If
                    lblZPos.Text = Format(pos(mBackZ), UoMformat)
                End If
            Case bevelDriveClicked
                If mBevel <> -1 Then
                    lblXPos.Text = Format(pos(mBevelDrive), UoMformat)
                End If
        End Select

        ' Roller positions are read fresh rather than from pos, then rounded to three decimals;
        ' for example, 12.34567 shows as 12.346.
        lblRoller1Pos.Text = Math.Round(Yas1.SMPosition(mRoller1, False), 3)
        lblRoller2Pos.Text = Math.Round(Yas1.SMPosition(mRoller2, False), 3)
        lblRoller3Pos.Text = Math.Round(Yas1.SMPosition(mRoller3, False), 3)
        lblRoller4Pos.Text = Math.Round(Yas1.SMPosition(mRoller4, False), 3)


        ' Motor indexes numerically below mPusher are display-only. The tick refreshes positions
        ' and returns without sending any jog command.
        If JogMotor < mPusher Then
            tmrJog.Enabled = True
            Exit Sub
        End If


        ' DoEvents lets pending UI events, such as a released jog button, change JogDir before
        ' this tick acts on it.
        Application.DoEvents()
        If Stop_Button(0) Then JogDir = 0
        ' With no direction, a stop trigger goes to the current motor on every idle tick. MotorON
        ' is cleared so that the next nonzero direction starts a fresh jog.
        If JogDir = 0 Then
            YasDone = Yas1.YasTriggerJog(JogMotor, False)
            MotorON = False
            GoTo JogLoop
        End If
        ' A running jog is not sent again on each tick, except a stroke jog, which re-checks its
        ' limit. Otherwise only a change to zero direction sends another command. A new axis first
        ' stops the motor that is still jogging.
        If MotorON AndAlso JogStartedMotor <> -1 AndAlso JogMotor <> JogStartedMotor Then
            Yas1.YasTriggerJog(JogStartedMotor, False)
            MotorON = False
        End If
        If MotorON And JogMotor <> mStroke And JogMotor <> mBevelStroke Then GoTo JogLoop
StartMotor:
        If SystemHalt Then SystemHalt = False
        ' Each axis family jogs at its own stored velocity multiplied by JogDir, so a direction of
        ' -1 runs the same speed in reverse.
        Select Case JogMotor
            Case mGripper
                Yas1.SMJog(JogMotor, GripperVelocity * JogDir, 0)
            Case mPusher
                Yas1.SMJog(JogMotor, pusherVelocity * JogDir, 0)
            Case mTX, mTY, mTZ, mBX, mBY, mBZ, mBackX, mBackY, mBackZ
                Yas1.SMJog(JogMotor, drillVelocity * JogDir, 0)
            Case mMiter
                Yas1.SMJog(JogMotor, angleVelocity * JogDir, 0)
            Case mBevel
                Yas1.SMJog(JogMotor, angleVelocityBevel * JogDir, 0)
            Case mBevelDrive
                ' The RPM is read again from the text box each time the jog starts. Val gives 0
                ' for text that does not begin with a number.
                bevelDriveRPM = Val(NullCheckNum(txtBevelRPM.Text, 0))
                Yas1.SMJog(JogMotor, bevelDriveRPM * JogDir, 0)
            Case mStroke
                ' On a positive jog within 4 units of MaxDim, the stroke creeps at a fixed 0.25
                ' and stops 0.125 short of the limit. With MaxDim 100 and pos 97, the gap of 3 is
                ' under 4 and 97 is below 99.875, so it creeps. At pos 99.9 it stops and JogDir
                ' becomes 0, so the next tick sends the stop trigger. Negative jogs use speed *
                ' JogDir.
                If (JogDir = 1 And (MaxDim(mStroke) - pos(mStroke)) < 4) Then
                    If pos(mStroke) >= (MaxDim(mStroke) - 0.125) Then
                        JogDir = 0
                        Yas1.SMJog(JogMotor, 0, 0)
                    Else
                        Yas1.SMJog(JogMotor, 0.25, 0)
                    End If
                Else
                    Yas1.SMJog(JogMotor, speed * JogDir, 0)
                End If

            Case mBevelStroke
                ' Applies the same slowdown and stop to the bevel stroke, measured against that
                ' axis's own MaxDim.
                If (JogDir = 1 And (MaxDim(mBevelStroke) - pos(mBevelStroke)) < 4) Then
                    If pos(mBevelStroke) >= (MaxDim(mBevelStroke) - 0.125) Then
                        JogDir = 0
                        Yas1.SMJog(JogMotor, 0, 0)
                    Else
                        Yas1.SMJog(JogMotor, 0.25, 0)
                    End If
                Else
                    Yas1.SMJog(JogMotor, speed * JogDir, 0)
                End If

            Case Else
                ' Saw motors and the bevel drive are never jogged by this general path.
                If JogMotor <> mBevelDrive And JogMotor <> SAW_MOTOR And JogMotor <> SAW_MOTOR2 Then
                    Yas1.SMJog(JogMotor, speed * JogDir, 0)
                End If
        End Select
        ' Remembering the motor lets a later tick stop it if the operator switches to another axis
        ' during a jog.
        JogStartedMotor = JogMotor
        MotorON = True
JogLoop:
        tmrJog.Enabled = True
        Exit Sub
ErrHandler:
        ' The error is shown and the timer started again, so one failed read or command does not
        ' end position polling.
        SafelyDisplayError(Err.Description, "")
        tmrJog.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnHomePusher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomePusher.Click
        On Error GoTo ErrHandler

        ' The whole control is disabled during the sequence so that no jog or other button can act
        ' while axes move. Every exit path re-enables it and restores the cursor.
        Me.Enabled = False
        If Demo Then
            Me.Enabled = True 'Clean up added 05/10/2018
            Exit Sub
        End If
        ' A True result from SMStop ends the sequence before any axis moves.
        If Yas1.SMStop(0, False) Then
            Me.Enabled = True 'Clean up added 05/10/2018
            Exit Sub
        End If


        SystemHalt = False

        frmMain.Cursor = Cursors.WaitCursor

PusherHome:

        ' Drill axes are parked one at a time at 0.125 before the pusher homes. After each move a
        ' stop button ends the sequence, and a halt is cleared before leaving so it does not block
        ' the next command.
        Yas1.SMMove(0.125!, mBZ, False, False, 0, False, False, 0)

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        Yas1.SMMove(0.125!, mTZ, False, False, 0, False, False, 0)

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        Yas1.SMMove(0.125!, mBackX, False, False, 0, False, False, 0)

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        ' The front X axis, and the bottom X axis unless the front drill is shared, go through
        ' SMMoveAxisToHomePosition rather than a plain move.
        Yas1.SMMoveAxisToHomePosition(mFX, 0.125!)

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        Yas1.SMMove(0.125!, mTX, False, False, 0, False, False, 0)

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        If Not bHasSharedFrontDrill Then
            Yas1.SMMoveAxisToHomePosition(mBX, 0)

            If Stop_Button(0) Then GoTo HomeDone
            If SystemHalt Then
                SystemHalt = False
                GoTo HomeDone
            End If
        End If

        Yas1.SMMove(0.125!, mFZ, False, False, 0, False, False, 0)


        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        ' The stroke axis is parked at 0.25, but only on machines that have a miter.
        If bHasMiter Then
            Yas1.SMMove(0.25!, mStroke, False, False, 0, False, False, 0)
        End If

        If Stop_Button(0) Then GoTo HomeDone
        If SystemHalt Then
            SystemHalt = False
            GoTo HomeDone
        End If

        'note, no need to home 9700 conveyor

        Yas1.TurnOffOutput(OIL_FNT)
        ' Oil, dust, plunger, clamp, light and roller outputs are switched off, followed by the
        ' conveyor, drills and clamps, all before the pusher homes.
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
        Yas1.AllClampsOff()

        ' After a half-second pause the pusher homes. A stop button at this point exits straight
        ' away and skips the back-off move.
        Wait(0.5)
        Yas1.SMHome(mPusher, False)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        'moved the pusher so the bar stop is not flush against the long bars behind it
        'Added the Backup global variable to allow offsetting the pusher if needed
        If MinDim(mPusher) > 0 Then Yas1.SMMove(CSng(MinDim(mPusher) + 0.125 + Backup), mPusher, False, False, 0, False, False, 0) Else Yas1.SMMove(CSng(0.125 + Backup), mPusher, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
' Shared exit for the stop and halt branches, restoring the control and the cursor.
HomeDone:
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Asks for the miter angle jog speed through the keypad dialog. The button stays disabled
    ''' while the dialog is open.
    ''' </summary>
    Private Sub btnVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocity.Click
        On Error GoTo ErrHandler
        Dim tempSpeed As Double
        btnVelocity.Enabled = False
        frmKeypad.sValue = lblVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        tempSpeed = Val(frmKeypad.sValue)
        ' A value is accepted only from 0.1 up to Vel(mMiter). Anything outside that range shows
        ' the limit in the message caption and keeps the previous angleVelocity, and non-numeric
        ' input becomes 0, which is refused as too slow. With Vel(mMiter) at 30, an entry of 45 is
        ' refused.
        If tempSpeed > Vel(mMiter) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mMiter), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf tempSpeed < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            angleVelocity = tempSpeed
        End If
        ' The label is rewritten from angleVelocity in every case, so a refused entry visibly
        ' reverts.
        lblVelocity.Text = Format(angleVelocity, UoMformat)
        btnVelocity.Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Switches to the main menu screen through ShowScreen.
    ''' </summary>
    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub
End Class
