' Drives the unloader calibration screen: it checks the minimum unloader part entry, jogs the
' gripper and shows its position, and runs one calibration cut that hands the piece from the saw
' to the gripper. Afterwards it can send the piece to the scrap location and save the offsets.
' Every machine action goes through Yas1, with CALTENIX.Wait pauses between output changes.
' bHasMiter picks the miter or upcut path throughout. bRunningCalibration is set by Start
' Calibration and cleared by End Calibration. Motion handlers disable the control and show a wait
' cursor, then restore both on normal exit.
Partial Public Class ctlCalibrateUnloader
    Inherits TelneDex.BaseUC

    Private Sub txtMinUnloaderPart_TextChanged(sender As Object, e As EventArgs) Handles txtMinUnloaderPart.TextChanged
        On Error GoTo ErrHandler
        ' Any edit marks the screen as changed, even when the value is then rejected.
        bChanged = True

        If TypeOf sender Is TextBox Then
            With CType(sender, System.Windows.Forms.TextBox)

                ' Non-numeric text gets the range message and focus returns to the box; the lower
                ' bound is 11.25 with a miter saw and 7 without, the upper bound is
                ' SawtoGripperOutOffset.
                If Not IsNumeric(CType(sender, System.Windows.Forms.TextBox).Text) Then
                    If bHasMiter Then
                        OPTMSG("Value Entered is Invalid, Please enter a Valid Number between 11.25 and " & SawtoGripperOutOffset & ".", False)
                    Else
                        OPTMSG("Value Entered is Invalid, Please enter a Valid Number between 7 and " & SawtoGripperOutOffset & ".", False)
                    End If
                    .Focus()
                ElseIf CSng(CType(sender, System.Windows.Forms.TextBox).Text) < If(bHasMiter, 11.25, 7) Or
                    CDbl(CType(sender, System.Windows.Forms.TextBox).Text) > SawtoGripperOutOffset Then
                    ' Reached for a number outside the range; with a miter, 10 fails and 11.25
                    ' passes.
                    If bHasMiter Then
                        OPTMSG("Value entered does not Fall within a Valid Range, Please enter a Valid Number between 11.25 and " & SawtoGripperOutOffset & ".", False)
                    Else
                        OPTMSG("Value entered does not Fall within a Valid Range, Please enter a Valid Number between 7 and " & SawtoGripperOutOffset & ".", False)
                    End If
                    .Focus()
                End If

            End With
        End If
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnConveyor13Minus_Click(sender As Object, e As EventArgs) Handles btnConveyor13Minus.Click
        On Error GoTo ErrHandler

        Cursor = Cursors.WaitCursor
        ' Disabling the control blocks further clicks while the axis moves; the error path
        ' re-enables it as well.
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR13", "-")

        ' Shows the gripper axis position less SawtoConveyorULOffset and another 0.125, to at most
        ' three decimals; position 40.5 with offset 30 shows 10.375.
        txtConveyor13.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
    Private Sub btnSaveOffsets_Click(sender As Object, e As EventArgs) Handles btnSaveOffsets.Click
        On Error GoTo ErrHandler

        Call SaveOffsets()

        Enabled = True
        cursor = Cursors.Default
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Sub btnStartCalibration_Click(sender As Object, e As EventArgs) Handles btnStartCalibration.Click
        On Error GoTo ErrHandler
        Dim Wait As Single
        Dim TestString As String
        bRunningCalibration = True

        TestString = "PLACE THE CUTPIECE INSIDE THE MACHINE UNDERNEATH THE SAW"
        ' The operator confirms the piece is under the saw before the data checks and any motion.
        call OptOK(TestString,False, 0)

        ' On a failed check the flag is cleared and nothing moves.
        If CheckCalibrationData() = False Then
            bRunningCalibration = False
            Exit Sub
        End If

        Enabled = False
        cursor = Cursors.WaitCursor

        ' Roller S out then in are switched on, with pauses of 0.25 and 0.5, before the saw clamps
        ' close.
        Call Yas1.TurnOnOutput(ROLL_S_OUT)
        Wait = 0.25
        Call CALTENIX.Wait(wait)
        Call Yas1.TurnOnOutput(ROLL_S_IN)
        Wait = 0.5
        Call CALTENIX.Wait(wait)

        'test if has miter
        If bHasMiter Then
            ' Miter machines close both saw clamps and run the miter saw; others close the single
            ' saw clamp and run the upcut saw.
            Yas1.TurnOnOutput(CLAMP_SAW_IN)
            Yas1.TurnOnOutput(CLAMP_SAW_OUT)
            wait = 0.125
            call CALTENIX.Wait(wait)

            Call Yas1.RunMiterSaw(0.65F, 1, True, False, False, False)
        Else
            Call Yas1.TurnOnOutput(CLAMP_SAW)
            Call Yas1.RunUpcutSaw(2)
        End If

        Call Yas1.TurnOffSaw()

        Call Yas1.TurnOffOutput(ROLL_S_OUT)

        'test if has miter
        If bHasMiter Then
            ' On miter machines roller 4 moves to 35 once the saw is off.
            Call Yas1.SMMove(35, mRoller4, False, False, 0, False, False, 0)
        End If

        wait = 0.125
        Call CALTENIX.Wait(wait)
        Call Yas1.TurnOffOutput(ROLL_S_IN)
        wait = 0.125
        Call CALTENIX.Wait(wait)

        Call Yas1.Turn_On_GripperVClamp()

        'test if has miter
        If bHasMiter Then
            Yas1.TurnOffOutput(BACKFENCE_STOPPER)
            wait = 0.125
            call CALTENIX.Wait(wait)
        End If

        ' The gripper stops at 2.125 with a door machine cabinet, else at 0.125, and its
        ' horizontal clamp closes after the vertical one.
        If bHasDoorMachineCabinet Then
            Call Yas1.SMMove(2.125, mGripper, False, False, 0, False, False, 0)
        Else
            Call Yas1.SMMove(0.125, mGripper, False, False, 0, False, False, 0)
        End If
        Call Yas1.Turn_On_GripperHClamp(False)
        wait = 0.125
        Call CALTENIX.Wait(wait)


        'test if miter
        If bHasMiter Then
            ' Saw clamps open only after the gripper holds the piece, so it is never left
            ' unclamped.
            Yas1.TurnOffOutput(CLAMP_SAW_OUT)
            Yas1.TurnOffOutput(CLAMP_SAW_IN)
        Else
            Call Yas1.TurnOffOutput(CLAMP_SAW)
        End If

        wait = 0.25
        Call CALTENIX.Wait(wait)

        bRunningCalibration = True

        Enabled = True
        cursor = Cursors.Default
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
    Private Sub btnScrapLocation_Click(sender As Object, e As EventArgs) Handles btnScrapLocation.Click
        On Error GoTo ErrHandler
        ' The typed scrap location is passed straight to the move, converted from text.
        Call Yas1.SMMove(txtScrapLocation.Text, mGripper, False, False, 0, False, False, 0)

        ' If stop button 0 is pressed, the unloader conveyor outfeed program runs and the handler
        ' returns before SystemHalt is cleared.
        If Stop_Button(0) = True Then
            Call Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
            Exit Sub
        End If

        If SystemHalt = True Then
            SystemHalt = False
        End If

        Enabled = True
        cursor = Cursors.Default
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Private Function CheckCalibrationData() As Boolean
        On Error GoTo ErrHandler

        ' Val gives 0 for text that does not start with a number, so such text fails whenever
        ' MinUnloaderPart is positive.
        If Val(txtCutLength.Text) < MinUnloaderPart Then
            'Cut Size is too small.\n\nPlease enter a longer cut size and try again.
            Dim q As String = "Cut Size is too small." & vbCrLf & vbCrLf & "Please enter a longer cut size and try again."
            OPTMSG(q, False)

            CheckCalibrationData = False
            Exit Function
        End If
        ' Only non-miter machines require the outfeed photo eye to see the piece.
        If Not bHasMiter Then
            If Yas1.SawEyeOut() = False Then
                'Cut Size is not triggering the outfeed photo eye\n\nPlease enter a longer cut size and try again.
                Dim q As String = "Cut Size is not triggering the outfeed photo eye" & vbCrLf & vbCrLf & "Please enter a longer cut size and try again."
                OPTMSG(q, False)

                CheckCalibrationData = False
                Exit Function
            End If
        End If

        CheckCalibrationData = True

        Exit Function

ErrHandler:
        ' An error leaves the result at its default of False, so the calibration does not start.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    Private Sub btnEndCalibration_Click(sender As Object, e As EventArgs) Handles btnEndCalibration.Click
        On Error GoTo ErrHandler

        If bRunningCalibration Then bRunningCalibration = False

        ' The unloader conveyor lift output stays on while the gripper carries the piece to scrap,
        ' releases every clamp and returns to GripperOutsidePos.
        Yas1.TurnOnOutput(CONVEYOR_LIFT_UL)

        Yas1.SMMove(txtScrapLocation.Text, mGripper, False, False, 0, False, False, 0)
        Yas1.Turn_Off_AllGripperClamps()

        Yas1.SMMove(GripperOutsidePos, mGripper, False, False, 0, False, False, 0)

        Yas1.TurnOffOutput(CONVEYOR_LIFT_UL)

        ' Offsets are saved only after the gripper is back outside.
        Call SaveOffsets()

        Enabled = True
        cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Class
