''' <summary>
''' Lets the operator find and store a calibration torque for each configured motion axis. On load
''' it reads the saved CalibrationTorque for this machine's motors into the text boxes. Each Set
''' button parks the target axis near its minimum and centres the other axes of that group. It then
''' raises the torque in steps of 2 through FindMinimumTorque until the axis is within 0.5 of
''' MaxDim, adds 1 and shows the result. Update writes the text boxes back to MotorSettings and to
''' the CalibrationTorque array. A motor number of -1 marks an absent axis, and the shared
''' Stop_Button(0) and SystemHalt flags are checked after every motion step.
''' </summary>
Public Class frmCalibrationTorque
    ''' <summary>
    ''' Each torque field holds the value being stepped by its own Set button and keeps it between
    ''' presses of that button on the same form.
    ''' </summary>
    Dim TopTorque As Single
    Dim FrontTorque As Single
    Dim BottomTorque As Single
    Dim BackTorque As Single
    ''' <summary>
    ''' Counts search passes since the last TryAgain; each attempt resets it to zero.
    ''' </summary>
    Dim AttemptCount As Integer
    Dim CurrentPosition As Single

    Private Sub frmCalibrationTorque_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to LocalError, which re-enables the form and reports the
        ' message.
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim DataView1 As DataView
        Dim nRow As Integer

        ' Loads the motor settings rows for this machine; the sort on Motor_Number that follows is
        ' required because DataView.Find searches the sort key.
        DataView1 = GetDataView("SELECT PKey, Motor_Number, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " &
                    RhinoVersion, DataDB, "", True)
        DataView1.Sort = "Motor_Number"
        ' For top and bottom, a missing axis only disables the button; the text box stays visible
        ' and empty.
        If mTZ <> -1 Then
            ' If no row has this motor number, Find returns -1 and the indexed access raises,
            ' which lands in LocalError.
            nRow = DataView1.Find(mTZ)
            txtTopTorque.Text = NullCheckNum(DataView1.Item(nRow).Item("CalibrationTorque"), 0)
        Else
            btnSetTopTorque.Enabled = False
        End If

        If mFX <> -1 Then
            nRow = DataView1.Find(mFX)
            txtFrontTorque.Text = NullCheckNum(DataView1.Item(nRow).Item("CalibrationTorque"), 0)
        Else
            btnSetFrontTorque.Enabled = False
            txtFrontTorque.Enabled = False
            txtFrontTorque.Visible = False
            btnSetFrontTorque.Visible = False
            Label3.Visible = False
        End If

        If mBZ <> -1 Then
            nRow = DataView1.Find(mBZ)
            txtBottomTorque.Text = NullCheckNum(DataView1.Item(nRow).Item("CalibrationTorque"), 0)
        Else
            btnSetBottomTorque.Enabled = False
        End If

        ' There is no Else, so with no back axis the back controls keep their designer visibility.
        If mBackX <> -1 Then
            nRow = DataView1.Find(mBackX)
            txtBackTorque.Text = NullCheckNum(DataView1.Item(nRow).Item("CalibrationTorque"), 0)
            btnSetBackTorque.Visible = True
            txtBackTorque.Visible = True
            Label5.Visible = True
        End If

        CenterOnPrimaryScreen(Me)
        DataView1.Dispose()
        DataView1 = Nothing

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

    Private Sub btnSetTopTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnSetTopTorque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' The first pass adds 2 before calling FindMinimumTorque, so the lowest torque tried is 4.
        TopTorque = 2.0
        With Yas1
