' Handles the jog panel's homing moves, typed-position moves and view selection for the machine
' axes, working through the motion object Yas1. Each motion handler disables its button or the
' whole panel, runs its moves, and checks Stop_Button(0) and the shared SystemHalt flag after each
' motion call. It re-enables the control on each exit, including the On Error handler. Typed moves
' take their target from frmKeypad, which starts with the label's current text, and move only when
' the returned text differs. The Top and Front handlers keep the five view flags mutually
' exclusive and choose which X, Y and Z jog controls and which picture are active, based on which
' axis indices are -1 and on bHasSharedFrontDrill.
Partial Public Class ctlJogAxis9700
    Inherits BaseUC

    ''' <summary>
    ''' Switches off the listed outputs, the conveyor, the drills and the clamps, then homes the
    ''' axes group by group: back, top, bottom and front. It then runs the conveyor program. The
    ''' whole panel is disabled for the run so that no other jog button on it can start motion
    ''' meanwhile.
    ''' </summary>
    Private Sub btnHomeDrills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeDrills.Click
        On Error GoTo ErrHandler
        Me.Enabled = False

        ' In demo mode nothing moves; the panel is re-enabled and the handler returns at once.
        If Demo = True Then
            Me.Enabled = True
            Exit Sub
        End If

        ' A True result from SMStop ends the handler, with the panel re-enabled, before any output
        ' is switched or any axis is homed.
        If Yas1.SMStop(0, False) Then 'stop all drives, turn off oil 
            Me.Enabled = True
            Exit Sub
        End If

        frmMain.Cursor = Cursors.WaitCursor
        ' Clears any halt left over from earlier, so the checks after each homing move react only
        ' to a halt raised during this run.
        SystemHalt = False

        'BYPASS
