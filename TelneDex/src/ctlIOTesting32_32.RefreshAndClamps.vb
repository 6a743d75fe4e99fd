' Keeps a 32-input / 32-output test panel in step with the hardware and lets the user toggle
' outputs. Timer1_Tick polls the inputs through Yas1.Read_Inputs, then paints input buttons from
' Input_Array and output buttons from Output_Array. It also fills velocity labels and, on a
' throttled schedule, spindle temperature labels. Each output click handler flips one Output_Array
' entry and writes it through Yas1.Yas_WriteOutput, so the next tick shows the new state.
' update_inputs is a separate repaint that takes its colours from INPUT_DIR instead of
' Input_Array.
Partial Class ctlIOTesting32_32
    Inherits BaseUC

#Region "Methods"

    ''' <summary>
    ''' One polling pass. It reads the hardware first so that every later step in the same tick
    ''' works from fresh Input_Array data. It then updates the labels and button colours in place.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHandler

        ' The timer is stopped while the pass runs so a slow hardware read cannot start an
        ' overlapping tick. It is restarted on both the normal exit and the error exit, so polling
        ' continues after a failure.
        Timer1.Enabled = False

        ' Read_Inputs must come before the colour loops below, because those loops read
        ' Input_Array. Without it they would repaint the previous tick's data.
        Yas1.Read_Inputs()

        ' Each drill velocity is shown as read, with no scaling, converted to text with CStr.
        lblTopRPM.Text = CStr(Yas1.YasReadVelocity(DRILL_TOP))
        lblFrontRPM.Text = CStr(Yas1.YasReadVelocity(DRILL_FNT))
        lblBottomRPM.Text = CStr(Yas1.YasReadVelocity(DRILL_BTM))
        lblBackRPM.Text = CStr(Yas1.YasReadVelocity(DRILL_BACK))

        ' The bevel reading is scaled differently depending on bIs3_0. Dividing by (2.0 / 60) is
        ' the same as multiplying by 30. A reading of 4 shows 120 when the flag is set and 240 (4
        ' × 60) when it is not.
        If bIs3_0 Then
            lblBevelRPM.Text = CStr(Yas1.YasReadVelocity(mBevelDrive) / (2.0 / 60))
        Else
            lblBevelRPM.Text = CStr(Yas1.YasReadVelocity(mBevelDrive) * 60)
        End If

        ' The only branch is Case Else, so every RhinoVersion value takes it.
        Select Case RhinoVersion
            Case Else
                ' Dividing by (2.0 / 115) multiplies by 57.5, so a raw reading of 2 is shown as
                ' 115.
                lblMiterRPM.Text = CStr(Yas1.YasReadVelocity(SAW_MOTOR) / (2.0 / 115))
        End Select

        ' Input_Array index i drives btnINPUTi+1, from index 0 to btnINPUT1 through index 31 to
        ' btnINPUT32. True paints Green and False paints Gray.
        If Input_Array(0) Then
            btnINPUT1.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT1.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(1) Then
            btnINPUT2.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT2.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(2) Then
            btnINPUT3.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT3.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(3) Then
            btnINPUT4.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT4.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(4) Then
            btnINPUT5.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT5.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(5) Then
            btnINPUT6.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT6.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(6) Then
            btnINPUT7.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT7.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(7) Then
            btnINPUT8.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT8.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(8) Then
            btnINPUT9.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT9.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(9) Then
            btnINPUT10.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT10.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(10) Then
            btnINPUT11.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT11.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(11) Then
            btnINPUT12.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT12.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(12) Then
            btnINPUT13.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT13.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(13) Then
            btnINPUT14.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT14.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(14) Then
            btnINPUT15.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT15.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(15) Then
            btnINPUT16.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT16.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(16) Then
            btnINPUT17.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT17.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(17) Then
            btnINPUT18.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT18.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(18) Then
            btnINPUT19.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT19.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(19) Then
            btnINPUT20.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT20.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(20) Then
            btnINPUT21.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT21.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(21) Then
            btnINPUT22.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT22.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(22) Then
            btnINPUT23.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT23.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(23) Then
            btnINPUT24.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT24.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(24) Then
            btnINPUT25.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT25.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(25) Then
            btnINPUT26.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT26.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(26) Then
            btnINPUT27.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT27.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(27) Then
            btnINPUT28.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT28.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(28) Then
            btnINPUT29.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT29.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(29) Then
            btnINPUT30.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT30.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(30) Then
            btnINPUT31.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT31.BackColor = System.Drawing.Color.Gray
        End If
        If Input_Array(31) Then
            btnINPUT32.BackColor = System.Drawing.Color.Green
        Else
            btnINPUT32.BackColor = System.Drawing.Color.Gray
        End If

        ' Output buttons are found by name ("btnOUTPUT" plus i + 1) inside TableLayoutPanel4, not
        ' through fields. A name that is not in that panel is skipped, so Output_Array may hold
        ' more entries than there are buttons.
        Dim b As Button
        Dim i As Integer
        For i = 0 To Output_Array.Count - 1
            If TableLayoutPanel4.Controls.ContainsKey("btnOUTPUT" + (i + 1).ToString) = True Then
                b = TableLayoutPanel4.Controls("btnOUTPUT" + (i + 1).ToString)
                ' Each matched button takes its colour from the cached Output_Array value. This is
                ' the value the click handlers toggle, so a click shows up here on the next tick.
                If Output_Array(i) Then
                    b.BackColor = System.Drawing.Color.Green
                Else
                    b.BackColor = System.Drawing.Color.Gray
                End If
            End If
        Next i

        ' Static keeps the counter between ticks. It starts at 0 and is shared by every tick of
        ' this control.
        Static iTemperatureCount As Integer
        ' Temperatures are polled only when DrillType is 2 and the HEAT_PUMP output is on. For any
        ' other DrillType the temperature labels are left as they are.
        If (DrillType = 2) AndAlso (Output_Array(HEAT_PUMP)) Then
            ' The sensors are read on one tick out of every 11. From 0 the counter climbs to 10
            ' over ten ticks, the eleventh tick reads the sensors, and the counter goes back to 0.
            If (iTemperatureCount < 10) Then
                iTemperatureCount += 1
            Else
                ' A sensor is read only when its matching field is not -1. Sensor 1 fills the top
                ' label, 2 the bottom, 3 the front and 4 the back. The format "0.#" keeps at most
                ' one decimal, so 23.46 shows "23.5" and 23.0 shows "23".
                If (mTZ <> -1) Then lblSpindleTempTop.Text = Yas1.CheckDrillHeatSensor(1).ToString("0.#")
                If (mFX <> -1) Then lblSpindleTempBottom.Text = Yas1.CheckDrillHeatSensor(2).ToString("0.#")
                If (mBZ <> -1) Then lblSpindleTempFront.Text = Yas1.CheckDrillHeatSensor(3).ToString("0.#")
                If (mBackX <> -1) Then lblSpindleTempBack.Text = Yas1.CheckDrillHeatSensor(4).ToString("0.#")
                iTemperatureCount = 0
            End If

        ElseIf (DrillType = 2) AndAlso (Output_Array(HEAT_PUMP) = False) Then
            ' With the heat pump off, all four labels show "0". The counter is not reset here, so
            ' polling resumes from its stored count once the pump is back on.
            lblSpindleTempTop.Text = "0"
            lblSpindleTempFront.Text = "0"
            lblSpindleTempBottom.Text = "0"
            lblSpindleTempBack.Text = "0"
        End If

        ' This is the normal exit. The timer is re-enabled only after every label and button has
        ' been updated.
        Timer1.Enabled = True
        Exit Sub

' Any runtime error in the tick comes here. The rest of that pass is skipped, the message goes to
' SafelyDisplayError, and the timer is restarted so the next tick tries again.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

        Timer1.Enabled = True
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Repaints the input buttons from INPUT_DIR instead of the live Input_Array. False shows as
    ''' DimGray rather than the Gray used by the timer, so the two paths can be told apart on
    ''' screen.
    ''' </summary>
    Private Sub update_inputs()
        On Error GoTo ErrorHandler

        Dim i As Integer

        ' The loop runs over Max_Inputs entries. Only indices 0 to 30 have a case, so any other
        ' index leaves every button unchanged.
        For i = 0 To Max_Inputs - 1
            ' Index i maps to btnINPUTi+1, the same pairing the timer uses.
            Select Case i
                Case 0 ' INput 1
                    If (INPUT_DIR(i)) Then btnINPUT1.BackColor = System.Drawing.Color.Green Else btnINPUT1.BackColor = System.Drawing.Color.DimGray
                Case 1 ' INput 2
                    If (INPUT_DIR(i)) Then btnINPUT2.BackColor = System.Drawing.Color.Green Else btnINPUT2.BackColor = System.Drawing.Color.DimGray
                Case 2 ' INput 3
                    If (INPUT_DIR(i)) Then btnINPUT3.BackColor = System.Drawing.Color.Green Else btnINPUT3.BackColor = System.Drawing.Color.DimGray
                Case 3 ' INput 4
                    If (INPUT_DIR(i)) Then btnINPUT4.BackColor = System.Drawing.Color.Green Else btnINPUT4.BackColor = System.Drawing.Color.DimGray
                Case 4 ' INput 5
                    If (INPUT_DIR(i)) Then btnINPUT5.BackColor = System.Drawing.Color.Green Else btnINPUT5.BackColor = System.Drawing.Color.DimGray
                Case 5 ' INput 6
                    If (INPUT_DIR(i)) Then btnINPUT6.BackColor = System.Drawing.Color.Green Else btnINPUT6.BackColor = System.Drawing.Color.DimGray
                Case 6 ' INput 7
                    If (INPUT_DIR(i)) Then btnINPUT7.BackColor = System.Drawing.Color.Green Else btnINPUT7.BackColor = System.Drawing.Color.DimGray
                Case 7 ' INput 8
                    If (INPUT_DIR(i)) Then btnINPUT8.BackColor = System.Drawing.Color.Green Else btnINPUT8.BackColor = System.Drawing.Color.DimGray
                Case 8 ' INput 9
                    If (INPUT_DIR(i)) Then btnINPUT9.BackColor = System.Drawing.Color.Green Else btnINPUT9.BackColor = System.Drawing.Color.DimGray
                Case 9 ' INput 10
                    If (INPUT_DIR(i)) Then btnINPUT10.BackColor = System.Drawing.Color.Green Else btnINPUT10.BackColor = System.Drawing.Color.DimGray
                Case 10 ' INput 11
                    If (INPUT_DIR(i)) Then btnINPUT11.BackColor = System.Drawing.Color.Green Else btnINPUT11.BackColor = System.Drawing.Color.DimGray
                Case 11 ' INput 12
                    If (INPUT_DIR(i)) Then btnINPUT12.BackColor = System.Drawing.Color.Green Else btnINPUT12.BackColor = System.Drawing.Color.DimGray
                Case 12 ' INput 13
                    If (INPUT_DIR(i)) Then btnINPUT13.BackColor = System.Drawing.Color.Green Else btnINPUT13.BackColor = System.Drawing.Color.DimGray
                Case 13 ' INput 14
                    If (INPUT_DIR(i)) Then btnINPUT14.BackColor = System.Drawing.Color.Green Else btnINPUT14.BackColor = System.Drawing.Color.DimGray
                Case 14 ' INput 15
                    If (INPUT_DIR(i)) Then btnINPUT15.BackColor = System.Drawing.Color.Green Else btnINPUT15.BackColor = System.Drawing.Color.DimGray
                Case 15 ' INput 16
                    If (INPUT_DIR(i)) Then btnINPUT16.BackColor = System.Drawing.Color.Green Else btnINPUT16.BackColor = System.Drawing.Color.DimGray
                Case 16 ' INput 17
                    If (INPUT_DIR(i)) Then btnINPUT17.BackColor = System.Drawing.Color.Green Else btnINPUT17.BackColor = System.Drawing.Color.DimGray
                Case 17 ' INput 18
                    If (INPUT_DIR(i)) Then btnINPUT18.BackColor = System.Drawing.Color.Green Else btnINPUT18.BackColor = System.Drawing.Color.DimGray
                Case 18 ' INput 19
                    If (INPUT_DIR(i)) Then btnINPUT19.BackColor = System.Drawing.Color.Green Else btnINPUT19.BackColor = System.Drawing.Color.DimGray
                Case 19 ' INput 20
                    If (INPUT_DIR(i)) Then btnINPUT20.BackColor = System.Drawing.Color.Green Else btnINPUT20.BackColor = System.Drawing.Color.DimGray
                Case 20 ' INput 21
                    If (INPUT_DIR(i)) Then btnINPUT21.BackColor = System.Drawing.Color.Green Else btnINPUT21.BackColor = System.Drawing.Color.DimGray
                Case 21 ' INput 22
                    If (INPUT_DIR(i)) Then btnINPUT22.BackColor = System.Drawing.Color.Green Else btnINPUT22.BackColor = System.Drawing.Color.DimGray
                Case 22 ' INput 23
                    If (INPUT_DIR(i)) Then btnINPUT23.BackColor = System.Drawing.Color.Green Else btnINPUT23.BackColor = System.Drawing.Color.DimGray
                Case 23 ' INput 24
                    If (INPUT_DIR(i)) Then btnINPUT24.BackColor = System.Drawing.Color.Green Else btnINPUT24.BackColor = System.Drawing.Color.DimGray
                Case 24 ' INput 25
                    If (INPUT_DIR(i)) Then btnINPUT25.BackColor = System.Drawing.Color.Green Else btnINPUT25.BackColor = System.Drawing.Color.DimGray
                Case 25 ' INput 26
                    If (INPUT_DIR(i)) Then btnINPUT26.BackColor = System.Drawing.Color.Green Else btnINPUT26.BackColor = System.Drawing.Color.DimGray
                Case 26 ' INput 27
                    If (INPUT_DIR(i)) Then btnINPUT27.BackColor = System.Drawing.Color.Green Else btnINPUT27.BackColor = System.Drawing.Color.DimGray
                Case 27 ' INput 28
                    If (INPUT_DIR(i)) Then btnINPUT28.BackColor = System.Drawing.Color.Green Else btnINPUT28.BackColor = System.Drawing.Color.DimGray
                Case 28 ' INput 29
                    If (INPUT_DIR(i)) Then btnINPUT29.BackColor = System.Drawing.Color.Green Else btnINPUT29.BackColor = System.Drawing.Color.DimGray
                Case 29 ' INput 30
                    If (INPUT_DIR(i)) Then btnINPUT30.BackColor = System.Drawing.Color.Green Else btnINPUT30.BackColor = System.Drawing.Color.DimGray
                Case 30 ' INput 31
                    If (INPUT_DIR(i)) Then btnINPUT31.BackColor = System.Drawing.Color.Green Else btnINPUT31.BackColor = System.Drawing.Color.DimGray
            End Select

        Next i
        Exit Sub