' Both halt recovery and an operator retry restart here. TopTorque is not reset, so a retry
' continues from the shown value: 9 shown means the next first pass tries 11.
TryAgain:
            ' Clears a pending halt so the positioning moves below can run.
            If SystemHalt = True Then SystemHalt = False

            ' Z parks 0.125 above its minimum while X (and Y when present) go to mid-travel,
            ' giving Z a full run towards MaxDim.
            .SMMove(MinDim(mTZ) + 0.125, mTZ, False, False, 0, False, False, 0)

            .SMMove(MaxDim(mTX) / 2, mTX, False, False, 0, False, False, 0)

            If mTY <> -1 Then
                .SMMove(MaxDim(mTY) / 2, mTY, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) = True Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' A halt raised during positioning repeats the positioning from TryAgain.
            If SystemHalt = True Then GoTo TryAgain

            CurrentPosition = .SMPosition(mTZ, False)
            AttemptCount = 0
            ' Each pass raises the torque by 2 and drives Z, ending once the measured position is
            ' within 0.5 of MaxDim.
            While Math.Abs(.SMPosition(mTZ, False) - MaxDim(mTZ)) > 0.5
                TopTorque = TopTorque + 2
                .FindMinimumTorque(mTZ, 0.5, TopTorque)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Undoing the increment means the next pass after TryAgain tries the same torque
                ' again. For example, a halt at 10 sets it to 8, and the next pass runs at 10.
                If SystemHalt = True Then
                    TopTorque = TopTorque - 2
                    GoTo TryAgain
                End If
                AttemptCount = AttemptCount + 1
                ' Caps each attempt at 21 passes, so the highest torque tried per attempt is 2 + 2
                ' × 21 = 44.
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            ' Adds a one-unit margin to the torque that reached the end. If Z reached it on the
            ' third pass (torque 8), 9 is shown. If Z was already within 0.5 of MaxDim, the loop
            ' is skipped and 3 is shown.
            TopTorque = TopTorque + 1
            txtTopTorque.Text = TopTorque
            ' A yes answer repeats the whole positioning and search from the current TopTorque.
            If OptYesNo("TRY AGAIN? (YES IF TOP Z AXIS IS NOT AT THE END OF THE SLIDE)", False, 0) = True Then
                GoTo TryAgain
            End If
        End With

        ' Afterwards Z and X both return to 0.125 above their minimums; X does not go back to
        ' mid-travel.
        Yas1.SMMove(MinDim(mTZ) + 0.125, mTZ, False, False, 0, False, False, 0)
        Yas1.SMMove(MinDim(mTX) + 0.125, mTX, False, False, 0, False, False, 0)
        If mTY <> -1 Then
            Yas1.SMMove(MinDim(mTY) + 0.125, mTY, False, False, 0, False, False, 0)
        End If

        ' A stop or halt during the return moves ends the handler the same way as a normal finish.
        If Stop_Button(0) = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub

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

    Private Sub btnSetBottomTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnSetBottomTorque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Same search as the top axis, driving the bottom Z motor while bottom X and optional Y
        ' are centred.
        BottomTorque = 2.0
        With Yas1
TryAgain:
            If SystemHalt = True Then SystemHalt = False

            .SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)

            .SMMove(MaxDim(mBX) / 2, mBX, False, False, 0, False, False, 0)

            If mBY <> -1 Then
                .SMMove(MaxDim(mBY) / 2, mBY, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) = True Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then GoTo TryAgain

            CurrentPosition = .SMPosition(mBZ, False)
            AttemptCount = 0
            ' Each bottom attempt is limited to 21 passes, like the top search.
            While Math.Abs(.SMPosition(mBZ, False) - MaxDim(mBZ)) > 0.5
                BottomTorque = BottomTorque + 2
                .FindMinimumTorque(mBZ, 0.5, BottomTorque)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    ' Restores the torque before the halt retry so the interrupted step is
                    ' repeated, not skipped.
                    BottomTorque = BottomTorque - 2
                    GoTo TryAgain
                End If
                AttemptCount = AttemptCount + 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            BottomTorque = BottomTorque + 1
            txtBottomTorque.Text = BottomTorque
            If OptYesNo("TRY AGAIN? (YES IF BOTTOM Z AXIS IS NOT AT THE END OF THE SLIDE)", False, 0) = True Then
                GoTo TryAgain
            End If
        End With


        ' Bottom Z and X return to 0.125 above their minimums once the operator declines a retry.
        Yas1.SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
        Yas1.SMMove(MinDim(mBX) + 0.125, mBX, False, False, 0, False, False, 0)
        If mBY <> -1 Then
            Yas1.SMMove(MinDim(mBY) + 0.125, mBY, False, False, 0, False, False, 0)
        End If

        If Stop_Button(0) = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub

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

    Private Sub btnSetBackTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnSetBackTorque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' For the back group, X is the searched axis, and Z (and Y when present) is centred
        ' instead.
        BackTorque = 2.0
        With Yas1
