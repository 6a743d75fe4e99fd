' Sets up a jog screen for the saw, pusher and drill heads, then drives the motors from a timer.
' LoadScreen resets the head and saw selection flags, hides or disables controls for motors whose
' index is -1, picks left or right images from the feed direction, and starts tmrJog. The button
' handlers send nothing to the drives: MouseDown sets the shared JogMotor and JogDir to ±1, and
' MouseUp sets JogDir to 0. On each tick, tmrJog_Tick reads positions through Yas1, refreshes the
' labels for the selected head, and turns the JogMotor/JogDir request into an SMJog or
' YasTriggerJog call. MotorON and a static motor index latch the jog so that each press sends one
' command.
Partial Class ctlJogAxis1400
    Inherits BaseUC

#Region "Methods"
    ''' <summary>
    ''' Prepares the screen when it is shown. Any runtime error jumps to SafelyDisplayError and
    ''' skips the rest of the setup, including starting tmrJog.
    ''' </summary>
    Public Sub LoadScreen()

        On Error GoTo errHandler

        ' These flags choose what the shared buttons and labels act on. The top head drives the
        ' X/Y/Z labels in the tick, and the miter saw drives the angle and stroke buttons.
        ' Clearing the other head flags matters because the tick shows the first head flag that is
        ' true.
        topClicked = True
        miterClicked = True

        bottomClicked = False
        frontClicked = False
        backClicked = False
        bevelClicked = False

        miterClicked = True

        'this allows to change the bottom to top when powering up on system
        BottomMenu = tlpBottomMenu
        ' Motor discovery runs only when it has been requested and the screen is not in demo mode.
        If bNeedToFindMotors AndAlso Not Demo Then
            Yas1.FindYasMotors(False)
        End If

        ' This is read as Not (OffloaderSystem = True) Or Not bUseUnloader. The panel therefore
        ' stays visible only when both are true, which is the same condition the tick uses before
        ' reading and showing the gripper.
        If Not OffloaderSystem = True Or Not bUseUnloader Then
            Panel3.Visible = False
        End If

        ' The saw, pusher and fab pictures are mirrored to match the feed direction.
        If FEED_LEFT_TO_RIGHT Then
            picSaw.Image = My.Resources.RF345_500_L2
            PictureBox5.Image = My.Resources.RhinoPusher_012_Left
            picFab.Image = My.Resources.RF1400_500_TP31L
        Else
            picSaw.Image = My.Resources.RF345_500_R2
            PictureBox5.Image = My.Resources.RhinoPusher_012_Right
            picFab.Image = My.Resources.RF1400_500_TP31R
        End If

        lblStroke.BackColor = Color.Green
        lblStroke.Text = "Z"

        ' Only v1400 changes the layout here. Setting row 3 to height 0 collapses the
        ' double-position row, whose label and buttons are hidden as well.
        Select Case RhinoVersion
            'Dwg 2P05105
                '21P0190
            Case RV.v1400
                picSaw.Visible = True
                TableLayoutPanel12.Visible = True
                TableLayoutPanel9.Visible = True
                TableLayoutPanel2.Enabled = False

                btnHomeSaw.Visible = True   'show home miter button
                btnHomeDrills.Visible = False   'hide home drills button
                TableLayoutPanel8.RowStyles(3).Height = 0
                lblDoublePosZZLabel.Visible = 0
                lblDoublePos.Visible = 0
                btnDoubleMoveTo.Visible = 0
                btnDoubleNeg.Visible = 0
                btnDoublePos.Visible = 0

                '3P0115
        End Select
        lblYPos.Enabled = True
        Label3.BackColor = Color.Red
        ' A motor index of -1 marks an absent axis. The Y controls are disabled and the label is
        ' greyed, which overrides the red set just above.
        If mTY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            Label3.BackColor = Color.DimGray
        End If

        ' With no top Z motor, the screen switches to the bottom head. It does this by calling
        ' that button's click handler directly, with Nothing for both arguments.
        If mTZ = -1 Then
            btnTop.Enabled = False
            btnBottom_Click(Nothing, Nothing)
        End If

        If mFX = -1 Then
            btnFront.Enabled = False
        End If

        If mBZ = -1 Then
            btnBottom.Enabled = False
        End If

        ' Starts the polling loop. Jog commands reach the drives only from tmrJog_Tick.
        tmrJog.Enabled = True

        'This is in case the stop button was executed and we did not restart tps
        If Not Yas1.SMStop(mPusher, False) And SystemHalt = True Then SystemHalt = False

        ' speed is the generic jog velocity used for the stroke and for any motor without its own
        ' velocity. It is reset to 1 on each load.
        speed = 1

        lblVelocity.Text = Format$(speed, UoMformat)
        txtPusherVelocity.Text = Format$(pusherVelocity, UoMformat)

        ' Clearing the latch makes sure the first press after loading sends an SMJog.
        MotorON = False

        'red=alarm
        'green=clear

        btnTop.BackColor = Color.Green
        btnTop.ForeColor = Color.Black
        btnMiterSaw.BackColor = Color.Green
        btnMiterSaw.ForeColor = Color.Black

        ' Without drills, all four head buttons turn grey, which overrides the green just given to
        ' btnTop.
        If Not bHasDrills Then
            btnTop.BackColor = Color.DimGray
            btnFront.BackColor = Color.DimGray
            btnBottom.BackColor = Color.DimGray
            btnBack.BackColor = Color.DimGray
        End If

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
#End Region