skipReturnPlunger:
        ' Each SystemHalt branch below clears the flag and jumps back here. A halt during homing
        ' therefore switches these outputs off again and restarts the whole sequence from the back
        ' group. Only Stop_Button(0) or a runtime error leaves the handler early.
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
        Yas1.AllClampsOff()
        ' changed 7/26
        Dim t As Single = 0.5
        ' Pauses with t = 0.5 after everything is switched off, so the first homing move starts
        ' only after that delay; the pause is repeated after each halt jump as well.
        Wait(t)

        ' Read once so that every axis in the run uses the same reset-to-origin setting; the
        ' checkbox is disabled along with the panel in any case.
        Dim bCheckResetToOrigin As Boolean = chkReSetOrigins.Checked
        'do Z axis first

        If mBackX <> -1 Then
            ' The back group is gated on mBackX alone: -1 marks it absent, and when it is present,
            ' Z, X and Y are all homed, Z first. After each home, Stop_Button(0) exits with the
            ' panel and cursor restored, while SystemHalt restarts from the shutdown step.
            Yas1.SMHome(mBackZ, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If

            Yas1.SMHome(mBackX, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If

            Yas1.SMHome(mBackY, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If
        '================================================================
        ' Changed 7/28
        Yas1.SMHome(mTZ, bCheckResetToOrigin)
        ' Top Z has just been homed with no presence check; top X follows the same way, and only
        ' top Y is skipped when mTY is -1.
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo skipReturnPlunger
        End If

        Yas1.SMHome(mTX, bCheckResetToOrigin)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo skipReturnPlunger
        End If

        If mTY <> -1 Then
            Yas1.SMHome(mTY, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If

        ' The bottom group mirrors the top group: Z and X are always homed, and Y only when mBY is
        ' not -1.
        Yas1.SMHome(mBZ, bCheckResetToOrigin)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo skipReturnPlunger
        End If

        Yas1.SMHome(mBX, bCheckResetToOrigin)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo skipReturnPlunger
        End If

        If mBY <> -1 Then
            Yas1.SMHome(mBY, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If

        '7-27-2017 2.1.14
        If mFX <> -1 AndAlso bHasSharedFrontDrill = False Then
            ' When the front drill is not shared, front X is homed before front Z. With a shared
            ' front drill, front X is not homed in this handler, and front Z waits until after
            ' front Y. Example: not shared gives X, Z, then Y; shared gives Y, then Z.
            Yas1.SMHome(mFX, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If

            Yas1.SMHome(mFZ, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If

        ' Front Y has its own presence check, independent of mFX and of the shared-drill setting.
        If mFY <> -1 Then
            Yas1.SMHome(mFY, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If

        ' Shared front drill: only front Z is homed, after front Y, and still only when mFX is not
        ' -1.
        If mFX <> -1 AndAlso bHasSharedFrontDrill = True Then
            Yas1.SMHome(mFZ, bCheckResetToOrigin)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                SystemHalt = False
                GoTo skipReturnPlunger
            End If
        End If
        'END CHANGE 7-27-2017 2.1.14

        If Stop_Button(0) Then  'emergency stop
            ' A last stop and halt check before the conveyor starts; a halt here also restarts the
            ' whole sequence from the shutdown step.
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            GoTo skipReturnPlunger
        End If

        ' Reached only after every present axis has homed with no stop, halt or error pending.
        Yas1.ConveyorProgramRUN(mConveyor, -1.0, False)

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        ' A runtime error shows its description and restores the panel and cursor, so the control
        ' is not left disabled.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Asks for a new pusher position on the keypad and moves there once CheckMoveTo accepts it.
    ''' </summary>
    Private Sub btnPusherMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPusherMove.Click
        Me.btnPusherMove.Enabled = False
        On Error GoTo ErrHandler
        If SystemHalt Then SystemHalt = False
        ' The keypad starts with the label's current text; if the same text comes back, no move is
        ' made and the button is simply re-enabled.
        frmKeypad.sValue = Me.lblPusherPos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        If frmKeypad.sValue <> Me.lblPusherPos.Text Then
            ' CSng raises an error on non-numeric keypad text, which jumps to ErrHandler. A
            ' non-number therefore never reaches CheckMoveTo or SMMove.
            If CheckMoveTo(mPusher, CSng(frmKeypad.sValue)) = False Then
                Me.btnPusherMove.Enabled = True
                Exit Sub
            End If
            ' The label takes the new value before the move starts, so it shows the target even if
            ' the move is then stopped or halted.
            Me.lblPusherPos.Text = frmKeypad.sValue

            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mPusher, False, False, 0.0F, False, False, 0.0)
            ' After the move, an emergency stop or a halt ends the handler with the button
            ' re-enabled; the halt flag is cleared so it does not carry into the next command.
            If Stop_Button(0) Then Me.btnPusherMove.Enabled = True : Exit Sub  'emergency stop
            If SystemHalt Then
                SystemHalt = False
                Me.btnPusherMove.Enabled = True
                Exit Sub
            End If
        End If
        Me.btnPusherMove.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnPusherMove.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Moves the miter axis to a typed value after checking it against the MinDim and MaxDim
    ''' entries for that axis.
    ''' </summary>
    Private Sub btnAngleMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngleMove.Click
        On Error GoTo ErrHandler
        Me.btnAngleMove.Enabled = False
        If SystemHalt Then SystemHalt = False
        frmKeypad.sValue = Me.lblAnglePos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        If frmKeypad.sValue <> Me.lblAnglePos.Text Then
            Dim sMessage As String
            ' CDbl raises an error on non-numeric text, which sends control to ErrHandler. Only
            ' values strictly below MinDim or strictly above MaxDim are rejected. Example: with
            ' MinDim = 0 and MaxDim = 90, -1 and 91 are refused while 0 and 90 pass.
            If CDbl(frmKeypad.sValue) < MinDim(mMiter) Then
                sMessage = GetMotorName(AXIS_NAME(mMiter)) & " Position is too Small! Must be larger than " & Format(MinDim(mMiter), UoMformat)
                ' The message names the axis through GetMotorName and shows the limit formatted
                ' with UoMformat; no move follows.
                OPTMSG(sMessage, False)
                Me.btnAngleMove.Enabled = True
                Exit Sub
            End If

            If CDbl(frmKeypad.sValue) > MaxDim(mMiter) Then
                sMessage = GetMotorName(AXIS_NAME(mMiter)) & " Position is too Large! Must be smaller than " & Format(MaxDim(mMiter), UoMformat)
                OPTMSG(sMessage, False)
                Me.btnAngleMove.Enabled = True
                Exit Sub
            End If
            ' Changed 7/28
            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mMiter, False, False, 0.0F, False, False, 0.0)
            If Stop_Button(0) Then Me.btnAngleMove.Enabled = True : Exit Sub  'emergency stop
            If SystemHalt Then
                SystemHalt = False
                Me.btnAngleMove.Enabled = True
                Exit Sub
            End If

            ' Unlike the pusher and stroke moves, this label changes only after the move ends with
            ' no stop or halt.
            Me.lblAnglePos.Text = frmKeypad.sValue
        End If
        Me.btnAngleMove.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnAngleMove.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Moves the bevel axis to a typed angle: 180 has its own path, other values above 155 are
    ''' refused, and the bevel gate must go down before any move.
    ''' </summary>
    Private Sub btnAngleMoveBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAngleMoveBevel.Click
        On Error GoTo ErrHandler
        Me.btnAngleMoveBevel.Enabled = False
        If SystemHalt Then SystemHalt = False
        frmKeypad.sValue = Me.lblAnglePosBevel.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        If frmKeypad.sValue <> Me.lblAnglePosBevel.Text Then
            ' Val reads only the leading number of the text, so no error is raised here, and text
            ' with no leading number reads as 0 and takes the ordinary path. Example: 90 goes to
            ' gate down and the bevel angle move, 170 is refused, and 180 takes the branch below.
            If Val(frmKeypad.sValue) = 180 Then
                ' A False result from MoveBevelGateDown ends the handler without moving.
                If Yas1.MoveBevelGateDown(-1, True) = False Then
                    Me.btnAngleMoveBevel.Enabled = True
                    Exit Sub
                End If
                ' Changed 7/28
                Yas1.SMMove(180, mBevel, False, False, 0.0F, False, False, 0.0)
                ' For 180 the axis is moved with SMMove. If no stop or halt follows, control
                ' continues below to the common gate-down step and to SMBevelAngleMove with the
                ' same value.
                If Stop_Button(0) Then Me.btnAngleMoveBevel.Enabled = True : Exit Sub  'emergency stop
                If SystemHalt Then
                    SystemHalt = False
                    Me.btnAngleMoveBevel.Enabled = True
                    Exit Sub
                End If
            ElseIf Val(frmKeypad.sValue) > 155 Then
                Dim sMessage As String = "INVALID ANGLE ENTERED"

                OPTMSG(sMessage, False)
                Me.btnAngleMoveBevel.Enabled = True
                Exit Sub
            End If


            ' Reached for values up to 155 and, after its own move, for 180; the gate must be down
            ' before SMBevelAngleMove is called.
            If Yas1.MoveBevelGateDown(-1, True) = False Then Me.btnAngleMoveBevel.Enabled = True : Exit Sub ' 7-27-2017 2.1.14
            Yas1.SMBevelAngleMove(CSng(Val(frmKeypad.sValue)))
        End If

        ' Reached when no refusal, failed gate-down, stop or halt has exited earlier; the label
        ' then shows the entered text.
        Me.lblAnglePosBevel.Text = frmKeypad.sValue
        Me.btnAngleMoveBevel.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnAngleMoveBevel.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same flow as the pusher move, applied to mStroke: CheckMoveTo first, the label updated
    ''' before the move, then the stop and halt checks.
    ''' </summary>
    Private Sub btnStrokeMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeMove.Click
        Me.btnStrokeMove.Enabled = False
        If SystemHalt Then SystemHalt = False
        On Error GoTo ErrHandler
        frmKeypad.sValue = Me.lblStrokePos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        If frmKeypad.sValue <> Me.lblStrokePos.Text Then


            ' CSng raises an error on non-numeric text, so such input goes to ErrHandler before
            ' the check or the move.
            If CheckMoveTo(mStroke, CSng(frmKeypad.sValue)) = False Then
                Me.btnStrokeMove.Enabled = True
                Exit Sub
            End If

            Me.lblStrokePos.Text = frmKeypad.sValue
            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mStroke, False, False, 0.0F, False, False, 0.0)
            If Stop_Button(0) Then Me.btnStrokeMove.Enabled = True : Exit Sub  'emergency stop
            If SystemHalt Then
                SystemHalt = False
                Me.btnStrokeMove.Enabled = True
                Exit Sub
            End If

        End If
        Me.btnStrokeMove.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnStrokeMove.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Moves mBevelStroke in the same way as the stroke move, but also needs MoveBevelGateDown to
    ''' succeed before the motion starts.
    ''' </summary>
    Private Sub btnStrokeMoveBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrokeMoveBevel.Click
        Me.btnStrokeMoveBevel.Enabled = False
        If SystemHalt Then SystemHalt = False
        On Error GoTo ErrHandler
        frmKeypad.sValue = Me.lblStrokePosBevel.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        If frmKeypad.sValue <> Me.lblStrokePosBevel.Text Then

            If CheckMoveTo(mBevelStroke, CSng(frmKeypad.sValue)) = False Then
                Me.btnStrokeMoveBevel.Enabled = True
                Exit Sub
            End If

            ' The label is updated before the gate step, so it shows the new value even when the
            ' gate fails to go down and no move happens.
            Me.lblStrokePosBevel.Text = frmKeypad.sValue

            If Yas1.MoveBevelGateDown(-1, True) = False Then Me.btnStrokeMoveBevel.Enabled = True : Exit Sub
            Yas1.SMMove(CSng(Val(frmKeypad.sValue)), mBevelStroke, False, False, 0.0F, False, False, 0.0)
            If Stop_Button(0) Then Me.btnStrokeMoveBevel.Enabled = True : Exit Sub  'emergency stop
            If SystemHalt Then
                SystemHalt = False
                Me.btnStrokeMoveBevel.Enabled = True
                Exit Sub
            End If
        End If
        Me.btnStrokeMoveBevel.Enabled = True
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.btnStrokeMoveBevel.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Homes the stroke axis first and then, unless the operator answers Yes, the miter axis.
    ''' </summary>
    Private Sub btnHomeSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHomeSaw.Click
        Dim bHomeMiterAfterStrokeMove As Boolean
        On Error GoTo ErrHandler
        Me.btnHomeSaw.Enabled = False
        Me.Enabled = False

        Dim sMessage As String = "HOME MITER STOKE ONLY?" & vbCrLf & "CLICK YES TO ONLY HOME THE MITER STROKE." & vbCrLf & "CLICK NO TO HOME THE MITER STROKE AND ANGLE."
        ' Yes sets bHomeMiterAfterStrokeMove, which skips the miter home; No leaves it False, so
        ' both axes are homed.
        If OptYesNo(sMessage, False, 0.0F) = True Then bHomeMiterAfterStrokeMove = True

        frmMain.Cursor = Cursors.WaitCursor
        If SystemHalt Then SystemHalt = False
        ' Only Stop_Button(0) is checked between and after the two homes; SystemHalt is cleared
        ' beforehand but is not consulted again in this handler.
        Yas1.SMHome(mStroke, Me.chkReSetOrigins.Checked)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        If bHomeMiterAfterStrokeMove = False Then
            Yas1.SMHome(mMiter, Me.chkReSetOrigins.Checked)
        End If

        If Stop_Button(0) Then
            Me.Enabled = True
            Me.btnHomeSaw.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Enabled = True
        Me.btnHomeSaw.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.btnHomeSaw.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub btnConnectToYaskawa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectToYaskawa.Click
        ' Shows, in a message box, the connection state read through the controller object,
        ' converted to text.
        MsgBox(Yas1.YasControlSigma7.xBaseReadConnected().ToString())
    End Sub

    Private Sub btnDLLError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLLError.Click
        ' Shows the DLL error value read through the controller object in a message box.
        MsgBox(Yas1.YasControlSigma7.xBaseReadDLLError())
    End Sub

    ''' <summary>
    ''' Selects the top view. topClicked is the only one of the five view flags set, the top button
    ''' turns green and is disabled, and the other four turn grey and stay clickable.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.Click
        On Error GoTo ErrHandler

        topClicked = True
        frontClicked = False
        bottomClicked = False
        backClicked = False
        bevelClicked = False
        Me.btnTop.BackColor = Color.Green
        Me.btnTop.ForeColor = Color.Black
        Me.btnFront.BackColor = Color.DimGray
        Me.btnFront.ForeColor = Color.White
        Me.btnBottom.BackColor = Color.DimGray
        Me.btnBottom.ForeColor = Color.White
        Me.btnBack.BackColor = Color.DimGray
        Me.btnBack.ForeColor = Color.White
        Me.btnBevelDrive.BackColor = Color.DimGray
        Me.btnBevelDrive.ForeColor = Color.White
        Me.btnTop.Enabled = False
        Me.btnFront.Enabled = True
        Me.btnBottom.Enabled = True
        Me.btnBack.Enabled = True
        Me.btnBevelDrive.Enabled = True
        ' With no top Y axis, the Y controls are greyed out and the two-axis picture is shown.
        ' Otherwise the Y controls are enabled and the three-axis picture matches the feed
        ' direction.
        If mTY = -1 Then
            Me.btnYMoveTo.Enabled = False
            Me.btnYNeg.Enabled = False
            Me.btnYPos.Enabled = False
            Me.lblYPos.Enabled = False
            Me.lblY.BackColor = Color.DimGray
            Me.picFab.Image = My.Resources.RF1400_500_TP21

        Else
            Me.btnYMoveTo.Enabled = True
            Me.btnYNeg.Enabled = True
            Me.btnYPos.Enabled = True
            Me.lblYPos.Enabled = True
            Me.lblY.BackColor = Color.Red
            If FEED_LEFT_TO_RIGHT = True Then
                Me.picFab.Image = My.Resources.RF1400_500_TP31L
            Else
                Me.picFab.Image = My.Resources.RF1400_500_TP31R
            End If

        End If
        ' With a shared front drill, all three X, Y and Z jog controls are enabled for the top
        ' view, overriding the Y greying above even when mTY is -1. Without a shared drill, the X
        ' and Z controls keep whatever state they already had.
        If bHasSharedFrontDrill = True Then
            Me.btnXMoveTo.Enabled = True
            Me.btnXNeg.Enabled = True
            Me.btnXPos.Enabled = True
            Me.lblXPos.Enabled = True
            Me.lblX.BackColor = Color.Blue
            Me.btnYMoveTo.Enabled = True
            Me.btnYNeg.Enabled = True
            Me.btnYPos.Enabled = True
            Me.lblYPos.Enabled = True
            Me.lblY.BackColor = Color.Red
            Me.btnZMoveTo.Enabled = True
            Me.btnZNeg.Enabled = True
            Me.btnZPos.Enabled = True
            Me.lblZPos.Enabled = True
            Me.lblZ.BackColor = Color.Green
        End If

        Me.lblFabPosition.Text = "TOP"
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' On error the top button is re-enabled so the view can be chosen again.
        Me.btnTop.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Selects the front view, mirroring btnTop, but uses mFY to set the Y controls and the
    ''' picture.
    ''' </summary>
    Private Sub btnFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront.Click
        On Error GoTo ErrHandler
        topClicked = False
        frontClicked = True
        bottomClicked = False
        backClicked = False
        bevelClicked = False
        Me.btnTop.BackColor = Color.DimGray
        Me.btnTop.ForeColor = Color.White
        Me.btnFront.BackColor = Color.Green
        Me.btnFront.ForeColor = Color.Black
        Me.btnBottom.BackColor = Color.DimGray
        Me.btnBottom.ForeColor = Color.White
        Me.btnBack.BackColor = Color.DimGray
        Me.btnBack.ForeColor = Color.White
        Me.btnBevelDrive.BackColor = Color.DimGray
        Me.btnBevelDrive.ForeColor = Color.White

        Me.btnTop.Enabled = True
        Me.btnFront.Enabled = False
        Me.btnBottom.Enabled = True
        Me.btnBack.Enabled = True
        Me.btnBevelDrive.Enabled = True
        ' With no front Y axis, the Y controls are greyed out and the two-axis front picture is
        ' shown; otherwise the Y controls are enabled.
        If mFY = -1 Then
            Me.btnYMoveTo.Enabled = False
            Me.btnYNeg.Enabled = False
            Me.btnYPos.Enabled = False
            Me.lblYPos.Enabled = False
            Me.lblY.BackColor = Color.DimGray
            Me.picFab.Image = My.Resources.RF1400_500_FT21

        Else
            Me.btnYMoveTo.Enabled = True
            Me.btnYNeg.Enabled = True
            Me.btnYPos.Enabled = True
            Me.lblYPos.Enabled = True
            Me.lblY.BackColor = Color.Red
            If FEED_LEFT_TO_RIGHT = True Then
                Me.picFab.Image = My.Resources.RF1400_500_FT31L
            Else
                Me.picFab.Image = My.Resources.RF1400_500_FT31R
            End If
        End If
        ' With a shared front drill, only Z can be jogged in the front view; X and Y are disabled
        ' and greyed whatever mFY is, and btnTop enables them again.
        If bHasSharedFrontDrill = True Then
            Me.btnXMoveTo.Enabled = False
            Me.btnXNeg.Enabled = False
            Me.btnXPos.Enabled = False
            Me.lblXPos.Enabled = False
            Me.lblX.BackColor = Color.DimGray
            Me.btnYMoveTo.Enabled = False
            Me.btnYNeg.Enabled = False
            Me.btnYPos.Enabled = False
            Me.lblYPos.Enabled = False
            Me.lblY.BackColor = Color.DimGray
            Me.btnZMoveTo.Enabled = True
            Me.btnZNeg.Enabled = True
            Me.btnZPos.Enabled = True
            Me.lblZPos.Enabled = True
            Me.lblZ.BackColor = Color.Green
        End If

        Me.lblFabPosition.Text = "FRONT"
        Exit Sub

ErrHandler:

        SafelyDisplayError(Err.Description, "")
        ' Only the front button is restored on error; the view flags and colours already set stay
        ' as they are.
        Me.btnFront.Enabled = True
        Exit Sub
        Resume
    End Sub
End Class
