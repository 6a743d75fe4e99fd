' Provides a jog panel for two axes, mPusher and mPusher2, each on its own or both together.
' Press-and-hold buttons start a jog on MouseDown at the axis's Vel value, negated for the
' negative buttons, and MouseUp stops it. A timer keeps the position readouts current. Home
' buttons home one or both axes, optionally on two threads that the UI thread waits on. Invert
' buttons flip an axis's stored direction sign and write a matching direction bit to the
' controller, which needs a power cycle to apply.
Imports MSIYaskawaAPI
Imports System.Threading

Partial Public Class ctlJogDual
    Inherits BaseUC

    ''' <summary>
    ''' InitializeComponent must run first so the Move buttons exist before their Click handlers are
    ''' attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler btnTrack1Move.Click, AddressOf btnTrack1Move_Click
        AddHandler btnTrack2Move.Click, AddressOf btnTrack2Move_Click
        AddHandler btnBothMove.Click, AddressOf btnBothMove_Click
    End Sub

    Private Sub btnTrack1Neg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTrack1Neg.MouseDown

        ' Jog speed is the negated per-axis Vel entry; motion continues until the shared MouseUp
        ' handler sends zero.
        Yas1.SMJog(mPusher, -1 * Vel(mPusher), 0)

    End Sub

    ''' <summary>
    ''' Both Track 1 buttons share this handler, so releasing either one stops the axis: velocity is
    ''' set to zero first, then the jog trigger is cleared.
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
    ''' Both axes start one after the other with their own Vel values, so they may run at different
    ''' speeds.
    ''' </summary>
    Private Sub btnBothNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBothNeg.MouseDown
        Yas1.SMJog(mPusher, -1 * Vel(mPusher), 0)
        Yas1.SMJog(mPusher2, -1 * Vel(mPusher2), 0)

    End Sub

    ''' <summary>
    ''' Stops both axes the same way as the single-track release handlers, Track 1 first.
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

    ''' <summary>
    ''' Both axis positions are polled on each tick; the BT boxes show the same values as the Track
    ''' boxes, read again rather than copied.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        txtTrack1Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher, False), 4)
        txtTrack2Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher2, False), 4)
        txtBT1Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher, False), 4)
        txtBT2Pos.Text = NullCheckNum(Yas1.SMPosition(mPusher2, False), 4)
    End Sub

    Private Sub ctlJogDual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BottomMenu = tlpBottomMenu
        LoadScreen()
    End Sub

    Sub LoadScreen()
        Timer1.Enabled = True
        Timer1.Start()
        ' Because bFirstTimeJogAxis is cleared below, the first load leaves all three jog panels
        ' disabled and any later call of LoadScreen enables them.
        If bFirstTimeJogAxis Then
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
        ' The threads are recreated on each click because a started Thread cannot be started
        ' again; each one receives its axis as the Start argument.
        If bMultiThreading Then
            InitializeFabThreads()
            t1.Start(mPusher)
            t2.Start(mPusher2)
            ' Join blocks the calling UI thread until both homing calls return, so the screen does
            ' not respond while homing runs.
            t1.Join()
            t2.Join()
        Else
            ' Without threads the axes home one after the other, Track 1 first.
            Yas1.SMHome(mPusher, False)
            Yas1.SMHome(mPusher2, False)
        End If
    End Sub

    Private Sub btnInvertTrack1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertTrack1.Click
        ' Multiplying by -1 toggles the sign: 1 becomes -1, and a second click restores 1;
        ' Update_defaults runs after the change.
        AXIS_DIR(mPusher) = AXIS_DIR(mPusher) * -1
        PID_TPS.Update_defaults()
        ' The bit written depends on both the feed direction and the new sign: left to right, -1
        ' writes True and 1 writes False; otherwise the mapping is reversed.
        If FEED_LEFT_TO_RIGHT Then
            If AXIS_DIR(mPusher) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, True)            'FEED LEFT TO RIGHT
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, False)
            End If
        Else
            If AXIS_DIR(mPusher) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, False)           ' Reverse Flag for Track 1
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher, True)
            End If
        End If
        CALTENIX.OPTMSG("YOU MUST POWER CYCLE CONTROLLER FOR CHANGE TO TAKE EFFECT", False)
    End Sub

    Private Sub btnInvertTrack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvertTrack2.Click
        ' Same toggle and bit mapping as Track 1, applied to mPusher2.
        AXIS_DIR(mPusher2) = AXIS_DIR(mPusher2) * -1
        PID_TPS.Update_defaults()
        If FEED_LEFT_TO_RIGHT Then
            If AXIS_DIR(mPusher2) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, True)         'FEED LEFT TO RIGHT
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, False)
            End If

        Else
            If AXIS_DIR(mPusher2) = -1 Then
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, False)       ' Reverse Flag for Track 2
            Else
                Yas1.YasControlSigma7.xWriteMotionSetDirectionBit(mPusher2, True)
            End If
        End If
        CALTENIX.OPTMSG("YOU MUST POWER CYCLE CONTROLLER FOR CHANGE TO TAKE EFFECT", False)
    End Sub

#Region "MULTI THREADING"

    ''' <summary>
    ''' t1 targets Yas1.SMHome and t2 targets YasPusherDLL.SMHome; both must be built here before
    ''' btnHome_Click starts them.
    ''' </summary>
    Private Sub InitializeFabThreads()
        t1 = New Thread(AddressOf Yas1.SMHome)
        t2 = New Thread(AddressOf YasPusherDLL.SMHome)
    End Sub
#End Region

End Class