TryAgain:
            If SystemHalt = True Then SystemHalt = False

            .SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)

            .SMMove(MaxDim(mBackZ) / 2, mBackZ, False, False, 0, False, False, 0)

            If mBackY <> -1 Then
                .SMMove(MaxDim(mBackY) / 2, mBackY, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) = True Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then GoTo TryAgain

            CurrentPosition = .SMPosition(mBackX, False)
            AttemptCount = 0
            ' Ends when back X is within 0.5 of its MaxDim or after 21 passes.
            While Math.Abs(.SMPosition(mBackX, False) - MaxDim(mBackX)) > 0.5
                BackTorque = BackTorque + 2
                .FindMinimumTorque(mBackX, 0.5, BackTorque)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    ' Steps the back torque down so the retried pass repeats the halted value.
                    BackTorque = BackTorque - 2
                    GoTo TryAgain
                End If
                AttemptCount = AttemptCount + 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            BackTorque = BackTorque + 1
            txtBackTorque.Text = BackTorque
            If OptYesNo("TRY AGAIN? (YES IF BACK Z AXIS IS NOT AT THE END OF THE SLIDE)", False, 0) = True Then
                GoTo TryAgain
            End If
        End With


        ' Back X and Z return to 0.125 above their minimums after the search.
        Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)
        Yas1.SMMove(MinDim(mBackZ) + 0.125, mBackZ, False, False, 0, False, False, 0)
        If mBackY <> -1 Then
            Yas1.SMMove(MinDim(mBackY) + 0.125, mBackY, False, False, 0, False, False, 0)
        End If

        If Stop_Button(0) = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub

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

    Private Sub btnSetFrontTorque_Click(sender As System.Object, e As System.EventArgs) Handles btnSetFrontTorque.Click
        On Error GoTo LocalError
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' With a shared front drill, the search starts at -2, so the first pass tries 0 and later
        ' passes 2, 4 and so on. Otherwise it starts at 2, like the other axes.
        If bHasSharedFrontDrill = True Then
            FrontTorque = -2.0
        Else
            FrontTorque = 2.0
        End If

        With Yas1