#Region "Pusher Moves"
    ''' <summary>
    ''' Each MouseDown handler records only the axis and direction; the next tick sends the jog.
    ''' Here the pusher is set to jog negative.
    ''' </summary>
    Private Sub btnPusherNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseDown
        On Error GoTo errHandler

        JogMotor = mPusher
        JogDir = -1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPusherPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown
        On Error GoTo errHandler

        JogMotor = mPusher
        JogDir = 1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' The angle buttons move the miter when miterClicked is set, otherwise the bevel. If neither
    ''' flag is true, JogMotor keeps its previous value.
    ''' </summary>
    Private Sub btnAngleNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseDown
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mMiter
        ElseIf bevelClicked = True Then
            JogMotor = mBevel
        End If

        JogDir = -1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnAnglePos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseDown
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mMiter
        ElseIf bevelClicked = True Then
            JogMotor = mBevel
        End If

        JogDir = 1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' MouseUp sets JogDir to 0, so the next tick calls YasTriggerJog(JogMotor, False) and clears
    ''' MotorON. JogMotor is set again so that the stop goes to this axis.
    ''' </summary>
    Private Sub btnPusherNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseUp
        On Error GoTo errHandler

        JogMotor = mPusher
        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPusherPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseUp
        On Error GoTo errHandler

        JogMotor = mPusher
        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Repeats the MouseDown choice so that the stop reaches the axis that was started. This holds
    ''' only if the saw selection did not change while the button was held.
    ''' </summary>
    Private Sub btnAngleNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseUp
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mMiter
        ElseIf bevelClicked = True Then
            JogMotor = mBevel
        End If
        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnAnglePos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseUp
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mMiter
        ElseIf bevelClicked = True Then
            JogMotor = mBevel
        End If

        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
#End Region

#Region "Saw Moves"
    ''' <summary>
    ''' Stroke jogs go to mStroke or mBevelStroke. Only mStroke gets the soft-limit check and the
    ''' per-tick resend in the tick. mBevelStroke falls to Case Else at the generic speed.
    ''' </summary>
    Private Sub btnStrokeNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseDown
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mStroke
        ElseIf bevelClicked = True Then
            JogMotor = mBevelStroke
        End If
        JogDir = -1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokePos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseDown
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mStroke
        ElseIf bevelClicked = True Then
            JogMotor = mBevelStroke
        End If
        JogDir = 1

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokeNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseUp
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mStroke
        ElseIf bevelClicked = True Then
            JogMotor = mBevelStroke
        End If
        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokePos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseUp
        On Error GoTo errHandler

        If miterClicked = True Then
            JogMotor = mStroke
        ElseIf bevelClicked = True Then
            JogMotor = mBevelStroke
        End If
        JogDir = 0

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
#End Region

