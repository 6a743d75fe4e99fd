' Lets an operator jog one machine axis at a time by holding a button, and shows live axis
' positions. Each MouseDown handler only stores the chosen axis in JogMotor and a direction of -1
' or 1 in JogDir. Each MouseUp handler stores the same axis with JogDir 0. The tmrJog tick is
' where Yas1 is called: it refreshes the position labels, then either starts a jog once per press
' or sends a stop when JogDir is 0. MotorON and a static last-started motor carry state between
' ticks, and the speed set through btnVelocity scales every jog.
Imports TelneDex.modFenveTra


Partial Public Class ctlJogAxis
    Inherits BaseUC

    ''' <summary>
    ''' MouseDown handlers send no motion command; they only record which axis and which sign the
    ''' next timer tick should use, so a jog starts on the first tick after the press. The pusher
    ''' position is read and shown on every tick, whatever bHasMiter or bHasDrills say.
    ''' </summary>
    Private Sub btnPusherNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseDown
        ' Any run-time error in this handler jumps to the label below, where it is shown through
        ' SafelyDisplayError instead of leaving the event handler; every handler in this control
        ' uses the same pattern.
        On Error GoTo modErrHandler
        JogMotor = mPusher
        ' Negative buttons use -1 and positive buttons use 1; the tick multiplies speed by this
        ' value, so the sign alone sets the travel direction.
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPusherPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mPusher
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Top X is read and labelled on each tick only when bHasDrills is set, but the press itself is
    ''' not gated on that flag.
    ''' </summary>
    Private Sub btnTopXNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopXneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTX
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopXPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopXpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTX
        JogDir = 1

        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Top Y is read and shown only when bHasDrills is set and mTY is not -1; the tick treats -1 as
    ''' an axis to skip, and a -1 in mTY also skips the Front Y and Bottom Y readings.
    ''' </summary>
    Private Sub btnTopYNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopYneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTY
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopYPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopYpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTY
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Top Z, like Top X, is read and shown whenever bHasDrills is set, with no -1 check.
    ''' </summary>
    Private Sub btnTopZNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopZneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTZ
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopZPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopZpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mTZ
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    'FRONT
    Private Sub btnFntXNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntXneg.MouseDown
        ' Front X is read and shown only when bHasDrills is set and mFX is not -1.
        On Error GoTo modErrHandler
        JogMotor = mFX
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntXPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntXpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mFX
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Front Y is read or shown only when bHasDrills is set, mTY is other than -1, and mFY is other
    ''' than -1.
    ''' </summary>
    Private Sub btnFntYNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntYneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mFY
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntYPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntYpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mFY
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Front Z is read and shown only when bHasDrills is set and mFZ is not -1.
    ''' </summary>
    Private Sub btnFntZNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntZneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mFZ
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntZPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntZpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mFZ
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    'BOTTOM
    Private Sub btnBtmXNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmXneg.MouseDown
        ' Bottom X and Bottom Z are read and shown whenever bHasDrills is set; Bottom Y also needs
        ' mTY to be other than -1.
        On Error GoTo modErrHandler
        JogMotor = mBX
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmXPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmXpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mBX
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmYNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmYneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mBY
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmYPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmYpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mBY
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmZNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmZneg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mBZ
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmZPos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmZpos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mBZ
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' The angle buttons drive mMiter; its position is read when bHasMiter is set, but its label is
    ''' written only when mStroke is not -1.
    ''' </summary>
    Private Sub btnAngleNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mMiter
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnAnglePos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mMiter
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Stroke is read together with the miter axis under bHasMiter, and labelled under the same
    ''' mStroke check as the angle.
    ''' </summary>
    Private Sub btnStrokeNeg_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mStroke
        JogDir = -1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokePos_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseDown
        On Error GoTo modErrHandler
        JogMotor = mStroke
        JogDir = 1
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' MouseUp handlers set JogDir to 0 and name the same axis again, so the next tick sends its
    ''' stop to the axis whose button was released. The stop is sent by the tick, not here, so the
    ''' axis keeps moving until that tick runs.
    ''' </summary>
    Private Sub btnPusherNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherNeg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mPusher
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPusherPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnPusherPos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mPusher
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' After any release, JogMotor still points at the released axis, and that is the axis the
    ''' repeated idle stop calls in the tick go to until another button is pressed.
    ''' </summary>
    Private Sub btnTopXNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopXneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopXPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopXpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopYNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopYneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopYPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopYpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    Private Sub btnTopZNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopZneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopZPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnTopZpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mTZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    Private Sub btnFntXNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntXneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntXPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntXpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntYNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntYneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntYPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntYpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntZNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntZneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFntZPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnFntZpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mFZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmXNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmXneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmXPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmXpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBX
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmYNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmYneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmYPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmYpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBY
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmZNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmZneg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBtmZPos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnBtmZpos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mBZ
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Angle release follows the same rule: the stop tick targets mMiter and clears MotorON, so the
    ''' next press may start a new jog.
    ''' </summary>
    Private Sub btnAngleNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAngleNeg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mMiter
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnAnglePos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnAnglePos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mMiter
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokeNeg_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokeNeg.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mStroke
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnStrokePos_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles btnStrokePos.MouseUp
        On Error GoTo modErrHandler
        JogMotor = mStroke
        JogDir = 0
        Exit Sub
modErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Polled handler that turns the JogMotor and JogDir fields into controller calls. Every path,
    ''' including an error, leaves the timer running except the demo path, which switches it off.
    ''' </summary>
    Private Sub tmrJog_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrJog.Tick
        On Error GoTo modErrHandler

        ' In demo mode no controller is polled; the timer is turned off, and nothing here turns it
        ' back on.
        If Demo Then
            tmrJog.Enabled = False
            Exit Sub
        End If

        ' A stop press or a pending SystemHalt forces JogDir to 0 first, so a halt that is cleared
        ' a few lines below still produces a stop on this tick. Example: SystemHalt True and the
        ' stop button up gives JogDir 0 and then SystemHalt False; if SMStop returns False and
        ' JogMotor is not below mPusher, the tick ends by calling YasTriggerJog(JogMotor, False).
        If Stop_Button(0) Or SystemHalt Then JogDir = 0

        ' When SMStop returns True, the tick returns before the timer is disabled, so the timer
        ' keeps running and the same check is made again next tick, with no position update.
        If Yas1.SMStop(0, False) Then Exit Sub
        ' While the stop button is held, the tick returns here each time with the timer still
        ' running; once it is released, SystemHalt is cleared.
        If Stop_Button(0) Then
            Exit Sub
        Else
            SystemHalt = False
        End If

        ' Turned off for the rest of the tick so that DoEvents below cannot start a second Tick on
        ' top of this one.
        tmrJog.Enabled = False

        ' Positions are refreshed on every tick that gets this far, even while no button is held.
        pos(mPusher) = Yas1.SMPosition(mPusher, False)
        If bHasMiter Then
            pos(mMiter) = Yas1.SMPosition(mMiter, False)
            pos(mStroke) = Yas1.SMPosition(mStroke, False)
        End If
        If bHasDrills Then
            pos(mTX) = Yas1.SMPosition(mTX, False)
            ' A -1 in mTY skips the Y axes as a group; Front Y also has its own -1 check.
            If mTY <> -1 Then
                pos(mTY) = Yas1.SMPosition(mTY, False)
                If mFY <> -1 Then pos(mFY) = Yas1.SMPosition(mFY, False)
                pos(mBY) = Yas1.SMPosition(mBY, False)
            End If
            pos(mTZ) = Yas1.SMPosition(mTZ, False)
            If mFX <> -1 Then pos(mFX) = Yas1.SMPosition(mFX, False)
            If mFZ <> -1 Then pos(mFZ) = Yas1.SMPosition(mFZ, False)
            pos(mBX) = Yas1.SMPosition(mBX, False)
            pos(mBZ) = Yas1.SMPosition(mBZ, False)
        End If

        ' Labels use UoMformat and follow the same flags as the reads above, except stroke and
        ' angle, which are gated on mStroke rather than bHasMiter.
        lblPusherPos.Text = Format(pos(mPusher), UoMformat)
        If mStroke <> -1 Then
            lblStrokePos.Text = Format(pos(mStroke), UoMformat)
            lblAnglePos.Text = Format(pos(mMiter), UoMformat)
        End If
        If bHasDrills Then
            If mTY <> -1 Then
                lblTopYpos.Text = Format(pos(mTY), UoMformat)
                If mFY <> -1 Then lblFntYpos.Text = Format(pos(mFY), UoMformat)
                lblBtnYpos.Text = Format(pos(mBY), UoMformat)
            End If
            lblTopXpos.Text = Format(pos(mTX), UoMformat)
            lblTopZpos.Text = Format(pos(mTZ), UoMformat)
            If mFX <> -1 Then lblFntXpos.Text = Format(pos(mFX), UoMformat)
            If mFZ <> -1 Then lblFntZpos.Text = Format(pos(mFZ), UoMformat)
            lblBtnXpos.Text = Format(pos(mBX), UoMformat)
            lblBtnZpos.Text = Format(pos(mBZ), UoMformat)
        End If

        ' When JogMotor holds a value below mPusher, the tick stops here after the refresh and
        ' sends neither a jog nor a stop until a button stores an axis at or above mPusher.
        If JogMotor < mPusher Then
            tmrJog.Enabled = True
            Exit Sub
        End If


        ' Lets queued input such as a MouseUp run now, so a release that arrived during the reads
        ' is seen by the JogDir check below on this same tick.
        Application.DoEvents()
        ' Checked again after DoEvents, since the stop button may have been pressed while messages
        ' were handled.
        If Stop_Button(0) Then JogDir = 0

        ' The motor that the last SMJog was sent to, so it can be stopped if another axis is
        ' pressed before a stop tick.
        Static JogStartedMotor As Integer = -1

        ' With no button held, the stop call and the MotorON reset repeat on every tick, not only
        ' once after release; MotorON False is what lets the next press send a fresh SMJog.
        If JogDir = 0 Then
            Yas1.YasTriggerJog(JogMotor, False)
            MotorON = False
        Else
            ' SMJog is sent once per press, not on every tick. While MotorON is set, a new
            ' direction or speed is ignored until a stop tick clears it. A new axis first stops
            ' the motor that is still jogging.
            If MotorON AndAlso JogStartedMotor <> -1 AndAlso JogMotor <> JogStartedMotor Then
                ' Example: Top X was started (JogStartedMotor = mTX, MotorON True) and Front Y is
                ' pressed before a stop tick runs. mTX is stopped here and MotorON drops to False,
                ' so the block below starts mFY and records it.
                Yas1.YasTriggerJog(JogStartedMotor, False)
                MotorON = False
            End If
            If Not MotorON Then
                If SystemHalt Then SystemHalt = False
                ' Velocity is signed by JogDir: with speed 2.5 and a Neg button, SMJog receives
                ' -2.5; with a Pos button, it receives 2.5.
                Yas1.SMJog(JogMotor, speed * JogDir, 0)
                JogStartedMotor = JogMotor
                MotorON = True
            End If
        End If

        tmrJog.Enabled = True
        Exit Sub
