''' <summary>
''' Calibrates up to four tension rollers and edits their per-motor settings. On load, each
''' configured roller (motor number not -1) gets its calibration torque, maximum dimension and tool
''' index from MotorSettings, and the roller is moved. The torque buttons raise a torque step by
''' step through FindMinimumTorque until the roller nears MaxDim. The test buttons toggle a roller
''' door with the entered depth and torque, and the tool-index search measures where each roller
''' stops. Only Update writes the shared CalibrationTorque, ToolIndex and MaxDim arrays and the
''' table, then closes the form.
''' </summary>
Public Class frmCalibrateRollers
    ''' <summary>
    ''' Running torque for roller 1's search. It is set to 10 at each click of its button, raised by
    ''' 2 before every FindMinimumTorque call, and raised by 1 more before it is shown.
    ''' </summary>
    Private Roller1Torque As Single
    ''' <summary>
    ''' Same role as Roller1Torque for rollers 2, 3 and 4; each field is touched only by its own
    ''' button handler.
    ''' </summary>
    Private Roller2Torque As Single
    Private Roller3Torque As Single
    Private Roller4Torque As Single
    ''' <summary>
    ''' Counts FindMinimumTorque calls in one pass of a torque search. It is shared by all four
    ''' handlers and reset to 0 at the start of each pass, and it ends the pass after 21 calls.
    ''' </summary>
    Private AttemptCount As Integer
    ''' <summary>
    ''' Position of the roller sampled right after it is sent to MinDim + 0.125 at the start of each
    ''' torque-search pass.
    ''' </summary>
    Private CurrentPosition As Single

    ''' <summary>
    ''' Zeroes the FabRun depth and torque and sends each roller the same Y_UnattendedMove call used
    ''' on load. This runs for both Close and Update, since both go through Me.Close.
    ''' </summary>
    Private Sub frmCalibrateRollers_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FabRun.PartDepth = 0.0F
        FabRun.RollerTorque = 0.0R
        Yas1.Y_UnattendedMove(mRoller1, 0.25, 0.0, False)
        Yas1.Y_UnattendedMove(mRoller2, 0.25, 0.0, False)
        Yas1.Y_UnattendedMove(mRoller3, 0.25, 0.0, False)
        Yas1.Y_UnattendedMove(mRoller4, 0.25, 0.0, False)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Any failure here, such as a motor number with no MotorSettings row, jumps to LocalError.
    ''' That handler re-enables the form and shows the error, leaving boxes filled up to that point.
    ''' </summary>
    Private Sub frmCalibrateRollers_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo LocalError
        Dim DAView As DataView

        ' The form is disabled with a wait cursor so no button can start motion while settings
        ' load and rollers move.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Rows are limited to the current machine by appending CInt(RhinoVersion) to the query
        ' text.
        DAView = modDbsUtils.GetDataView("SELECT PKey, Motor_Number, Max_Dim, Tool_Index, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, "", True)
        ' DataView.Find searches on the sort key, so sorting on Motor_Number lets each Find below
        ' take a motor number and return a row position. Find returns -1 when the motor has no
        ' row, and .Item(-1) then raises an error that goes to LocalError.
        DAView.Sort = "Motor_Number"

        With DAView
            Dim idx As Integer

            If mRoller1 <> -1 Then
                idx = .Find(mRoller1)
                ' Each column passes through NullCheckSingle with 3 before display.
                ' btnUpdateTorques_Click later reads these same three boxes back and saves them.
                txtRoller1Torque.Text = NullCheckSingle(.Item(idx).Item("CalibrationTorque"), 3)
                txtRoller1MaxDim.Text = NullCheckSingle(.Item(idx).Item("Max_dim"), 3)
                txtRoller1ToolIndex.Text = NullCheckSingle(.Item(idx).Item("Tool_Index"), 3)
                Yas1.Y_UnattendedMove(mRoller1, 0.25, 0.0, False)
            Else
                ' An unconfigured roller 1 or 3 only has its torque button disabled. Roller 2's
                ' controls are also hidden when it is absent, and roller 4's are made visible only
                ' when it is configured.
                btnRoller1Torque.Enabled = False
            End If

            If mRoller2 <> -1 Then
                idx = .Find(mRoller2)
                txtRoller2Torque.Text = NullCheckSingle(.Item(idx).Item("CalibrationTorque"), 3)
                txtRoller2MaxDim.Text = NullCheckSingle(.Item(idx).Item("Max_dim"), 3)
                txtRoller2ToolIndex.Text = NullCheckSingle(.Item(idx).Item("Tool_Index"), 3)
                Yas1.Y_UnattendedMove(mRoller2, 0.25, 0.0, False)
            Else
                btnRoller2Torque.Enabled = False
                txtRoller2Torque.Enabled = False
                txtRoller2Torque.Visible = False
                btnRoller2Torque.Visible = False
            End If

            If mRoller3 <> -1 Then
                idx = .Find(mRoller3)
                txtRoller3Torque.Text = NullCheckSingle(.Item(idx).Item("CalibrationTorque"), 3)
                txtRoller3MaxDim.Text = NullCheckSingle(.Item(idx).Item("Max_dim"), 3)
                txtRoller3ToolIndex.Text = NullCheckSingle(.Item(idx).Item("Tool_Index"), 3)
                Yas1.Y_UnattendedMove(mRoller3, 0.25, 0.0, False)
            Else
                btnRoller3Torque.Enabled = False
            End If

            If mRoller4 <> -1 Then
                idx = .Find(mRoller4)
                txtRoller4Torque.Text = NullCheckSingle(.Item(idx).Item("CalibrationTorque"), 3)
                txtRoller4MaxDim.Text = NullCheckSingle(.Item(idx).Item("Max_dim"), 3)
                txtRoller4ToolIndex.Text = NullCheckSingle(.Item(idx).Item("Tool_Index"), 3)
                ' Roller 4's button, text box and Label5 are made visible only on this branch;
                ' otherwise they keep their designed state.
                btnRoller4Torque.Visible = True
                txtRoller4Torque.Visible = True
                Label5.Visible = True
                Yas1.Y_UnattendedMove(mRoller4, 0.25, 0.0, False)
            End If
        End With

        ' Centring happens only after every configured roller loaded; on error the form keeps its
        ' position.
        modScreens.CenterOnPrimaryScreen(Me)
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        ' Errors from any step above arrive here. The form is re-enabled but not closed, so Close
        ' is still available.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Homes roller 1 to MinDim + 0.125, then calls FindMinimumTorque with a torque that grows by 2
    ''' per call. It stops once MaxDim minus the position is 0.5 or less, or after 21 calls. The
    ''' last torque plus 1 goes into txtRoller1Torque, and the operator chooses whether to run
    ''' another pass.
    ''' </summary>
    Private Sub btnRoller1Torque_Click(sender As System.Object, e As System.EventArgs) Handles btnRoller1Torque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Roller moves start only once the pusher is at or beyond SawToTensionRollerIn; if it is
        ' short, it is sent 10 past that point first.
        If Yas1.SMPosition(mPusher) < SawToTensionRollerIn Then
            Yas1.SMMove(SawToTensionRollerIn + 10.0!, mPusher)
            ' Stop_Button(0) ends the whole calibration with the axes wherever they stopped. A
            ' SystemHalt during the pusher move is cleared and also ends the run.
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If SystemHalt Then
                    SystemHalt = False
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        ' Set only here, outside the Do loop, so each further pass keeps climbing from the torque
        ' the previous pass reached. For example, a pass shown as 17 leads to a first call at 19
        ' in the next pass.
        Roller1Torque = 10.0!
        Do
            ' Clears a halt left by the previous pass before homing again, so the halt check after
            ' the move reflects only that move.
            If SystemHalt Then
                SystemHalt = False
            End If

            ' Every pass starts from this same point, 0.125 above the roller's minimum dimension.
            Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller1) + 0.125), mRoller1)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A halted homing move restarts the pass: Continue Do returns to the top, which clears
            ' SystemHalt and homes again.
            If SystemHalt Then
                Continue Do
            End If

            CurrentPosition = Yas1.SMPosition(mRoller1)
            AttemptCount = 0

            ' The difference is not taken as an absolute value, so a roller at or past MaxDim also
            ' ends the loop. For example, with MaxDim 30 and the roller at 29.6, 30 - 29.6 = 0.4
            ' and the loop stops.
            While modFenveTra.MaxDim(mRoller1) - Yas1.SMPosition(mRoller1) > 0.5!
                ' The torque climbs before each call, so starting from 10 the calls use 12, 14, 16
                ' and so on.
                Roller1Torque = Roller1Torque + 2.0!
                Yas1.FindMinimumTorque(mRoller1, -1.0!, Roller1Torque)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' On a halt, the step just tried is taken back and control jumps to TryAgain at
                ' the end of the Do body. The next pass then clears SystemHalt, re-homes, and
                ' continues from the last completed torque.
                If SystemHalt Then
                    Roller1Torque = Roller1Torque - 2.0!
                    GoTo TryAgain
                End If

                AttemptCount += 1
                ' The check follows the increment, so one pass makes at most 21 calls; starting
                ' from 10, the last call uses 52.
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            ' One unit is added above the last torque used. If the roller reached MaxDim on the
            ' call at 16, 17 is shown; if it was already within 0.5 before any call, 11 is shown.
            Roller1Torque = Roller1Torque + 1.0!
            ' Only the text box changes here; the value becomes a setting when Update is clicked.
            txtRoller1Torque.Text = CStr(Roller1Torque)
            
            ' Yes falls through to TryAgain and repeats the pass from the current torque; No ends
            ' the search.
            If OptYesNo("TRY AGAIN? (YES IF TENSION ROLLER IN IS NOT AT THE END OF THE SLIDE)") Then
            Else
                Exit Do
            End If
TryAgain:
        Loop

        ' After the search the roller returns to its start point. A stop or halt during this move
        ' ends the handler with the form re-enabled.
        Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller1) + 0.125), mRoller1)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If SystemHalt Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same torque search as roller 1, run on mRoller3 and shown in txtRoller3Torque; Roller3Torque
    ''' starts at 10 on each click.
    ''' </summary>
    Private Sub btnRoller3Torque_Click(sender As System.Object, e As System.EventArgs) Handles btnRoller3Torque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        If Yas1.SMPosition(mPusher) < SawToTensionRollerIn Then
            Yas1.SMMove(SawToTensionRollerIn + 10.0!, mPusher)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If SystemHalt Then
                    SystemHalt = False
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        Roller3Torque = 10.0!
        Do
            If SystemHalt Then
                SystemHalt = False
            End If

            Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller3) + 0.125), mRoller3)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                Continue Do
            End If

            CurrentPosition = Yas1.SMPosition(mRoller3)
            AttemptCount = 0

            While modFenveTra.MaxDim(mRoller3) - Yas1.SMPosition(mRoller3) > 0.5!
                Roller3Torque = Roller3Torque + 2.0!
                Yas1.FindMinimumTorque(mRoller3, -1.0!, Roller3Torque)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If SystemHalt Then
                    Roller3Torque = Roller3Torque - 2.0!
                    ' Line labels are local to each procedure, so this jumps to this handler's own
                    ' TryAgain even though all four handlers use the name.
                    GoTo TryAgain
                End If

                AttemptCount += 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            Roller3Torque = Roller3Torque + 1.0!
            txtRoller3Torque.Text = CStr(Roller3Torque)
            If OptYesNo("TRY AGAIN? (YES IF TENSION ROLLER IN IS NOT AT THE END OF THE SLIDE)") Then
            Else
                Exit Do
            End If
TryAgain:
        Loop

        Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller3) + 0.125), mRoller3)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If SystemHalt Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same sequence as roller 1, applied to mRoller4.
    ''' </summary>
    Private Sub btnRoller4Torque_Click(sender As System.Object, e As System.EventArgs) Handles btnRoller4Torque.Click
        ' The load handler makes this button visible only when mRoller4 is configured.
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        If Yas1.SMPosition(mPusher) < SawToTensionRollerIn Then
            Yas1.SMMove(SawToTensionRollerIn + 10.0!, mPusher)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If SystemHalt Then
                    SystemHalt = False
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        Roller4Torque = 10.0!
        Do
            If SystemHalt Then
                SystemHalt = False
            End If

            Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller4) + 0.125), mRoller4)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                Continue Do
            End If

            CurrentPosition = Yas1.SMPosition(mRoller4)
            AttemptCount = 0

            While modFenveTra.MaxDim(mRoller4) - Yas1.SMPosition(mRoller4) > 0.5!
                Roller4Torque = Roller4Torque + 2.0!
                Yas1.FindMinimumTorque(mRoller4, -1.0!, Roller4Torque)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If SystemHalt Then
                    Roller4Torque = Roller4Torque - 2.0!
                    GoTo TryAgain
                End If

                AttemptCount += 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            Roller4Torque = Roller4Torque + 1.0!
            txtRoller4Torque.Text = CStr(Roller4Torque)
            If OptYesNo("TRY AGAIN? (YES IF TENSION ROLLER IN IS NOT AT THE END OF THE SLIDE)") Then
            Else
                Exit Do
            End If
