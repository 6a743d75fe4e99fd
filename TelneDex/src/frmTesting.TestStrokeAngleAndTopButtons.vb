' Runs three operator-started test routines that repeatedly move machine axes through Yas1: the
' saw stroke, the miter angle, and the top-head axes, each repeated a number of times typed into a
' text box. Each handler disables the form, checks that the named motor group is homed, calls
' SetTempSettings, marks its button red, and then runs its moves. After every move it polls
' Stop_Button(0) and the shared SystemHalt flag, clearing SystemHalt when it acts on it, and it
' checks bStopAll at the start of each cycle. Each exit path re-enables the form and restores the
' main form's cursor. Runtime errors jump to errHandler, which resets the UI and reports
' Err.Description.
Imports TelneDexDB.DBS
Imports BELLENO_UTIL

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub btnTestStroke_Click(sender As Object, e As EventArgs) Handles btnTestStroke.Click
        Dim I As Integer
        Dim C As Integer

        ' Any runtime error from here on, including one raised inside a Yas1 motion call, jumps to
        ' errHandler so the form is not left disabled with a wait cursor.
        On Error GoTo errHandler

        frmMain.Cursor = Cursors.WaitCursor
        ' Disabling the whole form keeps the operator from starting another test or editing the
        ' quantities while this one runs.
        Me.Enabled = False

        ' The "SAW" group must be homed before any motion. On failure the sub returns before the
        ' button text or color has changed, so only the form state and the cursor need restoring.
        If CheckForHomedMotors("SAW") = False Then
            OPTMSG("UNABLE TO HOME ALL MOTORS")
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            Exit Sub
        End If

        SetTempSettings()

        btnTestStroke.Text = "TESTING..."
        btnTestStroke.BackColor = Color.Red

        ' The pusher is moved to Backup before the saw is clamped. A stop or halt here jumps to
        ' endStroke, which skips ClampSawOff because the clamp has not been turned on yet.
        Yas1.SMMove(Backup, mPusher)
        If Stop_Button(0) = True Then
            GoTo endStroke
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endStroke
        End If

        ' Once the clamp is on, every early exit goes to stopStroke rather than endStroke, so the
        ' clamp is released however the test ends.
        Yas1.ClampSawON()
        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            btnTestStroke.Text = "TEST STROKE"
            btnTestStroke.BackColor = Color.DimGray

            GoTo stopStroke
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo stopStroke
        End If

        ' An mStroke value of -1 means there is no stroke motor axis. In that case the Else branch
        ' makes the stroke by switching the SAW_EXTEND output and waiting on the SAW_IS_HIGH and
        ' SAW_IS_DOWN inputs instead of calling SMMove.
        If mStroke <> -1 Then
            ' Val reads only the numeric prefix of the text, so "3x" gives 3 cycles and text with
            ' no leading number gives 0. With 0 the loop body never runs and control falls through
            ' to stopStroke, which unclamps the saw. A fractional count is rounded when it is
            ' converted to the Integer loop bound.
            For C = 1 To Val(NullCheckNum(txtStrokeQty.Text))
                If bStopAll = True Then
                    GoTo stopStroke
                End If

                ' The stroke axis travels to 0.125 short of its maximum and later to 0.125 past
                ' its minimum, so it never reaches either end. For example, with MaxDim 48 and
                ' MinDim 0 it moves between 47.875 and 0.125.
                Yas1.SMMove(MaxDim(mStroke) - 0.125, mStroke)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default

                    btnTestStroke.Text = "TEST STROKE"
                    btnTestStroke.BackColor = Color.DimGray
                    GoTo stopStroke
                End If

                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo stopStroke
                End If

                ' When a second stroke axis exists (mStroke2 not -1), one cycle runs in this
                ' order: stroke to max, stroke2 to max, stroke to min, stroke2 to min.
                If mStroke2 <> -1 Then
                    If bStopAll = True Then
                        GoTo stopStroke
                    End If

                    Yas1.SMMove(MaxDim(mStroke2) - 0.125, mStroke2)
                    If Stop_Button(0) = True Then
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default

                        btnTestStroke.Text = "TEST STROKE"
                        btnTestStroke.BackColor = Color.DimGray
                        GoTo stopStroke
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo stopStroke
                    End If
                End If

                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default

                    btnTestStroke.Text = "TEST STROKE"
                    btnTestStroke.BackColor = Color.DimGray
                    GoTo stopStroke
                End If

                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo stopStroke
                End If
                ' The count label is updated after the first axis returns and again after the
                ' second axis returns, so it shows the number of completed cycles.
                lblStrokeCount.Text = C

                If mStroke2 <> -1 Then
                    Yas1.SMMove(MinDim(mStroke2) + 0.125, mStroke2)
                    If Stop_Button(0) = True Then
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default

                        btnTestStroke.Text = "TEST STROKE"
                        btnTestStroke.BackColor = Color.DimGray
                        GoTo stopStroke
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo stopStroke
                    End If
                    lblStrokeCount.Text = C
                End If
            Next C
        Else
            For I = 1 To Val(NullCheckNum(txtStrokeQty.Text))
                If bStopAll = True Then
                    GoTo stopStroke
                End If

                ' The output stays on until the SAW_IS_HIGH input reports. The wait loop ends only
                ' on that input, on the stop button, or on SystemHalt.
                Yas1.TurnOnOutput(SAW_EXTEND)
                Do Until Yas1.SAW_IS_HIGH
                    If Stop_Button(0) = True Then
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default

                        btnTestStroke.Text = "TEST STROKE"
                        btnTestStroke.BackColor = Color.DimGray
                        GoTo stopStroke
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo stopStroke
                    End If
                Loop

                ' Wait(5) pauses after the saw reaches the top and again after it comes down,
                ' before the next step.
                Wait(5)

                Yas1.TurnOffOutput(SAW_EXTEND)
                ' Turning the output off retracts the saw. The loop then waits for the SAW_IS_DOWN
                ' input before the cycle is counted.
                Do Until Yas1.SAW_IS_DOWN
                    If Stop_Button(0) = True Then
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default

                        btnTestStroke.Text = "TEST STROKE"
                        btnTestStroke.BackColor = Color.DimGray
                        GoTo stopStroke
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo stopStroke
                    End If
                Loop

                Wait(5)
                lblStrokeCount.Text = I
            Next
        End If

        ' The saw is unclamped here, after the last cycle or when the test is stopped.
