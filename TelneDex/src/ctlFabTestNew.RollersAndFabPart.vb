' Manual test controls for rollers, clamps and the pusher, plus the launch of a fab part run. Each
' toggle button reads an output's current state, flips it through Yas1 and colors itself green for
' on or dim gray for off. The pusher position is typed on a keypad, range-checked by the Leave
' handler and sent to Yas1.SMMove, while Timer1 keeps the box showing the live position.
' chkPosFromDrills makes both entry and display relative to SAW_TO_DRILL_OFFSET. The fab part
' button runs warm-up, data and collision checks, sets oil pulsing, then calls LastFabCheck and
' StartFabbing.
Option Explicit On

Imports C1.Win.C1FlexGrid

Partial Public Class ctlFabTestNew
    Inherits BaseUC

    Private Sub btnHFabOut_Click(sender As Object, e As EventArgs) Handles btnHFabOut.Click
        ' On door-machine versions this button drives the roller motor mRoller3, and its on/off
        ' state is taken from the button's own color rather than from Output_Array; other versions
        ' toggle the ROLL_F_OUT output.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then

            If btnHFabOut.BackColor = Color.Green Then
                btnHFabOut.BackColor = Color.DimGray
                Yas1.TurnOffRollerDoor(mRoller3, False, True)
            Else
                btnHFabOut.BackColor = Color.Green
                Yas1.TurnOnRollerDoor(mRoller3, True)
            End If


        Else
            ' Output_Array holds the output's present state, so the click sets the opposite state
            ' and colors the button to match it.
            If Output_Array(ROLL_F_OUT) Then
                btnHFabOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(ROLL_F_OUT)
            Else
                btnHFabOut.BackColor = Color.Green
                Yas1.TurnOnOutput(ROLL_F_OUT)
            End If
        End If

    End Sub

    Private Sub btnHSawIn_Click(sender As Object, e As EventArgs) Handles btnHSawIn.Click
        If Output_Array(ROLL_S_IN) Then
            btnHSawIn.BackColor = Color.DimGray
            Yas1.TurnOffOutput(ROLL_S_IN)
        Else
            btnHSawIn.BackColor = Color.Green
            Yas1.TurnOnOutput(ROLL_S_IN)
        End If
    End Sub

    Private Sub btnHSawOut_Click(sender As Object, e As EventArgs) Handles btnHSawOut.Click
        ' A ROLL_S_OUT of -1 means no such output on this machine, and the click then does
        ' nothing.
        If ROLL_S_OUT > -1 Then
            If Output_Array(ROLL_S_OUT) Then
                btnHSawOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(ROLL_S_OUT)
            Else
                btnHSawOut.BackColor = Color.Green
                Yas1.TurnOnOutput(ROLL_S_OUT)
            End If
        End If
    End Sub

    Private Sub btnVFabIn_Click(sender As Object, e As EventArgs) Handles btnVFabIn.Click
        ' With a door machine cabinet, the shared CLAMP_F_IN_S output is used; btnVSawIn toggles
        ' this same output, so either button flips it, but only the clicked one is recolored.
        If bHasDoorMachineCabinet Then
            If Output_Array(CLAMP_F_IN_S) Then
                btnVFabIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_IN_S)
            Else
                btnVFabIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_IN_S)
            End If
        Else
            If Output_Array(CLAMP_F_IN) Then
                btnVFabIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_IN)
            Else
                btnVFabIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_IN)
            End If
        End If
    End Sub

    Private Sub btnVFabOut_Click(sender As Object, e As EventArgs) Handles btnVFabOut.Click
        ' As with the fab-in clamp, the cabinet case uses CLAMP_F_OUT_S, which btnVSawOut also
        ' toggles.
        If bHasDoorMachineCabinet Then
            If Output_Array(CLAMP_F_OUT_S) Then
                btnVFabOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_OUT_S)
            Else
                btnVFabOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_OUT_S)
            End If
        Else
            If Output_Array(CLAMP_F_OUT) Then
                btnVFabOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_OUT)
            Else
                btnVFabOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_OUT)
            End If
        End If
    End Sub

    Private Sub btnVSawIn_Click(sender As Object, e As EventArgs) Handles btnVSawIn.Click
        If bHasDoorMachineCabinet Then
            If Output_Array(CLAMP_F_IN_S) Then
                btnVSawIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_IN_S)
            Else
                btnVSawIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_IN_S)
            End If
        Else
            ' And evaluates both sides. A miter machine with CLAMP_SAW_IN defined uses that
            ' output; otherwise CLAMP_SAW is used, and if neither is defined the click does
            ' nothing.
            If bHasMiter And CLAMP_SAW_IN <> -1 Then
                If Output_Array(CLAMP_SAW_IN) Then
                    btnVSawIn.BackColor = Color.DimGray
                    Yas1.TurnOffOutput(CLAMP_SAW_IN)
                Else
                    btnVSawIn.BackColor = Color.Green
                    Yas1.TurnOnOutput(CLAMP_SAW_IN)
                End If
            ElseIf CLAMP_SAW <> -1 Then
                If Output_Array(CLAMP_SAW) Then
                    btnVSawIn.BackColor = Color.DimGray
                    Yas1.TurnOffOutput(CLAMP_SAW)
                Else
                    btnVSawIn.BackColor = Color.Green
                    Yas1.TurnOnOutput(CLAMP_SAW)
                End If
            End If
        End If
    End Sub

    Private Sub btnVSawOut_Click(sender As Object, e As EventArgs) Handles btnVSawOut.Click
        If bHasDoorMachineCabinet Then
            If Output_Array(CLAMP_F_OUT_S) Then
                btnVSawOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_F_OUT_S)
            Else
                btnVSawOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_F_OUT_S)
            End If
        Else
            If Output_Array(CLAMP_SAW_OUT) Then
                btnVSawOut.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_SAW_OUT)
            Else
                btnVSawOut.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_SAW_OUT)
            End If
        End If
    End Sub

    Private Sub btnPusherPos_Click(sender As Object, e As EventArgs) Handles btnPusherPos.Click

        ' Any runtime error jumps to label 5, which shows the error text.
        On Error GoTo 5

        ' The move is refused unless the pusher motor reports homed.
        If Not CheckForHomedMotors("PUSHER", False) Then Exit Sub
        ' The keypad opens seeded with the current text, and its result is written back to the
        ' box.
        frmKeypad.sValue = txtPusherPos.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtPusherPos.Text = frmKeypad.sValue
        txtPusherPos.Focus()
        ' The Leave handler is called directly to range-check the keyed value; if out of range it
        ' shows a message, resets the text to 50, and this method continues with 50.
        Me.txtPusherPos_leave(Nothing, Nothing)

        ' Adding the same offset to both sides makes this a test for a negative entry: -10 +
        ' offset < offset, so -10 is refused, while 0 passes.
        If (CDbl(Val(txtPusherPos.Text)) + SAW_TO_DRILL_OFFSET) < SAW_TO_DRILL_OFFSET Then
            'if the home offset is passed in to the move it will fail, pusher moves can't go into the horizontal drill/saw area
            OptOK("CANNOT MOVE PUSHER PAST DRILLS!", False, 0)
            Exit Sub
        End If

        ' When positions are measured from the drills, the offset is added to reach the absolute
        ' target; entering 100 moves the pusher to 100 + SAW_TO_DRILL_OFFSET.
        If Not chkPosFromDrills.Checked Then
            Yas1.SMMove(CSng(Val(txtPusherPos.Text)), mPusher, False, False, 0, False, False, 0)
        Else
            Yas1.SMMove(CSng(Val(txtPusherPos.Text) + SAW_TO_DRILL_OFFSET), mPusher, False, False, 0, False, False, 0)
        End If

        ' The stop button is checked after the move call so an E-stop during the move leads into
        ' the E-stop routine.
        If Stop_Button(0) Then
            GoToEstop()
            Exit Sub
        End If

        If SystemHalt Then Exit Sub

        Exit Sub
