' Keeps an I/O test panel in step with the drive and lets the user toggle the first six outputs by
' hand. Each tick of Timer1 reads the inputs, shows spindle, bevel and saw speeds, colours the 32
' input buttons and every named output button, and, on a drill type 2 machine with the heat pump
' output on, polls the spindle heat sensors at a reduced rate. The click handlers flip an entry in
' Output_Array and write the new state through Yas1; they never recolour a button, so the change
' shows on the next tick. update_inputs repaints the input buttons from INPUT_DIR instead of
' Input_Array. Every method routes a runtime error to SafelyDisplayError.
Partial Public Class ctlIOTesting32
    Inherits BaseUC

    Private Sub Timer1_Tick(sender As System.Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo errHandler
        ' The timer stays off while this tick works and is turned back on both at the normal exit
        ' and in the error handler, so no new tick starts part way through and polling resumes
        ' even after a failure.
        Timer1.Enabled = False

        ' Called first, so the velocity reads and input colours below all follow it within the
        ' same tick.
        Yas1.Read_Inputs()
        'update the rPM display
        lblTopRPM.Text = CStr(Yas1.YasReadVelocity(DRILL_TOP))
        ' Unlike the line above, these three assign the velocity straight to Text and rely on
        ' implicit conversion.
        lblFrontRPM.Text = Yas1.YasReadVelocity(DRILL_FNT)
        lblBottomRPM.Text = Yas1.YasReadVelocity(DRILL_BTM)
        lblBackRPM.Text = Yas1.YasReadVelocity(DRILL_BACK)
        If bIs3_0 Then
            ' Dividing by (1 / 30) is the same as multiplying by 30, so a reading of 10 shows 300
            ' on a 3.0 machine and 600 (×60) otherwise.
            lblBevelRPM.Text = Yas1.YasReadVelocity(mBevelDrive) / (1 / 30)
        Else
            lblBevelRPM.Text = Yas1.YasReadVelocity(mBevelDrive) * 60
        End If


        Select Case RhinoVersion
            Case Else
                ' With only a Case Else, this runs for every RhinoVersion; dividing by (1 / 57.5)
                ' multiplies by 57.5, so a reading of 2 shows 115.
                lblMiterRPM.Text = Yas1.YasReadVelocity(SAW_MOTOR) / (1 / 57.5)
        End Select

        ' Input_Array index i drives btnINPUT(i+1): green when set, Gray when clear. update_inputs
        ' uses DimGray for the clear state instead.
        If Input_Array(0) Then btnINPUT1.BackColor = Color.Green Else btnINPUT1.BackColor = Color.Gray
        If Input_Array(1) Then btnINPUT2.BackColor = Color.Green Else btnINPUT2.BackColor = Color.Gray
        If Input_Array(2) Then btnINPUT3.BackColor = Color.Green Else btnINPUT3.BackColor = Color.Gray
        If Input_Array(3) Then btnINPUT4.BackColor = Color.Green Else btnINPUT4.BackColor = Color.Gray
        If Input_Array(4) Then btnINPUT5.BackColor = Color.Green Else btnINPUT5.BackColor = Color.Gray
        If Input_Array(5) Then btnINPUT6.BackColor = Color.Green Else btnINPUT6.BackColor = Color.Gray
        If Input_Array(6) Then btnINPUT7.BackColor = Color.Green Else btnINPUT7.BackColor = Color.Gray
        If Input_Array(7) Then btnINPUT8.BackColor = Color.Green Else btnINPUT8.BackColor = Color.Gray
        If Input_Array(8) Then btnINPUT9.BackColor = Color.Green Else btnINPUT9.BackColor = Color.Gray
        If Input_Array(9) Then btnINPUT10.BackColor = Color.Green Else btnINPUT10.BackColor = Color.Gray
        If Input_Array(10) Then btnINPUT11.BackColor = Color.Green Else btnINPUT11.BackColor = Color.Gray
        If Input_Array(11) Then btnINPUT12.BackColor = Color.Green Else btnINPUT12.BackColor = Color.Gray
        If Input_Array(12) Then btnINPUT13.BackColor = Color.Green Else btnINPUT13.BackColor = Color.Gray
        If Input_Array(13) Then btnINPUT14.BackColor = Color.Green Else btnINPUT14.BackColor = Color.Gray
        If Input_Array(14) Then btnINPUT15.BackColor = Color.Green Else btnINPUT15.BackColor = Color.Gray
        If Input_Array(15) Then btnINPUT16.BackColor = Color.Green Else btnINPUT16.BackColor = Color.Gray
        If Input_Array(16) Then btnINPUT17.BackColor = Color.Green Else btnINPUT17.BackColor = Color.Gray
        If Input_Array(17) Then btnINPUT18.BackColor = Color.Green Else btnINPUT18.BackColor = Color.Gray
        If Input_Array(18) Then btnINPUT19.BackColor = Color.Green Else btnINPUT19.BackColor = Color.Gray
        If Input_Array(19) Then btnINPUT20.BackColor = Color.Green Else btnINPUT20.BackColor = Color.Gray
        If Input_Array(20) Then btnINPUT21.BackColor = Color.Green Else btnINPUT21.BackColor = Color.Gray
        If Input_Array(21) Then btnINPUT22.BackColor = Color.Green Else btnINPUT22.BackColor = Color.Gray
        If Input_Array(22) Then btnINPUT23.BackColor = Color.Green Else btnINPUT23.BackColor = Color.Gray
        If Input_Array(23) Then btnINPUT24.BackColor = Color.Green Else btnINPUT24.BackColor = Color.Gray
        If Input_Array(24) Then btnINPUT25.BackColor = Color.Green Else btnINPUT25.BackColor = Color.Gray
        If Input_Array(25) Then btnINPUT26.BackColor = Color.Green Else btnINPUT26.BackColor = Color.Gray
        If Input_Array(26) Then btnINPUT27.BackColor = Color.Green Else btnINPUT27.BackColor = Color.Gray
        If Input_Array(27) Then btnINPUT28.BackColor = Color.Green Else btnINPUT28.BackColor = Color.Gray
        If Input_Array(28) Then btnINPUT29.BackColor = Color.Green Else btnINPUT29.BackColor = Color.Gray
        If Input_Array(29) Then btnINPUT30.BackColor = Color.Green Else btnINPUT30.BackColor = Color.Gray
        If Input_Array(30) Then btnINPUT31.BackColor = Color.Green Else btnINPUT31.BackColor = Color.Gray
        If Input_Array(31) Then btnINPUT32.BackColor = Color.Green Else btnINPUT32.BackColor = Color.Gray

        Dim c As Button
        Dim f As Integer
        ' Buttons are looked up by name, so index f maps to btnOUTPUT(f+1). An index with no
        ' matching button in TableLayoutPanel4 is skipped, and an empty Output_Array paints
        ' nothing.
        For f = 0 To Output_Array.Count - 1
            If TableLayoutPanel4.Controls.ContainsKey("btnOUTPUT" & (f + 1).ToString) Then
                c = CType(TableLayoutPanel4.Controls("btnOUTPUT" & (f + 1).ToString), Button)
                If Output_Array(f) Then c.BackColor = Color.Green Else c.BackColor = Color.Gray
            End If
        Next

        If DrillType = 2 AndAlso Output_Array(HEAT_PUMP) Then  'only read the heat sensors every 10 seconds to prevent filling up the message pipe and crashing
            ' The counter counts ticks from 0 up to 10 and the sensors are read on the tick that
            ' finds it at 10, then it resets. That gives one read per 11 ticks while the heat pump
            ' output stays on.
            If iTemperatureCount < 10 Then
                iTemperatureCount += 1
            Else
                ' Sensors 1 to 4 are top, bottom, front and back. Each is read only when its
                ' matching position value is not -1, so a label whose value is -1 keeps its old
                ' text.
                If mTZ <> -1 Then lblSpindleTempTop.Text = Yas1.CheckDrillHeatSensor(1).ToString("0.#")
                If mBZ <> -1 Then lblSpindleTempBottom.Text = Yas1.CheckDrillHeatSensor(2).ToString("0.#")
                If mFX <> -1 Then lblSpindleTempFront.Text = Yas1.CheckDrillHeatSensor(3).ToString("0.#")
                If mBackX <> -1 Then lblSpindleTempBack.Text = Yas1.CheckDrillHeatSensor(4).ToString("0.#")
                iTemperatureCount = 0
            End If
        Else
            ' When the heat pump is off, the labels show "0" but iTemperatureCount is not reset.
            ' When the pump comes back on, counting resumes from where it stopped. On machines
            ' whose DrillType is not 2, the temperature labels are never touched.
            If DrillType = 2 AndAlso Output_Array(HEAT_PUMP) = False Then
                lblSpindleTempTop.Text = "0"
                lblSpindleTempFront.Text = "0"
                lblSpindleTempBottom.Text = "0"
                lblSpindleTempBack.Text = "0"
            End If
        End If

        Timer1.Enabled = True
        Exit Sub
errHandler:
        ' Any error skips the rest of this tick's updates. The message is shown and the timer is
        ' re-enabled so the next tick tries again.
        Call SafelyDisplayError(Err.Description, "")
        Timer1.Enabled = True
    End Sub

    Private Sub update_inputs()
        On Error GoTo ERR_PROC
        Dim i As Integer
        ' Index i is painted from INPUT_DIR(i) onto btnINPUT(i+1). Only indices 0 to 31 have a
        ' case, so any index from 32 up to Max_Inputs - 1 does nothing. When Max_Inputs is below
        ' 32, the higher buttons keep their current colour.
        For i = 0 To Max_Inputs - 1
            Select Case i
                Case 0
                    If INPUT_DIR(i) Then btnINPUT1.BackColor = Color.Green Else btnINPUT1.BackColor = Color.DimGray
                Case 1
                    If INPUT_DIR(i) Then btnINPUT2.BackColor = Color.Green Else btnINPUT2.BackColor = Color.DimGray
                Case 2
                    If INPUT_DIR(i) Then btnINPUT3.BackColor = Color.Green Else btnINPUT3.BackColor = Color.DimGray
                Case 3
                    If INPUT_DIR(i) Then btnINPUT4.BackColor = Color.Green Else btnINPUT4.BackColor = Color.DimGray
                Case 4
                    If INPUT_DIR(i) Then btnINPUT5.BackColor = Color.Green Else btnINPUT5.BackColor = Color.DimGray
                Case 5
                    If INPUT_DIR(i) Then btnINPUT6.BackColor = Color.Green Else btnINPUT6.BackColor = Color.DimGray
                Case 6
                    If INPUT_DIR(i) Then btnINPUT7.BackColor = Color.Green Else btnINPUT7.BackColor = Color.DimGray
                Case 7
                    If INPUT_DIR(i) Then btnINPUT8.BackColor = Color.Green Else btnINPUT8.BackColor = Color.DimGray
                Case 8
                    If INPUT_DIR(i) Then btnINPUT9.BackColor = Color.Green Else btnINPUT9.BackColor = Color.DimGray
                Case 9
                    If INPUT_DIR(i) Then btnINPUT10.BackColor = Color.Green Else btnINPUT10.BackColor = Color.DimGray
                Case 10
                    If INPUT_DIR(i) Then btnINPUT11.BackColor = Color.Green Else btnINPUT11.BackColor = Color.DimGray
                Case 11
                    If INPUT_DIR(i) Then btnINPUT12.BackColor = Color.Green Else btnINPUT12.BackColor = Color.DimGray
                Case 12
                    If INPUT_DIR(i) Then btnINPUT13.BackColor = Color.Green Else btnINPUT13.BackColor = Color.DimGray
                Case 13
                    If INPUT_DIR(i) Then btnINPUT14.BackColor = Color.Green Else btnINPUT14.BackColor = Color.DimGray
                Case 14
                    If INPUT_DIR(i) Then btnINPUT15.BackColor = Color.Green Else btnINPUT15.BackColor = Color.DimGray
                Case 15
                    If INPUT_DIR(i) Then btnINPUT16.BackColor = Color.Green Else btnINPUT16.BackColor = Color.DimGray
                Case 16
                    If INPUT_DIR(i) Then btnINPUT17.BackColor = Color.Green Else btnINPUT17.BackColor = Color.DimGray
                Case 17
                    If INPUT_DIR(i) Then btnINPUT18.BackColor = Color.Green Else btnINPUT18.BackColor = Color.DimGray
                Case 18
                    If INPUT_DIR(i) Then btnINPUT19.BackColor = Color.Green Else btnINPUT19.BackColor = Color.DimGray
                Case 19
                    If INPUT_DIR(i) Then btnINPUT20.BackColor = Color.Green Else btnINPUT20.BackColor = Color.DimGray
                Case 20
                    If INPUT_DIR(i) Then btnINPUT21.BackColor = Color.Green Else btnINPUT21.BackColor = Color.DimGray
                Case 21
                    If INPUT_DIR(i) Then btnINPUT22.BackColor = Color.Green Else btnINPUT22.BackColor = Color.DimGray
                Case 22
                    If INPUT_DIR(i) Then btnINPUT23.BackColor = Color.Green Else btnINPUT23.BackColor = Color.DimGray
                Case 23
                    If INPUT_DIR(i) Then btnINPUT24.BackColor = Color.Green Else btnINPUT24.BackColor = Color.DimGray
                Case 24
                    If INPUT_DIR(i) Then btnINPUT25.BackColor = Color.Green Else btnINPUT25.BackColor = Color.DimGray
                Case 25
                    If INPUT_DIR(i) Then btnINPUT26.BackColor = Color.Green Else btnINPUT26.BackColor = Color.DimGray
                Case 26
                    If INPUT_DIR(i) Then btnINPUT27.BackColor = Color.Green Else btnINPUT27.BackColor = Color.DimGray
                Case 27
                    If INPUT_DIR(i) Then btnINPUT28.BackColor = Color.Green Else btnINPUT28.BackColor = Color.DimGray
                Case 28
                    If INPUT_DIR(i) Then btnINPUT29.BackColor = Color.Green Else btnINPUT29.BackColor = Color.DimGray
                Case 29
                    If INPUT_DIR(i) Then btnINPUT30.BackColor = Color.Green Else btnINPUT30.BackColor = Color.DimGray
                Case 30
                    If INPUT_DIR(i) Then btnINPUT31.BackColor = Color.Green Else btnINPUT31.BackColor = Color.DimGray
                Case 31
                    If INPUT_DIR(i) Then btnINPUT32.BackColor = Color.Green Else btnINPUT32.BackColor = Color.DimGray
            End Select

        Next
        Exit Sub
ERR_PROC:
        ' An error stops the loop at the failing index; buttons already painted keep their new
        ' colour.
        Call SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Bound to btnOUTPUT1 and so to output index 0. The same pattern of toggle, write, then short
    ''' wait repeats for indices 1 to 5 below.
    ''' </summary>
    Private Sub btnVclampFabIn_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT1.Click
        On Error GoTo errHandler
        ' In Demo mode, neither Output_Array nor the drive output changes.
        If Demo Then Exit Sub
        ' The array is flipped before the write, so Yas_WriteOutput receives the new state. The
        ' tick loop reads this same entry to colour btnOUTPUT1, so the button turns green or gray
        ' on the next tick.
        Output_Array(0) = Not Output_Array(0)
        Yas1.Yas_WriteOutput(0, Output_Array(0))
        Wait(0.01)
        Exit Sub
errHandler:
        ' If the write raises, Output_Array keeps the flipped value, and the next tick colours the
        ' button from that value.
        Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT2 toggles output index 1 the same way.
    ''' </summary>
    Private Sub btnVclampFabOut_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT2.Click
        On Error GoTo errHandler
        If Demo Then Exit Sub
        Output_Array(1) = Not Output_Array(1)
        Yas1.Yas_WriteOutput(1, Output_Array(1))
        Wait(0.01)
        Exit Sub
errHandler:
        Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT3 toggles output index 2.
    ''' </summary>
    Private Sub btnVclampSaw_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT3.Click
        On Error GoTo errHandler
        If Demo Then Exit Sub
        Output_Array(2) = Not Output_Array(2)
        Yas1.Yas_WriteOutput(2, Output_Array(2))
        Wait(0.01)
        Exit Sub
errHandler:
        Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT4 toggles output index 3.
    ''' </summary>
    Private Sub btnHclampFabIn_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT4.Click
        On Error GoTo errHandler
        If Demo Then Exit Sub
        Output_Array(3) = Not Output_Array(3)
        Yas1.Yas_WriteOutput(3, Output_Array(3))
        Wait(0.01)
        Exit Sub
errHandler:
        Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT5 toggles output index 4.
    ''' </summary>
    Private Sub btnHclampFabOut_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT5.Click
        On Error GoTo errHandler
        If Demo Then Exit Sub
        Output_Array(4) = Not Output_Array(4)
        Yas1.Yas_WriteOutput(4, Output_Array(4))
        Wait(0.01)
        Exit Sub
errHandler:
        Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' btnOUTPUT6 toggles output index 5. btnOUTPUT7 and higher are only coloured by the tick and
    ''' have no click handler here.
    ''' </summary>
    Private Sub btnHclampSawIn_Click(sender As System.Object, e As EventArgs) Handles btnOUTPUT6.Click
        On Error GoTo errHandler
        If Demo Then Exit Sub
        Output_Array(5) = Not Output_Array(5)
        Yas1.Yas_WriteOutput(5, Output_Array(5))
        Wait(0.01)
        Exit Sub
errHandler:
        Call SafelyDisplayError(Err.Description, "")
    End Sub

End Class
