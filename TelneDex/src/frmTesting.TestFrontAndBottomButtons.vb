' Runs repeated motion test cycles on two groups of axes from the testing form, with one click
' handler for each group. Both handlers follow the same path: check that the motors are homed,
' call SetTempSettings, move the pusher to Backup and each other listed axis to 0.125, then repeat
' a stroke pattern as many times as the matching quantity box asks. After every move they poll
' Stop_Button(0) and the shared SystemHalt flag, and they check bStopAll at the top of each cycle,
' leaving early when any of these is set. While a test runs, the form is disabled, frmMain shows a
' wait cursor and the button shows TESTING... in red, and each exit path puts these back.
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Front test: after the shared setup, each cycle centres the axis in mFY (if present), runs
    ''' mFX out to 0.125 short of its MaxDim and back home, sweeps mFY and then mFZ between limits
    ''' kept 0.125 inside MinDim and MaxDim, and then records the cycle in lblFrontCount.
    ''' </summary>
    Private Sub btnTestFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestFront.Click
        ' Any runtime error in the handler, including one raised inside a motion call, jumps to
        ' Err_Exit, which restores the form and reports the error text.
        On Error GoTo Err_Exit
        Dim n As Integer

        frmMain.Cursor = Cursors.WaitCursor
        ' The form stays disabled for the whole run so a second click cannot start another test
        ' while this one is still moving. Every exit below turns it back on.
        Me.Enabled = False

        ' If homing fails, the handler returns before the button is recoloured, so only the
        ' enabled state and cursor need restoring here.
        If CheckForHomedMotors("FRONT", False) = False Then
            CALTENIX.OPTMSG("UNABLE TO HOME ALL MOTORS", False)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        SetTempSettings()

        btnTestFront.Text = "TESTING..."
        btnTestFront.BackColor = Color.Red

        ' The pusher is sent to Backup and every other axis to 0.125 before cycling, so each cycle
        ' starts from a known position.
        Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
        ' A stop here leaves at once without clearing SystemHalt. A halt is cleared before leaving
        ' so that the next test does not stop on its first check.
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestFront.Text = "TEST FRONT"
            btnTestFront.BackColor = Color.DimGray
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            btnTestFront.Text = "TEST FRONT"
            btnTestFront.BackColor = Color.DimGray
            GoTo endFront
        End If
        Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront

        ' With bHasSharedFrontDrill set, mFX is sent to 12.0 and mBX is not moved. Otherwise mFX
        ' goes to 0.125 and mBX is sent to its home position.
        If bHasSharedFrontDrill Then
            Yas1.SMMove(12.0, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endFront
            If SystemHalt Then SystemHalt = False : GoTo endFront
        Else
            Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endFront
            If SystemHalt Then SystemHalt = False : GoTo endFront
            Yas1.SMMoveAxisToHomePosition(mBX, 0)
            If Stop_Button(0) Then GoTo endFront
            If SystemHalt Then SystemHalt = False : GoTo endFront
        End If

        Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mTY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mBY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront
        Yas1.SMMove(0.125, mBackY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endFront
        If SystemHalt Then SystemHalt = False : GoTo endFront

        ' The bound comes from txtFrontQty through NullCheckNum and Val, and is read once when the
        ' loop starts. A blank or zero quantity runs no cycles but still leaves through endFront.
        For n = 1 To Val(NullCheckNum(txtFrontQty.Text, 0))

            ' bStopAll is only read here, so setting it mid-cycle takes effect at the start of the
            ' next cycle unless a stop or halt ends the cycle sooner.
            If bStopAll Then GoTo endFront

            ' An axis variable equal to -1 is treated as absent, so every mFY move is skipped and
            ' the cycle runs only the X and Z strokes.
            If mFY <> -1 Then
                ' Centres the axis before the X stroke. For example, a MaxDim of 10 gives a target
                ' of 5.
                Yas1.SMMove(MaxDim(mFY) / 2, mFY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    GoTo endFront
                End If
            End If
            ' Stops 0.125 short of the upper limit. For example, a MaxDim of 24 gives 23.875. The
            ' return leg uses the home move instead of a MinDim target.
            Yas1.SMMove(MaxDim(mFX) - 0.125, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                GoTo endFront
            End If
            Yas1.SMMoveAxisToHomePosition(mFX, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                GoTo endFront
            End If

            If mFY <> -1 Then
                ' The Y sweep runs from MaxDim - 0.125 to MinDim + 0.125. For example, limits 0
                ' and 10 give targets 9.875 and then 0.125.
                Yas1.SMMove(MaxDim(mFY) - 0.125, mFY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    GoTo endFront
                End If
                Yas1.SMMove(MinDim(mFY) + 0.125, mFY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestFront.Text = "TEST FRONT"
                    btnTestFront.BackColor = Color.DimGray
                    GoTo endFront
                End If
            End If

            'Z-Axis
            Yas1.SMMove(MaxDim(mFZ) - 0.125, mFZ, False, False, 0, False, False, 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                GoTo endFront
            End If
            ' The Z stroke uses the same 0.125 inset at both ends as the Y sweep.
            Yas1.SMMove(MinDim(mFZ) + 0.125, mFZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestFront.Text = "TEST FRONT"
                btnTestFront.BackColor = Color.DimGray
                GoTo endFront
            End If
            ' Written only after the whole cycle finishes, so the label shows the number of
            ' completed cycles, not cycles started.
            lblFrontCount.Text = n
        Next

' Normal end of the loop, and the target of every halt and bStopAll exit. The early Exit Sub paths
' above repeat the same restore themselves.
endFront:
        btnTestFront.Text = "TEST FRONT"
        btnTestFront.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
' Reached only through On Error. It restores the same state as endFront and then passes
' Err.Description to SafelyDisplayError.
Err_Exit:
        btnTestFront.Text = "TEST FRONT"
        btnTestFront.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Bottom test: uses the same homing check, setup moves and stop handling as the front test,
    ''' but each cycle sweeps mBX between its inset limits, sweeps mBY (if present), parks mBX at
    ''' half of MaxDim, sweeps mBZ, and then records the cycle in lblBottomCount.
    ''' </summary>
    Private Sub btnTestBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestBottom.Click
        On Error GoTo Err_Exit
        Dim n As Integer

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The "BOTTOM" argument selects which motors CheckForHomedMotors examines. Failure returns
        ' before the button changes, as in the front test.
        If CheckForHomedMotors("BOTTOM", False) = False Then
            CALTENIX.OPTMSG("UNABLE TO HOME ALL MOTORS", False)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        SetTempSettings()
        btnTestBottom.Text = "TESTING..."
        btnTestBottom.BackColor = Color.Red

        Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestBottom.Text = "TEST BOTTOM"
            btnTestBottom.BackColor = Color.DimGray
            Exit Sub
        End If
        If SystemHalt Then
            SystemHalt = False
            btnTestBottom.Text = "TEST BOTTOM"
            btnTestBottom.BackColor = Color.DimGray
            GoTo endBottom
        End If
        Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom

        ' This setup block matches the front test line for line, including the
        ' bHasSharedFrontDrill branch, so both tests start from the same positions.
        If bHasSharedFrontDrill Then
            Yas1.SMMove(12.0, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endBottom
            If SystemHalt Then SystemHalt = False : GoTo endBottom
        Else
            Yas1.SMMove(0.125, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endBottom
            If SystemHalt Then SystemHalt = False : GoTo endBottom
            Yas1.SMMoveAxisToHomePosition(mBX, 0)
            If Stop_Button(0) Then GoTo endBottom
            If SystemHalt Then SystemHalt = False : GoTo endBottom
        End If

        Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mTY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mBY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom
        Yas1.SMMove(0.125, mBackY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBottom
        If SystemHalt Then SystemHalt = False : GoTo endBottom

        ' The cycle count comes from txtBottomQty and is read once at loop start. Zero or a blank
        ' entry skips the loop.
        For n = 1 To Val(NullCheckNum(txtBottomQty.Text, 0))

            ' Checked once per cycle. A bStopAll set during a cycle waits until the next pass
            ' unless a stop or halt comes first.
            If bStopAll Then GoTo endBottom

            'X-Axis
            Yas1.SMMove(MaxDim(mBX) - 0.125, mBX, False, False, 0, False, False, 0)
            ' As in the front test, a stop exits at once without clearing SystemHalt, while a halt
            ' clears the flag and goes to endBottom.
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                GoTo endBottom
            End If
            ' Unlike the front X stroke, the return leg targets MinDim + 0.125 rather than the
            ' home position.
            Yas1.SMMove(MinDim(mBX) + 0.125, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                GoTo endBottom
            End If

            ' With mBY equal to -1, the Y sweep is skipped and the cycle goes straight to centring
            ' mBX.
            If mBY <> -1 Then
                Yas1.SMMove(MaxDim(mBY) - 0.125, mBY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestBottom.Text = "TEST BOTTOM"
                    btnTestBottom.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestBottom.Text = "TEST BOTTOM"
                    btnTestBottom.BackColor = Color.DimGray
                    GoTo endBottom
                End If
                Yas1.SMMove(MinDim(mBY) + 0.125, mBY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestBottom.Text = "TEST BOTTOM"
                    btnTestBottom.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestBottom.Text = "TEST BOTTOM"
                    btnTestBottom.BackColor = Color.DimGray
                    GoTo endBottom
                End If
            End If
            ' Leaves mBX at the middle of its travel before the Z stroke. For example, a MaxDim of
            ' 30 gives 15.
            Yas1.SMMove(MaxDim(mBX) / 2, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                GoTo endBottom
            End If

            'Z-Axis
            Yas1.SMMove(MaxDim(mBZ) - 0.125, mBZ, False, False, 0, False, False, 0)

            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                GoTo endBottom
            End If
            ' After this move the Z axis rests 0.125 above its lower limit until the next cycle or
            ' the end of the test.
            Yas1.SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBottom.Text = "TEST BOTTOM"
                btnTestBottom.BackColor = Color.DimGray
                GoTo endBottom
            End If
            ' Updated only after all moves in the cycle succeed, so an interrupted cycle is not
            ' counted.
            lblBottomCount.Text = n
        Next

' Shared exit for completed runs, halts and bStopAll. It returns the button to its idle text and
' colour and re-enables the form.
endBottom:
        btnTestBottom.Text = "TEST BOTTOM"
        btnTestBottom.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
' The error path restores the same UI state as endBottom before showing the error, so the form is
' not left disabled after a failed move.
Err_Exit:
        btnTestBottom.Text = "TEST BOTTOM"
        btnTestBottom.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
