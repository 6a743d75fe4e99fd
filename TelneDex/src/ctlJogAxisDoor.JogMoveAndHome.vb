' Operator screen for driving the servo axes by hand: the pusher, the top, back and bottom X/Y/Z
' axes, and four rollers. A timer started on load copies each axis position from Yas1 into a
' label. The jog buttons start motion in their MouseDown handlers and stop it in one MouseUp
' handler, each choosing the axis from a token in the button's name. Move buttons take a target
' from the keypad dialog and call SMMove, and home buttons run SMHome over a list of motors.
' SystemHalt and Stop_Button(0) are shared with the rest of the program and checked around each
' command.
Imports Yaskawa.Sigma5

Partial Public Class ctlJogAxisDoor
    Inherits BaseUC

    Private Sub ctlJogAxisDoor_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Records this instance in CurctlJogAxisDoor before the position timer starts.
        CurctlJogAxisDoor = Me
        LoadScreen()
    End Sub
    ''' <summary>
    ''' Public, so it can be called again to restart the position refresh; tmrJog_Tick does the
    ''' updating.
    ''' </summary>
    Public Sub LoadScreen()
        tmrJog.Enabled = True
        tmrJog.Start()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it also fires while a modal keypad dialog is open and can
    ''' overwrite a label during a move entry. Every axis except the pusher is rounded to three
    ''' places, e.g. 12.34567 shows as "12.346". The Double result is put into Text by implicit
    ''' conversion.
    ''' </summary>
    Private Sub tmrJog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrJog.Tick
        lblPusherPos.Text = Yas1.SMPosition(mPusher, False)
        lblTopXpos.Text = Math.Round(Yas1.SMPosition(mTX, False), 3)
        lblTopYpos.Text = Math.Round(Yas1.SMPosition(mTY, False), 3)
        lblTopZpos.Text = Math.Round(Yas1.SMPosition(mTZ, False), 3)
        lblBackXpos.Text = Math.Round(Yas1.SMPosition(mBackX, False), 3)
        lblBackYpos.Text = Math.Round(Yas1.SMPosition(mBackY, False), 3)
        lblBackZpos.Text = Math.Round(Yas1.SMPosition(mBackZ, False), 3)
        lblBotXpos.Text = Math.Round(Yas1.SMPosition(mBX, False), 3)
        lblBotYpos.Text = Math.Round(Yas1.SMPosition(mBY, False), 3)
        lblBotZpos.Text = Math.Round(Yas1.SMPosition(mBZ, False), 3)
        lblRoller1Pos.Text = Math.Round(Yas1.SMPosition(mRoller1, False), 3)
        lblRoller2Pos.Text = Math.Round(Yas1.SMPosition(mRoller2, False), 3)
        lblRoller3Pos.Text = Math.Round(Yas1.SMPosition(mRoller3, False), 3)
        lblRoller4Pos.Text = Math.Round(Yas1.SMPosition(mRoller4, False), 3)


    End Sub
    ''' <summary>
    ''' Handles the negative-direction button of every axis. Select Case True takes the first case
    ''' whose token appears in the upper-cased button name, so "btnRoller1Neg" matches "ROLLER1". A
    ''' name that matches no token sends no command. Each axis group reads its own velocity box:
    ''' pusher, drill (top, back and bottom axes) or roller.
    ''' </summary>
    Private Sub btnNeg_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnBotXneg.MouseDown, btnBotYneg.MouseDown, btnBotZneg.MouseDown, btnPusherNeg.MouseDown, btnTopXneg.MouseDown, btnTopYneg.MouseDown, btnTopZneg.MouseDown, btnBackXneg.MouseDown, btnBackYneg.MouseDown, btnBackZneg.MouseDown, btnRoller4Neg.MouseDown, btnRoller1Neg.MouseDown, btnRoller2Neg.MouseDown, btnRoller3Neg.MouseDown
        ' The existing comment on MoveAxisTo says motion stops while SystemHalt is True, so the
        ' flag is cleared before the jog is sent.
        If SystemHalt Then SystemHalt = False
        Dim Button As Button = DirectCast(sender, Button)
        Select Case True
            Case Button.Name.ToUpper.Contains("PUSHER")
                ' Val reads the leading number of the text and gives 0 for empty or non-numeric
                ' text. "50" therefore jogs at -50, an empty box sends a zero-velocity jog, and a
                ' typed "-50" turns this negative button into a positive jog at 50.
                Yas1.SMJog(mPusher, -1 * Val(txtPusherVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPX")
                Yas1.SMJog(mTX, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPY")
                Yas1.SMJog(mTY, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPZ")
                Yas1.SMJog(mTZ, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKX")
                Yas1.SMJog(mBackX, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKY")
                Yas1.SMJog(mBackY, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKZ")
                Yas1.SMJog(mBackZ, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTX")
                Yas1.SMJog(mBX, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTY")
                Yas1.SMJog(mBY, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTZ")
                Yas1.SMJog(mBZ, -1 * Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, -1 * Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, -1 * Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, -1 * Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, -1 * Val(txtRollerVelocity.Text), 0)

        End Select
        ' Stop_Button(0) is evaluated only after the jog command has gone out; when it returns
        ' True the whole control is re-enabled.
        If Stop_Button(0) Then
            Enabled = True
        ElseIf SystemHalt Then
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' One stop handler serves both directions of every axis. The same first-match token rule
    ''' applies, so the stop reaches the axis the matching MouseDown started.
    ''' </summary>
    Private Sub btnJog_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnBotXneg.MouseUp, btnBotYneg.MouseUp, btnBotZneg.MouseUp, btnBotXpos.MouseUp, btnBotYpos.MouseUp, btnBotZpos.MouseUp, btnPusherNeg.MouseUp, btnPusherPos.MouseUp, btnTopXneg.MouseUp, btnTopYneg.MouseUp, btnTopZneg.MouseUp, btnTopXpos.MouseUp, btnTopYpos.MouseUp, btnTopZpos.MouseUp, btnBackXneg.MouseUp, btnBackYneg.MouseUp, btnBackZneg.MouseUp, btnBackXpos.MouseUp, btnBackYpos.MouseUp, btnBackZpos.MouseUp, btnRoller4Neg.MouseUp, btnRoller1Neg.MouseUp, btnRoller2Neg.MouseUp, btnRoller3Neg.MouseUp, btnRoller1Pos.MouseUp, btnRoller2Pos.MouseUp, btnRoller3Pos.MouseUp, btnRoller4Pos.MouseUp
        Dim Button As Button = DirectCast(sender, Button)
        Select Case True
            Case Button.Name.ToUpper.Contains("PUSHER")
                ' For each axis, a zero-velocity jog is sent and then YasTriggerJog is called with
                ' False, always in that order.
                Yas1.SMJog(mPusher, 0, 0)
                Yas1.YasTriggerJog(mPusher, False)
            Case Button.Name.ToUpper.Contains("TOPX")
                Yas1.SMJog(mTX, 0, 0)
                Yas1.YasTriggerJog(mTX, False)
            Case Button.Name.ToUpper.Contains("TOPY")
                Yas1.SMJog(mTY, 0, 0)
                Yas1.YasTriggerJog(mTY, False)
            Case Button.Name.ToUpper.Contains("TOPZ")
                Yas1.SMJog(mTZ, 0, 0)
                Yas1.YasTriggerJog(mTZ, False)
            Case Button.Name.ToUpper.Contains("BACKX")
                Yas1.SMJog(mBackX, 0, 0)
                Yas1.YasTriggerJog(mBackX, False)
            Case Button.Name.ToUpper.Contains("BACKY")
                Yas1.SMJog(mBackY, 0, 0)
                Yas1.YasTriggerJog(mBackY, False)
            Case Button.Name.ToUpper.Contains("BACKZ")
                Yas1.SMJog(mBackZ, 0, 0)
                Yas1.YasTriggerJog(mBackZ, False)
            Case Button.Name.ToUpper.Contains("BOTX")
                Yas1.SMJog(mBX, 0, 0)
                Yas1.YasTriggerJog(mBX, False)
            Case Button.Name.ToUpper.Contains("BOTY")
                Yas1.SMJog(mBY, 0, 0)
                Yas1.YasTriggerJog(mBY, False)
            Case Button.Name.ToUpper.Contains("BOTZ")
                Yas1.SMJog(mBZ, 0, 0)
                Yas1.YasTriggerJog(mBZ, False)
            Case Button.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, 0, 0)
                Yas1.YasTriggerJog(mRoller1, False)
            Case Button.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, 0, 0)
                Yas1.YasTriggerJog(mRoller2, False)
            Case Button.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, 0, 0)
                Yas1.YasTriggerJog(mRoller3, False)
            Case Button.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, 0, 0)
                Yas1.YasTriggerJog(mRoller4, False)

        End Select

    End Sub
    ''' <summary>
    ''' Mirror of btnNeg_MouseDown with the velocity used as typed, so a typed "-50" makes this
    ''' positive button move in the negative direction. Here the button is cast before SystemHalt is
    ''' cleared; the two steps do not depend on each other.
    ''' </summary>
    Private Sub btnPos_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnBotXpos.MouseDown, btnBotYpos.MouseDown, btnBotZpos.MouseDown, btnPusherPos.MouseDown, btnTopXpos.MouseDown, btnTopYpos.MouseDown, btnTopZpos.MouseDown, btnBackXpos.MouseDown, btnBackYpos.MouseDown, btnBackZpos.MouseDown, btnRoller1Pos.MouseDown, btnRoller2Pos.MouseDown, btnRoller3Pos.MouseDown, btnRoller4Pos.MouseDown
        Dim Button As Button = DirectCast(sender, Button)
        If SystemHalt Then SystemHalt = False
        Select Case True
            Case Button.Name.ToUpper.Contains("PUSHER")
                Yas1.SMJog(mPusher, Val(txtPusherVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPX")
                Yas1.SMJog(mTX, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPY")
                Yas1.SMJog(mTY, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("TOPZ")
                Yas1.SMJog(mTZ, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKX")
                Yas1.SMJog(mBackX, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKY")
                Yas1.SMJog(mBackY, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BACKZ")
                Yas1.SMJog(mBackZ, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTX")
                Yas1.SMJog(mBX, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTY")
                Yas1.SMJog(mBY, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("BOTZ")
                Yas1.SMJog(mBZ, Val(txtDrillVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER1")
                Yas1.SMJog(mRoller1, Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER2")
                Yas1.SMJog(mRoller2, Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER3")
                Yas1.SMJog(mRoller3, Val(txtRollerVelocity.Text), 0)
            Case Button.Name.ToUpper.Contains("ROLLER4")
                Yas1.SMJog(mRoller4, Val(txtRollerVelocity.Text), 0)


        End Select
        ' Same post-command check as the negative handler: re-enable the control when
        ' Stop_Button(0) returns True.
        If Stop_Button(0) Then
            Enabled = True
        ElseIf SystemHalt Then
            Exit Sub
        End If

    End Sub
    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        ' Leaves the jog screen through the shared ShowScreen navigation.
        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub

    Private Sub btnTopXmove_Click(sender As Object, e As EventArgs) Handles btnTopXmove.Click
        ' Each move handler passes its own button, the label showing that axis's position, and the
        ' motor. The label is both the keypad's starting value and the value the entry is compared
        ' against.
        MoveAxisTo(btnTopXmove, lblTopXpos, mTX)
    End Sub

    Private Sub btnTopYmove_Click(sender As Object, e As EventArgs) Handles btnTopYmove.Click
        MoveAxisTo(btnTopYmove, lblTopYpos, mTY)
    End Sub

    Private Sub btnTopZmove_Click(sender As Object, e As EventArgs) Handles btnTopZmove.Click
        MoveAxisTo(btnTopZmove, lblTopZpos, mTZ)
    End Sub

    Private Sub btnBackXmove_Click(sender As Object, e As EventArgs) Handles btnBackXmove.Click
        MoveAxisTo(btnBackXmove, lblBackXpos, mBackX)
    End Sub

    Private Sub btnBackYmove_Click(sender As Object, e As EventArgs) Handles btnBackYmove.Click
        MoveAxisTo(btnBackYmove, lblBackYpos, mBackY)
    End Sub

    Private Sub btnBackZmove_Click(sender As Object, e As EventArgs) Handles btnBackZmove.Click
        MoveAxisTo(btnBackZmove, lblBackZpos, mBackZ)
    End Sub

    Private Sub btnBotXmove_Click(sender As Object, e As EventArgs) Handles btnBotXmove.Click
        MoveAxisTo(btnBotXmove, lblBotXpos, mBX)
    End Sub

    Private Sub btnBotYmove_Click(sender As Object, e As EventArgs) Handles btnBotYmove.Click
        MoveAxisTo(btnBotYmove, lblBotYpos, mBY)
    End Sub

    Private Sub btnBotZmove_Click(sender As Object, e As EventArgs) Handles btnBotZmove.Click
        MoveAxisTo(btnBotZmove, lblBotZpos, mBZ)
    End Sub

    Private Sub btnPusherMove_Click(sender As Object, e As EventArgs) Handles btnPusherMove.Click
        MoveAxisTo(btnPusherMove, lblPusherPos, mPusher)
    End Sub

    Private Sub btnRoller1Move_Click(sender As Object, e As EventArgs) Handles btnRoller1Move.Click
        MoveAxisTo(btnRoller1Move, lblRoller1Pos, mRoller1)
    End Sub

    Private Sub btnRoller2Move_Click(sender As Object, e As EventArgs) Handles btnRoller2Move.Click
        MoveAxisTo(btnRoller2Move, lblRoller2Pos, mRoller2)
    End Sub

    Private Sub btnRoller3Move_Click(sender As Object, e As EventArgs) Handles btnRoller3Move.Click
        MoveAxisTo(btnRoller3Move, lblRoller3Pos, mRoller3)
    End Sub

    Private Sub btnRoller4Move_Click(sender As Object, e As EventArgs) Handles btnRoller4Move.Click
        MoveAxisTo(btnRoller4Move, lblRoller4Pos, mRoller4)
    End Sub

    Private Sub btnHomePusher_Click(sender As Object, e As EventArgs) Handles btnHomePusher.Click
        ' A single-motor list: only the pusher is homed.
        HomeAxes(btnHomePusher, mPusher)
    End Sub

    ''' <summary>
    ''' The Z axes are homed first so the drills are clear of the part before X and Y move.
    ''' </summary>
    Private Sub btnHomeDrills_Click(sender As Object, e As EventArgs) Handles btnHomeDrills.Click
        ' Nine motors are homed in this order, and a stop after any of them leaves the rest
        ' unhomed.
        HomeAxes(btnHomeDrills, mTZ, mBackZ, mBZ, mTX, mBackX, mBX, mTY, mBackY, mBY)
    End Sub

    Private Sub btnHomeRollers_Click(sender As Object, e As EventArgs) Handles btnHomeRollers.Click
        ' The four rollers are homed in numeric order.
        HomeAxes(btnHomeRollers, mRoller1, mRoller2, mRoller3, mRoller4)
    End Sub

    ''' <summary>
    ''' The jog handlers read the velocity boxes through Val, so the keypad entry is stored as
    ''' typed.
    ''' </summary>
    Private Sub SetVelocity(btn As Button, txtVelocity As TextBox)
        ' Any error shows its description and re-enables the button, so the button is never left
        ' disabled.
        On Error GoTo Err
        btn.Enabled = False
        ' The keypad exchanges its value through the sValue and bPassCode members on frmKeypad;
        ' ShowDialog blocks until the keypad closes.
        frmKeypad.sValue = txtVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Nothing is validated here. Text such as "12abc" is stored and later read by Val as 12.
        txtVelocity.Text = frmKeypad.sValue
        btn.Enabled = True
        Exit Sub
Err:
        SafelyDisplayError(Err.Description, "")
        btn.Enabled = True
    End Sub

    Private Sub btnDrillVelocity_Click(sender As Object, e As EventArgs) Handles btnDrillVelocity.Click
        ' The drill velocity feeds the top, back and bottom jogs; pusher and roller velocities
        ' have their own boxes.
        SetVelocity(btnDrillVelocity, txtDrillVelocity)
    End Sub

    Private Sub btnPusherVelocity_Click(sender As Object, e As EventArgs) Handles btnPusherVelocity.Click
        SetVelocity(btnPusherVelocity, txtPusherVelocity)
    End Sub

    Private Sub btnRollerVelocity_Click(sender As Object, e As EventArgs) Handles btnRollerVelocity.Click
        SetVelocity(btnRollerVelocity, txtRollerVelocity)
    End Sub
    ''' <summary>
    ''' Opens the keypad at the shown position and moves the motor to the entered value.
    ''' </summary>
    Private Sub MoveAxisTo(btn As Button, txtPos As Control, Motor As Integer)
        ' The button stays disabled while the keypad is open, so the same move cannot be started
        ' twice.
        btn.Enabled = False
        SystemHalt = False
        On Error GoTo errHandler

        With frmKeypad
            .sValue = txtPos.Text
            .bPassCode = False
            .ShowDialog()
        End With 'frmKeypad
        ' A move is sent only when the returned text differs from the label text. If the label
        ' shows "12.346" and the entry is "12.346", nothing moves; an entry of "20" writes "20" to
        ' the label and calls SMMove(20, Motor). The position comes first in SMMove, unlike SMJog.
        If frmKeypad.sValue <> txtPos.Text Then
            txtPos.Text = frmKeypad.sValue
            Yas1.SMMove(Val(frmKeypad.sValue), Motor)
            ' SystemHalt is cleared after the move only when Stop_Button(0) returns False.
            If Stop_Button(0) Then
            ElseIf SystemHalt Then 'Any Motion Stops with System Halt TRUE
                SystemHalt = False
            End If
        End If

        btn.Enabled = True
        Exit Sub
errHandler:
        ' On any error in the keypad or the move, the description is shown and the button is
        ' re-enabled.
        SafelyDisplayError(Err.Description)
        btn.Enabled = True
    End Sub

    ''' <summary>
    ''' Homes the given motors one after another (a motor of -1 is not fitted and is skipped);
    ''' a stop ends the sequence.
    ''' </summary>
    Private Sub HomeAxes(btn As Button, ParamArray Motors() As Integer)
        ' Disables the button and the whole control, shows the wait cursor on frmMain and stops
        ' the position timer. It then homes the listed motors in the order given and restores all
        ' four in both the normal and error paths. An empty list only toggles this state.
        On Error GoTo errHandler
        btn.Enabled = False
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        ' The position timer rests while the axes home, as during its own tick.
        tmrJog.Enabled = False
        For Each Motor As Integer In Motors
            If Motor <> -1 Then
                ' SystemHalt is cleared before each motor, so a halt from a previous axis does not
                ' carry over to the next one.
                SystemHalt = False
                Yas1.SMHome(Motor)
                ' When Stop_Button(0) returns True, the loop ends and the remaining motors are not
                ' homed. For the drill list, a stop after mTZ skips the other eight.
                If Stop_Button(0) Then Exit For
            End If
        Next
        tmrJog.Enabled = True
        Me.Enabled = True
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
errHandler:
        ' An error from any SMHome call ends the loop at that motor; the same state is then
        ' restored as in the normal path.
        SafelyDisplayError(Err.Description)
        tmrJog.Enabled = True
        Me.Enabled = True
        btn.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

End Class
