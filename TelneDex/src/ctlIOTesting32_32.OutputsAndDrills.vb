' Handles the manual output and drill buttons of an I/O test screen. Each output button flips one
' entry of the shared Output_Array and writes the new state to the channel with the same index
' through Yas1.Yas_WriteOutput, so the array holds what was last requested for every channel.
' Buttons 8 to 24 each use a fixed index. Buttons 25 to 32 share one handler that takes the index
' from the button's name. The drill buttons switch spindles on and off through the D1on to D4on
' flags, and on two RhinoVersion values the top drill instead jogs a motor; in Demo mode only the
' output buttons are disabled, and all handlers except btnExit_Click show errors through
' SafelyDisplayError instead of raising them.
Partial Public Class ctlIOTesting32_32
    Inherits BaseUC

    ''' <summary>
    ''' Output buttons are numbered from 1, while Output_Array and the output channels start at 0,
    ''' so button 8 drives index 7; the handlers that follow repeat this pattern with one channel
    ''' each.
    ''' </summary>
    Private Sub btnBlowoff_Click(sender As Object, e As EventArgs) Handles btnOUTPUT8.Click
        On Error GoTo Error_proc

        ' Demo returns before either the array or the hardware is touched, so the array still
        ' matches what was last written.
        If Demo Then Exit Sub
        ' The array is flipped before the write, so it holds the requested state; if the write
        ' raises an error, the flipped value stays in the array.
        Output_Array(7) = Not Output_Array(7)
        Yas1.Yas_WriteOutput(7, Output_Array(7))
        Wait(0.01)
        Exit Sub
Error_proc:
        ' Errors are shown to the user instead of being raised, so a failed write ends only this
        ' click.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    Private Sub btnOilSaw_Click(sender As Object, e As EventArgs) Handles btnOUTPUT9.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(8) = Not Output_Array(8)
        Yas1.Yas_WriteOutput(8, Output_Array(8))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    Private Sub btnOilTop_Click(sender As Object, e As EventArgs) Handles btnOUTPUT10.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(9) = Not Output_Array(9)
        Yas1.Yas_WriteOutput(9, Output_Array(9))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOilFront_Click(sender As Object, e As EventArgs) Handles btnOUTPUT11.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(10) = Not Output_Array(10)
        Yas1.Yas_WriteOutput(10, Output_Array(10))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOilBottom_Click(sender As Object, e As EventArgs) Handles btnOUTPUT12.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub

        Output_Array(11) = Not Output_Array(11)
        Yas1.Yas_WriteOutput(11, Output_Array(11))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnPlunger_Click(sender As Object, e As EventArgs) Handles btnOUTPUT13.Click
        On Error GoTo Error_proc
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(12) = Not Output_Array(12)
        Yas1.Yas_WriteOutput(12, Output_Array(12))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnConveyorLift_Click(sender As Object, e As EventArgs) Handles btnOUTPUT14.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(13) = Not Output_Array(13)
        Yas1.Yas_WriteOutput(13, Output_Array(13))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT15_Click(sender As Object, e As EventArgs) Handles btnOUTPUT15.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(14) = Not Output_Array(14)
        Yas1.Yas_WriteOutput(14, Output_Array(14))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT16_Click(sender As Object, e As EventArgs) Handles btnOUTPUT16.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(15) = Not Output_Array(15)
        Yas1.Yas_WriteOutput(15, Output_Array(15))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT17_Click(sender As Object, e As EventArgs) Handles btnOUTPUT17.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(16) = Not Output_Array(16)
        Yas1.Yas_WriteOutput(16, Output_Array(16))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT18_Click(sender As Object, e As EventArgs) Handles btnOUTPUT18.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(17) = Not Output_Array(17)
        Yas1.Yas_WriteOutput(17, Output_Array(17))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT19_Click(sender As Object, e As EventArgs) Handles btnOUTPUT19.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(18) = Not Output_Array(18)
        Yas1.Yas_WriteOutput(18, Output_Array(18))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT20_Click(sender As Object, e As EventArgs) Handles btnOUTPUT20.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(19) = Not Output_Array(19)
        Yas1.Yas_WriteOutput(19, Output_Array(19))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT21_Click(sender As Object, e As EventArgs) Handles btnOUTPUT21.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(20) = Not Output_Array(20)
        Yas1.Yas_WriteOutput(20, Output_Array(20))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT22_Click(sender As Object, e As EventArgs) Handles btnOUTPUT22.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(21) = Not Output_Array(21)
        Yas1.Yas_WriteOutput(21, Output_Array(21))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT23_Click(sender As Object, e As EventArgs) Handles btnOUTPUT23.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(22) = Not Output_Array(22)
        Yas1.Yas_WriteOutput(22, Output_Array(22))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnOUTPUT24_Click(sender As Object, e As EventArgs) Handles btnOUTPUT24.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Output_Array(23) = Not Output_Array(23)
        Yas1.Yas_WriteOutput(23, Output_Array(23))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Buttons 25 to 32 share this handler because the channel index is derived from the name of
    ''' the button that was clicked.
    ''' </summary>
    Private Sub btnOUTPUT25_Click(sender As Object, e As EventArgs) Handles btnOUTPUT25.Click, btnOUTPUT26.Click, btnOUTPUT27.Click, btnOUTPUT28.Click, btnOUTPUT29.Click, btnOUTPUT30.Click, btnOUTPUT31.Click, btnOUTPUT32.Click
        On Error GoTo Error_proc

        If Demo Then Exit Sub
        Dim btn As Button = sender
        ' A button with blank text is ignored, so an unlabeled channel cannot be toggled from
        ' here.
        If btn.Text.Trim = "" Then Exit Sub
        ' Strips the prefix and subtracts one: btnOUTPUT27 gives "27", which becomes index 26; a
        ' name with anything else left after the prefix makes CInt fail and jumps to Error_proc.
        Dim idx As Integer = CInt(btn.Name.Replace("btnOUTPUT", "")) - 1
        Output_Array(idx) = Not Output_Array(idx)
        Yas1.Yas_WriteOutput(idx, Output_Array(idx))
        Wait(0.01)
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' On RhinoVersion v214 or v645 the button starts or stops a jog of SAW_MOTOR2, with the speed
    ''' derived from the text box. On every other version it toggles drill 1 like the other drill
    ''' buttons.
    ''' </summary>
    Private Sub btnTopDrill_Click(sender As Object, e As EventArgs) Handles btnTopDrill.Click
        On Error GoTo Error_proc

        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then
            Dim Value As Integer
            Select Case RhinoVersion
                Case Else
                    ' Val reads the leading number of the text, and storing the product in an
                    ' Integer rounds it: 1150 gives exactly 20, 50 gives 0.87 and rounds to 1, and
                    ' 28 gives 0.49 and rounds to 0.
                    Value = Val(txtTopDrill.Text) * (2 / 115)
            End Select

            ' A velocity reading above 1.0 counts as already moving, so a click while the motor
            ' turns stops it instead of changing its speed.
            If Yas1.YasReadVelocity(SAW_MOTOR2) > 1.0# Then
                ' The jog speed is set to 0 before the trigger is released, and the button goes
                ' grey to show the motor is stopped.
                Yas1.SMJog(SAW_MOTOR2, 0, 0)
                Yas1.YasTriggerJog(SAW_MOTOR2, False)

                btnTopDrill.BackColor = Color.DimGray
            Else
                ' A value below 1, such as one from an empty or tiny entry, releases the trigger
                ' and sends no jog.
                If Value < 1 Then
                    Yas1.YasTriggerJog(SAW_MOTOR2, False)
                    btnTopDrill.BackColor = Color.DimGray
                Else
                    ' A new jog is sent only when the motor is not already moving, and the button
                    ' turns green while it runs.
                    Yas1.SMJog(SAW_MOTOR2, Value, 0)
                    btnTopDrill.BackColor = Color.Green
                End If
            End If
        Else
            ' Writing "0" when the drill is already on forces Val to 0 below, so a click on a
            ' running drill always turns it off and resets the box; a speed must be entered again
            ' before the next start.
            If D1on = True Then
                txtTopDrill.Text = "0"
            End If
            ' Any text Val reads as 0, an empty box included, means off. Other text starts the
            ' spindle at Val of that text.
            If Val(txtTopDrill.Text) = 0 Then
                D1on = False
            Else
                D1on = True
            End If

            ' This colour is always replaced in the branch below, LimeGreen when the drill starts
            ' and Gray when it stops.
            btnTopDrill.BackColor = Color.LimeGreen
            If D1on = True Then
                ' Drill 1 gets Val of the text as its speed, so any nonzero number, a negative one
                ' included, starts it.
                Yas1.Drill_ON(1, Val(txtTopDrill.Text), True, False)
                btnTopDrill.BackColor = Color.LimeGreen
            Else
                Yas1.Drill_OFF(1)
                btnTopDrill.BackColor = Color.Gray
            End If
        End If
        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The same toggle as the top drill's non-jog path, here for drill 3 with the D3on flag and
    ''' txtFrontDrill: a click turns a running drill off, and turns a stopped one on only for
    ''' nonzero text.
    ''' </summary>
    Private Sub btnFrontDrill_Click(sender As Object, e As EventArgs) Handles btnFrontDrill.Click
        On Error GoTo Error_proc

        ' D3on is the only record of whether this drill is running; nothing here reads the drill's
        ' actual state.
        If D3on = True Then
            txtFrontDrill.Text = "0"
        End If
        If Val(txtFrontDrill.Text) = 0 Then
            D3on = False
        Else
            D3on = True
        End If

        btnFrontDrill.BackColor = Color.LimeGreen
        If D3on = True Then
            Yas1.Drill_ON(3, Val(txtFrontDrill.Text), True, False)
            btnFrontDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(3)
            btnFrontDrill.BackColor = Color.Gray
        End If

        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The same toggle for drill 2, with the D2on flag and txtBottomDrill; note that the bottom
    ''' drill is number 2 and the front drill is number 3.
    ''' </summary>
    Private Sub btnBottomDrill_Click(sender As Object, e As EventArgs) Handles btnBottomDrill.Click
        On Error GoTo Error_proc

        ' Resetting the box to 0 is what turns this click into an off command when D2on is set.
        If D2on = True Then
            txtBottomDrill.Text = "0"
        End If
        If Val(txtBottomDrill.Text) = 0 Then
            D2on = False
        Else
            D2on = True
        End If

        btnBottomDrill.BackColor = Color.LimeGreen
        If D2on = True Then
            Yas1.Drill_ON(2, Val(txtBottomDrill.Text), True, False)
            btnBottomDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(2)
            btnBottomDrill.BackColor = Color.Gray
        End If

        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' The same toggle for drill 4, with the D4on flag and txtBackDrill.
    ''' </summary>
    Private Sub btnBackDrill_Click(sender As Object, e As EventArgs) Handles btnBackDrill.Click
        On Error GoTo Error_proc

        ' As with the other drills, a click on a running drill always stops it, whatever speed is
        ' in the box.
        If D4on = True Then
            txtBackDrill.Text = "0"
        End If
        If Val(txtBackDrill.Text) = 0 Then
            D4on = False
        Else
            D4on = True
        End If

        btnBackDrill.BackColor = Color.LimeGreen
        If D4on = True Then
            Yas1.Drill_ON(4, Val(txtBackDrill.Text), True, False)
            btnBackDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(4)
            btnBackDrill.BackColor = Color.Gray
        End If

        Exit Sub
Error_proc:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' Leaves the I/O test screen and returns to the main menu; unlike the other handlers it has no
    ''' error trap.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Timer1 is stopped first, so it is not left running after this screen is popped.
        Timer1.Enabled = False
        ' The current entry is removed from ScreenStack before the main menu is shown.
        ScreenStack.Pop()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub

End Class
