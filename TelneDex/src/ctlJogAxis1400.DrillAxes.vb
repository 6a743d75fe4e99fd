' Runs a jog panel in which one side flag (topClicked, frontClicked, bottomClicked, backClicked or
' bevelDriveClicked) picks the motors that the X, Y and Z buttons act on. The Front, Back and
' Bottom click handlers set those flags, recolor and enable the side buttons, enable or grey out
' the Y controls by testing whether that side's Y motor number is -1, and choose the picture and
' position caption. Jog buttons only record a motor in JogMotor and a direction in JogDir on press
' (1 or -1) and put JogDir back to 0 on release, so JogDir is nonzero only while a button is held.
' Move-to buttons open the shared frmKeypad dialog seeded with the axis label, check the entry
' with CheckMoveTo, write it to the label, pass it to Yas1.SMMove, then test Stop_Button(0) and
' SystemHalt. A move-to press does nothing until a side button has set one of the flags.
Partial Public Class ctlJogAxis1400
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Selects the front side: only frontClicked is left true among the side flags, so the Select
    ''' Case True blocks in the jog and move-to handlers send X, Y and Z to mFX, mFY and mFZ.
    ''' </summary>
    Private Sub btnFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFront.Click
        On Error GoTo ErrHandler
        ' The flags are reset together because every Select Case True below takes the first true
        ' flag in top, front, bottom, back order, so a flag left over from an earlier side would
        ' win over this one.
        topClicked = False
        frontClicked = True
        bottomClicked = False
        backClicked = False
        bevelClicked = False
        ' Green with black text marks the chosen side and DimGray with white marks the others; the
        ' chosen button is also disabled, so clicking it again cannot rerun this handler.
        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.BackColor = Color.Green
        btnFront.ForeColor = Color.Black
        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White
        btnBack.BackColor = Color.DimGray
        btnBack.ForeColor = Color.White
        btnBevelDrive.BackColor = Color.DimGray
        btnBevelDrive.ForeColor = Color.White
        btnTop.Enabled = True
        btnFront.Enabled = False
        btnBottom.Enabled = True
        btnBack.Enabled = True
        btnBevelDrive.Enabled = True
        ' When mFY is -1, the Y jog and move controls are disabled and a separate picture is
        ' shown. The other branch re-enables the Y controls and picks the picture by feed
        ' direction.
        If mFY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            Label3.BackColor = Color.DimGray
            picFab.Image = My.Resources.RF1400_500_FT21
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            Label3.BackColor = Color.Red
            ' FEED_LEFT_TO_RIGHT only picks between the L and R pictures; it does not change which
            ' motors any handler in this class drives.
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_FT31L
            Else
                picFab.Image = My.Resources.RF1400_500_FT31R
            End If
        End If
        ' The caption is written after the flags, colors and picture, so an error raised in an
        ' earlier step leaves the previous caption showing.
        lblFabPosition.Text = "FRONT"
        Exit Sub