' An error stops the repaint partway. Buttons already done keep their new colour, and the rest
' keep their old one.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT1 and works on Output_Array index 0. The button number is
    ''' always one more than the index in these handlers.
    ''' </summary>
    Private Sub btnVclampFabIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT1.Click
        On Error GoTo ErrorHandler

        ' In Demo mode the click neither changes the cached state nor writes to the hardware.
        If (Demo) Then Exit Sub

        ' The cached flag is flipped before the write so the value sent is the new state. The
        ' timer then paints the button from this same value. Clicking twice turns the output off
        ' again.
        Output_Array(0) = Not Output_Array(0)
        ' The write sends the flag just toggled to output 0.
        Yas1.Yas_WriteOutput(0, Output_Array(0))
        ' Wait pauses briefly after each write before the handler returns.
        Wait(0.01)
        Exit Sub

' A failed toggle or write is reported through SafelyDisplayError and the handler returns.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT2 and toggles Output_Array index 1, then writes it to
    ''' output 1 the same way as index 0.
    ''' </summary>
    Private Sub btnVclampFabOut_Click(sender As Object, e As EventArgs) Handles btnOUTPUT2.Click
        On Error GoTo ErrorHandler

        ' Demo mode leaves output 1 untouched.
        If (Demo) Then Exit Sub

        Output_Array(1) = Not Output_Array(1)
        Yas1.Yas_WriteOutput(1, Output_Array(1))
        Wait(0.01)
        Exit Sub

