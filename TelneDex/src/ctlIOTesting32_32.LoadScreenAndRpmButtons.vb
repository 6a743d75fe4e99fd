Partial Public Class ctlIOTesting32_32
    Inherits BaseUC

    ''' <summary>
    ''' Load Screen
    ''' </summary>
    ''' <remarks>Standard Screen load, no user input outside of error handeling</remarks>
    Public Sub LoadScreen()
        'LoadScreen Load subroutine

        On Error GoTo ErrHandler
        'THIS SUB REFERS TO USER INPUTS AND OUTPUTS - NOT THE RobotInputs/OUTPUTS

        If (SAW_MOTOR <> -1) Then
            btnMiterSaw.Visible = True
            txtMiterRPM.Visible = True
            lblMiterRPM.Visible = True
        End If

        ' When bHasMiter is True neither branch runs, so the saw controls keep their current
        ' Enabled state and text.
        If ((bHasMiter = False) And (bIs3_0 = False)) Then
            btnMiterSaw.Enabled = False
            txtMiterRPM.Enabled = False
            btnMiterSaw.Text = "SAW"
        ElseIf ((bHasMiter = False) And (bIs3_0 = True)) Then
            btnMiterSaw.Enabled = True
            txtMiterRPM.Enabled = True
            btnMiterSaw.Text = "SAW"
        End If

        ' This runs after the miter block, so on these two models it overrides it. The drill
        ' buttons are relabelled as saws, and the bottom one is disabled.
        If ((RhinoVersion = RV.v214) Or (RhinoVersion = RV.v645)) Then
            btnMiterSaw.Enabled = True 'Add Saw 135
            txtMiterRPM.Enabled = True
            btnMiterSaw.Text = "SAW135"
            btnMiterSaw.Font = New Drawing.Font("Arial Rounded MT Bold", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnTopDrill.Text = "SAW45"
            btnTopDrill.Font = New Drawing.Font("Arial Rounded MT Bold", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnBottomDrill.Enabled = False
            btnBottomDrill.Text = "SAW90"
            btnBottomDrill.Font = New Drawing.Font("Arial Rounded MT Bold", 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

        ' Models not listed here leave PanelRPMTest in its current state.
        Select Case RhinoVersion
            Case RV.v214, RV.v645
                PanelRPMTest.Enabled = True
        End Select

        ' The back drill controls are only ever hidden here, never shown. They keep their current
        ' visibility when mBackX is configured.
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

        If Demo Then OPTMSG("Demo Mode, I/O not initialized", False)

        D1on = False
        D2on = False
        D3on = False
        D4on = False

        If Demo Then Timer1.Enabled = True

        lblSpindleTempTop.Text = "0"
        lblSpindleTempFront.Text = "0"
        lblSpindleTempBottom.Text = "0"
        lblSpindleTempBack.Text = "0"

        'set default It names w/o place values
        btnOUTPUT1.Text = OUTPUT_NAME(0)
        ' Button N always shows name index N - 1. The same holds for the input buttons below.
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

        ' There are only 31 input buttons, so INPUT_NAME(31) is never shown.
        btnINPUT17.Text = INPUT_NAME(16)
        btnINPUT18.Text = INPUT_NAME(17)
        btnINPUT19.Text = INPUT_NAME(18)
        btnINPUT20.Text = INPUT_NAME(19)
        btnINPUT21.Text = INPUT_NAME(20)
        btnINPUT22.Text = INPUT_NAME(21)
        btnINPUT23.Text = INPUT_NAME(22)
        btnINPUT24.Text = INPUT_NAME(23)
        btnINPUT25.Text = INPUT_NAME(24)
        btnINPUT26.Text = INPUT_NAME(25)
        btnINPUT27.Text = INPUT_NAME(26)
        btnINPUT28.Text = INPUT_NAME(27)
        btnINPUT29.Text = INPUT_NAME(28)
        btnINPUT30.Text = INPUT_NAME(29)
        btnINPUT31.Text = INPUT_NAME(30)

        'GROUP CONTROLS AND LOOP THROUGH TO SET NOT CONFIGURED CONTROLS TO DISABLED
        Dim c As Control
        For Each c In TableLayoutPanel4.Controls
            If TypeOf c Is Button Then
                ' A name of "NONE" in any case, or a blank or all-space name, disables the button.
                ' The loop never re-enables, so a button disabled on an earlier load stays
                ' disabled. Only direct children of TableLayoutPanel4 are checked.
                If c.Text.ToUpper <> "NONE" AndAlso c.Text.ToUpper.Trim <> "" Then
                Else
                    c.Enabled = False
                End If
            End If
        Next

        If DrillType = 2 Then
            btnWarmUpDrills.Visible = True
        Else
            btnWarmUpDrills.Visible = False
        End If

        'Start up Drill Temp thread
        Timer1.Enabled = True

        ' For these models btnTopDrill ends this method enabled, whatever state it had before.
        If ((RhinoVersion = RV.v214) Or (RhinoVersion = RV.v645)) Then
            btnTopDrill.Enabled = True
        End If
        Exit Sub
ErrHandler:
        ' Any failure above stops the rest of the load. Controls after the failing step keep their
        ' previous text and state.
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Starts or stops the saw jog at a speed scaled from the entered value. The divisor depends on
    ''' the machine model and, for some models, on bIs3_0.
    ''' </summary>
    Private Sub btnMiterSaw_Click(sender As Object, e As EventArgs) Handles btnMiterSaw.Click
        On Error GoTo ErrHandler

        Dim nJogSpeed As Integer

        Select Case RhinoVersion
            Case RV.v645, RV.v1400, RV.v1500
                'RPM to Degrees Miter Saw 
                If bIs3_0 Then
                    ' nJogSpeed is an Integer, so the product is rounded. An entry of 3000 gives 3000 *
                    ' 60 / 3600 = 50 on 3.0 machines, and 3000 * 60 / 1800 = 100 otherwise. A
                    ' blank or non-numeric box gives Val = 0, so nJogSpeed is 0.
                    nJogSpeed = Val(txtMiterRPM.Text) * (60 / 3600) 'Deg/MIN TO Degrees per SEC
                Else
                    nJogSpeed = Val(txtMiterRPM.Text) * (60 / 1800) 'Deg/MIN TO Degrees per SEC
                End If
            Case RV.v214
                ' The same entry scales differently by model. 3450 * 60 / 3450 = 60 here, while
                ' the Case Else also uses 3450.
                nJogSpeed = Val(txtMiterRPM.Text) * (60 / 3450) 'Deg/MIN TO Degrees per SEC
            Case Else
                nJogSpeed = Val(txtMiterRPM.Text) * (60 / 3450) 'Deg/MIN TO Degrees per SEC
        End Select

        ' The button acts as a toggle. A velocity above 1 counts as running, so this click stops
        ' the jog instead of starting a new one.
        If Yas1.YasReadVelocity(SAW_MOTOR) > 1 Then
            Yas1.YasTriggerJog(SAW_MOTOR, False)
            btnMiterSaw.BackColor = Color.DimGray
        Else

            ' A jog speed below 1 covers a blank box, negative entries and small entries rounded down to
            ' 0. In that case the jog trigger is switched off and SMJog is not sent.
            If nJogSpeed < 1 Then
                Yas1.YasTriggerJog(SAW_MOTOR, False)  'TURN THE MOTOR OFF
                btnMiterSaw.BackColor = Color.DimGray
            Else
                Yas1.SMJog(SAW_MOTOR, nJogSpeed, 0) 'assume nJogSpeed is in degrees/sec
                btnMiterSaw.BackColor = Color.Green
            End If
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    '3/18/16 added for Bevel
    Private Sub btnBevel_Click(sender As Object, e As System.EventArgs) Handles btnBevel.Click
        On Error GoTo ErrHandler

        ' Toggles the bevel jog the same way as the saw. On 3.0 machines the entry is scaled and
        ' rounded to a whole number: 1800 gives 1800 * 60 / 1800 = 60. Other machines pass the
        ' entry divided by 60: 1800 gives 30.
        If Yas1.YasReadVelocity(mBevelDrive) > 1 Then
            Yas1.YasTriggerJog(mBevelDrive, False)
            btnBevel.BackColor = Color.DimGray
        Else
            If bIs3_0 Then
                Dim Deg As Integer
                Deg = Val(txtBevel.Text) * (60 / 1800) 'Deg/MIN TO Degrees per SEC
                Yas1.SMJog(mBevelDrive, Deg, 0)
            Else
                Yas1.SMJog(mBevelDrive, Val(txtBevel.Text) / 60, 0)
            End If
            btnBevel.BackColor = Color.Green
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Heats the spindles, then reads each configured spindle's temperature sensor and reports all
    ''' results in one message.
    ''' </summary>
    Private Sub btnWarmUpDrills_Click(sender As Object, e As EventArgs) Handles btnWarmUpDrills.Click
        On Error GoTo ErrHandler

        Dim bHeatOn As Boolean = False

        ' DoEvents below pumps queued clicks. Keeping the button disabled stops a second warm-up
        ' from starting while this one runs.
        btnWarmUpDrills.Enabled = False


        ' Other drill types do nothing and just restore the button.
        If DrillType <> 2 Then
        Else
            Dim BadTEMP As Single
            Dim SpindleType As String
            btnWarmUpDrills.BackColor = Color.Green
            ' This lets the green colour paint before the blocking warm-up calls.
            My.Application.DoEvents()

            SpindleType = ""

            'TURN ON THE HEAT GUN
            Yas1.WARM_UP_DRILLS(True, True, True, True, 0)

            'TURN ON HEAT EXCHANGER
            Yas1.TURN_HEAT_EXCHANGER_ON()
            bHeatOn = True

            'ADD A 3 SECOND WAIT TO GIVE TIME FOR THE SPINDLES TO WEM UP
            Wait(3)

            '10/5/12 NOW DETERMINE IF DRILL TEMP IS ACCEPTABLE
            Dim sOVERALL_MSG As String
            sOVERALL_MSG = ""
            ' The sensor number passed is the loop index: 1 top, 2 bottom, 3 front, 4 back. A
            ' spindle whose axis is -1 jumps to NextDrillSpindle, so it adds no line.
            For i = 1 To 4
                Select Case i
                    Case 1 'WARM UP THE TOP SPINDLE
                        'VERIFY THE TOP SPINDLE EXISTS FIRST
                        If mTZ <> -1 Then
                            SpindleType = "TOP"
                            BadTEMP = Yas1.CheckDrillHeatSensor(i)
                        Else
                            GoTo NextDrillSpindle
                        End If 'If mTZ
                    Case 2
                        'VERIFY THE BOTTOM SPINDLE EXISTS FIRST
                        If mBZ <> -1 Then
                            SpindleType = "BOTTOM"
                            BadTEMP = Yas1.CheckDrillHeatSensor(i)
                        Else
                            GoTo NextDrillSpindle
                        End If 'If mBZ
                    Case 3
                        'VERIFY THE FRONT SPINDLE EXISTS FIRST
                        If mFZ <> -1 Then
                            SpindleType = "FRONT"
                            BadTEMP = Yas1.CheckDrillHeatSensor(i)
                        Else
                            GoTo NextDrillSpindle
                        End If 'If mFZ
                    Case 4
                        'VERIFY THE BACK SPINDLE EXISTS FIRST
                        If mBackX <> -1 Then
                            SpindleType = "BACK"
                            BadTEMP = Yas1.CheckDrillHeatSensor(i)
                        Else
                            GoTo NextDrillSpindle
                        End If 'If mBackX
                End Select
                ' The newline goes only between entries, so the message has no leading or trailing
                ' blank line.
                If sOVERALL_MSG <> "" Then sOVERALL_MSG += ControlChars.NewLine
                ' The ready range is 64 to 119 inclusive. "0.#" shows at most one decimal: 72.46
                ' shows as "72.5" and 80 shows as "80".
                If BadTEMP >= 64 AndAlso BadTEMP <= 119 Then
                    sOVERALL_MSG += SpindleType & " DRILL TEMP: " & BadTEMP.ToString("0.#") & " - OK TO RUN"

                Else
                    'Can't run so don't show running
                    sOVERALL_MSG += SpindleType & " DRILL TEMP: " & BadTEMP.ToString("0.#") & " - NOT READY TO RUN"

                End If
NextDrillSpindle:
            Next i

            'TURN OFF THE HEATER
            bHeatOn = False
            Yas1.TURN_HEAT_EXCHANGER_OFF()
            ' If all four spindle axes are -1, the message shown is empty.
            OptOK(sOVERALL_MSG, False, 0)

        End If

        btnWarmUpDrills.Enabled = True
        btnWarmUpDrills.BackColor = Color.DimGray

        Exit Sub
ErrHandler:
        If bHeatOn Then
            bHeatOn = False
            Yas1.TURN_HEAT_EXCHANGER_OFF()
        End If
        SafelyDisplayError(Err.Description, "")
        ' On failure the button is restored so another warm-up can be tried.
        btnWarmUpDrills.BackColor = Color.DimGray
        btnWarmUpDrills.Enabled = True
    End Sub

End Class