' Any runtime error above jumps here. The message is shown, and the Front button is enabled again
' because it may already have been disabled above, which would leave no way to reselect this side.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnFront.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Selects the back side, so the jog and move-to handlers send X, Y and Z to mBackX, mBackY and
    ''' mBackZ.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        On Error GoTo ErrHandler
        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = True
        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White
        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White
        btnBack.BackColor = Color.Green
        btnBack.ForeColor = Color.Black
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = False
        ' mBackY = -1 is tested twice, once for the Y controls and once for the picture; both
        ' tests must use the same rule, so a change to it belongs in both places.
        If mBackY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            Label3.BackColor = Color.DimGray
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            Label3.BackColor = Color.Red
        End If
        lblFabPosition.Text = "BACK"
        If mBackY = -1 Then
            picFab.Image = My.Resources.RF1400_500_BK21
        Else
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_BK31L
            Else
                picFab.Image = My.Resources.RF1400_500_BK31R
            End If
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnBack.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Selects the bottom side and sends X, Y and Z to mBX, mBY and mBZ; the steps match the Front
    ''' handler, with mBY in place of mFY in the -1 test.
    ''' </summary>
    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom.Click
        On Error GoTo ErrHandler
        topClicked = False
        frontClicked = False
        bottomClicked = True
        backClicked = False
        bevelClicked = False
        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White
        btnBottom.BackColor = Color.Green
        btnBottom.ForeColor = Color.Black
        btnBack.BackColor = Color.DimGray
        btnBack.ForeColor = Color.White
        btnBevelDrive.BackColor = Color.DimGray
        btnBevelDrive.ForeColor = Color.White
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = False
        btnBack.Enabled = True
        btnBevelDrive.Enabled = True
        ' Example: with mBY = -1 the Y move and jog buttons and lblYPos are disabled, Label3 turns
        ' DimGray and the BT21 picture is shown; any other value enables them, turns Label3 red
        ' and shows BT31L or BT31R by feed direction.
        If mBY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            Label3.BackColor = Color.DimGray
            picFab.Image = My.Resources.RF1400_500_BT21
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            Label3.BackColor = Color.Red
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_BT31L
            Else
                picFab.Image = My.Resources.RF1400_500_BT31R
            End If
        End If
        lblFabPosition.Text = "BOTTOM"
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnBottom.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Pressing X+ records which X motor to jog and sets JogDir to 1; no motor command is sent from
    ''' here. The first true flag in the order top, front, bottom, back, bevelDriveClicked wins, and
    ''' if none is true JogMotor keeps the value it already had.
    ''' </summary>
    Private Sub btnXPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnXPos.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTX
            Case frontClicked = True
                JogMotor = mFX
            Case bottomClicked = True
                JogMotor = mBX
            Case backClicked = True
                JogMotor = mBackX
            Case bevelDriveClicked = True
                JogMotor = mBevelDrive
        End Select
        ' 1 marks the positive direction; the X- press sets -1 and either X release sets 0.
        JogDir = 1

    End Sub

    ''' <summary>
    ''' Pressing X- makes the same motor choice as X+ and differs only in setting JogDir to -1.
    ''' </summary>
    Private Sub btnXNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnXNeg.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTX
            Case frontClicked = True
                JogMotor = mFX
            Case bottomClicked = True
                JogMotor = mBX
            Case backClicked = True
                JogMotor = mBackX
            Case bevelDriveClicked = True
                JogMotor = mBevelDrive
        End Select
        JogDir = -1

    End Sub

    ''' <summary>
    ''' Release works out JogMotor again from the same flags before setting JogDir to 0, so the
    ''' recorded motor matches the side selected at release time.
    ''' </summary>
    Private Sub btnXNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnXNeg.MouseUp
        Select Case True
            Case topClicked = True
                JogMotor = mTX
            Case frontClicked = True
                JogMotor = mFX
            Case bottomClicked = True
                JogMotor = mBX
            Case backClicked = True
                JogMotor = mBackX
            Case bevelDriveClicked = True
                JogMotor = mBevelDrive
        End Select
        JogDir = 0
    End Sub

    ''' <summary>
    ''' Same steps as the X- release; whichever motor is resolved, JogDir ends at 0.
    ''' </summary>
    Private Sub btnXPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnXPos.MouseUp
        Select Case True
            Case topClicked = True
                JogMotor = mTX
            Case frontClicked = True
                JogMotor = mFX
            Case bottomClicked = True
                JogMotor = mBX
            Case backClicked = True
                JogMotor = mBackX
            Case bevelDriveClicked = True
                JogMotor = mBevelDrive
        End Select
        JogDir = 0
    End Sub

    ''' <summary>
    ''' Opens the keypad for an absolute X move on the selected side. Every side's block clears
    ''' SystemHalt, seeds the keypad with the current label, shows it modally, and acts only if the
    ''' text came back different.
    ''' </summary>
    Private Sub btnXMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXMoveTo.Click
        Select Case True
            Case topClicked = True
                If SystemHalt Then SystemHalt = False
                ' frmKeypad is used as one shared instance: sValue goes in as the starting text
                ' and is read back after ShowDialog returns, and bPassCode is set to False before
                ' every show.
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                ' The comparison is on text, so "10" against "10.0" counts as a change and issues
                ' a move, while returning exactly the label's text does nothing.
                If frmKeypad.sValue <> lblXPos.Text Then
                    ' A False from CheckMoveTo ends the handler before the label or motor is
                    ' touched; it receives the keypad text as entered, not the Val result.
                    If Not CheckMoveTo(mTX, frmKeypad.sValue) Then Exit Sub
                    ' The label is updated before the move is sent, so it shows the requested
                    ' target even if the move is then stopped.
                    lblXPos.Text = frmKeypad.sValue
                    ' Val reads the leading number of the text: "12.5" gives 12.5, "12abc" gives
                    ' 12, and text with no leading number gives 0.
                    Yas1.SMMove(Val(frmKeypad.sValue), mTX, False, False, 0, False, False, 0)
                    ' When Stop_Button(0) is true the handler leaves before the SystemHalt test,
                    ' so SystemHalt stays as it is; otherwise a set SystemHalt is cleared.
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                Else

                End If

            ' Same steps as the top block, using mFX.
            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If Not CheckMoveTo(mFX, frmKeypad.sValue) Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                Else

                End If

            ' Same steps as the top block, using mBX.
            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If Not CheckMoveTo(mBX, frmKeypad.sValue) Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                Else

                End If

            ' Same steps as the top block, using mBackX.
            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If Not CheckMoveTo(mBackX, frmKeypad.sValue) Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                Else

                End If

            ' The bevel drive move skips CheckMoveTo and is a velocity move at the speed in
            ' txtBevelRPM. CSng raises an error on empty or non-numeric text; that error is shown
            ' and no move is made.
            Case bevelDriveClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                ' The RPM text is converted before the label is changed, so a bad RPM leaves
                ' lblXPos showing its old value.
                If frmKeypad.sValue <> lblXPos.Text Then
                    Dim bevelRPM As Single
                    Try
                        bevelRPM = CSng(txtBevelRPM.Text)
                    Catch ex As Exception
                        SafelyDisplayError(ex.Message, "")
                        Exit Sub
                    End Try
                    lblXPos.Text = frmKeypad.sValue
                    ' The keypad text goes through Val while the RPM goes through CSng, so a
                    ' non-numeric keypad entry becomes 0 instead of raising an error.
                    Yas1.SMVelMove(Val(frmKeypad.sValue), mBevelDrive, bevelRPM, False, False, -1)
                    ' A stop in this block calls Halt_ALL_Runs, whereas the other blocks only
                    ' leave the handler; SystemHalt is not tested or reset here.
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                    Else

                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Y counterpart of the X move-to, using mTY, mFY, mBY or mBackY. It has no bevel case, so with
    ''' only bevelDriveClicked set the press does nothing.
    ''' </summary>
    Private Sub btnYMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYMoveTo.Click
        Select Case True
            Case topClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mTY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mTY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                End If


            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    ' The Front handler disables btnYMoveTo when mFY is -1, so this block is
                    ' reached through the button only while the front Y motor number is something
                    ' other than -1.
                    If Not CheckMoveTo(mFY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                End If

            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mBY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                End If

            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mBackY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    ' Same path as the other sides: a stop exits with SystemHalt untouched,
                    ' otherwise a set SystemHalt is cleared.
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Z move-to follows the same steps with mTZ, mFZ, mBZ or mBackZ. The Front, Back and Bottom
    ''' handlers never change the Z controls, so Z stays available on each of those sides.
    ''' </summary>
    Private Sub btnZMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZMoveTo.Click
        Select Case True
            Case topClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                ' If the keypad returns the label's own text, nothing is checked or moved, and
                ' SystemHalt stays cleared from the line above.
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mTZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mTZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                End If

            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mFZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                End If

            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mBZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                End If

            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mBackZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else

                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Y jog press has no bevel drive case. With only that flag set, no motor is chosen (JogMotor
    ''' -1), so the tick jogs nothing.
    ''' </summary>
    Private Sub btnYNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYNeg.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTY
            Case frontClicked = True
                JogMotor = mFY
            Case bottomClicked = True
                JogMotor = mBY
            Case backClicked = True
                JogMotor = mBackY
            Case Else
                JogMotor = -1
        End Select

        JogDir = -1

    End Sub

    ''' <summary>
    ''' Release on Y- has no Case Else, so with no side flag set JogMotor keeps the -1 or other
    ''' value left by the press; JogDir still drops to 0.
    ''' </summary>
    Private Sub btnYNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYNeg.MouseUp
        Select Case True
            Case topClicked = True
                JogMotor = mTY
            Case frontClicked = True
                JogMotor = mFY
            Case bottomClicked = True
                JogMotor = mBY
            Case backClicked = True
                JogMotor = mBackY
        End Select
        JogDir = 0
    End Sub

    ''' <summary>
    ''' Y+ press makes the same motor choice as Y- but sets JogDir to 1; the Case Else sets -1, so
    ''' an unmatched side records no motor instead of keeping an old one.
    ''' </summary>
    Private Sub btnYPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYPos.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTY
            Case frontClicked = True
                JogMotor = mFY
            Case bottomClicked = True
                JogMotor = mBY
            Case backClicked = True
                JogMotor = mBackY
            Case Else
                JogMotor = -1
        End Select
        JogDir = 1

    End Sub

    ''' <summary>
    ''' Release on Y+ matches the Y- release and sets JogDir to 0 whatever motor is resolved.
    ''' </summary>
    Private Sub btnYPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYPos.MouseUp
        Select Case True
            Case topClicked = True
                JogMotor = mTY
            Case frontClicked = True
                JogMotor = mFY
            Case bottomClicked = True
                JogMotor = mBY
            Case backClicked = True
                JogMotor = mBackY
        End Select
        JogDir = 0
    End Sub

End Class
