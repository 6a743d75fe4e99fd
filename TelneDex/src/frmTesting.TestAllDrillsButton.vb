' Runs a repeated stroke test of every drill axis for the number of cycles typed into
' txtDrillsQty. The handler first requires all motors to be homed. It then applies SetTempSettings
' and parks each axis near its origin. Each cycle drives the top/bottom X, Y and Z axes and the
' front and back axes between points 0.125 inside their MinDim and MaxDim limits, pairing axes
' through SMDualMove where two move together. After every motion call it polls Stop_Button(0) and
' then SystemHalt, and either one ends the run with the form, cursor and button restored.
Imports System.IO.Ports
Imports System.Object
Imports System.Math
Imports System.ComponentModel
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    Private Sub btnTestAllDrills_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestAllDrills.Click
        ' Any runtime error raised after this point jumps to ExceptionHandler, which restores the
        ' UI and reports Err.Description. It is the only cleanup for errors, because no other part
        ' of the handler catches them.
        On Error GoTo ExceptionHandler
        ' The wait cursor is set on frmMain rather than on this form. Disabling this form stops
        ' its other controls from starting an action while the test runs.
        frmMain.Cursor = Cursors.WaitCursor
        Enabled = False
        Dim i As Integer
        Dim H_Err As String
        ' All four named motor groups must report as homed before anything moves. On failure the
        ' run stops before the button changes to its testing look, so only Enabled and the cursor
        ' need restoring here.
        If Not CheckForHomedMotors("TOP, FRONT, BOTTOM, BACK", False) Then
            H_Err = "UNABLE TO HOME ALL MOTORS"
            OPTMSG(H_Err, False)
            Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Called only after the homing check passes, so a refused run never applies these
        ' settings.
        SetTempSettings()
        ' The red TESTING button serves as the run indicator, and every restore path sets it back
        ' to "TEST ALL DRILLS" on DimGray.
        btnTestAllDrills.Text = "TESTING..."
        btnTestAllDrills.BackColor = Color.Red
        ' The pusher goes to Backup before any drill axis moves. This check and every setup
        ' exit after it also restore the button text and colour.
        Yas1.SMMove(Backup, mPusher, False, False, 0, False, False, 0)
        ' Every motion call is followed by this two-step check. Stop_Button(0) is tested first and
        ' exits without touching SystemHalt. If SystemHalt is set, it is cleared before exiting.
        ' Without that clear, the flag would still be up when the next run makes its first check,
        ' and that run would end at once.
        If Stop_Button(0) Then
            Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestAllDrills.Text = "TEST ALL DRILLS"
            btnTestAllDrills.BackColor = Color.DimGray
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            Enabled = True
            frmMain.Cursor = Cursors.Default
            btnTestAllDrills.Text = "TEST ALL DRILLS"
            btnTestAllDrills.BackColor = Color.DimGray
            Exit Sub
        End If

        ' The setup sequence moves each axis to 0.125, or homes it, one at a time in a fixed
        ' order: BZ, TZ, FX, BackX, TX, BX, FZ, BackZ, TY, BY, FY, BackY. A stop part-way through
        ' leaves the axes already moved where they are, because no exit path returns them.
        Yas1.SMMove(0.125F, mBZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mTZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        ' FX is homed here with 0.125 as the second argument, while the home call at the end of
        ' each cycle passes 0.
        Yas1.SMMoveAxisToHomePosition(mFX, 0.125)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mBackX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mTX, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        ' When bHasSharedFrontDrill is True, BX is not homed during setup. The loop below still
        ' strokes BX alongside TX and on its own around BZ.
        If Not bHasSharedFrontDrill Then
            Yas1.SMMoveAxisToHomePosition(mBX, 0)
            If Stop_Button(0) Then
                ResetTestAllDrillsUI()
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                ResetTestAllDrillsUI()
                Exit Sub
            End If
        End If
        Yas1.SMMove(0.125F, mFZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mBackZ, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mTY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mBY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mFY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If
        Yas1.SMMove(0.125F, mBackY, False, False, 0, False, False, 0)
        If Stop_Button(0) Then
            ResetTestAllDrillsUI()
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
            ResetTestAllDrillsUI()
            Exit Sub
        End If

        ' Val reads the leading number from the NullCheckNum result, so a quantity of 0 or text
        ' with no leading number gives a bound of 0. In that case the body never runs and the
        ' handler goes straight to the normal restore below. The bound is evaluated once on entry,
        ' so editing the box during a run does not change the count. For example, "3" runs cycles
        ' i = 1, 2, 3.
        For i = 1 To Val(NullCheckNum(txtDrillsQty.Text, 0))
            ' bStopAll is checked only here, at the start of each cycle. A flag raised during a
            ' cycle is seen when the next cycle begins, unless a Stop_Button or SystemHalt check
            ' ends the run first.
            If bStopAll Then
                ResetTestAllDrillsUI()
                Exit Sub
            End If
            ' TESTING IN TX, BX AXIS OF MOTION
            Yas1.SMDualMove(mTX, MaxDim(mTX) - 0.125, mBX, MaxDim(mBX) - 0.125, False, 0, 0, False, False)
            ' The in-loop exits repeat the same four restore steps that ResetTestAllDrillsUI
            ' performs, written inline. Anything added to the restored state has to go into every
            ' one of these blocks as well as into that method.
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMDualMove(mTX, MinDim(mTX) + 0.125, mBX, MinDim(mBX) + 0.125, False, 0, 0, False, False)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            ' An mTY of -1 skips the Y stroke. In this loop BY only moves as TY's partner, so with
            ' mTY = -1 BY is not stroked at all during the cycles.
            If mTY <> -1 Then
                ' TESTING IN TY, BY AXIS OF MOTION
                Yas1.SMDualMove(mTY, MaxDim(mTY) - 0.125, mBY, MaxDim(mBY) - 0.125, False, 0, 0, False, False)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                Yas1.SMDualMove(mTY, MinDim(mTY) + 0.125, mBY, MinDim(mBY) + 0.125, False, 0, 0, False, False)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
            End If

            ' TESTING IN TZ, BZ AXIS OF MOTION
            Yas1.SMMove(MaxDim(mTX) / 2, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMove(MaxDim(mTZ) - 0.125, mTZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMove(MinDim(mTZ) + 0.125, mTZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            ' TX goes back to MinDim + 0.125, the position it held after the TX/BX return stroke,
            ' so each cycle starts the next X stroke from the same point.
            Yas1.SMMove(MinDim(mTX) + 0.125, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            ' BX takes the same path as TX above: it goes to half its MaxDim, waits there while BZ
            ' strokes to MaxDim - 0.125 and MinDim + 0.125, then returns to MinDim + 0.125.
            Yas1.SMMove(MaxDim(mBX) / 2, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMove(MaxDim(mBZ) - 0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMove(MinDim(mBX) + 0.125, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            ' mBackX of 99 or -1 selects front-only motion: FZ and FY stroke alone. Any other
            ' value pairs FZ with BackZ and FY with BackY in dual moves. The later mBackX test is the
            ' exact inverse, so the BackX stroke runs only in the paired case.
            If mBackX = 99 Or mBackX = -1 Then
                Yas1.SMMove(MaxDim(mFZ) - 0.125, mFZ, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                Yas1.SMMove(MinDim(mFZ) + 0.125, mFZ, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                ' A value of -1 in mFY skips the FY stroke in both branches. In the paired branch
                ' it also skips BackY's paired stroke, since that stroke is tied to the FY
                ' condition rather than to mBackY.
                If mFY <> -1 Then
                    Yas1.SMMove(MaxDim(mFY) - 0.125, mFY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    ElseIf SystemHalt Then
                        SystemHalt = False
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    End If
                    Yas1.SMMove(MinDim(mFY) + 0.125, mFY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    ElseIf SystemHalt Then
                        SystemHalt = False
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    End If
                End If
            Else
                ' In the paired case FZ and BackZ travel together in one SMDualMove call, each to
                ' 0.125 inside its own limits, so the two axes can have different ranges.
                Yas1.SMDualMove(mFZ, MaxDim(mFZ) - 0.125, mBackZ, MaxDim(mBackZ) - 0.125, False, 0, 0, False, False)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                Yas1.SMDualMove(mFZ, MinDim(mFZ) + 0.125, mBackZ, MinDim(mBackZ) + 0.125, False, 0, 0, False, False)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                If mFY <> -1 Then
                    Yas1.SMDualMove(mFY, MaxDim(mFY) - 0.125, mBackY, MaxDim(mBackY) - 0.125, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    ElseIf SystemHalt Then
                        SystemHalt = False
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    End If
                    Yas1.SMDualMove(mFY, MinDim(mFY) + 0.125, mBackY, MinDim(mBackY) + 0.125, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    ElseIf SystemHalt Then
                        SystemHalt = False
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    End If
                End If
            End If
            ' FY ended its stroke at MinDim + 0.125 and is now parked at half its MaxDim before FX
            ' moves. With mFY = -1, FY is left where setup put it.
            If mFY <> -1 Then
                Yas1.SMMove(MaxDim(mFY) / 2, mFY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
            End If
            ' TESTING IN FX AXIS OF MOTION
            Yas1.SMMove(MaxDim(mFX) - 0.125, mFX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If
            Yas1.SMMoveAxisToHomePosition(mFX, 0)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                Enabled = True
                frmMain.Cursor = Cursors.Default
                btnTestAllDrills.Text = "TEST ALL DRILLS"
                btnTestAllDrills.BackColor = Color.DimGray
                Exit Sub
            End If

            ' This test is the inverse of the front-only test above. Before the BackX stroke,
            ' BackY is parked at half its MaxDim when mBackY is not -1. BackX then strokes to
            ' MaxDim - 0.125 and back to MinDim + 0.125.
            If mBackX <> 99 And mBackX <> -1 Then
                If mBackY <> -1 Then
                    Yas1.SMMove(MaxDim(mBackY) / 2, mBackY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    ElseIf SystemHalt Then
                        SystemHalt = False
                        Enabled = True
                        frmMain.Cursor = Cursors.Default
                        btnTestAllDrills.Text = "TEST ALL DRILLS"
                        btnTestAllDrills.BackColor = Color.DimGray
                        Exit Sub
                    End If
                End If
                Yas1.SMMove(MaxDim(mBackX) - 0.125, mBackX, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
                Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                ElseIf SystemHalt Then
                    SystemHalt = False
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    btnTestAllDrills.Text = "TEST ALL DRILLS"
                    btnTestAllDrills.BackColor = Color.DimGray
                    Exit Sub
                End If
            End If
            ' The label is updated only after a whole cycle, so it shows the last completed cycle.
            ' A stop mid-cycle leaves the previous number. Because nothing clears the label at the
            ' start, it also keeps the previous run's count until this run's first cycle finishes.
            lblAllDrillsCount.Text = CStr(i)
        Next i
        ' Normal completion, reached after the last cycle or when the quantity is 0, restores the
        ' same UI as the stop paths. Axes stay where the final cycle left them.
        btnTestAllDrills.Text = "TEST ALL DRILLS"
        btnTestAllDrills.BackColor = Color.DimGray
        Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

' This handler is reached for an error on any line after the On Error statement, including inside
' motion calls. It restores the UI before showing the message, so the form is usable again even if
' displaying the error fails. SystemHalt is left as it was.
ExceptionHandler:
        btnTestAllDrills.Text = "TEST ALL DRILLS"
        btnTestAllDrills.BackColor = Color.DimGray
        Enabled = True
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' This is the shared restore used by the setup exits and the bStopAll exit. It re-enables this
    ''' form and resets the cursor on frmMain, which is where the wait cursor was set. It does not
    ''' touch SystemHalt, which callers clear themselves before calling it, and it leaves
    ''' lblAllDrillsCount unchanged.
    ''' </summary>
    Private Sub ResetTestAllDrillsUI()
        btnTestAllDrills.Text = "TEST ALL DRILLS"
        btnTestAllDrills.BackColor = Color.DimGray
        Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

End Class
