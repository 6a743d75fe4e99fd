' Saves the edits from a per-axis parameter screen into the shared motor parameter arrays, then
' pushes them to the motion controller. The single click handler first checks that every raised
' selection flag matches a green button and range-checks the miter R cut length, stopping early on
' any failure. It then copies the same set of text boxes into each motor chosen by a group flag
' combined with an axis flag, or by a stand-alone flag such as pusher or conveyor. For most of
' those motors it also writes a ToolIndexLog row when the tool index was edited. Shared-drill caps
' are applied to the stored maxima before PID_TPS.Update_defaults runs, and only a full success
' calls WhitenTextboxes and clears TxtEdited.
Imports System.Drawing
Imports System.Windows.Forms



Imports C1.Win.C1Input
Imports YaskawaControls
Imports MSINet80
Imports MSI.Foundation
Imports Yaskawa.Foundation


Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    ''' <summary>
    ''' Motors are chosen by flag pairs: a group flag (top, front, bottom, back, miter or bevel)
    ''' combined with an axis flag (X, Y, Z, R or drive), while pusher, gripper, conveyor and
    ''' unloader each stand alone. For example, front with Y selects mFY, and bevel with X selects
    ''' mBevelStroke. The flags and TxtEdited are read here, not set. A pair with no matching block
    ''' below, such as top with R, stores nothing.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click

        ' Any runtime error, including a failed text-to-value assignment below, jumps to Err_trap
        ' instead of propagating.
        On Error GoTo Err_trap

        ' The control stays disabled while it works, which blocks a second click. Every exit path
        ' below sets Enabled back to True before leaving.
        Me.Enabled = False
        ' A motor group flagged as clicked must also show its button in green. Otherwise the
        ' selection is taken as inconsistent, and the handler stops before anything is stored or
        ' sent.
        If xBtnClicked = True And btnX.BackColor <> Color.Green Then
            ' Only a raised flag is checked. With xBtnClicked False the X button's colour is never
            ' looked at, so a green button with a lowered flag passes. Every failing check shows
            ' the same message, so it does not say which button disagreed.
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        ' The checks run in a fixed order and the first mismatch ends the handler, so later
        ' buttons are not examined once one fails.
        If yBtnClicked = True And btnY.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        If zBtnClicked = True And btnZ.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        If rBtnClicked = True And btnR.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        ' Group buttons follow the same colour rule as the axis buttons: a raised group flag needs
        ' its own button green, whichever axis is chosen.
        If topClicked = True And btnTop.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        If frontClicked = True And btnFront.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        If bottomClicked = True And btnBottom.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If backClicked = True And btnBack.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If miterClicked = True And btnMiter.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If pusherClicked = True And btnPusher.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If pusherClicked = True And btnPusher.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If GripperClicked = True And btnGripper.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If UnloaderClicked = True And btnUnloader.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        If conveyorClicked = True And btnConveyor.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If


        ' The drive flag is checked like an axis button, since it pairs with bevel below in place
        ' of X, Y, Z or R.
        If driveClicked = True And btnDrive.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If
        ' After this check no button colour is looked at again, so the stores below rely on the
        ' flags alone.
        If bevelClicked = True And btnBevelSaw.BackColor <> Color.Green Then
            MessageBox.Show("There was an issue with this screen. Please call SoltaLin Systems.")
            Me.Enabled = True
            Exit Sub
        End If

        ' The cut-length range is enforced only for the miter R motor; miter Z (mStroke) has no
        ' range check. Val reads the leading number, so empty or non-numeric text counts as 0 and
        ' fails the minimum.
        If miterClicked And rBtnClicked Then
            ' Val stops at the first character it cannot read and always takes a period as the
            ' decimal point. "35" gives 35 and is rejected, while "40mm" gives 40 and passes here,
            ' even though the later assignment of the raw text still has to handle that text.
            If Val(txtMinimum.Text) < 40 Then
                MessageBox.Show("Minimum cannot be less than 40")
                ' The limit is written back to the text box but not stored. The operator has to
                ' press Update again to save it.
                txtMinimum.Text = 40
                ' Focus moves to the corrected box. When the minimum fails, the maximum is not
                ' checked in the same click.
                txtMinimum.Focus()
                Me.Enabled = True
                Exit Sub
            End If
            ' The check is strict, so 136.5 itself is accepted and 136.6 is rejected.
            If Val(txtMaximum.Text) > 136.5 Then
                MessageBox.Show("Maximum cannot be Greater than 136.5")
                ' Written back as a number, so the box shows its text form. As with the minimum,
                ' nothing is stored until a later click passes both checks.
                txtMaximum.Text = 136.5
                txtMaximum.Focus()
                Me.Enabled = True
                Exit Sub
            End If
        End If


        ' The wait cursor is set only after all validation exits, so those exits never need to
        ' reset it.
        frmMain.Cursor = Cursors.WaitCursor

        ' Each block below is an independent If, so when several flags are true, every matching
        ' motor receives the same text box values.
        If pusherClicked Then
            ' StoreEdits is called while this motor's array slots still hold their old values,
            ' before the assignments below overwrite them. If any assignment fails, control goes
            ' to Err_trap with the fields above it already changed for this motor.
            StoreEdits(mPusher)
            Home_Velocity(mPusher) = txtHomeVelocity.Text
            Vel(mPusher) = txtMoveVelocity.Text
            accel(mPusher) = txtAcceleration.Text
            Move_Strength(mPusher) = txtTorqueLimit.Text
            Home_Strength(mPusher) = txtHomeTorque.Text
            MinDim(mPusher) = txtMinimum.Text
            MaxDim(mPusher) = txtMaximum.Text
            YasCalibration(mPusher) = txtCalibration.Text
            ToolIndex(mPusher) = txtToolIndex.Text
            Tol(mPusher) = txtTolerance.Text
        End If

        If GripperClicked Then
            ' Gripper stores the same ten fields as pusher, tolerance included, and neither writes
            ' a ToolIndexLog row.
            StoreEdits(mGripper)
            Home_Velocity(mGripper) = txtHomeVelocity.Text
            Vel(mGripper) = txtMoveVelocity.Text
            accel(mGripper) = txtAcceleration.Text
            Move_Strength(mGripper) = txtTorqueLimit.Text
            Home_Strength(mGripper) = txtHomeTorque.Text
            MinDim(mGripper) = txtMinimum.Text
            MaxDim(mGripper) = txtMaximum.Text
            YasCalibration(mGripper) = txtCalibration.Text
            ToolIndex(mGripper) = txtToolIndex.Text
            Tol(mGripper) = txtTolerance.Text
        End If

        ' Conveyor and unloader take ToolIndex from txtConveyorStep instead of txtToolIndex and
        ' store no tolerance.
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

        If UnloaderClicked Then
            ' The unloader flag maps to the mConveyorUL index, and this block mirrors the conveyor
            ' one field for field.
            StoreEdits(mConveyorUL)
            Home_Velocity(mConveyorUL) = txtHomeVelocity.Text
            Vel(mConveyorUL) = txtMoveVelocity.Text
            accel(mConveyorUL) = txtAcceleration.Text
            Move_Strength(mConveyorUL) = txtTorqueLimit.Text
            Home_Strength(mConveyorUL) = txtHomeTorque.Text
            MinDim(mConveyorUL) = txtMinimum.Text
            MaxDim(mConveyorUL) = txtMaximum.Text
            YasCalibration(mConveyorUL) = txtCalibration.Text
            ToolIndex(mConveyorUL) = txtConveyorStep.Text
        End If


        ' Only the X motors of top, front, bottom and back store YOffset. When txtYOffset is
        ' hidden, 0 is stored, so a value typed into the hidden box is not carried over.
        If topClicked And xBtnClicked Then
            ' Top with X selects mTX. Because the blocks are independent, choosing top with both X
            ' and Y stores identical velocity, limit and tool index values into mTX and mTY in one
            ' click.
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

            ' Visibility is read at store time, so the same answer decides the offset for every
            ' top, front, bottom or back X motor selected in this click.
            If txtYOffset.Visible Then
                YOffset(mTX) = txtYOffset.Text
            Else
                YOffset(mTX) = 0
            End If

            ' A ToolIndexLog row is written only when txtToolIndex is listed in TxtEdited. The
            ' motor name has its single quotes doubled to fit inside the SQL literal. Now is
            ' turned into text with the current culture's date format.
            If TxtEdited.Contains("txtToolIndex") Then
                ' The Value column takes ToolIndex(mTX) read back after the assignment above, so
                ' the row holds the stored value rather than the raw box text. The motor number
                ' and value are joined into the statement as bare numbers, without quotes.
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mTX & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mTX), "'", "''") & "'" & ", " _
                           & ToolIndex(mTX) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If
        ' Y and Z motors leave YOffset untouched.
        If topClicked And yBtnClicked Then
            ' Top with Y selects mTY. Apart from the index and the missing YOffset step, the block
            ' matches the top X one.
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

            ' TxtEdited is not cleared between motors, so this test gives the same answer for
            ' every motor in the click. With top X and top Y selected, one tool index edit writes
            ' two rows, one per motor.
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mTY & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mTY), "'", "''") & "'" & ", " _
                           & ToolIndex(mTY) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Top with Z selects mTZ, the third motor in the top group, and logs the same way.
        If topClicked And zBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mTZ & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mTZ), "'", "''") & "'" & ", " _
                           & ToolIndex(mTZ) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Front with X selects mFX, whose stored maximum the shared-drill caps below may lower
        ' after this store.
        If frontClicked And xBtnClicked Then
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

            ' Same rule as top X: the visible box supplies the offset, and otherwise the stored
            ' offset becomes 0.
            If txtYOffset.Visible Then
                YOffset(mFX) = txtYOffset.Text
            Else
                YOffset(mFX) = 0
            End If

            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mFX & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mFX), "'", "''") & "'" & ", " _
                           & ToolIndex(mFX) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If
        ' Front with Y selects mFY. Its MaxDim is also subject to the 9.3 cap further down.
        If frontClicked And yBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mFY & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mFY), "'", "''") & "'" & ", " _
                           & ToolIndex(mFY) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Front with Z selects mFZ. Z travel is not touched by the shared-drill caps.
        If frontClicked And zBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mFZ & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mFZ), "'", "''") & "'" & ", " _
                           & ToolIndex(mFZ) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Bottom with X selects mBX, the other motor limited to 32 on shared-drill machines.
        If bottomClicked And xBtnClicked Then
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

            If txtYOffset.Visible Then
                YOffset(mBX) = txtYOffset.Text
            Else
                YOffset(mBX) = 0
            End If

            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBX & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBX), "'", "''") & "'" & ", " _
                           & ToolIndex(mBX) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If
        ' Bottom with Y selects mBY. Like mFY, its stored maximum can be cut to 9.3 after this
        ' block.
        If bottomClicked And yBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBY & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBY), "'", "''") & "'" & ", " _
                           & ToolIndex(mBY) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Bottom with Z selects mBZ, which logs like the other bottom motors but has no cap.
        If bottomClicked And zBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBZ & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBZ), "'", "''") & "'" & ", " _
                           & ToolIndex(mBZ) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If


        ' Back with X selects mBackX. Back motors have no shared-drill cap, so their maxima are
        ' kept as entered.
        If backClicked And xBtnClicked Then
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

            If txtYOffset.Visible Then
                YOffset(mBackX) = txtYOffset.Text
            Else
                YOffset(mBackX) = 0
            End If

            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBackX & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBackX), "'", "''") & "'" & ", " _
                           & ToolIndex(mBackX) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If
        ' Back with Y selects mBackY, stored and logged the same way as the other Y motors.
        If backClicked And yBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBackY & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBackY), "'", "''") & "'" & ", " _
                           & ToolIndex(mBackY) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If

        ' Back with Z selects mBackZ, the last of the twelve top, front, bottom and back motors
        ' that write a ToolIndexLog row.
        If backClicked And zBtnClicked Then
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
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mBackZ & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mBackZ), "'", "''") & "'" & ", " _
                           & ToolIndex(mBackZ) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If


        ' Miter with Z maps to mStroke and writes no ToolIndexLog row. Miter with R maps to mMiter
        ' and does log.
        If miterClicked And zBtnClicked Then
            ' The range check above runs only for miter with R, so miter with Z stores whatever
            ' minimum and maximum the text boxes hold.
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

        If miterClicked And rBtnClicked Then
            ' By this point Val reads txtMinimum as at least 40 and txtMaximum as at most 136.5,
            ' because the earlier check ran under these same two flags.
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

            ' This is the only miter motor that logs, and its row has the same shape as the top,
            ' front, bottom and back rows.
            If TxtEdited.Contains("txtToolIndex") Then
                ExecuteSQL("INSERT INTO ToolIndexLog (MotorNumber, MotorName, Value, Time) VALUES (" _
                           & mMiter & ", " _
                           & "'" & Replace(GetMotorNameFromIndex(mMiter), "'", "''") & "'" & ", " _
                           & ToolIndex(mMiter) & ", " _
                           & "'" & Now & "'" _
                           & ")",
                           DataDB)
            End If
        End If


        ' Val turns empty or non-numeric YOffset text into 0 here, and the box's visibility is not
        ' checked.
        If bevelClicked And rBtnClicked Then
            ' Bevel with R selects mBevel. None of the three bevel motors writes a ToolIndexLog
            ' row, even when the tool index was edited.
            StoreEdits(mBevel)
            Home_Velocity(mBevel) = txtHomeVelocity.Text
            Vel(mBevel) = txtMoveVelocity.Text
            accel(mBevel) = txtAcceleration.Text
            Move_Strength(mBevel) = txtTorqueLimit.Text
            Home_Strength(mBevel) = txtHomeTorque.Text
            MinDim(mBevel) = txtMinimum.Text
            MaxDim(mBevel) = txtMaximum.Text
            YasCalibration(mBevel) = txtCalibration.Text
            ToolIndex(mBevel) = txtToolIndex.Text
            Tol(mBevel) = txtTolerance.Text
            ' For example, "1.5in" stores 1.5 and an empty box stores 0. The bevel X block below
            ' assigns the text directly, with no Val step.
            YOffset(mBevel) = Val(txtYOffset.Text)
        End If

        If bevelClicked And xBtnClicked Then
            ' Bevel with X selects mBevelStroke, the only X motor here whose offset ignores the
            ' box's visibility.
            StoreEdits(mBevelStroke)
            Home_Velocity(mBevelStroke) = txtHomeVelocity.Text
            Vel(mBevelStroke) = txtMoveVelocity.Text
            accel(mBevelStroke) = txtAcceleration.Text
            Move_Strength(mBevelStroke) = txtTorqueLimit.Text
            Home_Strength(mBevelStroke) = txtHomeTorque.Text
            MinDim(mBevelStroke) = txtMinimum.Text
            MaxDim(mBevelStroke) = txtMaximum.Text
            YasCalibration(mBevelStroke) = txtCalibration.Text
            ToolIndex(mBevelStroke) = txtToolIndex.Text
            Tol(mBevelStroke) = txtTolerance.Text
            ' Assigned straight from the text box whether or not txtYOffset is shown.
            YOffset(mBevelStroke) = txtYOffset.Text
        End If

        ' The bevel drive is selected by the drive flag instead of an axis button.
        If bevelClicked And driveClicked Then
            ' Bevel with drive selects mBevelDrive, and this motor stores no YOffset.
            StoreEdits(mBevelDrive)
            Home_Velocity(mBevelDrive) = txtHomeVelocity.Text
            Vel(mBevelDrive) = txtMoveVelocity.Text
            accel(mBevelDrive) = txtAcceleration.Text
            Move_Strength(mBevelDrive) = txtTorqueLimit.Text
            Home_Strength(mBevelDrive) = txtHomeTorque.Text
            MinDim(mBevelDrive) = txtMinimum.Text
            MaxDim(mBevelDrive) = txtMaximum.Text
            YasCalibration(mBevelDrive) = txtCalibration.Text
            ToolIndex(mBevelDrive) = txtToolIndex.Text
            Tol(mBevelDrive) = txtTolerance.Text
        End If

        ' The caps run after every store, so they bind whether or not the X or Y motor was edited
        ' in this click. For example, entering 40 as bottom X maximum stores 40 in MaxDim(mBX),
        ' and this block then lowers it to 32. Only the stored arrays change; txtMaximum keeps
        ' showing 40.
        If bHasSharedFrontDrill Then
            ' On shared-drill machines, X travel of the front and bottom drills is capped at 32
            ' and Y travel at 9.3. Smaller values are kept.
            If MaxDim(mBX) > 32 Then
                ' For example, a stored maximum of 35 becomes 32, while 30 is left at 30.
                MaxDim(mBX) = 32
            End If
            If MaxDim(mFX) > 32 Then
                MaxDim(mFX) = 32
            End If
            ' For example, 12 becomes 9.3 and 8 stays 8. The same cap applies to mFY just below.
            If MaxDim(mBY) > 9.3 Then
                MaxDim(mBY) = 9.3
            End If
            If MaxDim(mFY) > 9.3 Then
                MaxDim(mFY) = 9.3
            End If
        End If

        ' This has to stay after the shared-drill caps so the controller receives the capped
        ' maxima. Any error in the store blocks jumps to Err_trap and skips this call, while
        ' values already written for earlier motors stay in the arrays.
        PID_TPS.Update_defaults()        'so Yaskawa also gets new values

        ' Reached only when every store and the controller update succeeded.
        WhitenTextboxes()
        frmMain.Cursor = Cursors.Default
        Me.Enabled = True
        ' TxtEdited is cleared only on this success path. After an error the list keeps its
        ' entries, so the next successful click can still log the tool index.
        TxtEdited.Clear()
        ' Without this exit, control would fall through into Err_trap and show the error dialog
        ' even though nothing failed.
        Exit Sub

' Every runtime error in the handler ends here. The cursor and Enabled are restored, but TxtEdited
' and the text box colours are left as they were.
Err_trap:
        ' Err.Description holds the message of the error that jumped here. An error raised while
        ' this handler code runs is not caught by Err_trap again and passes to the caller.
        SafelyDisplayError(Err.Description, "")
        frmMain.Cursor = Cursors.Default
        ' The control is enabled again here, as on the success path, so the operator can correct
        ' the text and press Update once more.
        Me.Enabled = True
    End Sub

End Class