#Region "Miscelaneous Controls"
    ''' <summary>
    ''' Polls positions, updates the labels and issues jog or stop commands. The timer is turned off
    ''' for the body of the tick and turned back on at every later exit, so DoEvents cannot start a
    ''' second tick inside this one.
    ''' </summary>
    Private Sub tmrJog_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrJog.Tick
        On Error GoTo errHandler

        ' In demo mode the timer switches itself off for good, so nothing is polled until
        ' LoadScreen starts it again.
        If Demo Then
            tmrJog.Enabled = 0
            Exit Sub
        End If

        ' A stop button or system halt cancels any pending jog before anything else runs.
        If Stop_Button(0) Or SystemHalt Then
            JogDir = 0
        End If

        ' This early exit, like the stop-button exit below, happens before the timer is disabled.
        ' Ticks keep coming and recheck these conditions.
        If Yas1.SMStop(0, False) Then
            Exit Sub
        End If

        If Stop_Button(0) = True Then
            Exit Sub
        End If


        ' Once the stop checks have passed, the halt is cleared. The timer is paused so that the
        ' rest of the tick, including DoEvents, runs once.
        SystemHalt = False
        tmrJog.Enabled = False

        ' The gripper is read only where there is one (the unloader), as on the 9700's jog screen.
        If OffloaderSystem And bUseUnloader Then pos(mGripper) = Yas1.SMPosition(mGripper, False)
        ' The pusher is always read. Every other axis below is read only when its machine option
        ' or motor index says it is present.
        pos(mPusher) = Yas1.SMPosition(mPusher, False)

        ' The miter and stroke positions are read only on machines that have a miter.
        If bHasMiter = True Then
            pos(mMiter) = Yas1.SMPosition(mMiter, False)
            pos(mStroke) = Yas1.SMPosition(mStroke, False)

        End If

        ' Each drill axis is read only when its index is not -1. The bottom group is gated by mBZ
        ' alone and the back group by mBackX, so mBX and mBackZ are read whenever their group's
        ' gate passes.
        If bHasDrills = True Then
            If mTX <> -1 Then pos(mTX) = Yas1.SMPosition(mTX, False)
            If mTY <> -1 Then
                pos(mTY) = Yas1.SMPosition(mTY, False)
            End If
            If mTZ <> -1 Then pos(mTZ) = Yas1.SMPosition(mTZ, False)
            If mFX <> -1 Then pos(mFX) = Yas1.SMPosition(mFX, False)
            If mFY <> -1 Then pos(mFY) = Yas1.SMPosition(mFY, False)
            If mFZ <> -1 Then pos(mFZ) = Yas1.SMPosition(mFZ, False)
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


        ' The bevel and bevel stroke are read together. The bevel drive is read only while its
        ' button is selected.
        If mBevel <> -1 Then
            pos(mBevel) = Yas1.SMPosition(mBevel, False)
            pos(mBevelStroke) = Yas1.SMPosition(mBevelStroke, False)
            If bevelDriveClicked Then
                pos(mBevelDrive) = Yas1.SMPosition(mBevelDrive, False)
            End If
        End If

        'update pos display
        If OffloaderSystem And bUseUnloader Then lblGripperPos.Text = Format(pos(mGripper), UoMformat)
        lblPusherPos.Text = Format(pos(mPusher), UoMformat)
        ' The angle and stroke labels follow the selected saw: the miter pair or the bevel pair.
        If mMiter <> -1 Then
            If miterClicked = True Then
                lblStrokePos.Text = Format(pos(mStroke), UoMformat)
                lblAnglePos.Text = Format(pos(mMiter), UoMformat)
            ElseIf bevelClicked = True Then
                lblStrokePos.Text = Format(pos(mBevelStroke), UoMformat)
                lblAnglePos.Text = Format(pos(mBevel), UoMformat)
            End If
        End If

        ' Select Case True runs only the first true flag, in the order top, front, bottom, back,
        ' bevel drive. If topClicked and bottomClicked were both set, the labels would show the
        ' top head.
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

        ' A JogMotor index below mPusher ends the tick here. The labels are still refreshed, but
        ' no jog or stop command is sent.
        If JogMotor < mPusher Then
            tmrJog.Enabled = True
            Exit Sub
        End If

        ' DoEvents lets pending MouseUp and stop-button events run, so JogDir is current when the
        ' checks below read it.
        System.Windows.Forms.Application.DoEvents()

        If Stop_Button(0) Then JogDir = 0  'This is in case the user does not let go of the stop

        ' The motor that the last SMJog was sent to, so it can be stopped if another axis is
        ' pressed before a stop tick.
        Static JogStartedMotor As Integer = -1

        ' While no button is held, this stop is sent on every tick, not just once after release.
        If JogDir = 0 Then
            Yas1.YasTriggerJog(JogMotor, False)
            MotorON = False
        Else
            ' MotorON makes this a one-shot: SMJog is sent once per press, and later ticks with
            ' the same JogDir send nothing, except a stroke jog, which re-checks its limit. A speed
            ' or RPM changed during a press is therefore only used on the next press. JogDir = 0
            ' calls YasTriggerJog and clears the latch. A new axis first stops the motor that is
            ' still jogging.
            If MotorON AndAlso JogStartedMotor <> -1 AndAlso JogMotor <> JogStartedMotor Then
                Yas1.YasTriggerJog(JogStartedMotor, False)
                MotorON = False
            End If
            If MotorON = False Or JogMotor = mStroke Then

                If SystemHalt Then SystemHalt = 0
                Select Case JogMotor
                    Case mGripper
                        ' The velocity is picked by motor family and signed by JogDir. For
                        ' example, a pusherVelocity of 5 with JogDir -1 sends -5.
                        Yas1.SMJog(JogMotor, GripperVelocity * JogDir, 0)
                    Case mPusher
                        Yas1.SMJog(JogMotor, pusherVelocity * JogDir, 0)

                    Case mTX, mTY, mTZ, mFX, mFY, mFZ, mBX, mBY, mBZ, mBackX, mBackY, mBackZ
                        Yas1.SMJog(JogMotor, drillVelocity * JogDir, 0)

                    Case mMiter, mBevel
                        Yas1.SMJog(JogMotor, angleVelocity * JogDir, 0)
                    Case mBevelDrive
                        ' The RPM is read from the text box only when a press starts. Val turns
                        ' text that does not begin with a number into 0, which sends a zero-speed
                        ' jog.
                        bevelDriveRPM = Val(NullCheckNum(txtBevelRPM.Text, 0))
                        Yas1.SMJog(JogMotor, bevelDriveRPM * JogDir, 0)

                    Case mStroke
                        ' The stroke soft limit is checked on every tick of the jog. Jogging
                        ' positive within 4 units of MaxDim runs at 0.25, and at 0.125 or less
                        ' from MaxDim it does not move. Example: MaxDim 20, pos 17.0 gives a gap
                        ' of 3, so it jogs at 0.25; pos 19.9 is at least 19.875, so it stops.
                        If JogDir = 1 AndAlso MaxDim(mStroke) - pos(mStroke) < 4 Then
                            If pos(mStroke) >= (MaxDim(mStroke) - 0.125) Then
                                JogDir = 0
                                ' Clearing JogDir makes the next tick send the trigger stop and
                                ' clear MotorON, even while the button is still held. A new press
                                ' is needed to move again.
                                Yas1.SMJog(JogMotor, 0, 0)
                            Else
                                Yas1.SMJog(JogMotor, 0.25, 0)
                            End If
                        Else
                            ' Away from the positive limit, or when jogging negative, the stroke
                            ' uses the generic speed set in LoadScreen.
                            Yas1.SMJog(JogMotor, speed * JogDir, 0)
                        End If

                    Case Else
                        Yas1.SMJog(JogMotor, speed * JogDir, 0)
                End Select

                ' Recording the motor lets a later press on another axis stop this one first.
                JogStartedMotor = JogMotor
                MotorON = True
            End If
        End If

        ' The timer is turned back on only here, in the early exit above and in the error handler,
        ' so polling continues after a normal tick.
        tmrJog.Enabled = True

        Exit Sub

errHandler:
        SafelyDisplayError(Err.Description, "")
        ' After an error is shown, the timer is restarted, so a failed tick does not end polling.
        tmrJog.Enabled = True

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Returns to the main menu through ShowScreen.
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

#End Region

End Class