TryAgain:
        Loop

        Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller4) + 0.125), mRoller4)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If SystemHalt Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same sequence as roller 1, applied to mRoller2.
    ''' </summary>
    Private Sub btnRoller2Torque_Click(sender As System.Object, e As System.EventArgs) Handles btnRoller2Torque.Click
        ' The load handler hides and disables this button when mRoller2 is -1, so the search runs
        ' only for a configured roller 2.
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        If Yas1.SMPosition(mPusher) < SawToTensionRollerIn Then
            Yas1.SMMove(SawToTensionRollerIn + 10.0!, mPusher)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                If SystemHalt Then
                    SystemHalt = False
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        Roller2Torque = 10.0!
        Do
            If SystemHalt Then
                SystemHalt = False
            End If
            
            Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller2) + 0.125), mRoller2)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If SystemHalt Then
                Continue Do
            End If

            CurrentPosition = Yas1.SMPosition(mRoller2)
            AttemptCount = 0

            While modFenveTra.MaxDim(mRoller2) - Yas1.SMPosition(mRoller2) > 0.5!
                Roller2Torque = Roller2Torque + 2.0!
                Yas1.FindMinimumTorque(mRoller2, -1.0!, Roller2Torque)
                If Stop_Button(0) Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If SystemHalt Then
                    Roller2Torque = Roller2Torque - 2.0!
                    GoTo TryAgain
                End If

                AttemptCount += 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            Roller2Torque = Roller2Torque + 1.0!
            txtRoller2Torque.Text = CStr(Roller2Torque)
            If OptYesNo("TRY AGAIN? (YES IF TENSION ROLLER IN IS NOT AT THE END OF THE SLIDE)") Then
            Else
                Exit Do
            End If
TryAgain:
        Loop

        Yas1.SMMove(CSng(modFenveTra.MinDim(mRoller2) + 0.125), mRoller2)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If SystemHalt Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' For each configured roller, the values go into the CalibrationTorque, ToolIndex and MaxDim
    ''' arrays and into its MotorSettings row. The table is then written and the form closes.
    ''' </summary>
    Private Sub btnUpdateTorques_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateTorques.Click
        On Error GoTo LocalError
        Dim DA As DataCls
        Dim idx As Integer

        ' Every torque text present is converted once before anything is opened or changed.
        Dim dTorqueCheck As Double
        ' CDbl raises an error for empty or non-numeric text where Val would return 0. An invalid
        ' torque therefore lands in LocalError, and the form stays open for correction.
        If mRoller1 <> -1 Then dTorqueCheck = CDbl(txtRoller1Torque.Text)
        If mRoller2 <> -1 Then dTorqueCheck = CDbl(txtRoller2Torque.Text)
        If mRoller3 <> -1 Then dTorqueCheck = CDbl(txtRoller3Torque.Text)
        If mRoller4 <> -1 Then dTorqueCheck = CDbl(txtRoller4Torque.Text)

        ' Opened on the same query as Load. Its default view is sorted by Motor_Number on the next
        ' line so Find can locate rows by motor number.
        DA = New DataCls("SELECT PKey, Motor_Number, Max_Dim, Tool_Index, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, True, True, True)
        With DA
            .DT.DefaultView.Sort = "Motor_Number"
            'Roller1
            If mRoller1 <> -1 Then
                ' If the motor has no row, Find returns -1 and DefaultView(-1) raises an error.
                ' Arrays already set for earlier rollers keep their new values, while the table is
                ' not written.
                idx = .DT.DefaultView.Find(mRoller1)
                CalibrationTorque(mRoller1) = CDbl(txtRoller1Torque.Text)
                ' Tool index and max dimension use Val, which gives 0 for text with no leading
                ' number instead of raising an error. Only the torque boxes are strictly checked.
                ToolIndex(mRoller1) = CSng(Val(txtRoller1ToolIndex.Text))
                MaxDim(mRoller1) = CSng(Val(txtRoller1MaxDim.Text))

                ' Roller 1's torque is stored as the number from Val; rollers 2 to 4 pass the text
                ' itself to the column.
                .DT.DefaultView(idx).Item("CalibrationTorque") = Val(txtRoller1Torque.Text)
                .DT.DefaultView(idx).Item("Max_Dim") = Val(txtRoller1MaxDim.Text)
                .DT.DefaultView(idx).Item("Tool_Index") = Val(txtRoller1ToolIndex.Text)
            End If

            'Roller2
            If mRoller2 <> -1 Then
                idx = .DT.DefaultView.Find(mRoller2)
                CalibrationTorque(mRoller2) = CDbl(txtRoller2Torque.Text)
                ToolIndex(mRoller2) = CSng(Val(txtRoller2ToolIndex.Text))
                MaxDim(mRoller2) = CSng(Val(txtRoller2MaxDim.Text))

                .DT.DefaultView(idx).Item("CalibrationTorque") = CStr(txtRoller2Torque.Text)
                .DT.DefaultView(idx).Item("Max_Dim") = Val(txtRoller2MaxDim.Text)
                .DT.DefaultView(idx).Item("Tool_Index") = Val(txtRoller2ToolIndex.Text)
            End If

            'Roller3
            If mRoller3 <> -1 Then
                idx = .DT.DefaultView.Find(mRoller3)
                CalibrationTorque(mRoller3) = CDbl(txtRoller3Torque.Text)
                ToolIndex(mRoller3) = CSng(Val(txtRoller3ToolIndex.Text))
                MaxDim(mRoller3) = CSng(Val(txtRoller3MaxDim.Text))
                .DT.DefaultView(idx).Item("CalibrationTorque") = CStr(txtRoller3Torque.Text)
                .DT.DefaultView(idx).Item("Max_Dim") = Val(txtRoller3MaxDim.Text)
                .DT.DefaultView(idx).Item("Tool_Index") = Val(txtRoller3ToolIndex.Text)
            End If

            'Roller4
            If mRoller4 <> -1 Then
                idx = .DT.DefaultView.Find(mRoller4)
                CalibrationTorque(mRoller4) = CDbl(txtRoller4Torque.Text)
                ToolIndex(mRoller4) = CSng(Val(txtRoller4ToolIndex.Text))
                MaxDim(mRoller4) = CSng(Val(txtRoller4MaxDim.Text))
                .DT.DefaultView(idx).Item("CalibrationTorque") = CStr(txtRoller4Torque.Text)
                .DT.DefaultView(idx).Item("Max_Dim") = Val(txtRoller4MaxDim.Text)
                .DT.DefaultView(idx).Item("Tool_Index") = Val(txtRoller4ToolIndex.Text)
            End If
            ' UpdateTable writes the edited rows back. If it fails, LocalError shows the error and
            ' the form stays open.
            .UpdateTable()
            .Dispose()
            DA = Nothing
        End With
        ' Closing runs FormClosing, which zeroes FabRun and moves the rollers.
        Me.Close()

        Exit Sub
LocalError:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Counts torque steps for one motor. It homes the motor with Y_Move to MinDim + 0.125, then
    ''' adds 1 to TorqueCount on each inner pass while the sampled position is more than 0.5 from
    ''' MaxDim, up to 21 per pass. The count goes into that roller's torque box, and this repeats
    ''' until the operator confirms the axis reached its maximum. TorqueCount keeps growing across
    ''' passes.
    ''' </summary>
    Private Sub CalibrateTorque(Motor As Integer)
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim idx As Integer
        Dim TBox As TextBox
        ' Motor is matched against the four roller numbers to choose the text box that receives
        ' the count.
        Select Case Motor
            Case mRoller1
                TBox = txtRoller1Torque
            Case mRoller2
                TBox = txtRoller2Torque
            Case mRoller3
                TBox = txtRoller3Torque
            Case mRoller4
                TBox = txtRoller4Torque
        End Select

        Dim TorqueCount As Double
        Dim Position As Single
        TorqueCount = 0.0R
        Do
