' Lets an operator move the Y and Z axes of the selected side (top, front, bottom or back) to a
' typed position or by holding jog buttons, and switches saw choice and bevel-drive servo state.
' The side flags topClicked, frontClicked, bottomClicked and backClicked are shared state; each
' Y/Z handler maps the first true flag, in that order, to a motor constant. Move-To handlers take
' a value from frmKeypad, check it with CheckMoveTo, then call Yas1.SMMove. Jog handlers only set
' JogMotor and JogDir. btnBevelDrive_Click clears all four side flags, so afterwards the Y/Z
' handlers pick no side motor.
Partial Public Class ctlJogAxis1400
    Inherits TelneDex.BaseUC

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Moves the selected side's Y axis to a position typed on the keypad, going through the
    ''' keypad, the range check and then the move in that order.
    ''' </summary>
    Private Sub btnYMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYMoveTo.Click

        ' Select Case True runs only the first branch whose flag is true; with no side flag set,
        ' the click does nothing.
        Select Case True
            Case topClicked
                ' SystemHalt is cleared before the keypad opens and again after the move, but the
                ' second clear is skipped when Stop_Button(0) returns true.
                If SystemHalt Then SystemHalt = False
                ' Seeding the keypad with the label text lets the comparison below spot an
                ' unchanged entry: if the label reads "12.5" and the operator confirms "12.5", no
                ' check and no move happen.
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    ' On an out-of-range value CheckMoveTo has already shown the message, and the
                    ' label is left unchanged with no move issued.
                    If Not CheckMoveTo(mTY, frmKeypad.sValue) Then Exit Sub
                    ' The label is set to the target before SMMove is called, so it shows the
                    ' requested position rather than one read back from the drive.
                    lblYPos.Text = frmKeypad.sValue
                    ' Val takes the leading number of the text, e.g. "25.4" gives 25.4, which is
                    ' sent as the target for motor mTY.
                    Yas1.SMMove(Val(frmKeypad.sValue), mTY, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            ' The front, bottom and back branches repeat the top sequence, differing only in the
            ' motor constant passed to CheckMoveTo and SMMove.
            Case frontClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mFY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFY, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            Case bottomClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mBY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBY, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            Case backClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblYPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblYPos.Text Then
                    If Not CheckMoveTo(mBackY, frmKeypad.sValue) Then Exit Sub
                    lblYPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackY, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same flow as the Y Move-To handler, but it reads and writes lblZPos and uses the Z motor
    ''' constants mTZ, mFZ, mBZ and mBackZ.
    ''' </summary>
    Private Sub btnZMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZMoveTo.Click

        Select Case True
            Case topClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mTZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mTZ, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            Case frontClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mFZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFZ, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            Case bottomClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mBZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBZ, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
            Case backClicked
                If SystemHalt Then SystemHalt = False
                frmKeypad.sValue = lblZPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If frmKeypad.sValue <> lblZPos.Text Then
                    If Not CheckMoveTo(mBackZ, frmKeypad.sValue) Then Exit Sub
                    lblZPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackZ, False, False, 0.0F, False, False, 0.0R)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then SystemHalt = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' JogDir is -1 while this button is held and returns to 0 on MouseUp. These handlers only set
    ''' JogMotor and JogDir and never start a move themselves. When no side flag is set, no motor
    ''' is chosen (JogMotor -1), so the tick jogs nothing.
    ''' </summary>
    Private Sub btnYNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYNeg.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTY
            Case frontClicked
                JogMotor = mFY
            Case bottomClicked
                JogMotor = mBY
            Case backClicked
                JogMotor = mBackY
            Case Else
                JogMotor = -1
        End Select
        JogDir = -1
    End Sub
    ''' <summary>
    ''' There is no Case Else here, so with no side flag set JogMotor keeps its previous value; only
    ''' JogDir = 0 changes.
    ''' </summary>
    Private Sub btnYNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYNeg.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTY
            Case frontClicked
                JogMotor = mFY
            Case bottomClicked
                JogMotor = mBY
            Case backClicked
                JogMotor = mBackY
        End Select
        JogDir = 0
    End Sub
    ''' <summary>
    ''' Mirrors btnYNeg_MouseDown with JogDir = 1, so holding this button jogs the chosen Y motor in
    ''' the positive direction.
    ''' </summary>
    Private Sub btnYPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYPos.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTY
            Case frontClicked
                JogMotor = mFY
            Case bottomClicked
                JogMotor = mBY
            Case backClicked
                JogMotor = mBackY
            Case Else
                JogMotor = -1
        End Select
        JogDir = 1
    End Sub
    ''' <summary>
    ''' Releasing the positive button also sets JogDir to 0, the same as the negative button's
    ''' release.
    ''' </summary>
    Private Sub btnYPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnYPos.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTY
            Case frontClicked
                JogMotor = mFY
            Case bottomClicked
                JogMotor = mBY
            Case backClicked
                JogMotor = mBackY
        End Select
        JogDir = 0
    End Sub
    ''' <summary>
    ''' The Z jog handlers use the same side-to-motor mapping as the Y handlers, with the Z motor
    ''' constants, and the same -1 for no side.
    ''' </summary>
    Private Sub btnZNeg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select
        JogDir = -1
    End Sub
    Private Sub btnZNeg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZNeg.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
        End Select
        JogDir = 0
    End Sub
    ''' <summary>
    ''' Positive Z jog: picks the Z motor for the first true side flag and sets JogDir to 1.
    ''' </summary>
    Private Sub btnZPos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseDown
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
            Case Else
                JogMotor = -1
        End Select
        JogDir = 1
    End Sub
    ''' <summary>
    ''' With no Case Else, a release with no side flag set leaves JogMotor as it was and sets only
    ''' JogDir to 0.
    ''' </summary>
    Private Sub btnZPos_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZPos.MouseUp
        Select Case True
            Case topClicked
                JogMotor = mTZ
            Case frontClicked
                JogMotor = mFZ
            Case bottomClicked
                JogMotor = mBZ
            Case backClicked
                JogMotor = mBackZ
        End Select
        JogDir = 0
    End Sub