' An error anywhere in the tick, including in a Yas1 call, is shown and the timer is re-enabled so
' polling continues; JogDir and MotorON are left as they were.
modErrHandler:
        SafelyDisplayError(Err.Description, "")
        tmrJog.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks for a new jog speed through the keypad form. The value is accepted only between 0.1 and
    ''' the pusher's Vel limit, and that limit bounds the speed for every axis.
    ''' </summary>
    Private Sub btnVelocity_Click(sender As Object, e As EventArgs) Handles btnVelocity.Click
        On Error GoTo modErrHandler
        Dim dNew As Double
        ' Disabled while the change is handled and re-enabled on both exits, so the click cannot
        ' be repeated mid-change.
        btnVelocity.Enabled = False

        ' The keypad starts from the label text, which is the current speed formatted with
        ' UoMformat.
        frmKeypad.sValue = lblVelocity.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Val reads the leading number and ignores the rest, so text with no leading digits gives
        ' 0, which is then rejected as below 0.1.
        dNew = Val(frmKeypad.sValue)

        ' The second MessageBox argument is the caption, so the limit appears in the title bar
        ' rather than the message. Example: with Vel(mPusher) at 10, an entry of 12 is refused and
        ' speed keeps its old value.
        If dNew > Vel(mPusher) Then
            MessageBox.Show("SPEED IS TOO FAST", "MAXIMUM: " & Vel(mPusher), MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf dNew < 0.1 Then
            MessageBox.Show("SPEED IS TOO SLOW", "MINIMUM: 0.1", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Stored as Single, narrowing the Double read from the keypad.
            speed = CSng(dNew)
        End If
        ' Rewritten from speed on every path, so after a refused entry the label shows the speed
        ' still in force.
        lblVelocity.Text = Format(speed, UoMformat)

        btnVelocity.Enabled = True
        Exit Sub
modErrHandler:
        ' After an error, the button is enabled again so speed can still be changed.
        SafelyDisplayError(Err.Description, "")
        btnVelocity.Enabled = True
    End Sub


End Class
