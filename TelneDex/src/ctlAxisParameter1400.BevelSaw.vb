' Switches the axis parameter screen to the bevel saw axis. The handler first offers to save or
' discard pending edits, then sets which buttons are enabled and how they are coloured. It fills
' the text boxes from the bevel stroke entries of the shared modFenveTra arrays and finally clears
' the edit highlighting. SetAllButtonsToFalse must run before the X and bevel flags are set, so
' that those two are the only selection flags left true.
Partial Public Class ctlAxisParameter1400
    Inherits BaseUC

    Private Sub btnBevelSaw_Click(sender As Object, e As EventArgs) Handles btnBevelSaw.Click
        Dim Msgboxresult As Integer
        ' A non-empty TxtEdited means unsaved edits. Yes saves through the update handler with
        ' Nothing arguments, No discards the highlighting, and Cancel leaves the current axis
        ' untouched.
        If TxtEdited.Count > 0 Then

            Msgboxresult = MsgBox("WOULD YOU LIKE TO SAVE CHANGES?", MsgBoxStyle.YesNoCancel)


            If Msgboxresult = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            ElseIf Msgboxresult = vbNo Then
                WhitenTextboxes()
            ElseIf Msgboxresult = vbCancel Then
                Exit Sub
            End If
        End If

        ' bLoading stays true while the controls and text boxes are filled below. It is cleared
        ' only at the end, just before WhitenTextboxes runs.
        bLoading = True
        btnConveyor.Enabled = True
        btnPusher.Enabled = True
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        ' A value of -1 in mBackX means the Back button is disabled. The same -1 test is used for
        ' mTZ, mFX and mBZ further down.
        If modFenveTra.mBackX = -1 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
        btnBevelSaw.Enabled = False
        btnMiter.Enabled = True
        btnDrive.Text = "XX"
        btnMiter.Enabled = True
        btnX.Enabled = True
        If modFenveTra.bIs3_0 Then
            btnDrive.Visible = False
        Else
            btnDrive.Visible = True
        End If
        btnDrive.Text = "SAW DRIVE"
        PictureBox1.Image = My.Resources.RF1350_600_1
        ' Resetting the flags must come before the two assignments that follow, or they would be
        ' cleared again.
        SetAllButtonsToFalse()
        xBtnClicked = True
        bevelClicked = True

        ' Every field is read from the same index, mBevelStroke, so the boxes show one consistent
        ' parameter set.
        txtHomeVelocity.Text = modFenveTra.Home_Velocity(modFenveTra.mBevelStroke)
        txtMoveVelocity.Text = modFenveTra.Vel(modFenveTra.mBevelStroke)
        txtAcceleration.Text = modFenveTra.accel(modFenveTra.mBevelStroke)
        txtTorqueLimit.Text = modFenveTra.Move_Strength(modFenveTra.mBevelStroke)
        txtHomeTorque.Text = modFenveTra.Home_Strength(modFenveTra.mBevelStroke)
        txtMinimum.Text = modFenveTra.MinDim(modFenveTra.mBevelStroke)
        txtMaximum.Text = modFenveTra.MaxDim(modFenveTra.mBevelStroke)
        txtCalibration.Text = modFenveTra.YasCalibration(modFenveTra.mBevelStroke)
        txtToolIndex.Text = modFenveTra.ToolIndex(modFenveTra.mBevelStroke)
        txtTolerance.Text = modFenveTra.Tol(modFenveTra.mBevelStroke)
        ' Only YOffset goes through NullCheckSingle, which falls back to 0 when the value is null.
        txtYOffset.Text = modDbsUtils.NullCheckSingle(modFenveTra.YOffset(modFenveTra.mBevelStroke), 0)
        btnYOffset.Visible = True
        txtYOffset.Visible = True
        btnYOffset.Enabled = True
        txtYOffset.Enabled = True

        btnX.Enabled = True
        btnZ.Enabled = False
        btnR.Enabled = True
        btnDrive.Enabled = True
        btnYOffset.Visible = True
        txtYOffset.Visible = True
        btnY.Enabled = False

        btnConveyorStep.Enabled = False
        btnToolIndex.Enabled = True
        txtConveyorStep.Enabled = False
        txtToolIndex.Enabled = True

        ' X and BevelSaw are highlighted green to show the current selection, and BevelSaw alone
        ' switches to black text. All other buttons return to dim gray with white text.
        btnX.BackColor = Color.Green
        btnY.BackColor = Color.DimGray
        btnZ.BackColor = Color.DimGray
        btnR.BackColor = Color.DimGray
        btnDrive.BackColor = Color.DimGray
        btnPusher.BackColor = Color.DimGray
        btnTop.BackColor = Color.DimGray
        btnFront.BackColor = Color.DimGray
        btnBottom.BackColor = Color.DimGray

        btnBack.BackColor = Color.DimGray
        btnBevelSaw.BackColor = Color.Green
        btnMiter.BackColor = Color.DimGray
        btnConveyor.BackColor = Color.DimGray


        btnPusher.ForeColor = Color.White
        btnTop.ForeColor = Color.White
        btnFront.ForeColor = Color.White
        btnBottom.ForeColor = Color.White

        btnBack.ForeColor = Color.White
        btnBevelSaw.ForeColor = Color.Black
        btnMiter.ForeColor = Color.White
        btnConveyor.ForeColor = Color.White

        ' Axes marked -1 stay disabled even though they were enabled earlier in this handler.
        If modFenveTra.mTZ = -1 Then
            btnTop.Enabled = False
        End If
        If modFenveTra.mFX = -1 Then
            btnFront.Enabled = False
        End If
        If modFenveTra.mBZ = -1 Then
            btnBottom.Enabled = False
        End If
        bLoading = False
        WhitenTextboxes()

        If modFenveTra.mTZ = -1 Then
            btnTop.Enabled = False
        End If
        If modFenveTra.mFX = -1 Then
            btnFront.Enabled = False
        End If
        If modFenveTra.mBZ = -1 Then
            btnBottom.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Clears all fifteen selection flags so that no earlier axis choice carries over.
    ''' </summary>
    Private Sub SetAllButtonsToFalse()
        xBtnClicked = False
        yBtnClicked = False
        zBtnClicked = False
        rBtnClicked = False
        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = False
        miterClicked = False
        pusherClicked = False
        conveyorClicked = False
        driveClicked = False
        bevelClicked = False
        GripperClicked = False
        UnloaderClicked = False
    End Sub

End Class
