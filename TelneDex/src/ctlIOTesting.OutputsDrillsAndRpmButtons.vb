' Backs the I/O test screen: buttons that toggle outputs 7 to 14, start/stop buttons for three
' drills, a reset button, screen setup, and RPM jog buttons for the saw and bevel motors. Each
' output button flips its entry in Output_Array and writes that value through Yas1, so the array
' holds the last state this screen commanded. The drill buttons pair a D1on/D2on/D3on flag with a
' speed text box to act as on/off toggles. LoadScreen must run first: it clears the drill flags,
' labels the buttons from OUTPUT_NAME and INPUT_NAME, disables unnamed ones and starts Timer1,
' which btnExit stops again. Most handlers check Stop_Button(0) and Yas1.SMStop before acting and
' report errors through SafelyDisplayError.
Partial Public Class ctlIOTesting
    Inherits BaseUC

    ''' <summary>
    ''' Toggles Output_Array index 6 for btnOUTPUT7; each output button N uses index N-1. In Demo
    ''' mode it does nothing, and a stop from Stop_Button(0) or SMStop(0, True) also ends it before
    ''' the output changes. The new value is stored before it is written, so the next click flips
    ''' the stored value rather than reading the hardware. Example: if index 6 is False, a click
    ''' writes True and the next click writes False. A short Wait(0.01) follows the write.
    ''' </summary>
    Private Sub btnHclampSawOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT7.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(6) = Not Output_Array(6)
        Yas1.Yas_WriteOutput(6, Output_Array(6))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern as btnOUTPUT7, here for btnOUTPUT8 and Output_Array index 7.
    ''' </summary>
    Private Sub btnBlowoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT8.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(7) = Not Output_Array(7)
        Yas1.Yas_WriteOutput(7, Output_Array(7))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT9 and index 8.
    ''' </summary>
    Private Sub btnOilSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT9.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(8) = Not Output_Array(8)
        Yas1.Yas_WriteOutput(8, Output_Array(8))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT10 and index 9.
    ''' </summary>
    Private Sub btnOilTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT10.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(9) = Not Output_Array(9)
        Yas1.Yas_WriteOutput(9, Output_Array(9))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT11 and index 10.
    ''' </summary>
    Private Sub btnOilFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT11.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(10) = Not Output_Array(10)
        Yas1.Yas_WriteOutput(10, Output_Array(10))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT12 and index 11.
    ''' </summary>
    Private Sub btnOilBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT12.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(11) = Not Output_Array(11)
        Yas1.Yas_WriteOutput(11, Output_Array(11))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT13 and index 12.
    ''' </summary>
    Private Sub btnPlunger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT13.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(12) = Not Output_Array(12)
        Yas1.Yas_WriteOutput(12, Output_Array(12))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Same toggle pattern, for btnOUTPUT14 and index 13.
    ''' </summary>
    Private Sub btnConveyorLift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT14.Click
        On Error GoTo ErrHandler
        If Demo Then Return
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        Output_Array(13) = Not Output_Array(13)
        Yas1.Yas_WriteOutput(13, Output_Array(13))
        Wait(0.01)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Starts or stops drill 1, using D1on as the current state and txtTopDrill as the speed.
    ''' Example: with D1on False and the text "3000", the click calls Drill_ON(1, 3000, True, False)
    ''' and turns the button green. The next click sets the text to "0", which leads to Drill_OFF(1)
    ''' and a gray button.
    ''' </summary>
    Private Sub btnTopDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopDrill.Click
        On Error GoTo ErrHandler
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        ' Forcing the text to "0" when the drill is on is what makes a second click stop it. It
        ' also wipes the speed the operator typed.
        If (D1on = True) Then
            txtTopDrill.Text = "0"
        End If
        ' Any text Val reads as 0, an empty box included, means off. Other text starts the drill at
        ' Val of that text.
        If Val(txtTopDrill.Text) = 0 Then
            D1on = False
        Else
            D1on = True
        End If
        ' The button turns green before the hardware call. If Drill_ON or Drill_OFF raises an
        ' error, control jumps to ErrHandler and the button stays green.
        btnTopDrill.BackColor = Color.LimeGreen
        If (D1on = True) Then
            ' Val reads only the leading number, so "2500rpm" passes 2500 and "rpm" passes nothing
            ' because it reads as 0 and takes the off branch.
            Yas1.Drill_ON(1, CSng(Val(txtTopDrill.Text)), True, False)
            btnTopDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(1)
            btnTopDrill.BackColor = Color.DimGray
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Same toggle as the top drill, but for drill number 3, with flag D3on and text box
    ''' txtFrontDrill.
    ''' </summary>
    Private Sub btnFrontDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrontDrill.Click
        On Error GoTo ErrHandler
        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub
        If (D3on = True) Then
            txtFrontDrill.Text = "0"
        End If
        If Val(txtFrontDrill.Text) = 0 Then
            D3on = False
        Else
            D3on = True
        End If
        btnFrontDrill.BackColor = Color.LimeGreen
        If (D3on = True) Then
            Yas1.Drill_ON(3, CSng(Val(txtFrontDrill.Text)), True, False)
            btnFrontDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(3)
            btnFrontDrill.BackColor = Color.DimGray
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Same toggle as the top drill, but for drill number 2, with flag D2on and text box
    ''' txtBottomDrill.
    ''' </summary>
    Private Sub btnBottomDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomDrill.Click
        On Error GoTo ErrHandler

        If Stop_Button(0) Then Exit Sub
        If Yas1.SMStop(0, True) Then Exit Sub

        If (D2on = True) Then
            txtBottomDrill.Text = "0"
        End If
        If Val(txtBottomDrill.Text) = 0 Then
            D2on = False
        Else
            D2on = True
        End If
        btnBottomDrill.BackColor = Color.LimeGreen
        If (D2on = True) Then
            Yas1.Drill_ON(2, CSng(Val(txtBottomDrill.Text)), True, False)
            btnBottomDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(2)
            btnBottomDrill.BackColor = Color.DimGray
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Returns the machine to rest. The control is disabled with a wait cursor, mPusher is halted,
    ''' and drills are switched off and pulled out. Then SMMove runs for mStroke and then mStroke2,
    ''' and finally clamps and the four oil pulses are turned off.
    ''' </summary>
    Private Sub btnINPUT16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINPUT16.Click
        On Error GoTo ErrHandler

        Enabled = False
        Cursor = Cursors.WaitCursor

        Yas1.SMHalt(mPusher, False)
        Yas1.AllDrillsOff(False)
        Yas1.pull_drills_out()
        ' A value of -1 skips this move.
        If mStroke <> -1 Then
            Yas1.SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo RestoreScreen
            ' SystemHalt is cleared here, so a halt seen during the sequence ends it without
            ' leaving the flag set for later code.
            If SystemHalt = True Then
                SystemHalt = False
                GoTo RestoreScreen
            End If
        End If
        If mStroke2 <> -1 Then
            Yas1.SMMove(0.25, mStroke2, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo RestoreScreen
            If SystemHalt = True Then
                SystemHalt = False
                GoTo RestoreScreen
            End If
        End If
        ' These steps run only when neither move was interrupted by a stop or a halt.
        Yas1.AllClampsOff()
        Yas1.OilPulseOff(OIL_TOP)
        Yas1.OilPulseOff(OIL_FNT)
        Yas1.OilPulseOff(OIL_BTM)
        Yas1.OilPulseOff(OIL_BACK)

' Normal and early exits both pass through here to re-enable the control and restore the cursor.
' The error handler repeats these two steps so the screen is not left disabled.
RestoreScreen:
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Timer1 is stopped before the screen is popped, so the check that LoadScreen started does not
    ''' keep running after the menu is shown.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Timer1.Enabled = False
        ScreenStack.Pop()
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub

    ''' <summary>
    ''' Prepares the screen each time it is shown. The RPM panel is made visible only for the three
    ''' v145 versions, and is left as it was for any other version.
    ''' </summary>
    Sub LoadScreen()
        On Error GoTo ErrHandler

        Select Case RhinoVersion
            Case RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                PanelRPMTest.Visible = True
        End Select

        If Demo Then
            Call OPTMSG("Demo Mode, I/O not initialized", False)
        End If
        ' All three drill flags start off, so the first click on a drill button reads its text box
        ' instead of forcing it to "0".
        D1on = False
        D2on = False
        D3on = False

        ' Buttons 1 to 16 take their captions from OUTPUT_NAME indices 0 to 15.
        btnOUTPUT1.Text = OUTPUT_NAME(0)
        btnOUTPUT2.Text = OUTPUT_NAME(1)
        btnOUTPUT3.Text = OUTPUT_NAME(2)
        btnOUTPUT4.Text = OUTPUT_NAME(3)
        btnOUTPUT5.Text = OUTPUT_NAME(4)
        btnOUTPUT6.Text = OUTPUT_NAME(5)
        btnOUTPUT7.Text = OUTPUT_NAME(6)
        btnOUTPUT8.Text = OUTPUT_NAME(7)
        btnOUTPUT9.Text = OUTPUT_NAME(8)
        btnOUTPUT10.Text = OUTPUT_NAME(9)
        btnOUTPUT11.Text = OUTPUT_NAME(10)
        btnOUTPUT12.Text = OUTPUT_NAME(11)
        btnOUTPUT13.Text = OUTPUT_NAME(12)
        btnOUTPUT14.Text = OUTPUT_NAME(13)
        btnOUTPUT15.Text = OUTPUT_NAME(14)
        btnOUTPUT16.Text = OUTPUT_NAME(15)

        btnINPUT1.Text = INPUT_NAME(0)
        btnINPUT2.Text = INPUT_NAME(1)
        btnINPUT3.Text = INPUT_NAME(2)
        btnINPUT4.Text = INPUT_NAME(3)
        btnINPUT5.Text = INPUT_NAME(4)
        btnINPUT6.Text = INPUT_NAME(5)
        btnINPUT7.Text = INPUT_NAME(6)
        btnINPUT8.Text = INPUT_NAME(7)
        btnINPUT9.Text = INPUT_NAME(8)
        btnINPUT10.Text = INPUT_NAME(9)
        btnINPUT11.Text = INPUT_NAME(10)
        btnINPUT12.Text = INPUT_NAME(11)
        btnINPUT13.Text = INPUT_NAME(12)
        btnINPUT14.Text = INPUT_NAME(13)
        btnINPUT15.Text = INPUT_NAME(14)
        btnINPUT16.Text = INPUT_NAME(15)

        ' Only INPUT_DIR indices 0 to 12 (inputs 1 to 13) are checked. A value of 1 colors the
        ' caption DeepSkyBlue, and any other value leaves the color as it was.
        If INPUT_DIR(0) = 1 Then btnINPUT1.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(1) = 1 Then btnINPUT2.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(2) = 1 Then btnINPUT3.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(3) = 1 Then btnINPUT4.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(4) = 1 Then btnINPUT5.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(5) = 1 Then btnINPUT6.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(6) = 1 Then btnINPUT7.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(7) = 1 Then btnINPUT8.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(8) = 1 Then btnINPUT9.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(9) = 1 Then btnINPUT10.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(10) = 1 Then btnINPUT11.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(11) = 1 Then btnINPUT12.ForeColor = Color.DeepSkyBlue
        If INPUT_DIR(12) = 1 Then btnINPUT13.ForeColor = Color.DeepSkyBlue

        Dim c As Control

        ' A button in TableLayoutPanel4 is disabled when its text is "NONE" in any letter case, or
        ' is blank after trimming. Named buttons are left as they are, not re-enabled. Because
        ' ToUpper does not trim, " none" stays enabled.
        For Each c In TableLayoutPanel4.Controls
            If TypeOf c Is Button Then
                If c.Text.ToUpper <> "NONE" AndAlso c.Text.Trim <> "" Then
                Else
                    c.Enabled = False
                End If
            End If
        Next

        'check on open
        Timer1.Enabled = True


        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Works as a start/stop toggle for the saw motor. If YasReadVelocity returns more than 1, the
    ''' jog is stopped with YasTriggerJog and the button turns gray. Otherwise the motor jogs at the
    ''' typed value scaled by 1/30 or 1/60.
    ''' </summary>
    Private Sub btnMiterRPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiterRPM.Click
        On Error GoTo ErrHandler
        If Yas1.YasReadVelocity(SAW_MOTOR) > 1 Then
            Yas1.YasTriggerJog(SAW_MOTOR, False)
            btnMiterRPM.BackColor = Color.DimGray
        Else
            btnMiterRPM.BackColor = Color.Green
            ' The v145 versions and bIsOld1400 use 1/30: 1800 in txtMiterRPM jogs at 60. bIs3_0
            ' and the matched Mfg names use 1/60, giving 30 for the same entry. Everything else
            ' uses 1/30.
            If RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 Or bIsOld1400 Or RhinoVersion = RV.v145_Sigma7Brivatia Then
                Yas1.SMJog(SAW_MOTOR, Val(txtMiterRPM.Text) * 0.03333333333333333, 0)
            Else
                If bIs3_0 Then
                    Yas1.SMJog(SAW_MOTOR, Val(txtMiterRPM.Text) * 0.016666666666666666, 0)
                Else
                    ' Mfg is compared upper-cased, so these name matches ignore letter case.
                    If (Mfg.ToUpper.Contains("LORRIRIX") OrElse Mfg.ToUpper.Contains("FENTEDOR")) OrElse Mfg.ToUpper.Contains("OBRARIX.") Then
                        Yas1.SMJog(SAW_MOTOR, Val(txtMiterRPM.Text) * 0.016666666666666666, 0)
                    Else
                        Yas1.SMJog(SAW_MOTOR, Val(txtMiterRPM.Text) * 0.03333333333333333, 0)
                    End If
                End If
            End If
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Velocity times 60 above 1 counts as running and stops the jog. Otherwise the typed value is
    ''' divided by 60 before jogging: 120 in txtBevelRPM jogs mBevelDrive at 2.
    ''' </summary>
    Private Sub btnBevelRPM_Click(sender As Object, e As EventArgs) Handles btnBevelRPM.Click
        If Yas1.YasReadVelocity(mBevelDrive) * 60 > 1 Then
            btnBevelRPM.BackColor = Color.DimGray
            Yas1.YasTriggerJog(mBevelDrive, False)
        Else
            Yas1.SMJog(mBevelDrive, Val(txtBevelRPM.Text) / 60, 0)
            btnBevelRPM.BackColor = Color.Green
        End If
    End Sub

End Class