' TryAgain sits at the top of the Do body here, so the GoTo below goes straight back to the homing
' move.
TryAgain:
            Yas1.Y_Move(CSng(modFenveTra.MinDim(Motor) + 0.125), Motor)
            If Stop_Button(0) Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt Then
                Continue Do
            End If

            Position = Yas1.SMPosition(Motor)
            idx = 0
            ' Abs makes a position more than 0.5 beyond MaxDim count the same as one more than 0.5
            ' short of it.
            While System.Math.Abs(Position - MaxDim(Motor)) > 0.5
                TorqueCount += 1.0R
                If Stop_Button(0) Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt Then
                    ' The count for the halted step is taken back before homing again.
                    TorqueCount -= 1.0R
                    GoTo TryAgain
                End If
                idx += 1
                ' Same 21-pass cap as the button searches, kept in idx.
                If idx > 20 Then Exit While
            End While
            TBox.Text = CStr(TorqueCount)
            ' No runs another pass, with TorqueCount continuing from its current value.
            If OptYesNo("HAS THE AXIS REACHED ITS MAXIMUM POSITION?") Then Exit Do
        Loop

        Yas1.Y_Move(CSng(modFenveTra.MinDim(Motor) + 0.125), Motor)
        If Stop_Button(0) Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            If SystemHalt Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Hands the current text to the shared frmKeypad with bPassCode cleared. Whatever sValue holds
    ''' after the dialog closes replaces the box.
    ''' </summary>
    Private Sub btnPartDepth_Click(sender As System.Object, e As System.EventArgs) Handles btnPartDepth.Click
        On Error GoTo LocalError

        frmKeypad.sValue = txtPartDepth.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtPartDepth.Text = frmKeypad.sValue

        Exit Sub
