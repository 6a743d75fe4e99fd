' Holds the handlers of a testing form that pulse oilers, toggle drills, cycle the plunger and
' override motion settings on the Yas1 controller. Oiler and plunger buttons run counted loops and
' update a count label after each pass; every loop except the plunger's checks bStopAll at the top
' of each pass. Drill buttons decide between on and off from a live velocity reading, and a timer
' shows the same readings. SetTempSettings and the closing handler both call Load_Defaults(False)
' before writing their own values, so those values win over the defaults.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub frmTesting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Defaults are reloaded first so the test flags below are applied on top of them rather
        ' than being replaced by them.
        Load_Defaults(False)

        ' The sub-options only take effect while the test-run switch is checked; otherwise every
        ' one of them is forced off, whatever its checkbox shows.
        If tsTestRun.Checked = True Then
            TestSettings.bTestRun = True
            TestSettings.bAutoStartNextPart = tsAutoStartNextPart.Checked
            TestSettings.bSkipAutoloader = tsSkipAutoloader.Checked
            TestSettings.bSkipEjectDrop = tsSkipEjectDrop.Checked
            TestSettings.bSkipRemovePart = tsSkipRemovePart.Checked
            TestSettings.bSkipSawStroke = tsSkipSawStroke.Checked
        Else
            TestSettings.bTestRun = False
            TestSettings.bAutoStartNextPart = False
            TestSettings.bSkipAutoloader = False
            TestSettings.bSkipEjectDrop = False
            TestSettings.bSkipRemovePart = False
            TestSettings.bSkipSawStroke = False
        End If

        ' Skip-pusher-moves is set apart from the test-run switch, so it can stay on during a
        ' normal run.
        If tsSkipPusherMoves.Checked = True Then
            TestSettings.bSkipPusherMoves = True
        Else
            TestSettings.bSkipPusherMoves = False
        End If
    End Sub

    Private Sub btnPlunger_Click(sender As Object, e As EventArgs) Handles btnPlunger.Click
        ' Val returns 0 for blank or non-numeric text, so the loop body never runs; with "3" the
        ' plunger offset is set three times, two seconds apart.
        For i As Integer = 1 To Val(txtPlungerQty.Text)
            Yas1.SetPlungerOffset()
            Wait(2.0)
            lblPlungerCount.Text = i
        Next i
    End Sub

    Private Sub btnFabOilers_Click(sender As Object, e As EventArgs) Handles btnFabOilers.Click
        For i As Integer = 1 To Val(txtFabOilerQty.Text)
            ' The stop flag is checked before the outputs turn on, so a stop never leaves an oiler
            ' output switched on.
            If bStopAll = True Then Exit Sub
            Yas1.TurnOnOutput(OIL_TOP)
            Yas1.TurnOnOutput(OIL_FNT)
            Yas1.TurnOnOutput(OIL_BTM)
            ' The back oiler is pulsed only when its output number is not -1.
            If OIL_BACK <> -1 Then Yas1.TurnOnOutput(OIL_BACK)
            ' Each pass holds the outputs on for 0.125 s and then off for 0.25 s, so ten pulses
            ' take about 3.75 s.
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_TOP)
            Yas1.TurnOffOutput(OIL_FNT)
            Yas1.TurnOffOutput(OIL_BTM)
            If OIL_BACK <> -1 Then Yas1.TurnOffOutput(OIL_BACK)
            Wait(0.25)
            lblFabOilerCount.Text = i
        Next
    End Sub

    Private Sub btnSawOiler_Click(sender As Object, e As EventArgs) Handles btnSawOiler.Click
        ' The button colour stores the on or off state: DimGray means off, so a click turns the
        ' output on and paints the button green.
        If btnSawOiler.BackColor = Color.DimGray Then
            btnSawOiler.BackColor = Color.Green
            Yas1.TurnOnOutput(OIL_SAW)
        Else
            btnSawOiler.BackColor = Color.DimGray
            Yas1.TurnOffOutput(OIL_SAW)
        End If
    End Sub

    Private Sub SetTempSettings()
        ' Defaults are reloaded first; any box left blank or at zero then keeps its default,
        ' because only nonzero entries overwrite Vel or accel.
        Load_Defaults(False)

        'Set motor vel/accel from test tab

        'All - Pusher
        If Val(txtPusherVel.Text) <> 0 Then Vel(mPusher) = Val(txtPusherVel.Text)
        If Val(txtPusherAcc.Text) <> 0 Then accel(mPusher) = Val(txtPusherAcc.Text)

        'XY Motors
        If Val(txtXYVel.Text) <> 0 Then
            If mTX <> -1 Then Vel(mTX) = Val(txtXYVel.Text)
            If mFX <> -1 Then Vel(mFX) = Val(txtXYVel.Text)
            If mBX <> -1 Then Vel(mBX) = Val(txtXYVel.Text)
            ' The front and bottom Y axes are set only inside the top-Y check, so when mTY is -1
            ' they keep their defaults even if they exist.
            If mTY <> -1 Then
                If mTY <> -1 Then Vel(mTY) = Val(txtXYVel.Text)
                If mFY <> -1 Then Vel(mFY) = Val(txtXYVel.Text)
                If mBY <> -1 Then Vel(mBY) = Val(txtXYVel.Text)
            End If
            ' The back Y axis is set only when the back X axis exists.
            If mBackX <> -1 Then
                Vel(mBackX) = Val(txtXYVel.Text)
                If mBackY <> -1 Then Vel(mBackY) = Val(txtXYVel.Text)
            End If
        End If

        ' Acceleration is applied with the same axis grouping as the velocity block above.
        If Val(txtXYAcc.Text) <> 0 Then
            If mTX <> -1 Then accel(mTX) = Val(txtXYAcc.Text)
            If mFX <> -1 Then accel(mFX) = Val(txtXYAcc.Text)
            If mBX <> -1 Then accel(mBX) = Val(txtXYAcc.Text)
            If mTY <> -1 Then
                accel(mTY) = Val(txtXYAcc.Text)
                If mFY <> -1 Then accel(mFY) = Val(txtXYAcc.Text)
                If mBY <> -1 Then accel(mBY) = Val(txtXYAcc.Text)
            End If
            If mBackX <> -1 Then
                accel(mBackX) = Val(txtXYAcc.Text)
                If mBackY <> -1 Then accel(mBackY) = Val(txtXYAcc.Text)
            End If
        End If

        'Z Motors
        If Val(txtZVel.Text) <> 0 Then
            If mTZ <> -1 Then Vel(mTZ) = Val(txtZVel.Text)
            If mFZ <> -1 Then Vel(mFZ) = Val(txtZVel.Text)
            If mBZ <> -1 Then Vel(mBZ) = Val(txtZVel.Text)
            If mBackZ <> -1 Then Vel(mBackZ) = Val(txtZVel.Text)
        End If

        If Val(txtZAcc.Text) <> 0 Then
            If mTZ <> -1 Then accel(mTZ) = Val(txtZAcc.Text)
            If mFZ <> -1 Then accel(mFZ) = Val(txtZAcc.Text)
            If mBZ <> -1 Then accel(mBZ) = Val(txtZAcc.Text)
            If mBackZ <> -1 Then accel(mBackZ) = Val(txtZAcc.Text)
        End If

        'Stroke and Angle
        If mStroke <> -1 Then
            ' Both stroke motors, when present, take the same velocity and acceleration from the
            ' one pair of stroke boxes.
            If Val(txtStrokeVel.Text) <> 0 Then Vel(mStroke) = Val(txtStrokeVel.Text)
            If Val(txtStrokeAcc.Text) <> 0 Then accel(mStroke) = Val(txtStrokeAcc.Text)
        End If

        If mStroke2 <> -1 Then
            If Val(txtStrokeVel.Text) <> 0 Then Vel(mStroke2) = Val(txtStrokeVel.Text)
            If Val(txtStrokeAcc.Text) <> 0 Then accel(mStroke2) = Val(txtStrokeAcc.Text)
        End If

        If mMiter <> -1 Then
            If Val(txtAngleVel.Text) <> 0 Then Vel(mMiter) = Val(txtAngleVel.Text)
            If Val(txtAngleAcc.Text) <> 0 Then accel(mMiter) = Val(txtAngleAcc.Text)
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick reads the velocity of all four drills and shows it unformatted.
        lblTopRPM.Text = Yas1.YasReadVelocity(DRILL_TOP)
        lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_FNT)
        lblBottomRPM.Text = Yas1.YasReadVelocity(DRILL_BTM)
        lblBackRPM.Text = Yas1.YasReadVelocity(DRILL_BACK)
    End Sub

    Private Sub btnTopDrill_Click(sender As Object, e As EventArgs) Handles btnTopDrill.Click
        ' A reading above 1 counts as running, so the click stops the drill; otherwise it starts
        ' at the rate typed in the box. The drill is passed as the number 1 here, not as
        ' DRILL_TOP.
        If Yas1.YasReadVelocity(DRILL_TOP) > 1 Then
            Yas1.Drill_OFF(1)
        Else
            Yas1.Drill_ON(1, Val(txtTopDrill.Text), True)
        End If
    End Sub

    Private Sub btnFrontDrill_Click(sender As Object, e As EventArgs) Handles btnFrontDrill.Click
        ' Same toggle as the top drill, using number 2 and the front velocity reading.
        If Yas1.YasReadVelocity(DRILL_FNT) > 1 Then
            Yas1.Drill_OFF(2)
        Else
            Yas1.Drill_ON(2, Val(txtFrontDrill.Text), True)
        End If
    End Sub


    Private Sub btnBottomDrill_Click(sender As Object, e As EventArgs) Handles btnBottomDrill.Click
        ' Same toggle, using number 3 and the bottom velocity reading.
        If Yas1.YasReadVelocity(DRILL_BTM) > 1 Then
            Yas1.Drill_OFF(3)
        Else
            Yas1.Drill_ON(3, Val(txtBottomDrill.Text), True)
        End If
    End Sub

    Private Sub btnBackDrill_Click(sender As Object, e As EventArgs) Handles btnBackDrill.Click
        ' Same toggle, using number 4 and the back velocity reading.
        If Yas1.YasReadVelocity(DRILL_BACK) > 1 Then
            Yas1.Drill_OFF(4)
        Else
            Yas1.Drill_ON(4, Val(txtBackDrill.Text), True)
        End If
    End Sub

    Private Sub btnTopOiler_Click(sender As Object, e As EventArgs) Handles btnTopOiler.Click
        ' Pulses only the top oiler, with the same 0.125 s on and 0.25 s off timing and stop check
        ' as the combined oiler loop.
        For i As Integer = 1 To Val(txtTopOilerQty.Text)
            If bStopAll = True Then Exit Sub
            Yas1.TurnOnOutput(OIL_TOP)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_TOP)
            Wait(0.25)
            lblTopOilerCount.Text = i
        Next i
    End Sub

    Private Sub btnFrontOiler_Click(sender As Object, e As EventArgs) Handles btnFrontOiler.Click
        For i As Integer = 1 To Val(txtFrontOilerQty.Text)
            If bStopAll = True Then Exit Sub
            Yas1.TurnOnOutput(OIL_FNT)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_FNT)
            Wait(0.25)
            lblFrontOilerCount.Text = i
        Next i
    End Sub

    Private Sub btnBottomOiler_Click(sender As Object, e As EventArgs) Handles btnBottomOiler.Click
        For i As Integer = 1 To Val(txtBottomOilerQty.Text)
            If bStopAll = True Then Exit Sub
            Yas1.TurnOnOutput(OIL_BTM)
            Wait(0.125)
            Yas1.TurnOffOutput(OIL_BTM)
            Wait(0.25)
            lblBotOilerCount.Text = i
        Next i
    End Sub

End Class
