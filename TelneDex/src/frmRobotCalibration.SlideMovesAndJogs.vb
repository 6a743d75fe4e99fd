' Moves the robot slide axes for the calibration form, either to positions stored in the
' RobotSlidePositions table or by small fixed steps. Eight go-to buttons pass a motor group and a
' load type to UpdatePositions. UpdatePositions loads that load type's rows for the current
' RhinoVersion into the shared RobotPositions array, then moves the three axes of the chosen
' group. Eighteen jog buttons each call Adjust_Slide_Position with an axis name and a sign, then
' write the axis position reported by Yas1 back into that axis's text box. Every handler disables
' the form and shows a wait cursor while it runs, and every routine reports errors through
' SafelyDisplayError instead of raising them.
Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Motor only selects which group of three axes to move. AccessType selects which set of stored
    ''' rows fills RobotPositions before any axis moves.
    ''' </summary>
    Private Sub UpdatePositions(ByVal Motor As Integer, ByVal AccessType As String)
        On Error GoTo Block_Err
        Dim dvGetMaxSpeed As DataView = Nothing

        ' Because of ToUpper and Contains, the load type matches in any case and anywhere in the
        ' string. TOPBACK is tested first, so a string containing both words uses TOPBACK. If it
        ' contains neither, the view stays Nothing, the loop below raises an error, and Block_Err
        ' shows it with no axis moved.
        If AccessType.ToUpper.Contains("TOPBACK") Then
            ' RhinoVersion is put into the SQL text without quotes, so its string form must be a
            ' literal the database accepts for a MachineNumber comparison.
            dvGetMaxSpeed = GetDataView("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'TOPBACK') AND (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
            dvGetMaxSpeed.Sort = "motor_number"
        ElseIf AccessType.ToUpper.Contains("BOTTOMFRONT") Then
            dvGetMaxSpeed = GetDataView("SELECT * FROM RobotSlidePositions WHERE (LoadType = 'BOTTOMFRONT')  AND (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
            dvGetMaxSpeed.Sort = "motor_number"
        End If

        ' Each row stores its Position at index motor_number. For example, a row with motor_number
        ' 3 and Position 12.5 sets RobotPositions(3) to 12.5. Motors with no row keep whatever
        ' value they held before. If two rows share a motor number, the later one in the view
        ' wins.
        For I = 0 To (dvGetMaxSpeed.Count - 1)
            ' An index outside RobotPositions raises an error that jumps to Block_Err. The
            ' remaining rows are then skipped, and none of the axes below move.
            RobotPositions(dvGetMaxSpeed(I).Item("motor_number")) = dvGetMaxSpeed(I).Item("Position")
        Next
        ' Any member of a group moves all three of its axes, one after another in X, Y, Z order. A
        ' Motor outside these four groups moves nothing, but RobotPositions has still been
        ' refreshed.
        Select Case Motor
            Case mTX, mTY, mTZ
                Yas1.SMMove(RobotPositions(mTX), mTX, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mTY), mTY, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mTZ), mTZ, False, False, 0, False, False, 0)
            Case mBX, mBY, mBZ
                ' The bottom group first sends mBZ to the fixed value 0.25. Bottom X and Y
                ' therefore travel with Z at 0.25, whatever Z's stored value is, and Z goes to its
                ' stored position last.
                Yas1.SMMove(0.25, mBZ, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mBX), mBX, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mBY), mBY, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mBZ), mBZ, False, False, 0, False, False, 0)
            Case mBackX, mBackY, mBackZ
                Yas1.SMMove(RobotPositions(mBackX), mBackX, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mBackY), mBackY, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mBackZ), mBackZ, False, False, 0, False, False, 0)
            Case mFX, mFY, mFZ
                Yas1.SMMove(RobotPositions(mFX), mFX, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mFY), mFY, False, False, 0, False, False, 0)
                Yas1.SMMove(RobotPositions(mFZ), mFZ, False, False, 0, False, False, 0)
        End Select


        Exit Sub
