' Drives a 32-input, 32-output test screen. LoadScreen adapts the saw, drill, bevel, warm-up and
' I/O buttons to configuration flags and to the OUTPUT_NAME and INPUT_NAME tables, then starts
' Timer1. The saw and bevel click handlers toggle a jog on their drive through Yas1: a read
' velocity above 1 stops the drive, and anything else converts the typed figure and starts a jog.
' The warm-up handler warms the drills, runs the heat exchanger for a few seconds, reads each
' configured drill's heat sensor and reports the results in one message. Each method sends any
' runtime error to SafelyDisplayError and then exits.
Partial Public Class ctlIOTesting32
    Inherits BaseUC

    ''' <summary>
    ''' Steps later in this method override earlier ones, so their order decides the final button
    ''' state; an error partway through leaves the remaining steps undone.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo LoadScreen_Error

        ' A SAW_MOTOR of -1 changes nothing here, so these controls keep whatever visibility they
        ' already had.
        If Not (SAW_MOTOR = -1) Then
            btnMiterSaw.Visible = True
            txtMiterRPM.Visible = True
            lblMiterRPM.Visible = True
        End If

        ' When bHasMiter is True, neither branch runs and the saw button keeps its current Enabled
        ' state and Text.
        If ((bHasMiter = False) And (bIs3_0 = False)) Then
            btnMiterSaw.Enabled = False
            txtMiterRPM.Enabled = False
            btnMiterSaw.Text = "SAW"
        ElseIf ((bHasMiter = False) And (bIs3_0 = True)) Then
            btnMiterSaw.Enabled = True
            txtMiterRPM.Enabled = True
            btnMiterSaw.Text = "SAW"
        End If

        ' This block runs after the miter block, so for these two versions it wins: the saw is
        ' enabled and the three buttons are relabelled, with SAW90 disabled.
        If ((RhinoVersion = RV.v214) Or (RhinoVersion = RV.v645)) Then
            btnMiterSaw.Enabled = True
            txtMiterRPM.Enabled = True
            btnMiterSaw.Text = "SAW135"
            btnMiterSaw.Font = New Font("Arial Rounded MT Bold", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btnTopDrill.Text = "SAW45"
            btnTopDrill.Font = New Font("Arial Rounded MT Bold", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btnBottomDrill.Enabled = False
            btnBottomDrill.Text = "SAW90"
            btnBottomDrill.Font = New Font("Arial Rounded MT Bold", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If

        Select Case RhinoVersion
        End Select

        ' Unlike the bevel block below, this only ever hides; a value other than -1 leaves the
        ' current visibility alone.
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

        If Demo = True Then
            Dim b1 As String
            b1 = "Demo Mode, I/O not initialized"
            OPTMSG(b1, False)
        End If

        Dim CTL As Control

        ' The four D flags and the spindle temperature labels are reset on every load.
        D1on = False
        D2on = False
        D3on = False
        D4on = False
        If Demo = True Then Timer1.Enabled = True
        lblSpindleTempTop.Text = "0"
        lblSpindleTempFront.Text = "0"
        lblSpindleTempBottom.Text = "0"
        lblSpindleTempBack.Text = "0"

        ' Index 0 feeds button 1. If either name table has fewer than 32 entries, the index error
        ' jumps to the handler and the rest of the labels stay unset.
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
        btnINPUT25.Text = INPUT_NAME(24)
        btnINPUT26.Text = INPUT_NAME(25)
        btnINPUT27.Text = INPUT_NAME(26)
        btnINPUT28.Text = INPUT_NAME(27)
        btnINPUT29.Text = INPUT_NAME(28)
        btnINPUT30.Text = INPUT_NAME(29)
        btnINPUT31.Text = INPUT_NAME(30)
        btnINPUT32.Text = INPUT_NAME(31)

        ' Only disables and never re-enables. The NONE test does not trim, so " none " stays
        ' enabled, while a text of spaces only is disabled.
        For Each CTL In Me.TableLayoutPanel4.Controls
            If TypeOf CTL Is Button Then
                If CTL.Text.ToUpper <> "NONE" AndAlso CTL.Text.ToUpper.Trim <> "" Then
                Else
                    CTL.Enabled = False
                End If
            End If
        Next

        If DrillType = 2 Then 'Added if
            btnWarmUpDrills.Visible = True
        Else
            btnWarmUpDrills.Visible = False
        End If

        ' Runs whatever the Demo setting, so Timer1 ends up enabled either way.
        Timer1.Enabled = True 'Added to fix input updates in cycle time test

        ' Applied after the panel loop, so for these versions btnTopDrill ends up enabled even if
        ' an earlier step disabled it.
        If ((RhinoVersion = RV.v214) Or (RhinoVersion = RV.v645)) Then
            btnTopDrill.Enabled = True
        End If

LoadScreen_Resume:
        Exit Sub
LoadScreen_Error:
        Call SafelyDisplayError(Err.Description, "")
        Resume LoadScreen_Resume
        Resume
    End Sub
#Region "RPM Test Routines"
    ''' <summary>
    ''' The typed value goes through Val, so text that is not numeric gives 0. With 3000 typed, v645
    ''' gives 50 when bIs3_0 is set and 100 when it is not; other versions give 52.17, which is
    ''' stored as 52 in the Integer.
    ''' </summary>
    Private Sub btnMiterSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiterSaw.Click
        On Error GoTo btnMiterSaw_Click_Error 'Added On Error code to catch error

        Dim RPM As Integer

        Select Case RhinoVersion
            Case RV.v645
                If bIs3_0 Then RPM = Val(txtMiterRPM.Text) * 0.016666666666666666
                If Not bIs3_0 Then RPM = Val(txtMiterRPM.Text) * 0.03333333333333333
            Case Else
                RPM = Val(txtMiterRPM.Text) * 0.017391304347826087
        End Select

        ' A velocity above 1 counts as running, so the click stops the motor; RPM is computed
        ' either way but is only used when starting.
        If Yas1.YasReadVelocity(SAW_MOTOR) > 1 Then
            Yas1.YasTriggerJog(SAW_MOTOR, False)
            btnMiterSaw.BackColor = Color.DimGray
        Else
            ' For zero or a negative entry, a stop is issued and SMJog is not called.
            If RPM < 1 Then
                Yas1.YasTriggerJog(SAW_MOTOR, False)
                btnMiterSaw.BackColor = Color.DimGray
            Else
                Yas1.SMJog(SAW_MOTOR, RPM, 0)
                btnMiterSaw.BackColor = Color.Green
            End If
        End If