LocalError:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same keypad round trip, for the roller torque used by the test buttons.
    ''' </summary>
    Private Sub btnRollerTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnRollerTorque.Click
        On Error GoTo LocalError

        frmKeypad.sValue = txtRollerTorque.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtRollerTorque.Text = frmKeypad.sValue

        Exit Sub
LocalError:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Toggles roller 1's door using the entered depth and torque. If the roller is within 0.5 of a
    ''' target from its tool index, the door is turned off and the button greyed; otherwise the door
    ''' is turned on and the button turns green.
    ''' </summary>
    Private Sub btnTestR1_Click(sender As System.Object, e As System.EventArgs) Handles btnTestR1.Click
        On Error GoTo LocalError

        ' Stop or halt flags still set from an earlier run are cleared before the door is driven.
        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False

        ' Val gives 0 for an empty box, so an empty depth fails here. Depths below 1 are refused,
        ' while the tool-index search accepts any depth above 0.
        If Val(txtPartDepth.Text) < 1 Then
            OPTMSG("PLEASE ENTER PART DEPTH")
            Exit Sub
        End If

        If Val(txtRollerTorque.Text) < 0.25 Then
            OPTMSG("PLEASE ENTER ROLLER TORQUE")
            Exit Sub
        End If

        gbTest.Enabled = False

        Dim fTensionRollerPosition As Double
        Dim fSheetThickness As Double
        Dim fTensionRollerPosition2 As Double

        fSheetThickness = Val(txtPartDepth.Text)
        fTensionRollerPosition = ToolIndex(mRoller1) - fSheetThickness - dPreRollerClampOffset
        ' The offset is subtracted and added back, so the target is ToolIndex - depth + 0.25. With
        ' tool index 20 and depth 2 it is 18.25, and positions strictly between 17.75 and 18.75
        ' count as at the target.
        fTensionRollerPosition2 = fTensionRollerPosition + dPreRollerClampOffset + 0.250

        ' FabRun holds the entered depth and torque only while the door call below runs and is
        ' zeroed right after.
        FabRun.PartDepth = CSng(Val(txtPartDepth.Text))
        FabRun.RollerTorque = Val(txtRollerTorque.Text)

        If System.Math.Abs(Yas1.SMPosition(mRoller1) - fTensionRollerPosition2) < 0.5 Then
            btnTestR1.BackColor = System.Drawing.Color.DimGray
            Yas1.TurnOffRollerDoor(mRoller1, False, True)
        Else
            btnTestR1.BackColor = System.Drawing.Color.Green
            Yas1.TurnOnRollerDoor(mRoller1, False)
        End If

        FabRun.PartDepth = 0.0F
        FabRun.RollerTorque = 0.0R

        gbTest.Enabled = True

        Exit Sub