stopStroke:
        Yas1.ClampSawOff()
' Control reaches this label directly only when the test was stopped before ClampSawON. Every
' later path passes through stopStroke first.
endStroke:

        btnTestStroke.Text = "TEST STROKE"
        btnTestStroke.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

errHandler:
        btnTestStroke.Text = "TEST STROKE"
        btnTestStroke.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        ' The clamp is released here as well because an error can occur after ClampSawON. The call
        ' also runs when the error happened before the clamp was turned on.
        Yas1.ClampSawOff()

        ' The message comes from Err.Description after On Error GoTo has routed control here.
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTestAngle_Click(sender As Object, e As EventArgs) Handles btnTestAngle.Click
        Dim C As Integer
        Dim strMsg As String

        On Error GoTo errHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The angle test checks the same "SAW" motor group as the stroke test.
        If CheckForHomedMotors("SAW") = False Then
            strMsg = "UNABLE TO HOME ALL MOTORS"
            OPTMSG(strMsg)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            Exit Sub
        End If

        SetTempSettings()

        btnTestAngle.Text = "TESTING..."
        btnTestAngle.BackColor = Color.Red

        ' The stroke axis is first brought to 0.125 before the miter moves. A stop here resets the
        ' UI and returns at once, while a halt goes through endAngle.
        Yas1.SMMove(0.125, mStroke)
        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            btnTestAngle.Text = "TEST ANGLE"
            btnTestAngle.BackColor = Color.DimGray
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endAngle
        End If

        ' Each cycle swings the miter axis from 45 to 135. The count comes from txtAngleQty and
        ' follows the same Val rules as the stroke quantity, so 0 skips straight to the 90 move.
        For C = 1 To Val(NullCheckNum(txtAngleQty.Text))
            If bStopAll = True Then
                GoTo endAngle
            End If

            Yas1.SMMove(45, mMiter)
            ' On the stop button the handler resets the UI and exits in place. SystemHalt and
            ' bStopAll instead jump to endAngle. Either way the miter is left where it stopped and
            ' does not return to 90.
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestAngle.Text = "TEST ANGLE"
                btnTestAngle.BackColor = Color.DimGray
                Exit Sub
            End If

            If SystemHalt = True Then
                SystemHalt = False
                GoTo endAngle
            End If

            Yas1.SMMove(135, mMiter)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestAngle.Text = "TEST ANGLE"
                btnTestAngle.BackColor = Color.DimGray
                Exit Sub
            End If

            If SystemHalt = True Then
                SystemHalt = False
                GoTo endAngle
            End If
            lblAngleCount.Text = C
        Next C

        ' After the last cycle the miter is parked at 90. This move runs only when the loop
        ' finishes without a stop or halt.
        Yas1.SMMove(90, mMiter)
        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            btnTestAngle.Text = "TEST ANGLE"
            btnTestAngle.BackColor = Color.DimGray
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endAngle
        End If

endAngle:
        btnTestAngle.Text = "TEST ANGLE"
        btnTestAngle.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