btnMiterSaw_Click_Resume:
        Exit Sub
btnMiterSaw_Click_Error:
        Call SafelyDisplayError(Err.Description, "")
        Resume btnMiterSaw_Click_Resume
        Resume

    End Sub

    ''' <summary>
    ''' Uses the same toggle test as the saw but has no minimum, so an entry of 0 still calls SMJog.
    ''' With 90 typed, the bIs3_0 path stores 3 in RPM, while the other path passes 90 / 60 = 1.5
    ''' directly rather than through the Integer.
    ''' </summary>
    Private Sub btnBevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBevel.Click
        On Error GoTo btnBevel_Click_Error

        Dim RPM As Integer
        If Yas1.YasReadVelocity(mBevelDrive) > 1 Then
            Yas1.YasTriggerJog(mBevelDrive, False)
            btnBevel.BackColor = Color.DimGray
        Else
            If bIs3_0 Then
                RPM = Val(txtBevel.Text) * 0.03333333333333333
                Yas1.SMJog(mBevelDrive, RPM, 0)
            Else
                Yas1.SMJog(mBevelDrive, Val(txtBevel.Text) / 60, 0)
            End If
            btnBevel.BackColor = Color.Green
        End If

btnBevel_Click_Resume:
        Exit Sub
btnBevel_Click_Error:
        Call SafelyDisplayError(Err.Description, "")
        Resume btnBevel_Click_Resume
        Resume
    End Sub
#End Region

    Private Sub btnWarmUpDrills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarmUpDrills.Click
        Dim OpMsg As String
        Dim iDrill As Integer
        Dim DrillDesc As String
        Dim TEMP As Single
        Dim bHeatOn As Boolean = False

        On Error GoTo btnWarmUp_Error

        ' The button is disabled for the whole run and turned green; DoEvents lets that repaint
        ' show before the blocking calls.
        btnWarmUpDrills.Enabled = False
        If DrillType = 2 Then 'Added if to disable button
            btnWarmUpDrills.BackColor = Color.Green
            My.Application.DoEvents()
            DrillDesc = ""

            Yas1.WARM_UP_DRILLS(True, True, True, True, 0)
            ' bHeatOn records that the exchanger was switched on, so the error handler turns it
            ' off only in that case.
            Yas1.TURN_HEAT_EXCHANGER_ON()
            bHeatOn = True

            Wait(3)
            OpMsg = ""

            ' A drill whose axis value is -1 is skipped with Continue For and adds no line. TEMP
            ' and DrillDesc are always assigned before they are read in the same pass.
            For iDrill = 1 To 4
                Select Case iDrill
                    Case 1
                        If mTZ = -1 Then Continue For
                        DrillDesc = "TOP"
                        TEMP = Yas1.CheckDrillHeatSensor(iDrill)
                    Case 2
                        If mBZ = -1 Then Continue For
                        DrillDesc = "BOTTOM"
                        TEMP = Yas1.CheckDrillHeatSensor(iDrill)
                    Case 3
                        If mFX = -1 Then Continue For
                        DrillDesc = "FRONT"
                        TEMP = Yas1.CheckDrillHeatSensor(iDrill)
                    Case 4
                        If mBackX = -1 Then Continue For
                        DrillDesc = "BACK"
                        TEMP = Yas1.CheckDrillHeatSensor(iDrill)
                End Select

                ' Lines are joined with CRLF, with no break before the first line.
                If OpMsg <> "" Then OpMsg = OpMsg & vbCrLf

                ' The range is inclusive, so a reading of 64 passes and 63.9 does not; 72 formats
                ' as "TOP DRILL TEMP: 72 - OK TO RUN".
                If (TEMP >= 64) AndAlso (TEMP <= 119) Then
                    OpMsg = OpMsg & DrillDesc & " DRILL TEMP: " & TEMP.ToString("0.#") & " - OK TO RUN"
                Else
                    OpMsg = OpMsg & DrillDesc & " DRILL TEMP: " & TEMP.ToString("0.#") & " - NOT READY TO RUN"
                End If
            Next

            ' The flag is cleared before switching off, so an error in the message step does not
            ' send a second off command.
            bHeatOn = False
            Yas1.TURN_HEAT_EXCHANGER_OFF()

            OptOK(OpMsg, False, 0)
        End If
        ' When DrillType is not 2, the click only flashes the button's disabled state and restores
        ' it.
        btnWarmUpDrills.Enabled = True
        btnWarmUpDrills.BackColor = Color.DimGray

btnWarmUp_Resume:
        Exit Sub
btnWarmUp_Error:
        ' Restores the exchanger and the button to their idle state so a failed run can be
        ' retried.
        Call SafelyDisplayError(Err.Description, "")
        If bHeatOn Then Yas1.TURN_HEAT_EXCHANGER_OFF()
        btnWarmUpDrills.BackColor = Color.DimGray
        btnWarmUpDrills.Enabled = True
        Resume btnWarmUp_Resume
        Resume
    End Sub
End Class
