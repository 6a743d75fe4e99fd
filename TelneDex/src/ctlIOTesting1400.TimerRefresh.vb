' Refreshes an I/O test screen from the Yas1 object on every tick of Timer1. Each pass calls
' Read_Inputs first, then fills the speed labels for the four drills, the bevel drive and the saw
' motor. It then colors 24 input lamps from Input_Array and 32 output lamps from Output_Array. For
' drill type 2 it also shows spindle temperatures while the HEAT_PUMP output is on. The timer is
' switched off for the length of each pass, and iTemperatureCount carries a tick count from one
' pass to the next.
Partial Public Class ctlIOTesting1400
    Inherits BaseUC

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Any error jumps to ErrHandler and skips the rest of this pass, so labels and lamps not yet
        ' reached keep the values from the previous tick.
        On Error GoTo ErrHandler
        ' The timer is switched off here and switched back on at both exits, the normal end and
        ' ErrHandler, so the next interval counts from when this pass finishes. Any new exit path
        ' must also set Enabled back to True, or the screen stops refreshing.
        Timer1.Enabled = False
        ' Called first in each pass, before any velocity read or lamp update.
        Yas1.Read_Inputs()

        ' The four drill speeds go to their labels as returned, with no scaling; only the bevel
        ' and miter readings below are converted.
        lblTopRPM.Text = Yas1.YasReadVelocity(DRILL_TOP)
        lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_FNT)
        lblBottomRPM.Text = Yas1.YasReadVelocity(DRILL_BTM)
        lblBackRPM.Text = Yas1.YasReadVelocity(DRILL_BACK)

        ' bIs3_0 picks the bevel scale. A reading of 2 shows 2 / 0.0333… = 60 when it is set and 2
        ' * 60 = 120 otherwise, so the first branch gives half the value of the second.
        If bIs3_0 Then
            lblBevelRPM.Text = Yas1.YasReadVelocity(mBevelDrive) / 0.03333333333333333
        Else
            lblBevelRPM.Text = Yas1.YasReadVelocity(mBevelDrive) * 60.0F
        End If
        'If old rhinos the miter speed is different...
        'set the miter "circular" motor rpm on teh fly based on the profile version
        Select Case RhinoVersion
            ' Select Case takes the first list that holds RhinoVersion, and the three lists share
            ' no value. For these versions the scale depends on bIs3_0: a reading of 10 becomes 10
            ' / 0.01666… = 600 when it is set, or 10 / 0.0333… = 300 when it is not.
            Case 1, 10, 11, 12, 18, 21, 22, 28, 29, 33, 34, 35, 37, 38, 40  'miter rpm is different...
                If bIs3_0 Then
                    lblMiterRPM.Text = Yas1.YasReadVelocity(SAW_MOTOR) / 0.016666666666666666
                Else
                    lblMiterRPM.Text = Yas1.YasReadVelocity(SAW_MOTOR) / 0.03333333333333333
                End If
            Case 0, 26, 30
                ' For versions 0, 26 and 30 the factor is always 30, whatever bIs3_0 holds; a
                ' reading of 10 shows 300.
                lblMiterRPM.Text = Yas1.YasReadVelocity(SAW_MOTOR) / 0.03333333333333333
            Case Else    'miter rpm conversion from tps
                ' Every version not listed above divides by 0.017391…, which multiplies by 57.5; a
                ' reading of 10 shows 575.
                lblMiterRPM.Text = Yas1.YasReadVelocity(SAW_MOTOR) / 0.017391304347826087
        End Select

        '----------------------------------------------------------------------------------------
        'indicator lamps 
        If Input_Array(0) Then
            ' Each lamp is green when its array entry is True and gray otherwise. Entry n drives
            ' button n + 1, so Input_Array(0) lights btnINPUT1 and Input_Array(23) lights
            ' btnINPUT24.
            btnINPUT1.BackColor = Color.Green
        Else
            btnINPUT1.BackColor = Color.Gray
        End If

        If Input_Array(1) Then
            btnINPUT2.BackColor = Color.Green
        Else
            btnINPUT2.BackColor = Color.Gray
        End If

        If Input_Array(2) Then
            btnINPUT3.BackColor = Color.Green
        Else
            btnINPUT3.BackColor = Color.Gray
        End If

        If Input_Array(3) Then
            btnINPUT4.BackColor = Color.Green
        Else
            btnINPUT4.BackColor = Color.Gray
        End If
        If Input_Array(4) Then
            btnINPUT5.BackColor = Color.Green
        Else
            btnINPUT5.BackColor = Color.Gray
        End If
        If Input_Array(5) Then
            btnINPUT6.BackColor = Color.Green
        Else
            btnINPUT6.BackColor = Color.Gray
        End If

        If Input_Array(6) Then
            btnINPUT7.BackColor = Color.Green
        Else
            btnINPUT7.BackColor = Color.Gray
        End If
        If Input_Array(7) Then
            btnINPUT8.BackColor = Color.Green
        Else
            btnINPUT8.BackColor = Color.Gray
        End If
        If Input_Array(8) Then
            btnINPUT9.BackColor = Color.Green
        Else
            btnINPUT9.BackColor = Color.Gray
        End If
        If Input_Array(9) Then
            btnINPUT10.BackColor = Color.Green
        Else
            btnINPUT10.BackColor = Color.Gray
        End If
        If Input_Array(10) Then
            btnINPUT11.BackColor = Color.Green
        Else
            btnINPUT11.BackColor = Color.Gray
        End If
        If Input_Array(11) Then
            btnINPUT12.BackColor = Color.Green
        Else
            btnINPUT12.BackColor = Color.Gray
        End If
        ' Inputs 13 to 17 are colored only when the button's trimmed text is not blank and is not
        ' "NONE" in any letter case. For example, a caption of " none " is skipped and its lamp
        ' keeps whatever color it already had.
        If btnINPUT13.Text.Trim <> "" AndAlso btnINPUT13.Text.ToUpper.Trim <> "NONE" Then
            If Input_Array(12) Then
                btnINPUT13.BackColor = Color.Green
            Else
                btnINPUT13.BackColor = Color.Gray
            End If
        End If
        If btnINPUT14.Text.Trim <> "" AndAlso btnINPUT14.Text.ToUpper.Trim <> "NONE" Then
            If Input_Array(13) Then
                btnINPUT14.BackColor = Color.Green
            Else
                btnINPUT14.BackColor = Color.Gray
            End If
        End If

        If btnINPUT15.Text.Trim <> "" AndAlso btnINPUT15.Text.ToUpper.Trim <> "NONE" Then
            If Input_Array(14) Then
                btnINPUT15.BackColor = Color.Green
            Else
                btnINPUT15.BackColor = Color.Gray
            End If
        End If
        If btnINPUT16.Text.Trim <> "" AndAlso btnINPUT16.Text.ToUpper.Trim <> "NONE" Then
            If Input_Array(15) Then
                btnINPUT16.BackColor = Color.Green
            Else
                btnINPUT16.BackColor = Color.Gray
            End If
        End If
        If btnINPUT17.Text.Trim <> "" AndAlso btnINPUT17.Text.ToUpper.Trim <> "NONE" Then
            If Input_Array(16) Then 'label sensor
                btnINPUT17.BackColor = Color.Green
            Else
                btnINPUT17.BackColor = Color.Gray
            End If
        End If
        ' Inputs 18 to 24 have no caption check, like inputs 1 to 12.
        If Input_Array(17) Then
            btnINPUT18.BackColor = Color.Green
        Else
            btnINPUT18.BackColor = Color.Gray
        End If
        If Input_Array(18) Then
            btnINPUT19.BackColor = Color.Green
        Else
            btnINPUT19.BackColor = Color.Gray
        End If
        If Input_Array(19) Then
            btnINPUT20.BackColor = Color.Green
        Else
            btnINPUT20.BackColor = Color.Gray
        End If
        If Input_Array(20) Then
            btnINPUT21.BackColor = Color.Green
        Else
            btnINPUT21.BackColor = Color.Gray
        End If
        If Input_Array(21) Then
            btnINPUT22.BackColor = Color.Green
        Else
            btnINPUT22.BackColor = Color.Gray
        End If
        If Input_Array(22) Then
            btnINPUT23.BackColor = Color.Green
        Else
            btnINPUT23.BackColor = Color.Gray
        End If
        If Input_Array(23) Then
            btnINPUT24.BackColor = Color.Green
        Else
            btnINPUT24.BackColor = Color.Gray
        End If

        '-------------------------------------------------------------------------------------------
        '             OUTPUTS
        If Output_Array(0) Then
            ' All 32 output lamps follow the same rule, with Output_Array(0) through
            ' Output_Array(31) mapped to btnOUTPUT1 through btnOUTPUT32 and no caption check.
            btnOUTPUT1.BackColor = Color.Green
        Else
            btnOUTPUT1.BackColor = Color.Gray
        End If
        If Output_Array(1) Then
            btnOUTPUT2.BackColor = Color.Green
        Else
            btnOUTPUT2.BackColor = Color.Gray
        End If
        If Output_Array(2) Then
            btnOUTPUT3.BackColor = Color.Green
        Else
            btnOUTPUT3.BackColor = Color.Gray
        End If
        If Output_Array(3) Then
            btnOUTPUT4.BackColor = Color.Green
        Else
            btnOUTPUT4.BackColor = Color.Gray
        End If
        If Output_Array(4) Then
            btnOUTPUT5.BackColor = Color.Green
        Else
            btnOUTPUT5.BackColor = Color.Gray
        End If
        If Output_Array(5) Then
            btnOUTPUT6.BackColor = Color.Green
        Else
            btnOUTPUT6.BackColor = Color.Gray
        End If
        If Output_Array(6) Then
            btnOUTPUT7.BackColor = Color.Green
        Else
            btnOUTPUT7.BackColor = Color.Gray
        End If
        If Output_Array(7) Then
            btnOUTPUT8.BackColor = Color.Green
        Else
            btnOUTPUT8.BackColor = Color.Gray
        End If
        If Output_Array(8) Then
            btnOUTPUT9.BackColor = Color.Green
        Else
            btnOUTPUT9.BackColor = Color.Gray
        End If
        If Output_Array(9) Then
            btnOUTPUT10.BackColor = Color.Green
        Else
            btnOUTPUT10.BackColor = Color.Gray
        End If
        If Output_Array(10) Then
            btnOUTPUT11.BackColor = Color.Green
        Else
            btnOUTPUT11.BackColor = Color.Gray
        End If
        If Output_Array(11) Then
            btnOUTPUT12.BackColor = Color.Green
        Else
            btnOUTPUT12.BackColor = Color.Gray
        End If
        If Output_Array(12) Then
            btnOUTPUT13.BackColor = Color.Green
        Else
            btnOUTPUT13.BackColor = Color.Gray
        End If
        If Output_Array(13) Then
            btnOUTPUT14.BackColor = Color.Green
        Else
            btnOUTPUT14.BackColor = Color.Gray
        End If
        If Output_Array(14) Then
            btnOUTPUT15.BackColor = Color.Green
        Else
            btnOUTPUT15.BackColor = Color.Gray
        End If
        If Output_Array(15) Then
            btnOUTPUT16.BackColor = Color.Green
        Else
            btnOUTPUT16.BackColor = Color.Gray
        End If
        If Output_Array(16) Then
            btnOUTPUT17.BackColor = Color.Green
        Else
            btnOUTPUT17.BackColor = Color.Gray
        End If
        If Output_Array(17) Then
            btnOUTPUT18.BackColor = Color.Green
        Else
            btnOUTPUT18.BackColor = Color.Gray
        End If
        If Output_Array(18) Then
            btnOUTPUT19.BackColor = Color.Green
        Else
            btnOUTPUT19.BackColor = Color.Gray
        End If
        If Output_Array(19) Then
            btnOUTPUT20.BackColor = Color.Green
        Else
            btnOUTPUT20.BackColor = Color.Gray
        End If
        If Output_Array(20) Then
            btnOUTPUT21.BackColor = Color.Green
        Else
            btnOUTPUT21.BackColor = Color.Gray
        End If
        If Output_Array(21) Then
            btnOUTPUT22.BackColor = Color.Green
        Else
            btnOUTPUT22.BackColor = Color.Gray
        End If
        If Output_Array(22) Then
            btnOUTPUT23.BackColor = Color.Green
        Else
            btnOUTPUT23.BackColor = Color.Gray
        End If
        If Output_Array(23) Then
            btnOUTPUT24.BackColor = Color.Green
        Else
            btnOUTPUT24.BackColor = Color.Gray
        End If
        If Output_Array(24) Then
            btnOUTPUT25.BackColor = Color.Green
        Else
            btnOUTPUT25.BackColor = Color.Gray
        End If
        If Output_Array(25) Then
            btnOUTPUT26.BackColor = Color.Green
        Else
            btnOUTPUT26.BackColor = Color.Gray
        End If
        If Output_Array(26) Then
            btnOUTPUT27.BackColor = Color.Green
        Else
            btnOUTPUT27.BackColor = Color.Gray
        End If
        If Output_Array(27) Then
            btnOUTPUT28.BackColor = Color.Green
        Else
            btnOUTPUT28.BackColor = Color.Gray
        End If
        If Output_Array(28) Then
            btnOUTPUT29.BackColor = Color.Green
        Else
            btnOUTPUT29.BackColor = Color.Gray
        End If
        If Output_Array(29) Then
            btnOUTPUT30.BackColor = Color.Green
        Else
            btnOUTPUT30.BackColor = Color.Gray
        End If
        If Output_Array(30) Then
            btnOUTPUT31.BackColor = Color.Green
        Else
            btnOUTPUT31.BackColor = Color.Gray
        End If
        If Output_Array(31) Then
            btnOUTPUT32.BackColor = Color.Green
        Else
            btnOUTPUT32.BackColor = Color.Gray
        End If
        ' While the HEAT_PUMP output is on, the counter climbs from 0 to 10 over ten ticks. On the
        ' eleventh tick the sensors are read and the counter resets, so temperatures refresh once
        ' every 11 passes. The counter is not reset when the pump turns off, so a partial count
        ' carries over to the next time it comes on.
        If DrillType = 2 AndAlso Output_Array(HEAT_PUMP) Then 'they should be updated quickly then after they come on get faster 
            If iTemperatureCount < 10 Then
                iTemperatureCount += 1
            Else
                ' Each of the four reads is skipped when its paired field is -1, and that label
                ' then keeps its previous text. mTZ pairs with sensor 1 (top), mBZ with 2
                ' (bottom), mFZ with 3 (front) and mBackX with 4 (back). The "0.#" format keeps at
                ' most one decimal, so 42.37 shows as "42.4" and 40.0 as "40".
                If Not mTZ = -1 Then
                    lblSpindleTempTop.Text = Yas1.CheckDrillHeatSensor(1).ToString("0.#")
                End If
                If Not mBZ = -1 Then
                    lblSpindleTempBottom.Text = Yas1.CheckDrillHeatSensor(2).ToString("0.#")
                End If
                If Not mFZ = -1 Then
                    lblSpindleTempFront.Text = Yas1.CheckDrillHeatSensor(3).ToString("0.#")
                End If
                If Not mBackX = -1 Then
                    lblSpindleTempBack.Text = Yas1.CheckDrillHeatSensor(4).ToString("0.#")
                End If
                iTemperatureCount = 0
            End If
        ElseIf DrillType = 2 AndAlso Not Output_Array(HEAT_PUMP) Then 'clear the values
            ' With the pump off, all four labels are set to "0", including any whose sensor read
            ' is skipped above. When DrillType is not 2, neither branch runs and the temperature
            ' labels are left as they are.
            lblSpindleTempTop.Text = "0"
            lblSpindleTempFront.Text = "0"
            lblSpindleTempBottom.Text = "0"
            lblSpindleTempBack.Text = "0"
        End If


        ' Reached only when the whole pass finished without error.
        Timer1.Enabled = True
        Exit Sub
ErrHandler:
        ' Err.Description comes from the failing statement. An error that repeats on every tick
        ' reaches this handler on each pass, because the timer is switched back on right after it.
        SafelyDisplayError(Err.Description, "")
        Timer1.Enabled = True
        Exit Sub
        Resume
    End Sub

End Class
