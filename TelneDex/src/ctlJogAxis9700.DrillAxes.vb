' Drives the drill-axis part of the jog control. The back and bottom station buttons set the
' shared station flags topClicked, frontClicked, bottomClicked and backClicked. They also restyle
' the station buttons, switch the X, Y and Z controls on or off and choose the picture for the
' station. The jog button handlers read those flags to put a motor index in JogMotor, set JogDir
' to 1 or -1 on press and reset it to 0 on release. The move-to handlers use the same flags to
' pick a motor, ask for a target on frmKeypad, check it with CheckMoveTo and then command the move
' through Yas1.SMMove, so a station has to be selected before any of these buttons reach the right
' motor.
Option Explicit On
Option Strict Off
Partial Public Class ctlJogAxis9700
    Inherits BaseUC

#Region "Variable Declarations"
#End Region

    ''' <summary>
    ''' Selects the back station. It leaves backClicked as the only True station flag, so later jog
    ''' and move-to presses pick the mBack motors. It also highlights btnBack and disables it while
    ''' the station is active.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Any runtime error jumps to GeneralError, which shows the message and re-enables btnBack.
        ' The handler may already have disabled that button, and without this the operator could
        ' not select the back station again.
        On Error GoTo GeneralError

        ' The jog handlers test these flags with Select Case True in the order top, front, bottom,
        ' back, so the first True flag wins. A second flag left True would therefore take
        ' precedence over back.
        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = True

        ' Unselected station buttons return to dim gray with white text, and the selected one
        ' turns green with black text.
        btnTop.BackColor = Color.DimGray
        btnTop.ForeColor = Color.White
        btnFront.BackColor = Color.DimGray
        btnFront.ForeColor = Color.White
        btnBottom.BackColor = Color.DimGray
        btnBottom.ForeColor = Color.White
        btnBack.BackColor = Color.Green
        btnBack.ForeColor = Color.Black

        ' The other station buttons stay clickable so the operator can switch station; only the
        ' active one is disabled.
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = False

        ' When mBackY is -1, the Y jog, move-to and entry controls are disabled; otherwise they
        ' are enabled.
        If mBackY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            lblY.BackColor = Color.DimGray
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            lblY.BackColor = Color.Red
        End If

        lblFabPosition.Text = "BACK"

        ' The picture comes from the same -1 test. With no back Y motor one image is shown.
        ' Otherwise FEED_LEFT_TO_RIGHT chooses between two images; for example, mBackY = 3 with
        ' FEED_LEFT_TO_RIGHT True shows RF1400_500_BK31L.
        If mBackY = -1 Then
            picFab.Image = My.Resources.RF1400_500_BK21
        Else
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_BK31L
            Else
                picFab.Image = My.Resources.RF1400_500_BK31R
            End If
        End If

        ' This block has to come after the mBackY test. With bHasSharedFrontDrill set, it enables
        ' X, Y and Z together, so Y becomes usable even when mBackY is -1. Placing it earlier
        ' would let the -1 test disable Y again.
        If bHasSharedFrontDrill Then
            btnXMoveTo.Enabled = True
            btnXNeg.Enabled = True
            btnXPos.Enabled = True
            lblXPos.Enabled = True
            lblX.BackColor = Color.Blue

            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            lblY.BackColor = Color.Red

            btnZMoveTo.Enabled = True
            btnZNeg.Enabled = True
            btnZPos.Enabled = True
            lblZPos.Enabled = True
            lblZ.BackColor = Color.Green
        End If

        ' Normal exit; without it execution would fall through into GeneralError and show an error
        ' after a successful selection.
        Exit Sub

GeneralError:
        SafelyDisplayError(Err.Description, "")
        btnBack.Enabled = True
        Exit Sub
