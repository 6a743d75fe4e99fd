' Drives the manual drill, saw and bevel test buttons and sets up the I/O test screen for the
' machine's configuration. LoadScreen shows, hides, relabels or disables controls from
' configuration values, clears the D1on to D4on toggle flags and starts Timer1. Each drill button
' flips its own flag and turns the drill on or off through Yas1. Drills use the indices 2
' (bottom), 3 (front) and 4 (back), the same numbering the warm-up loop passes to
' CheckDrillHeatSensor. The saw and bevel buttons use the axis's measured velocity, not a flag, to
' decide between starting and stopping a jog.
Partial Public Class ctlIOTesting1400
    Inherits TelneDex.BaseUC

    Private Sub btnFrontDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrontDrill.Click
        On Error GoTo ErrorHandler

        'Turn the Drill OFF, if it is ON and the user changes the RPM setting.
        '(default RPM value is 0, giving the user the chance to change RPM NumEditBox without turning the drill on and off.)
        If D3on Then
            ' On a second click the RPM box is reset to 0, so the test below always turns the
            ' drill off, and the user must type the RPM again before the next start.
            Me.txtFrontDrill.Text = "0"
        End If

        'determine toggle state
        If Val(Me.txtFrontDrill.Text) = 0 Then
            D3on = False
        Else
            D3on = True
        End If

        'change display colors
        btnFrontDrill.BackColor = Color.LimeGreen
        If D3on Then
            ' Example: the drill is off and the box holds "1500", so D3on becomes True and drill 3
            ' is started at 1500 RPM.
            Yas1.Drill_ON(3, Val(Me.txtFrontDrill.Text), True, False)
            btnFrontDrill.BackColor = Color.LimeGreen
        Else
            ' This runs after a second click or when the box reads 0, and the button turns gray to
            ' show the drill is off.
            Yas1.Drill_OFF(3)
            btnFrontDrill.BackColor = Color.Gray
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnBottomDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomDrill.Click
        On Error GoTo ErrorHandler

        'Turn the Drill OFF, if it is ON and the user changes the RPM setting.
        '(default RPM value is 0, giving the user the chance to change RPM NumEditBox without turning the drill on and off.)
        If D2on Then
            ' Same toggle as the front drill, using flag D2on and drill index 2.
            Me.txtBottomDrill.Text = "0"
        End If

        'determine toggle state
        If Val(Me.txtBottomDrill.Text) = 0 Then
            D2on = False
        Else
            D2on = True
        End If

        'change display colors
        btnBottomDrill.BackColor = Color.LimeGreen
        If D2on Then
            Yas1.Drill_ON(2, Val(Me.txtBottomDrill.Text), True, False)
            btnBottomDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(2)
            btnBottomDrill.BackColor = Color.Gray
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnBackDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDrill.Click
        On Error GoTo ErrorHandler

        'Turn the Drill OFF, if it is ON and the user changes the RPM setting.
        '(default RPM value is 0, giving the user the chance to change RPM NumEditBox without turning the drill on and off.)
        If D4on Then
            ' Same toggle as the front drill, using flag D4on and drill index 4.
            Me.txtBackDrill.Text = "0"
        End If

        'determine toggle state
        If Val(Me.txtBackDrill.Text) = 0 Then
            D4on = False
        Else
            D4on = True
        End If

        'change display colors
        btnBackDrill.BackColor = Color.LimeGreen
        If D4on Then
            Yas1.Drill_ON(4, Val(Me.txtBackDrill.Text), True, False)
            btnBackDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(4)
            btnBackDrill.BackColor = Color.Gray
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Timer1 is stopped before the screen is popped so its tick does not keep updating this screen
    ''' after it is replaced by the machine setup menu.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'exit Screen.
        Timer1.Enabled = False

        ScreenStack.Pop()

        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)

    End Sub

    ''' <summary>
    ''' Must run before the screen is used: it sets control visibility and labels and resets the
    ''' drill flags that the click handlers rely on.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo ErrorHandler

        'hide unwanted buttons depending on machine size
        If SAW_MOTOR <> -1 Then
            ' A value of -1 in SAW_MOTOR, mBackX or mBevel marks that axis as absent, and its
            ' button, RPM box and label stay hidden.
            btnMiterSaw.Visible = True
            txtMiterRPM.Visible = True
            lblMiterRPM.Visible = True
        End If
        ' With no miter on a machine that is not 3.0, the saw button is shown as "SAW" but
        ' disabled; with no miter on a 3.0 machine it is enabled; with a miter these lines leave
        ' it unchanged.
        If Not bHasMiter And Not bIs3_0 Then
            btnMiterSaw.Enabled = False
            txtMiterRPM.Enabled = False
            btnMiterSaw.Text = "SAW"
        Else
            If Not bHasMiter And bIs3_0 Then
                btnMiterSaw.Enabled = True
                txtMiterRPM.Enabled = True
                btnMiterSaw.Text = "SAW"
            End If
        End If
        ' These two versions override the checks above: the miter, top and bottom buttons are
        ' relabeled as saws, and the bottom one is disabled.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            btnMiterSaw.Enabled = True
            txtMiterRPM.Enabled = True
            btnMiterSaw.Text = "SAW135"
            btnMiterSaw.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnTopDrill.Text = "SAW45"
            btnTopDrill.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnBottomDrill.Enabled = False
            btnBottomDrill.Text = "SAW90"
            btnBottomDrill.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

        Select Case RhinoVersion
        End Select

        If mBackX = -1 Then
            btnBackDrill.Visible = False
            txtBackDrill.Visible = False
            lblBackRPM.Visible = False
        End If

        If mBevel = -1 Then
            btnBevel.Visible = False
            txtBevel.Visible = False
            lblBevelRPM.Visible = False
        Else
            btnBevel.Visible = True
            txtBevel.Visible = True
            lblBevelRPM.Visible = True
        End If

        If Demo Then
            OPTMSG("Demo Mode, I/O not initialized", False)
        End If


        Dim aControl As Control

        ' Clearing the flags makes the first click on each drill button read the RPM box instead
        ' of forcing it to 0.
        D1on = False
        D2on = False
        D3on = False
        D4on = False

        If Demo Then
            Timer1.Enabled = True
        End If

        lblSpindleTempTop.Text = "0"
        lblSpindleTempFront.Text = "0"
        lblSpindleTempBottom.Text = "0"
        lblSpindleTempBack.Text = "0"


        ' Button n shows name n-1, so the 32 output and 24 input buttons match indices 0 to 31 and
        ' 0 to 23.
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
        btnOUTPUT17.Text = OUTPUT_NAME(16)
        btnOUTPUT18.Text = OUTPUT_NAME(17)
        btnOUTPUT19.Text = OUTPUT_NAME(18)
        btnOUTPUT20.Text = OUTPUT_NAME(19)
        btnOUTPUT21.Text = OUTPUT_NAME(20)
        btnOUTPUT22.Text = OUTPUT_NAME(21)
        btnOUTPUT23.Text = OUTPUT_NAME(22)
        btnOUTPUT24.Text = OUTPUT_NAME(23)
        btnOUTPUT25.Text = OUTPUT_NAME(24)
        btnOUTPUT26.Text = OUTPUT_NAME(25)
        btnOUTPUT27.Text = OUTPUT_NAME(26)
        btnOUTPUT28.Text = OUTPUT_NAME(27)
        btnOUTPUT29.Text = OUTPUT_NAME(28)
        btnOUTPUT30.Text = OUTPUT_NAME(29)
        btnOUTPUT31.Text = OUTPUT_NAME(30)
        btnOUTPUT32.Text = OUTPUT_NAME(31)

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
        btnINPUT17.Text = INPUT_NAME(16)
        btnINPUT18.Text = INPUT_NAME(17)
        btnINPUT19.Text = INPUT_NAME(18)
        btnINPUT20.Text = INPUT_NAME(19)
        btnINPUT21.Text = INPUT_NAME(20)
        btnINPUT22.Text = INPUT_NAME(21)
        btnINPUT23.Text = INPUT_NAME(22)
        btnINPUT24.Text = INPUT_NAME(23)

        ' Runs after the names are assigned, so any button in this panel whose text is "NONE" in
        ' any case, or blank or only spaces, is disabled as unused.
        For Each aControl In TableLayoutPanel4.Controls
            If TypeOf aControl Is Button Then
                If aControl.Text.ToUpper() = "NONE" Or aControl.Text.ToUpper.Trim = "" Then
                    aControl.Enabled = False
                End If
            End If
        Next

        ' The warm-up button is shown only for DrillType 2, the same value btnWarmUpDrills_Click
        ' checks before heating.
        If DrillType = 2 Then
            Me.btnWarmUpDrills.Visible = True
        Else
            Me.btnWarmUpDrills.Visible = False
        End If

        ' The timer is started here in every mode, not only in demo mode.
        Timer1.Enabled = True

        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            btnTopDrill.Enabled = True 'Created additional button for TPS-645 Z saw left
        End If
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnMiterSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiterSaw.Click
        On Error GoTo ErrorHandler

        Dim nJogSpeed As Integer

        ' Convert RPMs to pulses/second here
        Select Case RhinoVersion
            Case RV.v214, RV.v645
                'pulses/sec = RPM * 0.0333 (use for 532 3.5, dfx is no longer available on 532s)
                If bIs3_0 Then
                    ' nJogSpeed is an Integer, so the pulses/sec value is rounded. On a
                    ' 3.0 machine 1800 RPM gives 1800 / 60 = 30; on the other listed versions it
                    ' gives 1800 / 30 = 60.
                    nJogSpeed = Val(Me.txtMiterRPM.Text) * 0.016666666666666666
                Else
                    nJogSpeed = Val(Me.txtMiterRPM.Text) * 0.03333333333333333
                End If
            Case Else
                ' For versions outside the two listed above, a single fixed factor turns RPM into
                ' pulses per second, and the result is again rounded to an Integer.
                nJogSpeed = Val(Me.txtMiterRPM.Text) * 0.017391304347826087
        End Select

        ' A velocity above 1 means the saw is already running, so this click stops it whatever the
        ' RPM box says.
        If Yas1.YasReadVelocity(SAW_MOTOR) > 1 Then
            Yas1.YasTriggerJog(SAW_MOTOR, False)
            btnMiterSaw.BackColor = Color.DimGray
        Else
            ' Small RPM values round to zero. At the 1/30 rate anything up to 15 RPM gives 0, so
            ' the jog is stopped and SMJog is not called with a zero speed.
            If nJogSpeed < 1 Then
                Yas1.YasTriggerJog(SAW_MOTOR, False)
                btnMiterSaw.BackColor = Color.DimGray
            Else
                Yas1.SMJog(SAW_MOTOR, nJogSpeed, 0)
                btnMiterSaw.BackColor = Color.Green
            End If
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevel.Click
        On Error GoTo ErrorHandler

        Dim nJogSpeed As Integer

        'If the motor is not moving get ready to turn it on
        If Yas1.YasReadVelocity(mBevelDrive) > 1 Then
            Yas1.YasTriggerJog(mBevelDrive, False)
            btnBevel.BackColor = Color.DimGray
        Else
            If bIs3_0 Then
                ' On a 3.0 machine the bevel uses the 1/30 rate rounded to an Integer, so 1800 RPM
                ' gives 60; other machines pass RPM / 60, so 1800 gives 30.
                nJogSpeed = Val(Me.txtBevel.Text) * 0.03333333333333333
                Yas1.SMJog(mBevelDrive, nJogSpeed, 0)
            Else
            Yas1.SMJog(mBevelDrive, (Val(Me.txtBevel.Text) / 60), 0)
            End If
            btnBevel.BackColor = Color.Green
        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Heats the drills, reads each present drill's temperature and reports which are ready, with
    ''' the heat exchanger on only while this runs.
    ''' </summary>
    Private Sub btnWarmUpDrills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarmUpDrills.Click
        On Error GoTo HandleErrors

        Dim WherePrefix As String
        Dim WhatStatus As String
        Dim i As Integer
        Dim temp As Single
        Dim bHeatOn As Boolean = False

        ' The button stays disabled during the wait so it cannot be clicked again, and both exit
        ' paths enable it again.
        btnWarmUpDrills.Enabled = False

        If DrillType = 2 Then 'there are ES drills
            btnWarmUpDrills.BackColor = Color.Green
            ' DoEvents repaints the green color before the blocking calls below.
            My.Application.DoEvents()
            WherePrefix = ""

            Yas1.WARM_UP_DRILLS(True, True, True, True, 0)
            Yas1.TURN_HEAT_EXCHANGER_ON()
            ' bHeatOn records that the exchanger is on, so the error handler knows whether it must
            ' turn it off.
            bHeatOn = True
            Wait(3)
            WhatStatus = ""

            ' Loop index i is also the heat sensor number: 1 top, 2 bottom, 3 front, 4 back.
            For i = 1 To 4
                Select Case i
                    Case 1
                        ' A drill whose axis is -1 jumps to WarmupDrillsSkip, so it is neither
                        ' read nor listed in the status.
                        If mTZ = -1 Then GoTo WarmupDrillsSkip
                        WherePrefix = "TOP"
                        temp = Yas1.CheckDrillHeatSensor(i)

                    Case 2
                        If mBZ = -1 Then GoTo WarmupDrillsSkip
                        WherePrefix = "BOTTOM"
                        temp = Yas1.CheckDrillHeatSensor(i)

                    Case 3
                        If mFX = -1 Then GoTo WarmupDrillsSkip
                        WherePrefix = "FRONT"
                        temp = Yas1.CheckDrillHeatSensor(i)

                    Case 4
                        If mBackX = -1 Then GoTo WarmupDrillsSkip
                        WherePrefix = "BACK"
                        temp = Yas1.CheckDrillHeatSensor(i)

                End Select
                ' A line break goes only between entries, so the first drill's line has no leading
                ' break.
                If WhatStatus <> "" Then WhatStatus = WhatStatus & vbCrLf
                ' Both ends count as ready: a reading of 64 or 119 is OK, while 63.9 or 119.1
                ' shows NOT READY.
                If temp >= 64 And temp <= 119 Then
                    WhatStatus = WhatStatus & WherePrefix & " DRILL TEMP: " & temp.ToString("0.#") & " - OK TO RUN"
                Else
                    WhatStatus = WhatStatus & WherePrefix & " DRILL TEMP: " & temp.ToString("0.#") & " - NOT READY TO RUN"
                End If
WarmupDrillsSkip:
            Next i
            ' The flag is cleared before the exchanger is turned off, so an error in OptOK does
            ' not send a second off command.
            bHeatOn = False
            Yas1.TURN_HEAT_EXCHANGER_OFF()

            OptOK(WhatStatus, False, 0)
        End If

        '        *******Set up for making the Warm Up Drills button available
        btnWarmUpDrills.Enabled = True
        btnWarmUpDrills.BackColor = Color.DimGray

        Exit Sub

HandleErrors:
        SafelyDisplayError(Err.Description, "")
        ' If the error came while heating, the exchanger is turned off here, since the normal off
        ' call was skipped.
        If bHeatOn Then Yas1.TURN_HEAT_EXCHANGER_OFF()
        btnWarmUpDrills.BackColor = Color.DimGray
        btnWarmUpDrills.Enabled = True
        Exit Sub
        Resume

    End Sub

End Class