TryAgain:
            If SystemHalt = True Then SystemHalt = False

            ' The front axis is parked at its home position instead of at MinDim + 0.125.
            .SMMoveAxisToHomePosition(mFX, 0)

            .SMMove(MaxDim(mFZ) / 2, mFZ, False, False, 0, False, False, 0)

            If mFY <> -1 Then
                .SMMove(MaxDim(mFY) / 2, mFY, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) = True Then
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then GoTo TryAgain

            CurrentPosition = .SMPosition(mFX, False)
            AttemptCount = 0
            ' Ends when front X is within 0.5 of MaxDim or after 21 passes.
            While Math.Abs(.SMPosition(mFX, False) - MaxDim(mFX)) > 0.5
                FrontTorque = FrontTorque + 2
                .FindMinimumTorque(mFX, 0.5, FrontTorque)
                If Stop_Button(0) = True Then
                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    FrontTorque = FrontTorque - 2
                    GoTo TryAgain
                End If
                AttemptCount = AttemptCount + 1
                If AttemptCount > 20 Then
                    Exit While
                End If
            End While

            ' With a shared drill, the absolute value is taken before the margin. A search ending
            ' at 4 shows 5, and one ending on the first pass at 0 shows 1.
            If bHasSharedFrontDrill = True Then
                FrontTorque = Math.Abs(FrontTorque)
            End If
            FrontTorque = FrontTorque + 1
            txtFrontTorque.Text = FrontTorque
            If OptYesNo("TRY AGAIN? (YES IF FRONT Z AXIS IS NOT AT THE END OF THE SLIDE)", False, 0) = True Then
                GoTo TryAgain
            End If
        End With


        ' Front X goes home again and front Z and Y return near their minimums.
        Yas1.SMMoveAxisToHomePosition(mFX, 0)
        Yas1.SMMove(MinDim(mFZ) + 0.125, mFZ, False, False, 0, False, False, 0)

        If mFY <> -1 Then
            Yas1.SMMove(MinDim(mFY) + 0.125, mFY, False, False, 0, False, False, 0)
        End If

        If Stop_Button(0) = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If SystemHalt = True Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub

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

    Private Sub btnUpdateTorques_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateTorques.Click
        On Error GoTo LocalError
        Dim DataClass1 As DataCls
        Dim nRow As Integer
        Dim TopValue, FrontValue, BottomValue, BackValue As Double

        ' Reloads the same rows through DataCls so that edits can be written back.
        DataClass1 = New DataCls("SELECT PKey, Motor_Number, CalibrationTorque FROM MotorSettings WHERE MachineNumber = " &
                    RhinoVersion, DataDB, True, True, True)
        ' The sort makes DefaultView.Find look up rows by motor number.
        DataClass1.DT.DefaultView.Sort = "Motor_Number"

        If mTZ <> -1 Then
            nRow = DataClass1.DT.DefaultView.Find(mTZ)
            ' A non-numeric entry makes CDbl raise. The handler shows it and neither the table
            ' nor the CalibrationTorque entries are written.
            TopValue = CDbl(txtTopTorque.Text)
            DataClass1.DT.DefaultView.Item(nRow).Item("CalibrationTorque") = txtTopTorque.Text
        End If
        If mFX <> -1 Then
            nRow = DataClass1.DT.DefaultView.Find(mFX)
            FrontValue = CDbl(txtFrontTorque.Text)
            ' Each absent axis (-1) is skipped, so its stored CalibrationTorque is left untouched.
            DataClass1.DT.DefaultView.Item(nRow).Item("CalibrationTorque") = txtFrontTorque.Text
        End If
        If mBZ <> -1 Then
            nRow = DataClass1.DT.DefaultView.Find(mBZ)
            BottomValue = CDbl(txtBottomTorque.Text)
            DataClass1.DT.DefaultView.Item(nRow).Item("CalibrationTorque") = txtBottomTorque.Text
        End If
        If mBackX <> -1 Then
            nRow = DataClass1.DT.DefaultView.Find(mBackX)
            BackValue = CDbl(txtBackTorque.Text)
            DataClass1.DT.DefaultView.Item(nRow).Item("CalibrationTorque") = txtBackTorque.Text
        End If

        ' The in-memory CalibrationTorque entries change only after UpdateTable returns, so a
        ' failed write leaves them as they were.
        DataClass1.UpdateTable()
        If mTZ <> -1 Then CalibrationTorque(mTZ) = TopValue
        If mFX <> -1 Then CalibrationTorque(mFX) = FrontValue
        If mBZ <> -1 Then CalibrationTorque(mBZ) = BottomValue
        If mBackX <> -1 Then CalibrationTorque(mBackX) = BackValue
        DataClass1.Dispose()
        DataClass1 = Nothing

        ' Refreshes the shared motor-settings view after the table write.
        dvGlobalMotorSettings = GetDataView("SELECT motor_number, Motor_Name FROM MotorSettings WHERE MachineNumber = " &
                    RhinoVersion, DataDB, "", True)
        ' The form closes only after a successful save; on error it stays open with the entered
        ' values.
        Me.Close()
        Exit Sub
LocalError:
        ' DataClass1 is released here because the error path skips the normal Dispose.
        If Not DataClass1 Is Nothing Then DataClass1.Dispose()
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Closes without saving; unsaved text box values are discarded.
        Me.Close()
    End Sub
End Class
