' Handles the jog-panel buttons on this control for speed entry, the bevel drive, the pusher and
' the tension rollers. Speed buttons open the shared frmKeypad dialog and parse its sValue with
' Val. Most then check the value against Vel for the matching motor and a 0.1 floor, and rewrite
' the textbox from the stored field. Jog buttons are press-and-hold: MouseDown calls Yas1.SMJog
' with a signed speed read from a velocity textbox, and btnJog_MouseUp sends speed 0 and clears
' YasTriggerJog. Handlers pick the motor by searching the button's uppercased Name, and many clear
' the shared SystemHalt flag before motion and check Stop_Button(0) afterwards.
Partial Public Class ctlJogAxis9700
    Inherits BaseUC

    ''' <summary>
    ''' Maps the face flag that is set to its Z motor. Select Case True takes the first true case,
    ''' so top wins over front, bottom and back if several are set. If no flag is set, as after
    ''' btnBevelDrive_Click, JogMotor keeps its previous value while JogDir is still reset to 0.
    ''' </summary>
    Private Sub btnZPos_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
        End Select
        JogDir = 0
    End Sub

    Private Sub btnVelocityStroke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocityStroke.Click
        ' Any runtime error jumps to Err, which reports it and re-enables the button, so the
        ' button is not left disabled.
        On Error GoTo Err

        ' Disabled while the modal keypad is open so a second click cannot start another entry.
        btnVelocityStroke.Enabled = False

        ' The keypad opens pre-filled with the current text and returns the edited string in the
        ' same sValue field.
        frmKeypad.sValue = txtVelocityStroke.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Val reads the leading number and yields 0 for text that does not start with one, so an
        ' empty or non-numeric entry lands in the too-slow branch.
        Dim nValue As Double = Val(frmKeypad.sValue)
        ' Vel(mStroke) is the upper limit and a value equal to it is accepted. Example: with a
        ' limit of 10, 10 is stored and 10.5 shows the warning.
        If nValue > Vel(mStroke) Then
            ' The second MessageBox argument is the caption, so the limit appears in the title bar
            ' rather than in the message body.
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mStroke), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If nValue < 0.1 Then
                MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                strokeVelocity = nValue
            End If
        End If
        ' Redisplays the stored field, not the typed value, so after a rejected entry the box
        ' shows the last accepted speed in UoMformat.
        txtVelocityStroke.Text = Format(strokeVelocity, UoMformat)

        btnVelocityStroke.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnVelocityStroke.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same keypad and range pattern as btnVelocityStroke_Click, limited by Vel(mBevelStroke) and
    ''' storing strokeVelocityBevel.
    ''' </summary>
    Private Sub btnVelocityStrokeBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocityStrokeBevel.Click
        On Error GoTo Err

        btnVelocityStrokeBevel.Enabled = False

        frmKeypad.sValue = txtVelocityStrokeBevel.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Dim nValue As Double = Val(frmKeypad.sValue)
        If nValue > Vel(mBevelStroke) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mBevelStroke), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If nValue < 0.1 Then
                MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                strokeVelocityBevel = nValue
            End If
        End If
        txtVelocityStrokeBevel.Text = Format(strokeVelocityBevel, UoMformat)

        btnVelocityStrokeBevel.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnVelocityStrokeBevel.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Drill speed is limited by Vel(mTX). The resulting txtDrillVelocity text is what
    ''' btnPos_MouseDown reads for every TOP, BACK and BOT axis jog.
    ''' </summary>
    Private Sub btnDrillVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrillVelocity.Click
        On Error GoTo Err

        btnDrillVelocity.Enabled = False

        frmKeypad.sValue = txtDrillVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Dim nValue As Double = Val(frmKeypad.sValue)
        If nValue > Vel(mTX) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mTX), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If nValue < 0.1 Then
                MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                drillVelocity = nValue
            End If
        End If
        txtDrillVelocity.Text = Format(drillVelocity, UoMformat)

        btnDrillVelocity.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnDrillVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Pusher speed entry. txtPusherVelocity is the text btnPos_MouseDown parses when the pusher
    ''' jogs in the positive direction.
    ''' </summary>
    Private Sub btnPusherVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherVelocity.Click
        On Error GoTo Err

        btnPusherVelocity.Enabled = False

        frmKeypad.sValue = txtPusherVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Dim nValue As Double = Val(frmKeypad.sValue)

        If nValue > Vel(mPusher) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mPusher), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If nValue < 0.1 Then
                MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                pusherVelocity = nValue
            End If
        End If
        txtPusherVelocity.Text = Format(pusherVelocity, UoMformat)

        btnPusherVelocity.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnPusherVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True when Position lies between MinDim(Motor) and MaxDim(Motor), both limits
    ''' included. Otherwise it shows an OPTMSG naming the axis and the broken limit and returns
    ''' False. Example: with limits 0 and 100, 100 passes and 100.5 fails with the too-large
    ''' message.
    ''' </summary>
    Private Function CheckMoveTo(ByVal Motor As Integer, ByVal Position As Single) As Boolean
        Dim s As String
        If Position < MinDim(Motor) Then
            s = GetMotorName(AXIS_NAME(Motor)) & " Position is too Small! Must be larger than " & Format(MinDim(Motor), UoMformat)
            OPTMSG(s, False)
            Return False
        End If

        If Position > MaxDim(Motor) Then
            s = GetMotorName(AXIS_NAME(Motor)) & " Position is too Large! Must be smaller than " & Format(MaxDim(Motor), UoMformat)
            OPTMSG(s, False)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Selects the bevel drive as the active target: clears all four face flags, highlights this
    ''' button green, and greys the face buttons while enabling them. The button disables itself
    ''' while selected, and the position label is set to TOP.
    ''' </summary>
    Private Sub btnBevelDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevelDrive.Click
        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = False
        bevelDriveClicked = True

        btnBevelDrive.BackColor = Color.Green
        btnBevelDrive.ForeColor = Color.Black

        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White

        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White

        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White

        btnBack.BackColor = Color.DimGray
        btnBack.ForeColor = Color.White

        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = True

        btnBevelDrive.Enabled = False

        lblFabPosition.Text = "TOP"
    End Sub

    ''' <summary>
    ''' Unlike the speed buttons, the RPM entry has no range check. Whatever Val returns, including
    ''' 0 for non-numeric text, becomes bevelDriveRPM.
    ''' </summary>
    Private Sub btnBevelRPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevelRPM.Click
        On Error GoTo Err

        btnBevelRPM.Enabled = False

        frmKeypad.sValue = txtBevelRPM.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        Dim nValue As Double = Val(frmKeypad.sValue)

        bevelDriveRPM = nValue

        txtBevelRPM.Text = Format(bevelDriveRPM, UoMformat)

        btnBevelRPM.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnBevelRPM.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The button caption holds the state. A caption containing DISABLE turns mBevelDrive off and
    ''' flips the caption. Any other caption turns the servo on.
    ''' </summary>
    Private Sub btnEnableBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableBevel.Click
        If btnEnableBevel.Text.ToUpper.Contains("DISABLE") Then
            Yas1.YasServoON(mBevelDrive, False)
            btnEnableBevel.Text = "ENABLE BEVEL"
        Else
            Yas1.YasServoON(mBevelDrive, True)
            btnEnableBevel.Text = "DISABLE BEVEL"
        End If
    End Sub

    Private Sub btnClampsOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClampsOn.Click
    End Sub

    ''' <summary>
    ''' Moves one tension roller to a typed absolute target. The roller is chosen from the sender's
    ''' Name. After the move, a stop press ends the routine, while a set SystemHalt loops back and
    ''' resends the same target.
    ''' </summary>
    Private Sub btnRollerMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoller1Move.Click, btnRoller2Move.Click, btnRoller3Move.Click, btnRoller4Move.Click
        On Error GoTo Err

        If SystemHalt = True Then
            SystemHalt = False
        End If

        Dim b As Button = CType(sender, Button)
        b.Enabled = False
        ' Starts as an empty placeholder TextBox so o is never Nothing if no roller name matches;
        ' a matching case replaces it with that roller's position box.
        Dim o As TextBox = New TextBox
        o.Text = ""
        Dim nMotor As Integer
        Dim bRetry As Boolean = False

        Select Case True
            ' For Roller1, DOOR_TABLE_LIFT of -1 skips the door check. Otherwise the move is
            ' refused, and the button re-enabled, while that output is off.
            Case b.Name.ToUpper.Contains("ROLLER1")
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'Door must be raised when Moved
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If DOOR_TABLE_LIFT <> -1 AndAlso Not Output_Array(DOOR_TABLE_LIFT) Then
                    Dim s As String = "YOU CANNOT MOVE THE TENSION ROLLER IN WHILE THE DOOR LIFT TABLE IS DOWN."
                    OptOK(s, False, 0)
                    b.Enabled = True
                    Exit Sub
                End If

                o = lblRoller1Pos
                nMotor = mRoller1
            Case b.Name.ToUpper.Contains("ROLLER2")
                o = lblRoller2Pos
                nMotor = mRoller2
            Case b.Name.ToUpper.Contains("ROLLER3")
                o = lblRoller3Pos
                nMotor = mRoller3
            Case b.Name.ToUpper.Contains("ROLLER4")
                o = lblRoller4Pos
                nMotor = mRoller4
        End Select

        ' The keypad opens with the roller's shown position as its default, so closing it
        ' unchanged sends no move on the first pass.
        frmKeypad.sValue = o.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

' Re-entered through GoTo with bRetry set after a halt. SystemHalt is cleared on each pass so the
' later check reflects only the latest move.
Retry:
        If SystemHalt = True Then
            SystemHalt = False
        End If
        ' A move is sent only if the keypad value differs from the shown position, or when retrying
        ' after a halt. The shown text is then set to the target, not to a measured position.
        If bRetry OrElse frmKeypad.sValue <> o.Text Then
            o.Text = frmKeypad.sValue
            If nMotor = mRoller1 OrElse _
            nMotor = mRoller2 OrElse _
            nMotor = mRoller3 OrElse _
                nMotor = mRoller4 Then
                ' Roller motors pass 50 as the fifth SMMove argument and other motors pass 0. The
                ' target is the keypad text parsed by Val and narrowed to Single.
                Yas1.SMMove(CSng(Val(frmKeypad.sValue)), nMotor, False, False, 50, False, False, 0)
            Else
                Yas1.SMMove(CSng(Val(frmKeypad.sValue)), nMotor, False, False, 0, False, False, 0)
            End If
        End If


        ' A pressed stop ends the routine with the control and button re-enabled and no retry.
        If Stop_Button(0) Then
            Enabled = True
            b.Enabled = True
            Exit Sub
        End If

        ' A halt raised during the move loops back and resends the same keypad target. This
        ' repeats until a pass ends with neither SystemHalt nor Stop_Button(0) set.
        If SystemHalt Then
            bRetry = True
            GoTo Retry
        End If

        b.Enabled = True

        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        b.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Press-and-hold negative jog that starts the matched roller at the negated roller speed.
    ''' Example: txtRollerVelocity of 5 sends -5. The motion is ended by btnJog_MouseUp when the
    ''' button is released.
    ''' </summary>
    Private Sub btnNeg_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseDown, btnRoller4Neg.MouseDown, btnRoller1Neg.MouseDown, btnRoller2Neg.MouseDown, btnRoller3Neg.MouseDown

        If SystemHalt = True Then
            SystemHalt = False
        End If

        Dim b As Button = CType(sender, Button)

        Select Case True
            Case b.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, -1 * Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, -1 * Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, -1 * Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, -1 * Val(txtRollerVelocity.Text), 0)
        End Select

        ' A stop press re-enables the whole control, while the SystemHalt branch only returns.
        If Stop_Button(0) Then
            Enabled = True
        ElseIf SystemHalt Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Release handler for the jog buttons: sends speed 0 to the motor matched by name and clears
    ''' its YasTriggerJog. Case order matters because matching is a substring test on the uppercased
    ''' Name, and the first match wins.
    ''' </summary>
    Private Sub btnJog_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseUp, btnPusherPos.MouseUp, btnRoller4Neg.MouseUp, btnRoller1Neg.MouseUp, btnRoller2Neg.MouseUp, btnRoller3Neg.MouseUp, btnRoller1Pos.MouseUp, btnRoller2Pos.MouseUp, btnRoller3Pos.MouseUp, btnRoller4Pos.MouseUp
        Dim b As Button = CType(sender, Button)

        Select Case True
            Case b.Name.ToUpper.Contains("PUSHER")
                Yas1.SMJog(mPusher, 0, 0)
                Yas1.YasTriggerJog(mPusher, False)
            Case b.Name.ToUpper.Contains("TOPX")
                Yas1.SMJog(mTX, 0, 0)
                Yas1.YasTriggerJog(mTX, False)
            Case b.Name.ToUpper.Contains("TOPY")
                Yas1.SMJog(mTY, 0, 0)
                Yas1.YasTriggerJog(mTY, False)
            Case b.Name.ToUpper.Contains("TOPZ")
                Yas1.SMJog(mTZ, 0, 0)
                Yas1.YasTriggerJog(mTZ, False)

            Case b.Name.ToUpper.Contains("BACKX")
                Yas1.SMJog(mBackX, 0, 0)
                Yas1.YasTriggerJog(mBackX, False)
            Case b.Name.ToUpper.Contains("BACKY")
                Yas1.SMJog(mBackY, 0, 0)
                Yas1.YasTriggerJog(mBackY, False)
            Case b.Name.ToUpper.Contains("BACKZ")
                Yas1.SMJog(mBackZ, 0, 0)
                Yas1.YasTriggerJog(mBackZ, False)

            Case b.Name.ToUpper.Contains("BOTX")
                Yas1.SMJog(mBX, 0, 0)
                Yas1.YasTriggerJog(mBY, False)
            Case b.Name.ToUpper.Contains("BOTY")
                Yas1.SMJog(mBY, 0, 0)
                Yas1.YasTriggerJog(mBY, False)
            Case b.Name.ToUpper.Contains("BOTZ")
                Yas1.SMJog(mBZ, 0, 0)
                Yas1.YasTriggerJog(mBZ, False)

            Case b.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, 0, 0)
                Yas1.YasTriggerJog(mRoller1, False)
            Case b.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, 0, 0)
                Yas1.YasTriggerJog(mRoller2, False)
            Case b.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, 0, 0)
                Yas1.YasTriggerJog(mRoller3, False)
            Case b.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, 0, 0)
                Yas1.YasTriggerJog(mRoller4, False)

        End Select
    End Sub

    ''' <summary>
    ''' Positive counterpart of btnNeg_MouseDown. Each motor group takes its speed from its own
    ''' textbox (pusher, drill or roller), parsed with Val at the moment of the press, so an edited
    ''' textbox takes effect on the next press.
    ''' </summary>
    Private Sub btnPos_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown, btnRoller1Pos.MouseDown, btnRoller2Pos.MouseDown, btnRoller3Pos.MouseDown, btnRoller4Pos.MouseDown

        If SystemHalt = True Then
            SystemHalt = False
        End If

        Dim b As Button = CType(sender, Button)

        Select Case True
            Case b.Name.ToUpper.Contains("PUSHER")
                Yas1.SMJog(mPusher, Val(txtPusherVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("TOPX")
                Yas1.SMJog(mTX, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("TOPY")
                Yas1.SMJog(mTY, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("TOPZ")
                Yas1.SMJog(mTZ, Val(txtDrillVelocity.Text), 0)

            Case b.Name.ToUpper.Contains("BACKX")
                Yas1.SMJog(mBackX, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("BACKY")
                Yas1.SMJog(mBackY, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("BACKZ")
                Yas1.SMJog(mBackZ, Val(txtDrillVelocity.Text), 0)

            Case b.Name.ToUpper.Contains("BOTX")
                Yas1.SMJog(mBX, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("BOTY")
                Yas1.SMJog(mBY, Val(txtDrillVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("BOTZ")
                Yas1.SMJog(mBZ, Val(txtDrillVelocity.Text), 0)

            Case b.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, Val(txtRollerVelocity.Text), 0)
            Case b.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, Val(txtRollerVelocity.Text), 0)
        End Select

        If Stop_Button(0) Then
            Enabled = True
        ElseIf SystemHalt Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stores the keypad string as typed, with no range check or formatting. The jog handlers apply
    ''' Val to it on each press, so non-numeric text sends a speed of 0.
    ''' </summary>
    Private Sub btnRollerVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRollerVelocity.Click
        On Error GoTo Err

        btnRollerVelocity.Enabled = False

        frmKeypad.sValue = txtRollerVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        txtRollerVelocity.Text = frmKeypad.sValue
        btnRollerVelocity.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnRollerVelocity.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Leaving this panel returns to the machine setup menu.
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub

    ''' <summary>
    ''' Homes the four rollers in order 1 to 4 with the whole control disabled and a wait cursor.
    ''' chkReSetOrigins is passed to every SMHome call. Every exit path, including errors, restores
    ''' Enabled, the button and the cursor.
    ''' </summary>
    Private Sub btnHomeRollers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeRollers.Click
        On Error GoTo Err

        btnHomeRollers.Enabled = False
        Enabled = False
        frmMain.Cursor = Cursors.WaitCursor

        'make sure the door is up
        If DOOR_TABLE_LIFT > -1 Then
            ' Raises the door table lift before homing when one is configured. The half-second
            ' wait runs whether or not the output was turned on.
            Yas1.TurnOnOutput(DOOR_TABLE_LIFT)
        End If
        Wait(0.5)

        ' SystemHalt is cleared before each roller. Between rollers only Stop_Button(0) is
        ' checked, and a stop press skips all remaining rollers.
        If SystemHalt = True Then
            SystemHalt = False
        End If
        Yas1.SMHome(mRoller1, chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Enabled = True
            btnHomeRollers.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
        End If
        Yas1.SMHome(mRoller2, chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Enabled = True
            btnHomeRollers.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
        End If
        Yas1.SMHome(mRoller3, chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Enabled = True
            btnHomeRollers.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
        End If
        Yas1.SMHome(mRoller4, chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Enabled = True
            btnHomeRollers.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Enabled = True
        btnHomeRollers.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        btnHomeRollers.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Bevel angle speed entry, same pattern as the stroke speeds but edited through
    ''' lblVelocityBevel, limited by Vel(mBevel) and storing angleVelocityBevel.
    ''' </summary>
    Private Sub btnVelocityBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVelocityBevel.Click
        On Error GoTo Err

        btnVelocityBevel.Enabled = False

        frmKeypad.sValue = lblVelocityBevel.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        Dim nValue As Double = Val(frmKeypad.sValue)
        If nValue > Vel(mBevel) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mBevel), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If nValue < 0.1 Then
                MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                angleVelocityBevel = nValue
            End If
        End If
        lblVelocityBevel.Text = Format(angleVelocityBevel, UoMformat)

        btnVelocityBevel.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btnVelocityBevel.Enabled = True
        Exit Sub
        Resume
    End Sub


End Class