' The handler shows the message and returns normally, so callers carry on as if the call had
' finished.
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sends the top group to the TOPBACK positions. The form stays disabled while the three moves
    ''' are issued, so no second command can start meanwhile.
    ''' </summary>
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' UpdatePositions traps its own errors, so control comes back here and the form is
        ' re-enabled even when a move fails.
        UpdatePositions(mTX, "TOPBACK")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sends the back group to its TOPBACK positions, using the same pattern as the top button.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        UpdatePositions(mBackX, "TOPBACK")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' The bottom group is read from the TOPBACK rows here, and the 0.25 pre-move of bottom Z
        ' still happens first.
        UpdatePositions(mBX, "TOPBACK")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' Sends the front group to its TOPBACK positions.
        UpdatePositions(mFX, "TOPBACK")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Buttons whose names end in 2 repeat the four groups but load the BOTTOMFRONT rows instead of
    ''' the TOPBACK rows.
    ''' </summary>
    Private Sub btnBottom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom2.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' A BOTTOMFRONT load also overwrites every RobotPositions entry that has a BOTTOMFRONT
        ' row, so later moves use those values until another load replaces them.
        UpdatePositions(mBX, "BOTTOMFRONT")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        UpdatePositions(mBackX, "BOTTOMFRONT")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop2.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        UpdatePositions(mTX, "BOTTOMFRONT")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFront2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront2.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        UpdatePositions(mFX, "BOTTOMFRONT")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Jogs one axis by 1/32 from its current reading. Nothing is saved to the database, and
    ''' RobotPositions is not touched.
    ''' </summary>
    Private Sub Adjust_Slide_Position(ByVal Location As String, ByVal Plus_Minus As String)
        On Error GoTo Block_Err

        ' Location has to equal one of the twelve names below as written. Any other value skips
        ' every case and returns without moving or reporting anything.
        Select Case Location
            Case "TOPX"
                If Plus_Minus = "+" Then
                    ' The target is the reading from SMPosition plus 1/32, or 0.03125. For
                    ' example, a reading of 2.5 makes the target 2.53125. Repeated clicks step
                    ' from the latest reading, not from a stored base.
                    Yas1.SMMove(Yas1.SMPosition(mTX, False) + (1 / 32), mTX, False, False, 0, False, False, 0)
                Else
                    ' Any Plus_Minus other than "+", including an empty string, steps in the minus
                    ' direction.
                    Yas1.SMMove(Yas1.SMPosition(mTX, False) - (1 / 32), mTX, False, False, 0, False, False, 0)
                End If
            Case "TOPY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mTY, False) + (1 / 32), mTY, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mTY, False) - (1 / 32), mTY, False, False, 0, False, False, 0)
                End If
            Case "TOPZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mTZ, False) + (1 / 32), mTZ, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mTZ, False) - (1 / 32), mTZ, False, False, 0, False, False, 0)
                End If
            Case "BOTTOMX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBX, False) + (1 / 32), mBX, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBX, False) - (1 / 32), mBX, False, False, 0, False, False, 0)
                End If
            Case "BOTTOMY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBY, False) + (1 / 32), mBY, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBY, False) - (1 / 32), mBY, False, False, 0, False, False, 0)
                End If
            Case "BOTTOMZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBZ, False) + (1 / 32), mBZ, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBZ, False) - (1 / 32), mBZ, False, False, 0, False, False, 0)
                End If
            ' The BACK cases follow the same pattern, using the mBackX, mBackY and mBackZ axes.
            Case "BACKX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackX, False) + (1 / 32), mBackX, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackX, False) - (1 / 32), mBackX, False, False, 0, False, False, 0)
                End If
            Case "BACKY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackY, False) + (1 / 32), mBackY, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackY, False) - (1 / 32), mBackY, False, False, 0, False, False, 0)
                End If
            Case "BACKZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mBackZ, False) + (1 / 32), mBackZ, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mBackZ, False) - (1 / 32), mBackZ, False, False, 0, False, False, 0)
                End If
            Case "FRONTX"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFX, False) + (1 / 32), mFX, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFX, False) - (1 / 32), mFX, False, False, 0, False, False, 0)
                End If
            Case "FRONTY"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFY, False) + (1 / 32), mFY, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFY, False) - (1 / 32), mFY, False, False, 0, False, False, 0)
                End If
            Case "FRONTZ"
                If Plus_Minus = "+" Then
                    Yas1.SMMove(Yas1.SMPosition(mFZ, False) + (1 / 32), mFZ, False, False, 0, False, False, 0)
                Else
                    Yas1.SMMove(Yas1.SMPosition(mFZ, False) - (1 / 32), mFZ, False, False, 0, False, False, 0)
                End If
        End Select

        Exit Sub
