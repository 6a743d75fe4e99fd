' Exercises the back-unit axes from the testing form. It first confirms that all motors can be
' homed, then parks the pusher and moves every other axis near its start. It then sweeps the back
' X axis, the optional Y axis and the Z axis between points 0.125 inside their MinDim and MaxDim
' limits, as many times as txtBackQty asks. After each motion it polls Stop_Button(0) and the
' shared SystemHalt flag, and either one ends the run. The form stays disabled and frmMain shows a
' wait cursor for the whole run, so every exit path, including the error handler, restores the
' button caption, colour, form enablement and cursor.
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub btnTestBack_Click(sender As Object, e As EventArgs) Handles btnTestBack.Click
        ' Any runtime error from here on jumps to ErrorHandler, which restores the UI before
        ' reporting the error.
        On Error GoTo ErrorHandler
        Dim i As Integer

        ' The form is disabled before the homing check so the test cannot be started twice while
        ' it runs; each early exit below has to undo both this and the cursor change.
        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' A False result aborts before any motion, and the UI is restored by hand here because
        ' this path does not go through endBack.
        If Not CheckForHomedMotors("BACK", False) Then
            Dim msg As String = "UNABLE TO HOME ALL MOTORS"
            OPTMSG(msg, False)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        SetTempSettings()

        btnTestBack.Text = "TESTING..."
        btnTestBack.BackColor = Color.Red

        ' A stop after this move exits directly rather than through endBack, but both paths
        ' restore the same caption, colour, enablement and cursor.
        Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestBack.Text = "TEST BACK"
            btnTestBack.BackColor = Color.DimGray
            Exit Sub
        End If
        ' SystemHalt is shared state, so it is cleared before jumping; otherwise the next test
        ' would see the old halt at its first check.
        If SystemHalt Then
            SystemHalt = False
            btnTestBack.Text = "TEST BACK"
            btnTestBack.BackColor = Color.DimGray
            GoTo endBack
        End If

        ' Set-up moves: each of these axes goes to 0.125 in turn, with a stop and halt check after
        ' each, before any back axis is swept.
        Yas1.SMMove(0.125, mBZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        ' With a shared front drill, mFX is left where it is rather than homed.
        If Not bHasSharedFrontDrill Then
            Yas1.SMMoveAxisToHomePosition(mFX, 0.125)
            If Stop_Button(0) Then GoTo endBack
            If SystemHalt Then
                SystemHalt = False
                GoTo endBack
            End If
        End If

        Yas1.SMMove(0.125, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        If bHasDoorMachineCabinet Then
            '-- JUST MOVE THE TUNNELS OUT OF THE WAY, DO NOT HOME THEM
            Yas1.SMMove(10, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endBack
            If SystemHalt Then
                SystemHalt = False
                GoTo endBack
            End If
            ' Neither this move nor the mBX homing in the other branch has its own SystemHalt
            ' check; the check after the If block catches a halt from either branch.
            Yas1.SMMove(10, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endBack
        Else
            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo endBack
            If SystemHalt Then
                SystemHalt = False
                GoTo endBack
            End If
            Yas1.SMMoveAxisToHomePosition(mBX, 0)
            If Stop_Button(0) Then GoTo endBack
        End If

        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mTY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mBY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mFY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If

        Yas1.SMMove(0.125, mBackY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then GoTo endBack
        If SystemHalt Then
            SystemHalt = False
            GoTo endBack
        End If


        ' The cycle count is read from txtBackQty. For example, "3" gives three full sweeps and
        ' leaves lblBackCount at 3, while 0 runs no cycles but still reaches the retraction after
        ' the loop.
        For i = 1 To Val(NullCheckNum(txtBackQty.Text, 0))
            'CANCEL BUTTON
            If bStopAll Then GoTo endBack

            ' Each target sits 0.125 inside the limit. For example, a MaxDim of 48 sends the axis
            ' to 47.875, and a MinDim of 0 brings it back to 0.125. A set bStopAll, checked just
            ' above, leaves through endBack instead, which skips the retraction after the loop.
            Yas1.SMMove(MaxDim(mBackX) - 0.125, mBackX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                GoTo endBack
            End If

            Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                GoTo endBack
            End If

            ' An mBackY of -1 skips the Y sweep, and the retraction after the loop makes the same
            ' test.
            If mBackY <> -1 Then
                Yas1.SMMove(MaxDim(mBackY) - 0.125, mBackY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestBack.Text = "TEST BACK"
                    btnTestBack.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestBack.Text = "TEST BACK"
                    btnTestBack.BackColor = Color.DimGray
                    GoTo endBack
                End If
                Yas1.SMMove(MinDim(mBackY) + 0.125, mBackY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestBack.Text = "TEST BACK"
                    btnTestBack.BackColor = Color.DimGray
                    Exit Sub
                End If
                If SystemHalt Then
                    SystemHalt = False
                    btnTestBack.Text = "TEST BACK"
                    btnTestBack.BackColor = Color.DimGray
                    GoTo endBack
                End If
            End If

            ' Z is swept last in each cycle, after X and Y have both returned to their
            ' minimum-side points.
            Yas1.SMMove(MaxDim(mBackZ) - 0.125, mBackZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                GoTo endBack
            End If

            Yas1.SMMove(MinDim(mBackZ) + 0.125, mBackZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                Exit Sub
            End If
            If SystemHalt Then
                SystemHalt = False
                btnTestBack.Text = "TEST BACK"
                btnTestBack.BackColor = Color.DimGray
                GoTo endBack
            End If

            ' The label is updated only after a full cycle, so an aborted run shows the last
            ' completed count.
            lblBackCount.Text = CStr(i)
        Next

        '-- BACK IS DONE WE CAN GET OUT OF THEM WAY!
        If bHasDoorMachineCabinet Then
            ' Only machines with a door cabinet get this retraction. The back axes return to their
            ' minimum-side points and mTX goes from the 10 used in set-up back to 0.125. mBX is
            ' homed unless the front drill is shared.
            Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)

            Yas1.SMMove(MinDim(mBackZ) + 0.125, mBackZ, False, False, 0, False, False, 0)

            If mBackY <> -1 Then Yas1.SMMove(MinDim(mBackY) + 0.125, mBackY, False, False, 0, False, False, 0)

            Yas1.SMMove(0.125, mTX, False, False, 0, False, False, 0)
            If Not bHasSharedFrontDrill Then
                Yas1.SMMoveAxisToHomePosition(mBX, 0)
            End If
        End If

' A normal finish and every halted path that used GoTo land here to restore the UI.
endBack:
        btnTestBack.Text = "TEST BACK"
        btnTestBack.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

' Restores the UI the same way endBack does, then shows Err.Description through
' SafelyDisplayError.
ErrorHandler:
        btnTestBack.Text = "TEST BACK"
        btnTestBack.BackColor = Color.DimGray
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