Resume
    End Sub

    ''' <summary>
    ''' Selects the bottom station the same way btnBack_Click selects the back station. It also
    ''' clears bevelClicked and resets and re-enables btnBevelDrive, so choosing bottom restores the
    ''' bevel drive button to its unselected look.
    ''' </summary>
    Private Sub btnBottom_Click(sender As Object, e As EventArgs) Handles btnBottom.Click
        On Error GoTo GeneralError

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

        ' Here one test on mBY decides both the Y controls and the picture. When mBY is not -1 the
        ' Y controls are enabled.
        If mBY = -1 Then
            btnYMoveTo.Enabled = False
            btnYNeg.Enabled = False
            btnYPos.Enabled = False
            lblYPos.Enabled = False
            lblY.BackColor = Color.DimGray
            picFab.Image = My.Resources.RF1400_500_BT21
        Else
            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            lblY.BackColor = Color.Red
            ' Only when mBY is a real motor does the feed direction choose the picture; for
            ' example, mBY = 2 with FEED_LEFT_TO_RIGHT False shows RF1400_500_BT31R.
            If FEED_LEFT_TO_RIGHT Then
                picFab.Image = My.Resources.RF1400_500_BT31L
            Else
                picFab.Image = My.Resources.RF1400_500_BT31R
            End If
        End If

        ' As for the back station, this comes after the mBY test, so a shared front drill enables
        ' Y even when mBY is -1.
        If bHasSharedFrontDrill Then
            btnXMoveTo.Enabled = True
            btnXNeg.Enabled = True
            btnXPos.Enabled = True
            lblXPos.Enabled = True
            lblX.BackColor = Color.Blue

            btnYMoveTo.Enabled = True
            btnYNeg.Enabled = True
            btnYPos.Enabled = True
            lblYPos.Enabled = True
            lblY.BackColor = Color.Red

            btnZMoveTo.Enabled = True
            btnZNeg.Enabled = True
            btnZPos.Enabled = True
            lblZPos.Enabled = True
            lblZ.BackColor = Color.Green
        End If

        lblFabPosition.Text = "BOTTOM"

        Exit Sub

' On error the message is shown and btnBottom is re-enabled, because it may already have been
' disabled above.
GeneralError:
        SafelyDisplayError(Err.Description, "")
        btnBottom.Enabled = True
        Exit Sub
Resume
    End Sub

    ''' <summary>
    ''' Pressing X+ only records a motor and a direction and commands no motion itself. The first
    ''' True flag, in the order top, front, bottom, back, bevel drive, picks the motor, and JogDir 1
    ''' means positive. With no flag set there is no Case Else, so JogMotor keeps its previous
    ''' value.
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

        JogDir = 1
    End Sub

    ''' <summary>
    ''' Same motor mapping as X+, with JogDir -1 for the negative direction.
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
    ''' Release re-picks the motor from the flags so JogMotor still matches the station, and sets
    ''' JogDir to 0 to clear the jog direction.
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
    ''' Same as the X- release: same motor mapping, with JogDir returned to 0.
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
    ''' Move-to for X. The current label text seeds the keypad, and only a changed value is checked
    ''' and sent. For example, with top selected and lblXPos showing 10, entering 25 calls
    ''' CheckMoveTo(mTX, "25"), sets the label to 25 and moves mTX to Val("25") = 25. Entering 10
    ''' again moves nothing.
    ''' </summary>
    Private Sub btnXMoveTo_Click(sender As Object, e As EventArgs) Handles btnXMoveTo.Click
        Select Case True
            Case topClicked = True
                ' SystemHalt is cleared before the dialog, so each requested move starts with the
                ' flag reset.
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    ' When CheckMoveTo returns False, the handler leaves before touching the
                    ' label, so the label keeps the last accepted target.
                    If CheckMoveTo(mTX, frmKeypad.sValue) = False Then Exit Sub
                    ' The label is set before the move is commanded, so it shows the requested
                    ' target rather than a value read back from the axis.
                    lblXPos.Text = frmKeypad.sValue
                    ' Val reads the leading number of the text, so "12.5" becomes 12.5, and text
                    ' with no leading digits becomes 0.
                    Yas1.SMMove(Val(frmKeypad.sValue), mTX, False, False, 0.0F, False, False, 0.0)
                    ' If Stop_Button(0) is True, the handler returns at once and leaves SystemHalt
                    ' as it is. Otherwise a halt raised during the move is cleared.
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If CheckMoveTo(mFX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFX, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If CheckMoveTo(mBX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBX, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblXPos.Text Then
                    If CheckMoveTo(mBackX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackX, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            ' The bevel drive has no X move-to; with that flag set the click does nothing.
            Case bevelDriveClicked = True
        End Select
    End Sub

    ''' <summary>
    ''' Same keypad, check and move sequence as the X move-to, using the Y motor of the selected
    ''' station. Only the four stations are handled, so with none selected the click does nothing.
    ''' </summary>
    Private Sub btnYMoveTo_Click(sender As Object, e As EventArgs) Handles btnYMoveTo.Click
        Select Case True
            Case topClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If CheckMoveTo(mTY, frmKeypad.sValue) = False Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mTY, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            ' Front station: the target is checked and sent for mFY. For example, lblYPos showing
            ' 0 and an entry of 40 moves mFY to 40.
            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If CheckMoveTo(mFY, frmKeypad.sValue) = False Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFY, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If CheckMoveTo(mBY, frmKeypad.sValue) = False Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBY, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If CheckMoveTo(mBackY, frmKeypad.sValue) = False Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackY, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same sequence for Z. For example, with bottom selected and lblZPos showing 0, entering 5
    ''' calls CheckMoveTo(mBZ, "5"), sets the label to 5 and moves mBZ to 5.
    ''' </summary>
    Private Sub btnZMoveTo_Click(sender As Object, e As EventArgs) Handles btnZMoveTo.Click
        Select Case True
            Case topClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If CheckMoveTo(mTZ, frmKeypad.sValue) = False Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mTZ, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            ' As in the other cases, a rejected value leaves both the label and the motor
            ' unchanged.
            Case frontClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If CheckMoveTo(mFZ, frmKeypad.sValue) = False Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFZ, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case bottomClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If CheckMoveTo(mBZ, frmKeypad.sValue) = False Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBZ, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
            Case backClicked = True
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If CheckMoveTo(mBackZ, frmKeypad.sValue) = False Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackZ, False, False, 0.0F, False, False, 0.0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then
                        SystemHalt = False
                    Else
                    End If
                Else
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The Y and Z jog handlers map only the four stations. If none of those flags is set, no motor
    ''' is chosen on press (JogMotor -1), so the tick jogs nothing.
    ''' </summary>
    Private Sub btnYNeg_MouseDown(sender As Object, e As MouseEventArgs) Handles btnYNeg.MouseDown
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
    ''' Release has no Case Else, so with no station flag JogMotor keeps its value. Setting JogDir
    ''' to 0 is what clears the jog direction.
    ''' </summary>
    Private Sub btnYNeg_MouseUp(sender As Object, e As MouseEventArgs) Handles btnYNeg.MouseUp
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
    ''' Positive counterpart of btnYNeg_MouseDown: same four-station mapping with -1 when no flag is
    ''' set, and JogDir 1.
    ''' </summary>
    Private Sub btnYPos_MouseDown(sender As Object, e As MouseEventArgs) Handles btnYPos.MouseDown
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
    ''' Release for Y+: the same mapping without Case Else, with JogDir back to 0.
    ''' </summary>
    Private Sub btnYPos_MouseUp(sender As Object, e As MouseEventArgs) Handles btnYPos.MouseUp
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
    ''' Z jog uses the same four-station mapping as Y, with JogMotor -1 when no station flag is set
    ''' and JogDir -1 for the negative direction.
    ''' </summary>
    Private Sub btnZNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTZ
            Case frontClicked = True
                JogMotor = mFZ
            Case bottomClicked = True
                JogMotor = mBZ
            Case backClicked = True
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select

        JogDir = -1
    End Sub

    ''' <summary>
    ''' Release re-picks the Z motor from the flags without Case Else and zeroes JogDir.
    ''' </summary>
    Private Sub btnZNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseUp
        Select Case True
            Case topClicked = True
                JogMotor = mTZ
            Case frontClicked = True
                JogMotor = mFZ
            Case bottomClicked = True
                JogMotor = mBZ
            Case backClicked = True
                JogMotor = mBackZ
        End Select

        JogDir = 0
    End Sub

    ''' <summary>
    ''' Z+ press: same mapping as Z-, with JogDir 1 for the positive direction.
    ''' </summary>
    Private Sub btnZPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseDown
        Select Case True
            Case topClicked = True
                JogMotor = mTZ
            Case frontClicked = True
                JogMotor = mFZ
            Case bottomClicked = True
                JogMotor = mBZ
            Case backClicked = True
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select

        JogDir = 1
    End Sub
End Class