5:      SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub txtPusherPos_leave(sender As Object, e As EventArgs) Handles txtPusherPos.Leave
        On Error GoTo 5
        ' Select Case True takes the first case whose condition is true, checking the lower limit
        ' before the upper one.
        Select Case True
            Case CDbl(Val(txtPusherPos.Text)) < MinDim(mPusher)
                MsgBox("POSITION TOO SMALL!", , "OUT OF RANGE")
                txtPusherPos.Text = "50"
                txtPusherPos.Focus()
            Case CDbl(Val(txtPusherPos.Text)) > MaxDim(mPusher)
                MsgBox("POSITION TOO LARGE!", , "OUT OF RANGE")
                txtPusherPos.Text = "50"
                txtPusherPos.Focus()
        End Select
        Exit Sub
5:      SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo 5

        ' This is the inverse of the offset added in btnPusherPos_Click, so the box shows the same
        ' kind of value the user types.
        If chkPosFromDrills.Checked Then
            txtPusherPos.Text = (Yas1.SMPosition(mPusher, False) - SAW_TO_DRILL_OFFSET)
        Else
            txtPusherPos.Text = Yas1.SMPosition(mPusher, False)
        End If
        Exit Sub
5:      SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnFunctionsFabPart_Click(sender As Object, e As EventArgs) Handles btnFunctionsFabPart.Click
        On Error GoTo 5

        ' The control is disabled and the wait cursor shown for the whole run; each exit path
        ' below restores both.
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        'elevate this by BELLENO for multidrill rollout
        If bHasSharedFrontDrill Then
            ' Rows run from 1 to Count - 2, which skips row 0 and the last row; any front-location
            ' row whose type contains CIRCLE aborts the run.
            For i As Int32 = 1 To fg1.Rows.Count - 2
                If NullCheckStr(fg1(i, "Location")).Contains("FRONT") Then
                    If NullCheckStr(fg1(i, "Type")).ToUpper().Contains("CIRCLE") Then
                        OptOK("THE FRONT SPINDLE CANNOT DO CIRCLES.", False, 0)
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' If any of the four views remains from an earlier run, all four are disposed and set to
        ' Nothing.
        If Not dvTopFabs Is Nothing Or Not dvFrontFabs Is Nothing Or Not dvBottomFabs Is Nothing Or Not dvBackFabs Is Nothing Then
            dvTopFabs.Dispose() : dvTopFabs = Nothing
            dvFrontFabs.Dispose() : dvFrontFabs = Nothing
            dvBottomFabs.Dispose() : dvBottomFabs = Nothing
            dvBackFabs.Dispose() : dvBackFabs = Nothing
        End If

        ' For DrillType 2 outside Demo, the warm-up must have run on today's date; STARTUP_DRILLS
        ' is expected to update LastSpindleWarmUp, and the second date check stops the run if it
        ' did not.
        If DrillType = 2 And Not Demo Then
            If LastSpindleWarmUp.Date <> Now.Date Then
                If Not OptYesNo("SPINDLE WARM UP HAS NOT BEEN RUN TODAY." & vbCrLf &
                                  "DO YOU WANT TO RUN THE SPINDLE WARM UP PROCEDURE NOW?", False, 0) Then
                    Me.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                Else
                    Yas1.STARTUP_DRILLS()
                    If LastSpindleWarmUp.Date <> Now.Date Then
                        Me.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Stop and halt flags left from an earlier run are cleared so they do not end this one at
        ' once.
        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False
        SetToolsTemp()
        ' If CheckFabInfo returns False, the run stops here with the control re-enabled.
        If Not CheckFabInfo() Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        SetDontRetract()
        'Setting extra retract to zero
        dExtraRetract(1) = 0.0
        dExtraRetract(2) = 0.0
        dExtraRetract(3) = 0.0
        dExtraRetract(4) = 0.0

        HasCollision(1) = False
        HasCollision(2) = False
        HasCollision(3) = False
        HasCollision(4) = False

        ' The drills are parked before collision checking and fabbing.
        Yas1.ParkDrills("")

        Dim dvMiddleFab As DataView
        ' On these versions, when both back and bottom have operations, a view filtered on Pusher
        ' Position = -999 fills the unused slots, so collisions are checked in two passes: top
        ' with bottom, then front with back.
        If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then 'top/bottom are the offset tools
            If dvBackFabs.Count > 0 And dvBottomFabs.Count > 0 Then
                dvMiddleFab = New DataView(dvTopFabs.Table, "[Pusher Position] = -999", "", DataViewRowState.CurrentRows)
                CheckForCollisionsIntermediate(dvTopFabs, dvMiddleFab, dvBottomFabs, dvMiddleFab, False)
                CheckForCollisionsIntermediate(dvMiddleFab, dvFrontFabs, dvMiddleFab, dvBackFabs, False)
            Else
                CheckForCollisionsIntermediate(dvTopFabs, dvFrontFabs, dvBottomFabs, dvBackFabs, False)
            End If
        Else
            CheckForCollisionsIntermediate(dvTopFabs, dvFrontFabs, dvBottomFabs, dvBackFabs, False)
        End If

        ' Each tool's OilPPM sets the pulse interval for its oil output, with tools 1 to 4 matched
        ' to top, bottom, front and back; bPulseOil tells later code whether to pulse.
        If chkOil.Checked Then
            OilPulseSetInterval(OIL_TOP, tool(1).OilPPM)
            OilPulseSetInterval(OIL_BTM, tool(2).OilPPM)
            OilPulseSetInterval(OIL_FNT, tool(3).OilPPM)
            OilPulseSetInterval(OIL_BACK, tool(4).OilPPM)
            bPulseOil = True
        Else
            bPulseOil = False
        End If

        ' LastFabCheck runs before StartFabbing on every path that reaches the run.
        LastFabCheck()

        StartFabbing()

        ' The views are released after the run so the next click starts without stale views.
        dvTopFabs.Dispose() : dvTopFabs = Nothing
        dvFrontFabs.Dispose() : dvFrontFabs = Nothing
        dvBottomFabs.Dispose() : dvBottomFabs = Nothing
        dvBackFabs.Dispose() : dvBackFabs = Nothing
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
5:      SafelyDisplayError(Err.Description, "")
        ' The error path restores the enabled state and cursor in the same way as the normal exit.
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub


End Class
