Partial Public Class ctlJogAxis1400
    Inherits BaseUC

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.Screen_TPS, True, False, True)
    End Sub
    Private Sub btnMainMenu_Click(sender As Object, e As EventArgs)
        ShowScreen(ShowScreenTypes.Screen_TPS, True, False, True)
    End Sub

    ''' <summary>
    ''' This shows the motion controller's connection state as text.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox(Yas1.YasControlSigma7.xBaseReadConnected().ToString())
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' This shows the last error reported by the controller DLL.
        MsgBox(Yas1.YasControlSigma7.xBaseReadDLLError())
    End Sub

    Private Sub btnXPos_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnXPos.MouseDown
        ' Select Case True takes the first flag that is set, so top wins over front, bottom, back
        ' and bevel drive. If no flag is set, JogMotor keeps whatever it held before, but JogDir
        ' is still changed.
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
        ' +1 jogs the selected motor in the positive direction. The matching MouseUp sets it back
        ' to 0.
        JogDir = 1
    End Sub

    Private Sub btnXNeg_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnXNeg.MouseDown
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

    Private Sub btnXNeg_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnXNeg.MouseUp
        ' The motor is picked again from the same flags on release, so JogDir 0 applies to the
        ' same motor as the press, provided the flags did not change while the button was held.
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

    Private Sub btnXPos_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnXPos.MouseUp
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

    Private Sub btnXMoveTo_Click(sender As Object, e As EventArgs) Handles btnXMoveTo.Click
        ' Each branch moves the same motor that the jog buttons pick for the same flag.
        Select Case True
            Case topClicked = True
                ' Any earlier SystemHalt is cleared before a new move is requested.
                If SystemHalt = True Then SystemHalt = False
                ' The keypad opens with the current label text. If it comes back with the same
                ' text, whether because it was cancelled or because the same value was entered,
                ' nothing moves.
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If Not frmKeypad.sValue = lblXPos.Text Then
                    ' CheckMoveTo is given the raw keypad string before it is converted. A False
                    ' result leaves both the label and the axis unchanged.
                    If CheckMoveTo(mTX, frmKeypad.sValue) = False Then Exit Sub
                    ' The label is set to the target before the move runs, so it shows the
                    ' requested position, not a reading.
                    lblXPos.Text = frmKeypad.sValue
                    ' Val reads only the leading number: "12.5mm" gives 12.5, and text with no
                    ' leading number gives 0.
                    Yas1.SMMove(Val(frmKeypad.sValue), mTX)
                    ' If the stop button is pressed, the method returns without clearing
                    ' SystemHalt.
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = False Then
                    Else
                        SystemHalt = False
                    End If
                Else : End If
            Case frontClicked = True
                If SystemHalt = True Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If Not frmKeypad.sValue = lblXPos.Text Then
                    If CheckMoveTo(mFX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mFX)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = False Then
                    Else
                        SystemHalt = False
                    End If
                Else : End If
            Case bottomClicked = True
                If SystemHalt = True Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If Not frmKeypad.sValue = lblXPos.Text Then
                    If CheckMoveTo(mBX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBX)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = False Then
                    Else
                        SystemHalt = False
                    End If
                Else : End If
            Case backClicked = True
                If SystemHalt = True Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If Not frmKeypad.sValue = lblXPos.Text Then
                    If CheckMoveTo(mBackX, frmKeypad.sValue) = False Then Exit Sub
                    lblXPos.Text = frmKeypad.sValue
                    Yas1.SMMove(Val(frmKeypad.sValue), mBackX)
                    If Stop_Button(0) = True Then Exit Sub
                    If SystemHalt = False Then
                    Else
                        SystemHalt = False
                    End If
                Else : End If
            Case bevelDriveClicked = True
                If SystemHalt = True Then SystemHalt = False
                frmKeypad.sValue = lblXPos.Text
                frmKeypad.bPassCode = False
                frmKeypad.ShowDialog()
                If Not frmKeypad.sValue = lblXPos.Text Then
                    lblXPos.Text = frmKeypad.sValue
                    ' The bevel drive is sent a velocity move using the RPM text box. No
                    ' CheckMoveTo runs on this path.
                    Yas1.SMVelMove(Val(frmKeypad.sValue), mBevelDrive, txtBevelRPM.Text)

                    ' A stop here also halts all runs, unlike the other axes.
                    If Stop_Button(0) = True Then Halt_ALL_Runs() : Exit Sub
                Else : End If
        End Select

    End Sub

End Class