errHandler:
        btnTestAngle.Text = "TEST ANGLE"
        btnTestAngle.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTestTop_Click(sender As Object, e As EventArgs) Handles btnTestTop.Click
        Dim C As Integer
        Dim strMsg As String

        On Error GoTo errHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The top test checks the "TOP" motor group rather than "SAW".
        If CheckForHomedMotors("TOP") = False Then
            strMsg = "UNABLE TO HOME ALL MOTORS"
            OPTMSG(strMsg)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            Exit Sub
        End If

        SetTempSettings()

        btnTestTop.Text = "TESTING..."
        btnTestTop.BackColor = Color.Red

        ' The pusher goes to Backup first, as in the stroke test. A stop here resets the UI and
        ' exits, while a halt resets the button and jumps to endTop.
        Yas1.SMMove(Backup, mPusher)
        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default

            btnTestTop.Text = "TEST TOP"
            btnTestTop.BackColor = Color.DimGray
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False

            btnTestTop.Text = "TEST TOP"
            btnTestTop.BackColor = Color.DimGray
            GoTo endTop
        End If

        ' Before cycling, each top-head axis is brought to 0.125 one at a time: BZ, TZ, FX, then
        ' BX (only without a shared front drill), BackX, TX, FZ, BackZ, TY, BY, FY, BackY. A stop
        ' or halt after any of these moves leaves the remaining axes unmoved.
        Yas1.SMMove(0.125, mBZ)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mTZ)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        ' Both branches move mFX to 0.125. Only the branch without a shared front drill also sends
        ' mBX to its home position.
        If bHasSharedFrontDrill = True Then
            Yas1.SMMove(0.125, mFX)
            If Stop_Button(0) = True Then
                GoTo endTop
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo endTop
            End If
        Else
            Yas1.SMMove(0.125, mFX)
            If Stop_Button(0) = True Then
                GoTo endTop
            End If

            If SystemHalt = True Then
                SystemHalt = False
                GoTo endTop
            End If

            Yas1.SMMoveAxisToHomePosition(mBX)
            If Stop_Button(0) = True Then
                GoTo endTop
            End If

            If SystemHalt = True Then
                SystemHalt = False
                GoTo endTop
            End If
        End If

        Yas1.SMMove(0.125, mBackX)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mTX)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mFZ)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mBackZ)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mTY)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mBY)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mFY)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        Yas1.SMMove(0.125, mBackY)
        If Stop_Button(0) = True Then
            GoTo endTop
        End If

        If SystemHalt = True Then
            SystemHalt = False
            GoTo endTop
        End If

        ' One cycle runs TX to max and min, then TY to max and min when mTY is not -1, then TX to
        ' mid-travel, then TZ to max and min. As in the other tests, each end point stays 0.125
        ' inside the axis range.
        For C = 1 To Val(NullCheckNum(txtTopQty.Text))
            If bStopAll = True Then
                GoTo endTop
            End If

            ' Inside the loop, a stop resets the UI and returns at once, leaving the axes where
            ' they are. A halt resets the button and jumps to endTop.
            Yas1.SMMove(MaxDim(mTX) - 0.125, mTX)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                Exit Sub
            End If

            If SystemHalt = True Then
                SystemHalt = False

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                GoTo endTop
            End If

            Yas1.SMMove(MinDim(mTX) + 0.125, mTX)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                Exit Sub
            End If

            If SystemHalt = True Then
                SystemHalt = False

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                GoTo endTop
            End If

            ' An mTY value of -1 means there is no TY axis, so the Y sweep is skipped and the
            ' cycle goes straight to the TX mid-travel move.
            If mTY <> -1 Then
                Yas1.SMMove(MaxDim(mTY) - 0.125, mTY)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default

                    btnTestTop.Text = "TEST TOP"
                    btnTestTop.BackColor = Color.DimGray
                    Exit Sub
                End If

                If SystemHalt = True Then
                    SystemHalt = False

                    btnTestTop.Text = "TEST TOP"
                    btnTestTop.BackColor = Color.DimGray
                    GoTo endTop
                End If

                Yas1.SMMove(MinDim(mTY) + 0.125, mTY)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default

                    btnTestTop.Text = "TEST TOP"
                    btnTestTop.BackColor = Color.DimGray
                    Exit Sub
                End If

                If SystemHalt = True Then
                    SystemHalt = False

                    btnTestTop.Text = "TEST TOP"
                    btnTestTop.BackColor = Color.DimGray
                    GoTo endTop
                End If
            End If

            ' TX is centred at half its MaxDim before TZ runs its full stroke. For example, with
            ' MaxDim 60 the head moves to 30 and then TZ travels.
            Yas1.SMMove(MaxDim(mTX) / 2, mTX)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                GoTo endTop
            End If

            Yas1.SMMove(MaxDim(mTZ) - 0.125, mTZ)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                GoTo endTop
            End If

            Yas1.SMMove(MinDim(mTZ) + 0.125, mTZ)
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default

                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                btnTestTop.Text = "TEST TOP"
                btnTestTop.BackColor = Color.DimGray
                GoTo endTop
            End If
            ' The count label is updated only after the TZ return move, so it reflects completed
            ' cycles.
            lblTopCount.Text = C
        Next C

endTop:
        btnTestTop.Text = "TEST TOP"
        btnTestTop.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub

errHandler:
        btnTestTop.Text = "TEST TOP"
        btnTestTop.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        ' The error handler only resets the UI and reports the error. Unlike the stroke test, it
        ' issues no motion or output command.
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
