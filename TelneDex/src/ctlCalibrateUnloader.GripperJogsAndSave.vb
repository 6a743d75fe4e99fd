' Jogs the unloader gripper to each conveyor, shows the resulting calibrated positions and writes
' them to the database. Each plus or minus button moves the gripper for one conveyor, reads its
' position back, subtracts the shared saw-to-conveyor offset and a fixed 0.125, and puts the
' figure in that conveyor's textbox. The shared TextChanged handler then validates the text and
' sets bChanged. Timer1 refreshes the sensor labels and the calibration buttons, and paints the
' save button yellow while bChanged is set. SaveOffsets writes the conveyor rows and the system
' settings, then ResetPublicVariables reloads the offset the jog handlers subtract, so later
' readings use the saved value.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.ComponentModel
Partial Public Class ctlCalibrateUnloader
    Inherits BaseUC

    ''' <summary>
    ''' Set by the TextChanged handler whenever any calibration textbox changes, including when a
    ''' jog handler writes a new position. SaveOffsets clears it after a successful save or in demo
    ''' mode, and UnloaderDataUpdate paints the save button yellow while it is True.
    ''' </summary>
    Dim bChanged As Boolean
    ''' <summary>
    ''' Read on each Timer1 tick to decide which calibration button is enabled: True enables End
    ''' (red) and disables Start.
    ''' </summary>
    Dim bRunningCalibration As Boolean

    ''' <summary>
    ''' Every jog handler below follows one pattern. It shows a wait cursor and disables the whole
    ''' control so no second jog can start while the gripper moves, jogs for one conveyor in one
    ''' direction, then displays the new position. On Error GoTo Trap sends any failure in the move
    ''' or the position read to Trap, skipping the textbox update.
    ''' </summary>
    Private Sub btnConveyor4Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor4Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        ' The first argument names the conveyor being calibrated and the second gives the jog
        ' direction. The call runs on the UI thread, so the control stays disabled until it
        ' returns.
        Adjust_Gripper_Position("CONVEYOR4", "+")

        ' Turns the gripper's machine position into a position relative to the saw-to-conveyor
        ' offset, less a fixed 0.125, with at most three decimals and trailing zeros dropped. For
        ' example, a position of 50.5 with an offset of 20.25 gives 50.5 - 20.25 - 0.125 = 30.125,
        ' while 50.375 gives 30, shown as 30. Setting the text fires the shared TextChanged
        ' handler, which marks the form changed.
        txtConveyor4.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
' Both exits must re-enable the control and restore the cursor. Without this, a failed jog would
' leave the whole control disabled and the wait cursor showing.
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnConveyor5Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor5Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR5", "+")

        txtConveyor5.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor6Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor6Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR6", "+")

        txtConveyor6.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor7Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor7Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR7", "+")

        txtConveyor7.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor8Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor8Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR8", "+")

        txtConveyor8.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor9Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor9Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR9", "+")

        txtConveyor9.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor10Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor10Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR10", "+")

        txtConveyor10.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The conveyor 12 handler comes before 11 here. Their order has no effect, since each handler
    ''' is bound by its own Handles clause.
    ''' </summary>
    Private Sub btnConveyor12Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor12Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR12", "+")

        txtConveyor12.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor11Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor11Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR11", "+")

        txtConveyor11.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor14Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor14Plus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR14", "+")

        txtConveyor14.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Minus handlers mirror the plus handlers with "-" as the direction and write to the same
    ''' conveyor textbox, so both buttons of a pair update one value.
    ''' </summary>
    Private Sub btnConveyor1Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor1Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR1", "-")

        txtConveyor1.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor2Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor2Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR2", "-")

        txtConveyor2.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor3Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor3Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR3", "-")

        txtConveyor3.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor4Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor4Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False
        ' Only this handler lets pending window messages run before the move, so the wait cursor
        ' and disabled look are painted before the jog call holds the UI thread.
        My.Application.DoEvents()
        Adjust_Gripper_Position("CONVEYOR4", "-")

        txtConveyor4.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor5Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor5Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR5", "-")

        txtConveyor5.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor6Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor6Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR6", "-")

        txtConveyor6.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor7Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor7Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR7", "-")

        txtConveyor7.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor8Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor8Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR8", "-")

        txtConveyor8.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor9Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor9Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR9", "-")

        txtConveyor9.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor10Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor10Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR10", "-")

        txtConveyor10.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor12Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor12Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR12", "-")

        txtConveyor12.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor11Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor11Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR11", "-")

        txtConveyor11.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyor14Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConveyor14Minus.Click
        On Error GoTo Trap
        Cursor = Cursors.WaitCursor
        Enabled = False

        Adjust_Gripper_Position("CONVEYOR14", "-")

        txtConveyor14.Text = Format(Yas1.SMPosition(mGripper, False) - SawtoConveyorULOffset - 0.125, "0.###")

        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
Trap:
        Enabled = True
        Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Acts as a polling loop. The timer is stopped while the tick's work runs so a slow update
    ''' cannot overlap a later tick. It is restarted on both the normal path and the Trap path, so
    ''' one failure does not stop the refresh.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Trap
        Timer1.Enabled = False
        ' UnloaderDataUpdate has its own trap, so its errors are reported there and the button
        ' refresh below still runs.
        UnloaderDataUpdate()

        ' Start and End are kept mutually exclusive: only one is enabled at a time, and the
        ' disabled one is greyed by its colours.
        If bRunningCalibration = False Then
            btnStartCalibration.Enabled = True
            btnStartCalibration.ForeColor = Color.White
            btnEndCalibration.Enabled = False
            btnEndCalibration.BackColor = Color.DarkGray
            btnEndCalibration.ForeColor = Color.White
        Else
            btnStartCalibration.Enabled = False
            btnEndCalibration.Enabled = True
            btnStartCalibration.ForeColor = Color.DarkGray
            btnEndCalibration.BackColor = Color.Red
            btnEndCalibration.ForeColor = Color.White
        End If

        Timer1.Enabled = True
        Exit Sub

Trap:
        Timer1.Enabled = True
        Exit Sub
    End Sub
    Private Sub UnloaderDataUpdate()
        On Error GoTo Trap

        ' Sensor labels are refreshed only when the machine has no miter and mBevel is -1. Other
        ' combinations leave the labels as they were.
        If bHasMiter = False And mBevel = -1 Then

            ' A True input means the gripper's horizontal clamp is extended, shown in red; False
            ' is shown as clamped, in green. The vertical clamp below follows the same rule.
            If Input_Array(GRIPPER_H_EXTENDED) = True Then
                lblGripperHClampAct.Text = "Gripper-H Extended"
                lblGripperHClampAct.ForeColor = Color.Red
            Else
                lblGripperHClampAct.Text = "Gripper-H Clamped"
                lblGripperHClampAct.ForeColor = Color.Green
            End If
            If Input_Array(GRIPPER_V_EXTENDED) = True Then
                lblGripperVclampAct.Text = "Gripper-V Extended"
                lblGripperVclampAct.ForeColor = Color.Red
            Else
                lblGripperVclampAct.Text = "Gripper-V Clamped"
                lblGripperVclampAct.ForeColor = Color.Green
            End If

            ' The saw horizontal clamps read as clamped only when both ROLL_S_OUT and ROLL_S_IN
            ' are True. If either is False, they are shown as unclamped.
            If Input_Array(ROLL_S_OUT) = False Or Input_Array(ROLL_S_IN) = False Then
                lblSawHClamps.Text = "Saw-H Clamps UnClamped"
                lblSawHClamps.ForeColor = Color.Red
            Else
                lblSawHClamps.Text = "Saw-H Clamps Clamped"
                lblSawHClamps.ForeColor = Color.Green
            End If

            ' Unlike the gripper inputs, this input is True when clamped, so False shows the saw
            ' vertical clamp as extended.
            If Input_Array(CLAMP_SAW) = False Then
                lblSawVClamp.Text = "Saw-V Clamp Extended"
                lblSawVClamp.ForeColor = Color.Red
            Else
                lblSawVClamp.Text = "Saw-V Clamped"
                lblSawVClamp.ForeColor = Color.Green
            End If

        ElseIf bHasMiter = True And mBevel = -1 Then
        ElseIf bHasMiter = False And Not mBevel = -1 Then
        ElseIf bHasMiter = True And Not mBevel = -1 Then
        End If

        ' Highlights the save button while there are unsaved edits, so the user can see that a
        ' save is pending.
        If bChanged = True Then
            btnSaveOffsets.BackColor = Color.Yellow
            btnSaveOffsets.ForeColor = Color.Black
        Else
            btnSaveOffsets.BackColor = Color.DarkGray
            btnSaveOffsets.ForeColor = Color.White
        End If

        Exit Sub
Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Each CalibrateConveyorUL row gets its start from its conveyor's textbox and an end one
    ''' conveyor width further on. The SystemSettings row for this machine gets the saw-to-conveyor
    ''' offset, the scrap location and the minimum part length. After both tables are updated, it
    ''' reloads the shared offsets and calls PID_TPS.Update_defaults so later jogs use the new
    ''' values.
    ''' </summary>
    Private Sub SaveOffsets()
        On Error GoTo Trap

        ' In demo mode nothing is written, but the pending-changes flag is still cleared so the
        ' save button returns to grey.
        If Demo = True Then
            bChanged = False
            Exit Sub
        End If
        ' Loads every conveyor calibration row. Each row is changed in place below and written
        ' back by DS.UpdateTable.
        Dim DS As New DataCls("SELECT * FROM CalibrateConveyorUL", DataDB, True, True, False)

        Dim DSSystem As New DataCls("SELECT PKey, MachineNumber, SawToConveyorUL, UnloaderScrapLocation, MinimumUnloaderPart FROM SystemSettings WHERE MachineNumber = " & RhinoVersion & "", DataDB, True, True, False)
        ' If no SystemSettings row matches RhinoVersion, Rows(0) raises an error and Trap is
        ' reached before anything is written.
        Dim drSys As DataRow = DSSystem.DT.Rows(0)

        ' This value is only provisional. Case 1 and the assignment after the loop both replace it
        ' with the sum of the saw-to-conveyor and conveyor 1 texts.
        drSys("SawToConveyorUL") = NullCheckSingle(txtSawToConveyor.Text, 3)

        For intcounter = 0 To DS.DT.Rows.Count - 1
            'Found Row
            Dim dr As DataRow = DS.DT.Rows(intcounter)
            'Select by Conveyor Number
            Select Case NullCheckNum(dr("ConveyorNumber"), 0)
                ' Conveyor 1 is the reference: its textbox value is folded into the system
                ' SawToConveyorUL, and its own start is stored as 0. For example, 20 in
                ' txtSawToConveyor and 1.5 in txtConveyor1 store 21.5 as SawToConveyorUL and 0 as
                ' conveyor 1's start. This is why txtConveyor1 alone may hold a negative value.
                Case 1
                    drSys("SawToConveyorUL") = NullCheckSingle(CSng(txtSawToConveyor.Text) + CSng(txtConveyor1.Text), 3)
                    dr("SawToConveyorStart") = 0
                ' Other conveyors store their textbox value directly. These values came from
                ' gripper positions less the stored offset, so they are measured from the combined
                ' offset that conveyor 1 sets.
                Case 2
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor2.Text, 3)
                Case 3
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor3.Text, 3)
                Case 4
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor4.Text, 3)
                Case 5
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor5.Text, 3)
                Case 6
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor6.Text, 3)
                Case 7
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor7.Text, 3)
                Case 8
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor8.Text, 3)
                Case 9
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor9.Text, 3)
                Case 10
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor10.Text, 3)
                Case 11
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor11.Text, 3)
                Case 12
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor12.Text, 3)
                Case 13
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor13.Text, 3)
                Case 14
                    dr("SawToConveyorStart") = NullCheckSingle(txtConveyor14.Text, 3)
            End Select
            ' Runs for every row, including one whose ConveyorNumber matches no case; that row
            ' keeps its stored start. The end is the start plus ConveyorWidth, rounded to three
            ' decimals. For example, a start of 30.125 with a width of 3.5 gives 33.625, and
            ' conveyor 1 gets ConveyorWidth itself, rounded.
            dr("SawToConveyorEnd") = CSng(Math.Round(NullCheckSingle(dr("SawToConveyorStart"), 0) + ConveyorWidth, 3))
        Next
        drSys("UnloaderScrapLocation") = NullCheckSingle(txtScrapLocation.Text, 3)
        ' This is the final value of SawToConveyorUL, overriding the provisional ones set earlier.
        drSys("SawToConveyorUL") = CSng(txtSawToConveyor.Text) + CSng(txtConveyor1.Text)
        drSys("MinimumUnloaderPart") = CSng(txtMinUnloaderPart.Text)
        ' Conveyor rows are committed here, before the system settings. If a text above fails
        ' CSng, Trap is reached with nothing saved and bChanged still True.
        DS.UpdateTable()
        DS.Dispose()
        DS = Nothing
        ' The shared MinUnloaderPart is refreshed from the row here. SawtoConveyorULOffset and
        ' GripperScrapPos are refreshed afterwards by ResetPublicVariables.
        MinUnloaderPart = CSng(drSys("MinimumUnloaderPart"))
        DSSystem.UpdateTable()
        DSSystem.Dispose()
        DSSystem = Nothing

        ' Must follow DSSystem.UpdateTable, since it queries the saved row from the database.
        ' Called earlier, it would reload the old offset, and the next jog readings would be
        ' shifted by the difference.
        ResetPublicVariables()
        PID_TPS.Update_defaults()

        ' Cleared only after both updates succeed. Any earlier error leaves it True, so the save
        ' button stays highlighted.
        bChanged = False
        DisplayConveyorPos()
        Exit Sub
Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Reloads the saw-to-conveyor offset and scrap position from this machine's SystemSettings row
    ''' into the shared variables. SawtoConveyorULOffset is the value every jog handler subtracts.
    ''' In demo mode the shared values are left untouched.
    ''' </summary>
    Private Sub ResetPublicVariables()
        On Error GoTo Trap

        If Demo = True Then Exit Sub

        Dim DS As DataView

        DS = GetDataView("SELECT Pkey, MachineNumber, SawtoConveyorUL, UnloaderScrapLocation FROM SystemSettings WHERE MachineNumber = " & RhinoVersion & "", DataDB, "", True)

        ' DS(0) assumes a matching row exists. With none, the error goes to Trap and the previous
        ' shared values stay in place.
        SawtoConveyorULOffset = NullCheckSingle(DS(0)("SawToConveyorUL"), 0)
        GripperScrapPos = NullCheckSingle(DS(0)("UnloaderScrapLocation"), 0)

        Exit Sub
Trap:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' One change handler serves every calibration textbox. It marks the form changed before
    ''' validating, so even an invalid entry lights the save button. Jog handlers that set the text
    ''' also run this code.
    ''' </summary>
    Private Sub txtSawToConveyor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScrapLocation.TextChanged, txtConveyor1.TextChanged, txtConveyor12.TextChanged, txtConveyor11.TextChanged, txtConveyor14.TextChanged, txtConveyor10.TextChanged, txtConveyor9.TextChanged, txtConveyor8.TextChanged, txtConveyor7.TextChanged, txtConveyor6.TextChanged, txtConveyor5.TextChanged, txtConveyor4.TextChanged, txtConveyor3.TextChanged, txtConveyor2.TextChanged, txtConveyor13.TextChanged, txtSawToConveyor.TextChanged
        bChanged = True
        Dim sMessage As String
        If TypeOf sender Is TextBox Then
            Dim tb As TextBox = CType(sender, TextBox)
            'Allow Negatives in Unloader UL1 Textbox only
            If Not IsNumeric(tb.Text) Then
                ' An empty box is not numeric, so clearing a textbox to retype a value also shows
                ' this message. Focus then returns to that box.
                sMessage = "Value Entered" & " Conveyor Position Textbox" & " is NOT VALID, " &
                                "Please enter a Valid Number between 0- and " & MaxDim(mGripper) & "."
                ' The invalid text is neither cleared nor restored; the user is only told and sent
                ' back to the box.
                CALTENIX.OPTMSG(sMessage, False)
                tb.Focus()
            ElseIf CSng(tb.Text) < 0 And tb IsNot txtConveyor1 Then
                sMessage = "Value Entered" & " Conveyor Position Textbox" & " is NOT VALID, " &
                                "Please enter a Valid Number between 0- and " & MaxDim(mGripper) & "."
                CALTENIX.OPTMSG(sMessage, False)
                tb.Focus()
            End If
        End If
    End Sub


End Class
