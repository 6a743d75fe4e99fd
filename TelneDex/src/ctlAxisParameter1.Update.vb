' Copies the values typed into the axis-parameter text boxes into shared per-motor arrays for each
' motor picked by the current button combination. This happens when Update is clicked. The click
' flags (topClicked, frontClicked, bottomClicked, miterClicked, pusherClicked, conveyorClicked,
' the X/Y/Z/R flags and the two stroke flags) pick one or more motor indexes. For each picked
' index, StoreEdits is called first, and then Home_Velocity, Vel, accel, Move_Strength,
' Home_Strength, MinDim, MaxDim, YasCalibration, ToolIndex, Tol and sometimes YOffset take the
' text. The order is fixed: range checks, then button-colour checks, then the writes, then one
' ToolIndexLog row per written motor whose tool index was edited, then PID_TPS.Update_defaults and
' WhitenTextboxes, and last the clearing of TxtEdited.
Partial Public Class ctlAxisParameter1
    Inherits BaseUC

    ''' <summary>
    ''' The control stays disabled for the whole handler. Every exit re-enables it, including each
    ''' early validation return and the error handler, so a second click cannot start while an
    ''' update is running.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Any runtime error jumps to EndRoutine. Array entries already assigned before the error
        ' keep their new values, because nothing is rolled back.
        On Error GoTo EndRoutine
        Me.Enabled = False

        ' The range checks apply only to the miter-with-R selection, the same one written to
        ' mMiter further down. They run before anything is stored, so a rejected value leaves
        ' every array untouched.
        If miterClicked = True And rBtnClicked = True Then
            ' Val reads only the leading number, so "39.9" and "39.9mm" both give 39.9 and are
            ' rejected. An empty box gives 0 and is also rejected.
            If Val(txtMinimum.Text) < 40 Then
                MessageBox.Show("Minimum cannot be less than 40")
                ' The box is reset to the limit and the handler returns without saving. The user
                ' must click Update again to store the corrected value.
                txtMinimum.Text = 40
                txtMinimum.Focus()
                Me.Enabled = True
                Exit Sub
            End If

            ' The upper limit is inclusive: 136.5 passes, 136.6 is rejected and the box is set
            ' back to 136.5.
            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                txtMaximum.Text = 136.5
                txtMaximum.Focus()
                Me.Enabled = True
                Exit Sub
            End If
        End If

        ' Each selected button must be showing green before any value is written. A selected
        ' button of any other colour aborts the whole update with a generic message, and since
        ' these checks come before the writes, nothing has been stored.
        If xBtnClicked = True AndAlso btnX.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If yBtnClicked = True AndAlso btnY.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If zBtnClicked = True AndAlso btnZ.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If rBtnClicked = True AndAlso btnR.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If topClicked = True AndAlso btnTop.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If frontClicked = True AndAlso btnFront.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If bottomClicked = True AndAlso btnBottom.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If


        ' Same colour check for the miter button; it runs after the range checks above, so an
        ' out-of-range value is reported first.
        If miterClicked = True AndAlso btnMiter.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If pusherClicked = True AndAlso btnPusher.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If pusherClicked = True AndAlso btnPusher.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        ' Last colour check; after it every selected button is known to be green and the writes
        ' begin.
        If conveyorClicked = True AndAlso btnConveyor.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        ' The wait cursor is set on the main form, not on this control. It is put back at the end
        ' or in the error handler.
        frmMain.Cursor = Cursors.WaitCursor

        ' The selection blocks below are independent If statements, not an ElseIf chain, so one
        ' click can write several motors when several flag pairs are true.
        If pusherClicked Then
            ' StoreEdits gets the motor index before any of that motor's array entries are
            ' overwritten by this click.
            StoreEdits(mPusher)
            ' The text is assigned without Val. Any conversion is whatever the array element type
            ' implies, and a failed conversion goes to EndRoutine with the earlier assignments
            ' kept.
            Home_Velocity(mPusher) = txtHomeVelocity.Text
            Vel(mPusher) = txtMoveVelocity.Text
            accel(mPusher) = txtAcceleration.Text
            Move_Strength(mPusher) = txtTorqueLimit.Text
            Home_Strength(mPusher) = txtHomeTorque.Text
            MinDim(mPusher) = txtMinimum.Text
            MaxDim(mPusher) = txtMaximum.Text
            YasCalibration(mPusher) = txtCalibration.Text
            ' The servo scale is written in one of two ways. The numerator is 100002 when
            ' EncoderNumerator is 2 and bIsSigma7 is False. Otherwise it is 100000 for the listed
            ' RhinoVersion values or for EncoderNumerator 2, which here can only mean bIsSigma7 is
            ' True. If neither condition holds, no scale is written.
            If EncoderNumerator = 2 And bIsSigma7 = False Then ' was virtual pusher
                ' The servo is switched off before its scale registers are written and switched
                ' back on afterwards. The denominator is the calibration value stored a few lines
                ' above, so the order of those assignments matters.
                Yas1.YasServoON(mPusher, False)
                Yas1.YasWriteScaleNumerator(mPusher, 100002)
                Yas1.YasWriteScaleDenominator(mPusher, YasCalibration(mPusher))
                Yas1.YasServoON(mPusher, True)
            ElseIf RhinoVersion = RV.v900_2 Or RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoStop_1 Or EncoderNumerator = 2 Then
                Yas1.YasServoON(mPusher, False)
                Yas1.YasWriteScaleNumerator(mPusher, 100000)
                Yas1.YasWriteScaleDenominator(mPusher, YasCalibration(mPusher))
                Yas1.YasServoON(mPusher, True)

            End If
            ' ToolIndex and Tol are stored after the servo writes, so an error in a servo call
            ' leaves both at their old values.
            ToolIndex(mPusher) = txtToolIndex.Text
            Tol(mPusher) = txtTolerance.Text
        End If

        ' For the conveyor, the ToolIndex slot takes txtConveyorStep instead of txtToolIndex. No
        ' Tol is stored and no log row is written.
        If conveyorClicked Then
            StoreEdits(mConveyor)
            Home_Velocity(mConveyor) = txtHomeVelocity.Text
            Vel(mConveyor) = txtMoveVelocity.Text
            accel(mConveyor) = txtAcceleration.Text
            Move_Strength(mConveyor) = txtTorqueLimit.Text
            Home_Strength(mConveyor) = txtHomeTorque.Text
            MinDim(mConveyor) = txtMinimum.Text
            MaxDim(mConveyor) = txtMaximum.Text
            YasCalibration(mConveyor) = txtCalibration.Text
            ToolIndex(mConveyor) = txtConveyorStep.Text

        End If

        ' Top plus an axis button selects mTX, mTY or mTZ. And is used rather than AndAlso; with
        ' Boolean flags the result is the same and both sides are evaluated.
        If topClicked = True And xBtnClicked = True Then
            StoreEdits(mTX)
            Home_Velocity(mTX) = txtHomeVelocity.Text
            Vel(mTX) = txtMoveVelocity.Text
            accel(mTX) = txtAcceleration.Text
            Move_Strength(mTX) = txtTorqueLimit.Text
            Home_Strength(mTX) = txtHomeTorque.Text
            MinDim(mTX) = txtMinimum.Text
            MaxDim(mTX) = txtMaximum.Text
            YasCalibration(mTX) = txtCalibration.Text
            ToolIndex(mTX) = txtToolIndex.Text
            Tol(mTX) = txtTolerance.Text
            ' YOffset is read from the box only while the box is visible; otherwise it is forced
            ' to 0. Of the motors written here, only the X-axis ones take YOffset.
            If txtYOffset.Visible = True Then
                YOffset(mTX) = txtYOffset.Text
            Else YOffset(mTX) = 0
            End If
            ' TxtEdited holds the names of the boxes the user changed, so a row is logged only
            ' when the tool-index box was edited. The row carries the motor index, its name from
            ' GetMotorNameFromIndex, the new ToolIndex and Now, all joined into the SQL text. Now
            ' is turned into text by the current culture's date format.
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mTX & ", '" & GetMotorNameFromIndex(mTX) & "', " & ToolIndex(mTX) & ", '" & Now & "')", DataDB)
            End If
        End If

        ' Same pattern for the top Y motor, without YOffset.
        If topClicked = True And yBtnClicked = True Then
            StoreEdits(mTY)
            Home_Velocity(mTY) = txtHomeVelocity.Text
            Vel(mTY) = txtMoveVelocity.Text
            accel(mTY) = txtAcceleration.Text
            Move_Strength(mTY) = txtTorqueLimit.Text
            Home_Strength(mTY) = txtHomeTorque.Text
            MinDim(mTY) = txtMinimum.Text
            MaxDim(mTY) = txtMaximum.Text
            YasCalibration(mTY) = txtCalibration.Text
            ToolIndex(mTY) = txtToolIndex.Text
            Tol(mTY) = txtTolerance.Text
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mTY & ", '" & GetMotorNameFromIndex(mTY) & "', " & ToolIndex(mTY) & ", '" & Now & "')", DataDB)
            End If
        End If

        ' Same pattern for the top Z motor, without YOffset.
        If topClicked = True And zBtnClicked = True Then
            StoreEdits(mTZ)
            Home_Velocity(mTZ) = txtHomeVelocity.Text
            Vel(mTZ) = txtMoveVelocity.Text
            accel(mTZ) = txtAcceleration.Text
            Move_Strength(mTZ) = txtTorqueLimit.Text
            Home_Strength(mTZ) = txtHomeTorque.Text
            MinDim(mTZ) = txtMinimum.Text
            MaxDim(mTZ) = txtMaximum.Text
            YasCalibration(mTZ) = txtCalibration.Text
            ToolIndex(mTZ) = txtToolIndex.Text
            Tol(mTZ) = txtTolerance.Text
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mTZ & ", '" & GetMotorNameFromIndex(mTZ) & "', " & ToolIndex(mTZ) & ", '" & Now & "')", DataDB)
            End If
        End If

        ' The front buttons map to different motors depending on RhinoVersion. The two
        ' door-machine versions use mBackX, mBackY and mBackZ; every other version uses mFX, mFY
        ' and mFZ.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            If frontClicked = True And xBtnClicked = True Then
                ' Only the X-axis motor of this group takes a YOffset.
                StoreEdits(mBackX)
                Home_Velocity(mBackX) = txtHomeVelocity.Text
                Vel(mBackX) = txtMoveVelocity.Text
                accel(mBackX) = txtAcceleration.Text
                Move_Strength(mBackX) = txtTorqueLimit.Text
                Home_Strength(mBackX) = txtHomeTorque.Text
                MinDim(mBackX) = txtMinimum.Text
                MaxDim(mBackX) = txtMaximum.Text
                YasCalibration(mBackX) = txtCalibration.Text
                ToolIndex(mBackX) = txtToolIndex.Text
                Tol(mBackX) = txtTolerance.Text
                If txtYOffset.Visible = True Then
                    YOffset(mBackX) = txtYOffset.Text
                Else YOffset(mBackX) = 0
                End If
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBackX & ", '" & GetMotorNameFromIndex(mBackX) & "', " & ToolIndex(mBackX) & ", '" & Now & "')", DataDB)
                End If
            End If

            If frontClicked = True And yBtnClicked = True Then
                StoreEdits(mBackY)
                Home_Velocity(mBackY) = txtHomeVelocity.Text
                Vel(mBackY) = txtMoveVelocity.Text
                accel(mBackY) = txtAcceleration.Text
                Move_Strength(mBackY) = txtTorqueLimit.Text
                Home_Strength(mBackY) = txtHomeTorque.Text
                MinDim(mBackY) = txtMinimum.Text
                MaxDim(mBackY) = txtMaximum.Text
                YasCalibration(mBackY) = txtCalibration.Text
                ToolIndex(mBackY) = txtToolIndex.Text
                Tol(mBackY) = txtTolerance.Text
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBackY & ", '" & GetMotorNameFromIndex(mBackY) & "', " & ToolIndex(mBackY) & ", '" & Now & "')", DataDB)
                End If

            End If

            If frontClicked = True And zBtnClicked = True Then
                StoreEdits(mBackZ)
                Home_Velocity(mBackZ) = txtHomeVelocity.Text
                Vel(mBackZ) = txtMoveVelocity.Text
                accel(mBackZ) = txtAcceleration.Text
                Move_Strength(mBackZ) = txtTorqueLimit.Text
                Home_Strength(mBackZ) = txtHomeTorque.Text
                MinDim(mBackZ) = txtMinimum.Text
                MaxDim(mBackZ) = txtMaximum.Text
                YasCalibration(mBackZ) = txtCalibration.Text
                ToolIndex(mBackZ) = txtToolIndex.Text
                Tol(mBackZ) = txtTolerance.Text
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBackZ & ", '" & GetMotorNameFromIndex(mBackZ) & "', " & ToolIndex(mBackZ) & ", '" & Now & "')", DataDB)
                End If
            End If
        Else

            ' For versions other than the door machines, front plus an axis button writes mFX, mFY
            ' or mFZ with the same fields and logging as the other groups.
            If frontClicked = True And xBtnClicked = True Then
                StoreEdits(mFX)
                Home_Velocity(mFX) = txtHomeVelocity.Text
                Vel(mFX) = txtMoveVelocity.Text
                accel(mFX) = txtAcceleration.Text
                Move_Strength(mFX) = txtTorqueLimit.Text
                Home_Strength(mFX) = txtHomeTorque.Text
                MinDim(mFX) = txtMinimum.Text
                MaxDim(mFX) = txtMaximum.Text
                YasCalibration(mFX) = txtCalibration.Text
                ToolIndex(mFX) = txtToolIndex.Text
                Tol(mFX) = txtTolerance.Text
                If txtYOffset.Visible = True Then
                    YOffset(mFX) = txtYOffset.Text
                Else YOffset(mFX) = 0
                End If
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mFX & ", '" & GetMotorNameFromIndex(mFX) & "', " & ToolIndex(mFX) & ", '" & Now & "')", DataDB)
                End If
            End If

            If frontClicked = True And yBtnClicked = True Then
                StoreEdits(mFY)
                Home_Velocity(mFY) = txtHomeVelocity.Text
                Vel(mFY) = txtMoveVelocity.Text
                accel(mFY) = txtAcceleration.Text
                Move_Strength(mFY) = txtTorqueLimit.Text
                Home_Strength(mFY) = txtHomeTorque.Text
                MinDim(mFY) = txtMinimum.Text
                MaxDim(mFY) = txtMaximum.Text
                YasCalibration(mFY) = txtCalibration.Text
                ToolIndex(mFY) = txtToolIndex.Text
                Tol(mFY) = txtTolerance.Text
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mFY & ", '" & GetMotorNameFromIndex(mFY) & "', " & ToolIndex(mFY) & ", '" & Now & "')", DataDB)
                End If
            End If

            If frontClicked = True And zBtnClicked = True Then
                StoreEdits(mFZ)
                Home_Velocity(mFZ) = txtHomeVelocity.Text
                Vel(mFZ) = txtMoveVelocity.Text
                accel(mFZ) = txtAcceleration.Text
                Move_Strength(mFZ) = txtTorqueLimit.Text
                Home_Strength(mFZ) = txtHomeTorque.Text
                MinDim(mFZ) = txtMinimum.Text
                MaxDim(mFZ) = txtMaximum.Text
                YasCalibration(mFZ) = txtCalibration.Text
                ToolIndex(mFZ) = txtToolIndex.Text
                Tol(mFZ) = txtTolerance.Text
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mFZ & ", '" & GetMotorNameFromIndex(mFZ) & "', " & ToolIndex(mFZ) & ", '" & Now & "')", DataDB)
                End If
            End If
        End If

        ' Bottom plus an axis button selects mBX, mBY or mBZ. As in the other groups, only the X
        ' motor takes YOffset.
        If bottomClicked = True And xBtnClicked = True Then
            StoreEdits(mBX)
            Home_Velocity(mBX) = txtHomeVelocity.Text
            Vel(mBX) = txtMoveVelocity.Text
            accel(mBX) = txtAcceleration.Text
            Move_Strength(mBX) = txtTorqueLimit.Text
            Home_Strength(mBX) = txtHomeTorque.Text
            MinDim(mBX) = txtMinimum.Text
            MaxDim(mBX) = txtMaximum.Text
            YasCalibration(mBX) = txtCalibration.Text
            ToolIndex(mBX) = txtToolIndex.Text
            Tol(mBX) = txtTolerance.Text
            If txtYOffset.Visible = True Then
                YOffset(mBX) = txtYOffset.Text
            Else YOffset(mBX) = 0
            End If
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBX & ", '" & GetMotorNameFromIndex(mBX) & "', " & ToolIndex(mBX) & ", '" & Now & "')", DataDB)
            End If
        End If

        If bottomClicked = True And yBtnClicked = True Then
            StoreEdits(mBY)
            Home_Velocity(mBY) = txtHomeVelocity.Text
            Vel(mBY) = txtMoveVelocity.Text
            accel(mBY) = txtAcceleration.Text
            Move_Strength(mBY) = txtTorqueLimit.Text
            Home_Strength(mBY) = txtHomeTorque.Text
            MinDim(mBY) = txtMinimum.Text
            MaxDim(mBY) = txtMaximum.Text
            YasCalibration(mBY) = txtCalibration.Text
            ToolIndex(mBY) = txtToolIndex.Text
            Tol(mBY) = txtTolerance.Text
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBY & ", '" & GetMotorNameFromIndex(mBY) & "', " & ToolIndex(mBY) & ", '" & Now & "')", DataDB)
            End If
        End If

        If bottomClicked = True And zBtnClicked = True Then
            StoreEdits(mBZ)
            Home_Velocity(mBZ) = txtHomeVelocity.Text
            Vel(mBZ) = txtMoveVelocity.Text
            accel(mBZ) = txtAcceleration.Text
            Move_Strength(mBZ) = txtTorqueLimit.Text
            Home_Strength(mBZ) = txtHomeTorque.Text
            MinDim(mBZ) = txtMinimum.Text
            MaxDim(mBZ) = txtMaximum.Text
            YasCalibration(mBZ) = txtCalibration.Text
            ToolIndex(mBZ) = txtToolIndex.Text
            Tol(mBZ) = txtTolerance.Text
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mBZ & ", '" & GetMotorNameFromIndex(mBZ) & "', " & ToolIndex(mBZ) & ", '" & Now & "')", DataDB)
            End If
        End If

        ' On the door-machine versions, miter plus X copies the same text into four roller motors.
        ' For the rollers, only Home_Velocity, Vel, accel, Move_Strength, Home_Strength, MinDim,
        ' YasCalibration and Tol are written; MaxDim, ToolIndex and YOffset are not.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            If miterClicked = True And xBtnClicked = True Then
                ' StoreEdits is called separately for each roller, each time just before that
                ' roller's own entries are overwritten.
                StoreEdits(mRoller1)
                Home_Velocity(mRoller1) = txtHomeVelocity.Text
                Vel(mRoller1) = txtMoveVelocity.Text
                accel(mRoller1) = txtAcceleration.Text
                Move_Strength(mRoller1) = txtTorqueLimit.Text
                Home_Strength(mRoller1) = txtHomeTorque.Text
                MinDim(mRoller1) = txtMinimum.Text
                YasCalibration(mRoller1) = txtCalibration.Text
                Tol(mRoller1) = txtTolerance.Text

                StoreEdits(mRoller2)
                Home_Velocity(mRoller2) = txtHomeVelocity.Text
                Vel(mRoller2) = txtMoveVelocity.Text
                accel(mRoller2) = txtAcceleration.Text
                Move_Strength(mRoller2) = txtTorqueLimit.Text
                Home_Strength(mRoller2) = txtHomeTorque.Text
                MinDim(mRoller2) = txtMinimum.Text
                YasCalibration(mRoller2) = txtCalibration.Text
                Tol(mRoller2) = txtTolerance.Text

                StoreEdits(mRoller3)
                Home_Velocity(mRoller3) = txtHomeVelocity.Text
                Vel(mRoller3) = txtMoveVelocity.Text
                accel(mRoller3) = txtAcceleration.Text
                Move_Strength(mRoller3) = txtTorqueLimit.Text
                Home_Strength(mRoller3) = txtHomeTorque.Text
                MinDim(mRoller3) = txtMinimum.Text
                YasCalibration(mRoller3) = txtCalibration.Text
                Tol(mRoller3) = txtTolerance.Text

                StoreEdits(mRoller4)
                Home_Velocity(mRoller4) = txtHomeVelocity.Text
                Vel(mRoller4) = txtMoveVelocity.Text
                accel(mRoller4) = txtAcceleration.Text
                Move_Strength(mRoller4) = txtTorqueLimit.Text
                Home_Strength(mRoller4) = txtHomeTorque.Text
                MinDim(mRoller4) = txtMinimum.Text
                YasCalibration(mRoller4) = txtCalibration.Text
                Tol(mRoller4) = txtTolerance.Text

                ' A single log row, keyed by mRoller1 and its current ToolIndex entry, stands for
                ' the whole roller group.
                If TxtEdited.Contains("txtToolIndex") Then
                    ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mRoller1 & ", '" & GetMotorNameFromIndex(mRoller1) & "', " & ToolIndex(mRoller1) & ", '" & Now & "')", DataDB)
                End If
            End If
        Else
            ' On other versions, miter plus Z writes mStroke instead, and no log row is written
            ' for it.
            If miterClicked = True And zBtnClicked = True Then
                StoreEdits(mStroke)
                Home_Velocity(mStroke) = txtHomeVelocity.Text
                Vel(mStroke) = txtMoveVelocity.Text
                accel(mStroke) = txtAcceleration.Text
                Move_Strength(mStroke) = txtTorqueLimit.Text
                Home_Strength(mStroke) = txtHomeTorque.Text
                MinDim(mStroke) = txtMinimum.Text
                MaxDim(mStroke) = txtMaximum.Text
                YasCalibration(mStroke) = txtCalibration.Text
                ToolIndex(mStroke) = txtToolIndex.Text
                Tol(mStroke) = txtTolerance.Text
            End If
        End If

        ' Miter plus R writes mMiter. This is the only selection whose MinDim and MaxDim were
        ' range-checked at the top.
        If miterClicked = True And rBtnClicked = True Then
            StoreEdits(mMiter)
            Home_Velocity(mMiter) = txtHomeVelocity.Text
            Vel(mMiter) = txtMoveVelocity.Text
            accel(mMiter) = txtAcceleration.Text
            Move_Strength(mMiter) = txtTorqueLimit.Text
            Home_Strength(mMiter) = txtHomeTorque.Text
            MinDim(mMiter) = txtMinimum.Text
            MaxDim(mMiter) = txtMaximum.Text
            YasCalibration(mMiter) = txtCalibration.Text
            ToolIndex(mMiter) = txtToolIndex.Text
            Tol(mMiter) = txtTolerance.Text
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" & mMiter & ", '" & GetMotorNameFromIndex(mMiter) & "', " & ToolIndex(mMiter) & ", '" & Now & "')", DataDB)
            End If
        End If

        ' The stroke flags are separate from the button pairs above. stroke45Click writes the same
        ' mStroke slot as miter plus Z, so when both are set, mStroke receives identical values
        ' twice. Neither stroke motor gets a log row.
        If stroke45Click Then
            StoreEdits(mStroke)
            Home_Velocity(mStroke) = txtHomeVelocity.Text
            Vel(mStroke) = txtMoveVelocity.Text
            accel(mStroke) = txtAcceleration.Text
            Move_Strength(mStroke) = txtTorqueLimit.Text
            Home_Strength(mStroke) = txtHomeTorque.Text
            MinDim(mStroke) = txtMinimum.Text
            MaxDim(mStroke) = txtMaximum.Text
            YasCalibration(mStroke) = txtCalibration.Text
            ToolIndex(mStroke) = txtToolIndex.Text
            Tol(mStroke) = txtTolerance.Text
        End If

        ' stroke135Click writes mStroke2 with the full set of fields, including MaxDim, ToolIndex
        ' and Tol.
        If stroke135Click Then
            StoreEdits(mStroke2)
            Home_Velocity(mStroke2) = txtHomeVelocity.Text
            Vel(mStroke2) = txtMoveVelocity.Text
            accel(mStroke2) = txtAcceleration.Text
            Move_Strength(mStroke2) = txtTorqueLimit.Text
            Home_Strength(mStroke2) = txtHomeTorque.Text
            MinDim(mStroke2) = txtMinimum.Text
            MaxDim(mStroke2) = txtMaximum.Text
            YasCalibration(mStroke2) = txtCalibration.Text
            ToolIndex(mStroke2) = txtToolIndex.Text
            Tol(mStroke2) = txtTolerance.Text
        End If

        ' Runs once after all selected motors have been written, so it sees every new value from
        ' this click.
        Call PID_TPS.Update_defaults()


        ' Runs only on the success path; the error handler does not call it.
        Call WhitenTextboxes()

        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        ' TxtEdited is cleared only after a successful update. After an error the edited names
        ' remain, so the next successful click still logs tool-index changes.
        TxtEdited.Clear()
        Exit Sub
' The error handler shows Err.Description and restores the cursor and the enabled state. It does
' not clear TxtEdited and does not call WhitenTextboxes, and values written before the error stay
' in the arrays.
EndRoutine:
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub


End Class
