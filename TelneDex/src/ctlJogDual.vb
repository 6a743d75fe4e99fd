' Lets an operator drive two axes, mPusher and mPusher2, through the Yas1 motion object by holding
' jog buttons, typing move targets on a keypad, homing, and reversing axis direction. Each jog
' MouseDown starts a jog at that axis's Vel value with the sign chosen by the button, and the
' shared MouseUp handler zeroes the jog and then clears the jog trigger. Move clicks open the
' shared frmKeypad dialog and read its sValue back as the target. Timer1 keeps the position boxes
' current, and those boxes also seed the keypad. Homing either runs on two threads or runs one
' call after the other.
Imports System.Threading
Imports MSI.TPS2500

Public Class ctlJogDual


    ''' <summary>
    ''' Thread objects can only be started once, so InitializeHomeThreads builds new ones before
    ''' every threaded home.
    ''' </summary>
    Dim t1 As Thread
    Dim t2 As Thread
    ''' <summary>
    ''' The negative direction comes from multiplying the axis velocity by -1. For example, a Vel of
    ''' 50 jogs at -50.
    ''' </summary>
    Private Sub btnTrack1Neg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack1Neg.MouseDown
        Yas1.SMJog(mPusher, -1 * Vel(mPusher), 0)
    End Sub

    ''' <summary>
    ''' This handler serves both track 1 buttons. The jog is set to zero velocity first, and the jog
    ''' trigger is cleared afterwards.
    ''' </summary>
    Private Sub btnTrack1Neg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack1Neg.MouseUp, btnTrack1Pos.MouseUp
        Yas1.SMJog(mPusher, 0, 0)
        Yas1.YasTriggerJog(mPusher, False)
    End Sub
    Private Sub btnTrack1Pos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack1Pos.MouseDown
        Yas1.SMJog(mPusher, Vel(mPusher), 0)
    End Sub
   
    Private Sub btnTrack2Neg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack2Neg.MouseDown
        Yas1.SMJog(mPusher2, -1 * Vel(mPusher2), 0)
    End Sub

    Private Sub btnTrack2Neg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack2Neg.MouseUp, btnTrack2Pos.MouseUp
        Yas1.SMJog(mPusher2, 0, 0)
        Yas1.YasTriggerJog(mPusher2, False)
    End Sub
    Private Sub btnTrack2Pos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack2Pos.MouseDown
        Yas1.SMJog(mPusher2, Vel(mPusher2), 0)
    End Sub


    ''' <summary>
    ''' The two axes are started by two separate calls, one after the other, not by a single
    ''' combined command.
    ''' </summary>
    Private Sub btnBothNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBothNeg.MouseDown
        Yas1.SMJog(mPusher, -1 * Vel(mPusher), 0)
        Yas1.SMJog(mPusher2, -1 * Vel(mPusher2), 0)
    End Sub

    ''' <summary>
    ''' Stops both axes with the same zero-then-clear sequence used for a single track.
    ''' </summary>
    Private Sub btnBothNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBothNeg.MouseUp, btnBothPos.MouseUp
        Yas1.SMJog(mPusher, 0, 0)
        Yas1.YasTriggerJog(mPusher, False)
        Yas1.SMJog(mPusher2, 0, 0)
        Yas1.YasTriggerJog(mPusher2, False)
    End Sub
    Private Sub btnBothPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBothPos.MouseDown
        Yas1.SMJog(mPusher, Vel(mPusher), 0)
        Yas1.SMJog(mPusher2, Vel(mPusher2), 0)
    End Sub

    Private Sub btnTrack1Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrack1Move.Click
        ' Any runtime error jumps to Err_Handler, which re-enables the button and shows the error
        ' text.
        On Error GoTo Err_Handler

        ' The button stays disabled while the keypad is open and the move is issued. Both exit
        ' paths turn it back on.
        btnTrack1Move.Enabled = False

        ' Clears any halt before a move is requested.
        If SystemHalt = True Then SystemHalt = False
        frmKeypad.sValue = txtTrack1Pos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' A move is sent only if the keypad value differs from the box text. Timer1 rewrites that
        ' box on every tick. So if the box shows 12.5000 and the keypad returns it unchanged, no
        ' move happens. Val reads the leading numeric part of the text, so input that is not a
        ' number gives a target of 0.
        If frmKeypad.sValue <> txtTrack1Pos.Text Then
            txtTrack1Pos.Text = frmKeypad.sValue
            Yas1.SMMove(Val(frmKeypad.sValue), mPusher, False, False, 0, False, False, 0)

        End If
        btnTrack1Move.Enabled = True
        Exit Sub

Err_Handler:
        btnTrack1Move.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub
    Private Sub btnTrack2Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrack2Move.Click
        On Error GoTo Err_Handler

        btnTrack2Move.Enabled = False

        ' As on track 1, a halt is cleared before the keypad opens.
        If SystemHalt = True Then SystemHalt = False

        frmKeypad.sValue = txtTrack2Pos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        If frmKeypad.sValue <> txtTrack2Pos.Text Then
            txtTrack2Pos.Text = frmKeypad.sValue
            Yas1.SMMove(Val(frmKeypad.sValue), mPusher2, False, False, 0, False, False, 0)

        End If
        btnTrack2Move.Enabled = True

        Exit Sub

Err_Handler:
        btnTrack2Move.Enabled = True
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' All three move buttons are disabled so that no single-track move can start while the
    ''' combined move runs.
    ''' </summary>
    Private Sub btnBothMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBothMove.Click
        On Error GoTo Err_Handler

        btnTrack1Move.Enabled = False
        btnTrack2Move.Enabled = False
        btnBothMove.Enabled = False

        If SystemHalt = True Then SystemHalt = False


        frmKeypad.sValue = ""
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Unlike the single-track moves, the keypad opens empty rather than seeded from a position
        ' box, so a cancel leaves it empty and sends no move; any value entered is the target of
        ' both tracks.
        If frmKeypad.sValue <> "" Then
            ' Both unattended moves are issued before either position is checked. After that, each
            ' axis is checked against the same target.
            Yas1.Y_UnattendedMove(mPusher, Val(frmKeypad.sValue), 0, False)
            Yas1.Y_UnattendedMove(mPusher2, Val(frmKeypad.sValue), 0, False)


            Yas1.CheckMotorPosition(mPusher, Val(frmKeypad.sValue))
            Yas1.CheckMotorPosition(mPusher2, Val(frmKeypad.sValue))
        End If



        btnTrack1Move.Enabled = True
        btnTrack2Move.Enabled = True
        btnBothMove.Enabled = True

        Exit Sub

Err_Handler:
        btnTrack1Move.Enabled = True
        btnTrack2Move.Enabled = True
        btnBothMove.Enabled = True
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume


    End Sub


    ''' <summary>
    ''' Each tick reads each axis position twice. One reading goes to the per-track box and the
    ''' other to the both-tracks box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        txtTrack1Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher, False), 4)
        txtTrack2Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher2, False), 4)
        txtBT1Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher, False), 4)
        txtBT2Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher2, False), 4)

    End Sub

    Private Sub ctlJogDual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the shared BottomMenu to this control's menu panel before running the rest of the
        ' setup.
        BottomMenu = tlpBottomMenu
        LoadScreen()
    End Sub

    ''' <summary>
    ''' The first call after bFirstTimeJogAxis is set leaves all three panels disabled and then
    ''' clears the flag. Any later call enables the panels. The timer is enabled and started on
    ''' every call.
    ''' </summary>
    Public Sub LoadScreen()
        Timer1.Enabled = True
        Timer1.Start()


        If bFirstTimeJogAxis = True Then
            tlpTrack1.Enabled = False
            tlpTrack2.Enabled = False
            tlpBoth.Enabled = False
        Else
            tlpTrack1.Enabled = True
            tlpTrack2.Enabled = True
            tlpBoth.Enabled = True
        End If

        bFirstTimeJogAxis = False

    End Sub


    Private Sub btnTrack1Home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrack1Home.Click
        Yas1.SMHome(mPusher, False)
    End Sub
    Private Sub btnTrack2Home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrack2Home.Click
        Yas1.SMHome(mPusher2, False)
    End Sub
    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        ' In threaded mode both homes run at the same time. However, the two Join calls block the
        ' UI thread until both finish. Otherwise the second home is called only after the first
        ' call returns.
        If bMultiThreading = True Then
            InitializeHomeThreads()
            t1.Start(mPusher)
            t2.Start(mPusher2)


            t1.Join()
            t2.Join()
        Else
            Yas1.SMHome(mPusher, False)
            Yas1.SMHome(mPusher2, False)
        End If
    End Sub

    Private Sub btnInvertTrack1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertTrack1.Click
        ' Multiplying by -1 toggles the stored direction sign, for example from 1 to -1. The
        ' defaults are updated afterwards. The direction bit written is True exactly when
        ' FEED_LEFT_TO_RIGHT matches whether AXIS_DIR is -1.
        AXIS_DIR(mPusher) = AXIS_DIR(mPusher) * -1

        PID_TPS.Update_defaults()

        If FEED_LEFT_TO_RIGHT = True Then
            If AXIS_DIR(mPusher) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, True)
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, False)

            End If
        Else
            If AXIS_DIR(mPusher) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, False)
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, True)

            End If

        End If

        ' The new direction bit does not take effect until the controller is power cycled.
        OPTMSG("YOU MUST POWER CYCLE CONTROLLER FOR CHANGE TO TAKE EFFECT", False)

    End Sub

    Private Sub btnInvertTrack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertTrack2.Click
        ' Same toggle and bit mapping as track 1, applied to mPusher2.
        AXIS_DIR(mPusher2) = AXIS_DIR(mPusher2) * -1

        PID_TPS.Update_defaults()

        If FEED_LEFT_TO_RIGHT = True Then
            If AXIS_DIR(mPusher2) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, True)
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, False)

            End If
        Else
            If AXIS_DIR(mPusher2) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, False)
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, True)

            End If

        End If


        OPTMSG("YOU MUST POWER CYCLE CONTROLLER FOR CHANGE TO TAKE EFFECT", False)

    End Sub
    ''' <summary>
    ''' The lambdas capture local copies of the objects, and the axis arrives as the Start argument.
    ''' t1 homes through Yas1 and t2 through YasPusherDLL, each called with only the axis argument.
    ''' </summary>
    Private Sub InitializeHomeThreads()
        Dim localYAS1 As YASKAWA = Yas1

        t1 = New Thread(Sub(a0 As Object) localYAS1.SMHome(a0))

        Dim localYasPusher As YASKAWA = YasPusherDLL

        t2 = New Thread(Sub(a0 As Object) localYasPusher.SMHome(a0))

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Returns to the main menu screen.
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

End Class