#Region "Check Min/Max Dim"
    ''' <summary>
    ''' Motor indexes MinDim, MaxDim and AXIS_NAME, so it must be a valid index into all three. Both
    ''' limits are inclusive: with MinDim 0 and MaxDim 100, a target of 100 passes and 100.5 fails.
    ''' </summary>
    Private Function CheckMoveTo(ByVal Motor As Integer, ByVal Position As Single) As Boolean
        ' The minimum is checked first and each failure returns at once, so at most one message is
        ' shown per call.
        If Position < MinDim(Motor) Then
            ' The limit in the message is formatted with UoMformat, and the axis name comes from
            ' GetMotorName(AXIS_NAME(Motor)).
            Dim sMsg As String = GetMotorName(AXIS_NAME(Motor)) & " Position is too Small! Must be larger than " & Format(MinDim(Motor), UoMformat)
            CALTENIX.OPTMSG(sMsg, False)
            Return False
        End If
        If Position > MaxDim(Motor) Then
            Dim sMsg As String = GetMotorName(AXIS_NAME(Motor)) & " Position is too Large! Must be smaller than " & Format(MaxDim(Motor), UoMformat)
            CALTENIX.OPTMSG(sMsg, False)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Cutting Saws"
    ''' <summary>
    ''' Selects the bevel saw. bevelClicked and miterClicked are always set to opposite values, and
    ''' the stroke label shows "X" on blue.
    ''' </summary>
    Private Sub btnBevelSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevelSaw.Click
        btnMiterSaw.BackColor = Drawing.Color.DimGray
        btnMiterSaw.ForeColor = Drawing.Color.White
        btnBevelSaw.BackColor = Drawing.Color.Green
        btnBevelSaw.ForeColor = Drawing.Color.Black
        bevelClicked = True
        miterClicked = False
        ' Disabling the button of the active saw and enabling the other makes the pair act as a
        ' two-way choice that cannot be clicked twice.
        btnBevelSaw.Enabled = False
        btnMiterSaw.Enabled = True
        lblStroke.BackColor = Drawing.Color.Blue
        lblStroke.Text = "X"
        picSaw.Image = My.Resources.RF1350_600_1
    End Sub
    ''' <summary>
    ''' Selects the miter saw, the mirror of btnBevelSaw_Click, with the stroke label set to "Z" on
    ''' green.
    ''' </summary>
    Private Sub btnMiterSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiterSaw.Click
        btnMiterSaw.BackColor = Drawing.Color.Green
        btnMiterSaw.ForeColor = Drawing.Color.Black
        btnBevelSaw.BackColor = Drawing.Color.DimGray
        btnBevelSaw.ForeColor = Drawing.Color.White
        miterClicked = True
        bevelClicked = False
        btnMiterSaw.Enabled = False
        btnBevelSaw.Enabled = True
        lblStroke.BackColor = Drawing.Color.Green
        lblStroke.Text = "Z"
        ' The miter picture depends on FEED_LEFT_TO_RIGHT; the bevel picture is the same for both
        ' feed directions.
        If FEED_LEFT_TO_RIGHT Then
            picSaw.Image = My.Resources.RF345_500_L2
        Else
            picSaw.Image = My.Resources.RF345_500_R2
        End If
    End Sub
    ''' <summary>
    ''' Choosing the bevel drive clears every side flag, so the Y/Z Move-To handlers do nothing and
    ''' jog MouseDown sets JogMotor to -1 until a side is picked again.
    ''' </summary>
    Private Sub btnBevelDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevelDrive.Click
        topClicked = False
        frontClicked = False
        bottomClicked = False
        backClicked = False
        bevelDriveClicked = True
        btnBevelDrive.BackColor = Drawing.Color.Green
        btnBevelDrive.ForeColor = Drawing.Color.Black
        btnTop.BackColor = Drawing.Color.DimGray
        btnTop.ForeColor = Drawing.Color.White
        btnFront.BackColor = Drawing.Color.DimGray
        btnFront.ForeColor = Drawing.Color.White
        btnBottom.BackColor = Drawing.Color.DimGray
        btnBottom.ForeColor = Drawing.Color.White
        btnBack.BackColor = Drawing.Color.DimGray
        btnBack.ForeColor = Drawing.Color.White
        ' All four side buttons are re-enabled and greyed, and only the bevel-drive button is
        ' disabled while it is selected.
        btnTop.Enabled = True
        btnFront.Enabled = True
        btnBottom.Enabled = True
        btnBack.Enabled = True
        btnBevelDrive.Enabled = False
        lblFabPosition.Text = "TOP"
    End Sub
    ''' <summary>
    ''' The button caption holds the servo state. A caption containing "DISABLE", in any case, turns
    ''' the mBevelDrive servo off and changes the caption to "ENABLE BEVEL", and the reverse.
    ''' </summary>
    Private Sub btnEnableBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableBevel.Click
        If btnEnableBevel.Text.ToUpper.Contains("DISABLE") Then
            Yas1.YasServoON(mBevelDrive, False)
            btnEnableBevel.Text = "ENABLE BEVEL"
        Else
            Yas1.YasServoON(mBevelDrive, True)
            btnEnableBevel.Text = "DISABLE BEVEL"
        End If
    End Sub
    ''' <summary>
    ''' The branch depends on whether the caption contains "ON" in any case, and this handler never
    ''' changes the caption. The servo is switched on before the jog at 50 starts, and the jog is
    ''' set to 0 before the servo is switched off.
    ''' </summary>
    Private Sub btnClampsOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClampsOn.Click
        If btnClampsOn.Text.ToUpper.Contains("ON") Then
            Yas1.YasServoON(mBevelDrive, True)
            Yas1.SMJog(mBevelDrive, 50.0F, 0.0F)
        Else
            Yas1.SMJog(mBevelDrive, 0.0F, 0.0F)
            Yas1.YasServoON(mBevelDrive, False)
        End If
    End Sub
#End Region
End Class