LocalError:
        ' If the door call fails, FabRun keeps the entered values until FormClosing zeroes them.
        gbTest.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same door toggle as btnTestR1_Click, applied to roller 2 with ToolIndex(mRoller2).
    ''' </summary>
    Private Sub btnTestR2_Click(sender As System.Object, e As System.EventArgs) Handles btnTestR2.Click
        On Error GoTo LocalError

        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False

        If Val(txtPartDepth.Text) < 1 Then
            OPTMSG("PLEASE ENTER PART DEPTH")
            Exit Sub
        End If

        If Val(txtRollerTorque.Text) < 0.25 Then
            OPTMSG("PLEASE ENTER ROLLER TORQUE")
            Exit Sub
        End If

        gbTest.Enabled = False

        Dim fTensionRollerPosition As Double
        Dim fSheetThickness As Double
        Dim fTensionRollerPosition2 As Double

        fSheetThickness = Val(txtPartDepth.Text)
        fTensionRollerPosition = ToolIndex(mRoller2) - fSheetThickness - dPreRollerClampOffset
        fTensionRollerPosition2 = fTensionRollerPosition + dPreRollerClampOffset + 0.250

        FabRun.PartDepth = CSng(Val(txtPartDepth.Text))
        FabRun.RollerTorque = Val(txtRollerTorque.Text)

        If System.Math.Abs(Yas1.SMPosition(mRoller2) - fTensionRollerPosition2) < 0.5 Then
            btnTestR2.BackColor = System.Drawing.Color.DimGray
            Yas1.TurnOffRollerDoor(mRoller2, False, True)
        Else
            btnTestR2.BackColor = System.Drawing.Color.Green
            Yas1.TurnOnRollerDoor(mRoller2, False)
        End If

        FabRun.PartDepth = 0.0F
        FabRun.RollerTorque = 0.0R

        gbTest.Enabled = True

        Exit Sub
LocalError:
        gbTest.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same door toggle as btnTestR1_Click, applied to roller 3 with ToolIndex(mRoller3).
    ''' </summary>
    Private Sub btnTestR3_Click(sender As System.Object, e As System.EventArgs) Handles btnTestR3.Click
        On Error GoTo LocalError

        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False

        If Val(txtPartDepth.Text) < 1 Then
            OPTMSG("PLEASE ENTER PART DEPTH")
            Exit Sub
        End If

        If Val(txtRollerTorque.Text) < 0.25 Then
            OPTMSG("PLEASE ENTER ROLLER TORQUE")
            Exit Sub
        End If

        gbTest.Enabled = False

        Dim fTensionRollerPosition As Double
        Dim fSheetThickness As Double
        Dim fTensionRollerPosition2 As Double

        fSheetThickness = Val(txtPartDepth.Text)
        fTensionRollerPosition = ToolIndex(mRoller3) - fSheetThickness - dPreRollerClampOffset
        fTensionRollerPosition2 = fTensionRollerPosition + dPreRollerClampOffset + 0.250

        FabRun.PartDepth = CSng(Val(txtPartDepth.Text))
        FabRun.RollerTorque = Val(txtRollerTorque.Text)

        If System.Math.Abs(Yas1.SMPosition(mRoller3) - fTensionRollerPosition2) < 0.5 Then
            btnTestR3.BackColor = System.Drawing.Color.DimGray
            Yas1.TurnOffRollerDoor(mRoller3, False, True)
        Else
            btnTestR3.BackColor = System.Drawing.Color.Green
            Yas1.TurnOnRollerDoor(mRoller3, False)
        End If

        FabRun.PartDepth = 0.0F
        FabRun.RollerTorque = 0.0R

        gbTest.Enabled = True

        Exit Sub