ErrorHandler:

        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT3. It toggles index 2 and writes it.
    ''' </summary>
    Private Sub btnVclampSaw_Click(sender As Object, e As EventArgs) Handles btnOUTPUT3.Click
        On Error GoTo ErrorHandler

        ' Demo mode skips both the toggle and the write.
        If (Demo) Then Exit Sub

        Output_Array(2) = Not Output_Array(2)
        Yas1.Yas_WriteOutput(2, Output_Array(2))
        Wait(0.01)
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT4. It toggles index 3 and writes it.
    ''' </summary>
    Private Sub btnHclampFabIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT4.Click
        On Error GoTo ErrorHandler

        ' Demo mode skips both the toggle and the write.
        If (Demo) Then Exit Sub

        Output_Array(3) = Not Output_Array(3)
        Yas1.Yas_WriteOutput(3, Output_Array(3))
        Wait(0.01)
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT5. It toggles index 4 and writes it.
    ''' </summary>
    Private Sub btnHclampFabOut_Click(sender As Object, e As EventArgs) Handles btnOUTPUT5.Click
        On Error GoTo ErrorHandler

        ' Demo mode skips both the toggle and the write.
        If (Demo) Then Exit Sub

        Output_Array(4) = Not Output_Array(4)
        Yas1.Yas_WriteOutput(4, Output_Array(4))
        Wait(0.01)
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT6. It toggles index 5 and writes it.
    ''' </summary>
    Private Sub btnHclampSawIn_Click(sender As Object, e As EventArgs) Handles btnOUTPUT6.Click
        On Error GoTo ErrorHandler

        ' Demo mode skips both the toggle and the write.
        If (Demo) Then Exit Sub

        Output_Array(5) = Not Output_Array(5)
        Yas1.Yas_WriteOutput(5, Output_Array(5))
        Wait(0.01)
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' This handler is wired to btnOUTPUT7. It toggles index 6 and writes it. Each of these
    ''' handlers changes only its own index, so other outputs keep their state.
    ''' </summary>
    Private Sub btnHclampSawOut_Click(sender As Object, e As EventArgs) Handles btnOUTPUT7.Click
        On Error GoTo ErrorHandler

        ' Demo mode skips both the toggle and the write.
        If (Demo) Then Exit Sub

        Output_Array(6) = Not Output_Array(6)
        Yas1.Yas_WriteOutput(6, Output_Array(6))
        Wait(0.01)
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

#End Region

End Class