' Errors from SMPosition or SMMove end up here, and the caller still continues to its readback.
Block_Err:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Jog handlers share one pattern: disable the form, step one axis, show the new reading, then
    ''' re-enable.
    ''' </summary>
    Private Sub TopX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopX_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPX", "-")
        ' The reading is taken again after the move and shown with up to three decimals. For
        ' example, 2.53125 is shown as 2.531, so the box can differ slightly from the axis
        ' position.
        txtTopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        ' Unlike the go-to buttons, this error path restores Enabled and the cursor before showing
        ' the message, so the form does not stay locked.
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopX_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPX", "+")
        txtTopX.Text = Format(Yas1.SMPosition(mTX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopY_minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopY_minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPY", "-")
        txtTopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopY_plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopY_plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPY", "+")
        txtTopY.Text = Format(Yas1.SMPosition(mTY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopZ_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopZ_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPZ", "-")
        txtTopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub TopZ_plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopZ_plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("TOPZ", "+")
        txtTopZ.Text = Format(Yas1.SMPosition(mTZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Bottom jogs move only the named axis. The 0.25 pre-move of bottom Z applies only in
    ''' UpdatePositions.
    ''' </summary>
    Private Sub BottomX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomX_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMX", "-")
        txtBottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomX_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMX", "+")
        txtBottomX.Text = Format(Yas1.SMPosition(mBX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomY_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomY_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMY", "-")
        txtBottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomY_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomY_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMY", "+")
        txtBottomY.Text = Format(Yas1.SMPosition(mBY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomZ_minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomZ_minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMZ", "-")
        ' If the Z step failed inside Adjust_Slide_Position, this line still runs and shows
        ' whatever position Yas1 now reports.
        txtBottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BottomZ_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomZ_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("BOTTOMZ", "+")
        txtBottomZ.Text = Format(Yas1.SMPosition(mBZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Front jogs pass the FRONT names, which must match the Case labels in Adjust_Slide_Position
    ''' exactly.
    ''' </summary>
    Private Sub FrontX_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontX_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTX", "-")
        txtFrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontX_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontX_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTX", "+")
        txtFrontX.Text = Format(Yas1.SMPosition(mFX, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontY_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontY_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTY", "-")
        txtFrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontY_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontY_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTY", "+")
        txtFrontY.Text = Format(Yas1.SMPosition(mFY, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontZ_Minus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontZ_Minus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTZ", "-")
        ' The text box is written only after the move, so it shows the position after the step and
        ' never the requested target.
        txtFrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub FrontZ_Plus_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrontZ_Plus_32.Click
        On Error GoTo Block_Err
        Cursor = Cursors.WaitCursor
        Enabled = False
        Adjust_Slide_Position("FRONTZ", "+")
        ' The last handler uses the same error handling as the other jog handlers: a failure in
        ' the readback lands in Block_Err, which re-enables the form before showing the message.
        txtFrontZ.Text = Format(Yas1.SMPosition(mFZ, False), "0.###")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Block_Err:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