LocalError:
        gbTest.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same door toggle as btnTestR1_Click, applied to roller 4 with ToolIndex(mRoller4).
    ''' </summary>
    Private Sub btnTestR4_Click(sender As System.Object, e As System.EventArgs) Handles btnTestR4.Click
        On Error GoTo LocalError

        If Stop_Button(0) Then Stop_Button(0) = False
        If SystemHalt Then SystemHalt = False

        If Val(txtPartDepth.Text) < 1 Then
            OPTMSG("PLEASE ENTER PART DEPTH")
            Exit Sub
        End If

        If Val(txtRollerTorque.Text) < 0.25 Then
            OPTMSG("PLEASE ENTER ROLLER TORQUE")
            Exit Sub
        End If

        gbTest.Enabled = False

        Dim fTensionRollerPosition As Double
        Dim fSheetThickness As Double
        Dim fTensionRollerPosition2 As Double

        fSheetThickness = Val(txtPartDepth.Text)
        fTensionRollerPosition = ToolIndex(mRoller4) - fSheetThickness - dPreRollerClampOffset
        fTensionRollerPosition2 = fTensionRollerPosition + dPreRollerClampOffset + 0.250

        FabRun.PartDepth = CSng(Val(txtPartDepth.Text))
        FabRun.RollerTorque = Val(txtRollerTorque.Text)

        If System.Math.Abs(Yas1.SMPosition(mRoller4) - fTensionRollerPosition2) < 0.5 Then
            btnTestR4.BackColor = System.Drawing.Color.DimGray
            Yas1.TurnOffRollerDoor(mRoller4, False, True)
        Else
            btnTestR4.BackColor = System.Drawing.Color.Green
            Yas1.TurnOnRollerDoor(mRoller4, False)
        End If

        FabRun.PartDepth = 0.0F
        FabRun.RollerTorque = 0.0R

        gbTest.Enabled = True

        Exit Sub
LocalError:
        gbTest.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Measures each roller's tool index. Rollers are sent 4 short of tool index minus part depth
    ''' and their doors are turned on. After a wait, each new index is the position reached plus the
    ''' part depth. The operator may copy the results into the boxes, and then the rollers back off
    ''' 4.
    ''' </summary>
    Private Sub btnFindRollerToolIndexes_Click(sender As System.Object, e As System.EventArgs) Handles btnFindRollerToolIndexes.Click
        On Error GoTo LocalError

        ' Slot i holds roller i + 1. Both arrays have four entries, indexes 0 to 3, even on
        ' machines without a fourth roller.
        Dim OriginalToolIndexes() As Single = New Single(3) {}
        Dim NewToolIndexes() As Single = New Single(3) {}
        Dim sText As String
        Dim i As Integer

        Dim fPartDepth As Single = CSng(Val(txtPartDepth.Text))
        If fPartDepth <= 0 Then
            MessageBox.Show("Please enter a valid part depth.", "Invalid Part Depth", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        gbFindRollerToolIndexes.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' DOOR_TABLE_LIFT holds an output number, with -1 meaning there is none to switch.
        If DOOR_TABLE_LIFT > -1 Then Yas1.TurnOnOutput(DOOR_TABLE_LIFT)

        ' Text is rounded to three decimals through ToString("0.###") and parsed back, the same
        ' rounding the new values get below. For example, 12.34567 becomes 12.346.
        OriginalToolIndexes(0) = CSng(Val(txtRoller1ToolIndex.Text).ToString("0.###"))
        OriginalToolIndexes(1) = CSng(Val(txtRoller2ToolIndex.Text).ToString("0.###"))
        OriginalToolIndexes(2) = CSng(Val(txtRoller3ToolIndex.Text).ToString("0.###"))
        OriginalToolIndexes(3) = CSng(Val(txtRoller4ToolIndex.Text).ToString("0.###"))

        FabRun.PartDepth = fPartDepth

        If DoorRollerType = 1 Then
            ' For example, tool index 20 and depth 2 send the roller to 14. With DoorRollerType 1,
            ' 40 is also passed as SMMove's fifth optional argument.
            Yas1.SMMove(ToolIndex(mRoller1) - fPartDepth - 4.0F, mRoller1, , , 40.0F)
            Yas1.SMMove(ToolIndex(mRoller2) - fPartDepth - 4.0F, mRoller2, , , 40.0F)
            Yas1.SMMove(ToolIndex(mRoller3) - fPartDepth - 4.0F, mRoller3, , , 40.0F)
            If mRoller4 <> -1 Then Yas1.SMMove(ToolIndex(mRoller4) - fPartDepth - 4.0F, mRoller4, , , 40.0F)
        Else
            Yas1.SMMove(ToolIndex(mRoller1) - fPartDepth - 4.0F, mRoller1)
            Yas1.SMMove(ToolIndex(mRoller2) - fPartDepth - 4.0F, mRoller2)
            Yas1.SMMove(ToolIndex(mRoller3) - fPartDepth - 4.0F, mRoller3)
            If mRoller4 <> -1 Then Yas1.SMMove(ToolIndex(mRoller4) - fPartDepth - 4.0F, mRoller4)
        End If

        ' Rollers 1 to 3 are driven without a -1 check. Positions are read only after Wait(2.0F).
        Yas1.TurnOnRollerDoor(mRoller1, True)
        Yas1.TurnOnRollerDoor(mRoller2, True)
        Yas1.TurnOnRollerDoor(mRoller3, True)
        If mRoller4 <> -1 Then Yas1.TurnOnRollerDoor(mRoller4, True)
        Wait(2.0F)

        ' A roller that stops at 17.5 with depth 2 gives a new index of 19.5.
        NewToolIndexes(0) = CSng((Yas1.SMPosition(mRoller1) + fPartDepth).ToString("0.###"))
        NewToolIndexes(1) = CSng((Yas1.SMPosition(mRoller2) + fPartDepth).ToString("0.###"))
        NewToolIndexes(2) = CSng((Yas1.SMPosition(mRoller3) + fPartDepth).ToString("0.###"))
        ' Without a fourth roller, its original value is copied so its report line shows no
        ' change.
        If mRoller4 <> -1 Then NewToolIndexes(3) = CSng((Yas1.SMPosition(mRoller4) + fPartDepth).ToString("0.###")) Else NewToolIndexes(3) = OriginalToolIndexes(3)
        Wait(1.0F)

        sText = ""
        For i = 0 To 3
            ' The report shows two decimals while the boxes receive up to three, so values
            ' differing only in the third decimal look equal in the message.
            sText = sText & "Roller " & (i + 1).ToString & ":  Original Value: " & OriginalToolIndexes(i).ToString("0.00") & ", New Value: " & NewToolIndexes(i).ToString("0.00") & vbCrLf
        Next i

        sText += vbCrLf & "Do you want to replace the original values with the new values?" & vbCrLf
        sText += vbCrLf & "You will need to click UPDATE for them to be saved."
        ' The default button is No (Button2). Yes only fills the text boxes; the table changes
        ' only after Update.
        If MessageBox.Show(sText, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            txtRoller1ToolIndex.Text = NewToolIndexes(0).ToString("0.###")
            txtRoller2ToolIndex.Text = NewToolIndexes(1).ToString("0.###")
            txtRoller3ToolIndex.Text = NewToolIndexes(2).ToString("0.###")
            txtRoller4ToolIndex.Text = NewToolIndexes(3).ToString("0.###")

            ' Any max dimension larger than the new tool index is lowered to it. For example, a
            ' max of 21 with a new index of 19.5 becomes 19.5.
            If CDbl(Val(txtRoller1MaxDim.Text)) > Val(txtRoller1ToolIndex.Text) Then txtRoller1MaxDim.Text = txtRoller1ToolIndex.Text
            If CDbl(Val(txtRoller2MaxDim.Text)) > Val(txtRoller2ToolIndex.Text) Then txtRoller2MaxDim.Text = txtRoller2ToolIndex.Text
            If CDbl(Val(txtRoller3MaxDim.Text)) > Val(txtRoller3ToolIndex.Text) Then txtRoller3MaxDim.Text = txtRoller3ToolIndex.Text
            If CDbl(Val(txtRoller4MaxDim.Text)) > Val(txtRoller4ToolIndex.Text) Then txtRoller4MaxDim.Text = txtRoller4ToolIndex.Text
        End If

        ' Each roller's torque move is reset before it backs off 4 from where it stopped, using
        ' the same DoorRollerType choice as the approach.
        Yas1.ResetTorqueMove(mRoller1)
        Yas1.ResetTorqueMove(mRoller2)
        Yas1.ResetTorqueMove(mRoller3)
        If mRoller4 <> -1 Then Yas1.ResetTorqueMove(mRoller4)

        If DoorRollerType = 1 Then
            Yas1.SMMove(Yas1.SMPosition(mRoller1) - 4.0F, mRoller1, , , 40.0F)
            Yas1.SMMove(Yas1.SMPosition(mRoller2) - 4.0F, mRoller2, , , 40.0F)
            Yas1.SMMove(Yas1.SMPosition(mRoller3) - 4.0F, mRoller3, , , 40.0F)
            If mRoller4 <> -1 Then Yas1.SMMove(Yas1.SMPosition(mRoller4) - 4.0F, mRoller4, , , 40.0F)
        Else
            Yas1.SMMove(Yas1.SMPosition(mRoller1) - 4.0F, mRoller1)
            Yas1.SMMove(Yas1.SMPosition(mRoller2) - 4.0F, mRoller2)
            Yas1.SMMove(Yas1.SMPosition(mRoller3) - 4.0F, mRoller3)
            If mRoller4 <> -1 Then Yas1.SMMove(Yas1.SMPosition(mRoller4) - 4.0F, mRoller4)
        End If

        gbFindRollerToolIndexes.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub
LocalError:
        gbFindRollerToolIndexes.Enabled = True
        Me.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Copies text only, including roller 4's box whether or not it is configured; Update must be
    ''' clicked to save.
    ''' </summary>
    Private Sub btnSetMaxDimsToToolIndex_Click(sender As System.Object, e As System.EventArgs) Handles btnSetMaxDimsToToolIndex.Click
        txtRoller1MaxDim.Text = txtRoller1ToolIndex.Text
        txtRoller2MaxDim.Text = txtRoller2ToolIndex.Text
        txtRoller3MaxDim.Text = txtRoller3ToolIndex.Text
        txtRoller4MaxDim.Text = txtRoller4ToolIndex.Text
    End Sub

    ''' <summary>
    ''' Nothing typed is saved; FormClosing still zeroes FabRun and moves the rollers.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
