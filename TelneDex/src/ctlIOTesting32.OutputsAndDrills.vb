' Handles the I/O test screen's output buttons and drill spindle buttons, turning each press into
' a command to the Yas1 motion controller. Output buttons flip a slot in Output_Array, which holds
' the last state this screen commanded, and write the new state to the matching output. Outputs
' are zero-based, so button N drives output N-1. The drill buttons pair a per-spindle on flag
' (D1on to D4on) with a speed text box: a press while running stops the spindle, and otherwise a
' nonzero speed starts it. The click handlers other than exit send errors to SafelyDisplayError,
' and in Demo mode output presses change nothing.
Option Strict On
Imports System.Threading
Imports C1.Win.C1Input
Imports YaskawaControlsInterpolated.YaskawaControlsInterpolated

Partial Public Class ctlIOTesting32
    Inherits TelneDex.BaseUC

    'Test off button for H-clamps and Saw out if a drill doesnt retract in time
    Private Sub btnHclampSawOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT7.Click
        ' Any error in the toggle or write jumps to ErrHandler, which shows the message instead of
        ' letting it propagate.
        On Error GoTo ErrHandler

        ' In Demo mode nothing is toggled, so Output_Array and the hardware are both left as they
        ' were.
        If Demo = True Then Exit Sub
        ' Output_Array is a record of commanded states, not a readback. If an output is changed
        ' elsewhere without updating the array, the next press sends the state the output already
        ' has.
        Output_Array(6) = Not Output_Array(6)

        ' Index 6 is the seventh output, because buttons count from 1 and outputs from 0.
        Yas1.Yas_WriteOutput(6, Output_Array(6))
        ' A brief pause through CALTENIX.Wait follows each write before the handler returns.
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBlowoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT8.Click
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(7) = Not Output_Array(7)

        Yas1.Yas_WriteOutput(7, Output_Array(7))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOilSaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT9.Click
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(8) = Not Output_Array(8)

        Yas1.Yas_WriteOutput(8, Output_Array(8))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOilTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT10.Click
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(9) = Not Output_Array(9)

        Yas1.Yas_WriteOutput(9, Output_Array(9))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOilFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT11.Click
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(10) = Not Output_Array(10)

        Yas1.Yas_WriteOutput(10, Output_Array(10))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub



    Private Sub btnOilBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT12.Click
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(11) = Not Output_Array(11)

        Yas1.Yas_WriteOutput(11, Output_Array(11))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPlunger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT13.Click
        On Error GoTo ErrHandler
        On Error GoTo ErrHandler

        If Demo = True Then Exit Sub
        Output_Array(12) = Not Output_Array(12)

        Yas1.Yas_WriteOutput(12, Output_Array(12))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnConveyorLift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT14.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(13) = Not Output_Array(13)

        Yas1.Yas_WriteOutput(13, Output_Array(13))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT15.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(14) = Not Output_Array(14)

        ' Outputs 15 to 24 each have a fixed-index handler like this one, while 25 to 32 share the
        ' name-parsed handler below.
        Yas1.Yas_WriteOutput(14, Output_Array(14))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT16.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(15) = Not Output_Array(15)

        Yas1.Yas_WriteOutput(15, Output_Array(15))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT17.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(16) = Not Output_Array(16)

        Yas1.Yas_WriteOutput(16, Output_Array(16))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT18.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(17) = Not Output_Array(17)

        Yas1.Yas_WriteOutput(17, Output_Array(17))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT19.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(18) = Not Output_Array(18)

        Yas1.Yas_WriteOutput(18, Output_Array(18))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT20.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(19) = Not Output_Array(19)

        Yas1.Yas_WriteOutput(19, Output_Array(19))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT21.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(20) = Not Output_Array(20)

        Yas1.Yas_WriteOutput(20, Output_Array(20))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT22.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(21) = Not Output_Array(21)

        Yas1.Yas_WriteOutput(21, Output_Array(21))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT23.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(22) = Not Output_Array(22)

        Yas1.Yas_WriteOutput(22, Output_Array(22))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnOUTPUT24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT24.Click
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Output_Array(23) = Not Output_Array(23)

        Yas1.Yas_WriteOutput(23, Output_Array(23))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' One handler serves buttons 25 to 32 and takes its output index from the clicked button's
    ''' name rather than a fixed number.
    ''' </summary>
    Private Sub btnOUTPUT25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOUTPUT25.Click, btnOUTPUT26.Click, btnOUTPUT27.Click, btnOUTPUT28.Click, btnOUTPUT29.Click, btnOUTPUT30.Click, btnOUTPUT31.Click, btnOUTPUT32.Click

        Dim index As Integer
        On Error GoTo ErrHandler
        If Demo = True Then Exit Sub
        Dim btnOut As Button = CType(sender, Button)
        ' A button with a blank or whitespace-only caption counts as unused and does nothing.
        If btnOut.Text.Trim = "" Then Exit Sub
        ' The text after btnOUTPUT, less one, is the index, so btnOUTPUT27 gives 27 - 1 = 26. A
        ' non-numeric remainder makes CInt fail into ErrHandler, and Output_Array must reach index
        ' 31 for btnOUTPUT32.
        index = CInt(btnOut.Name.Replace("btnOUTPUT", "")) - 1
        Output_Array(index) = Not Output_Array(index)

        Yas1.Yas_WriteOutput(index, Output_Array(index))
        CALTENIX.Wait(0.01F)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTopDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopDrill.Click
        On Error GoTo ErrHandler
        Dim hz As Integer
        ' On these two versions the button jogs SAW_MOTOR2 at a frequency scaled from the entered
        ' speed, and returns before reaching the D1on path below.
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then  ' This is a control on the main screens for testing drill motors. was "s.." which is visuable control "sTop Drill"
            ' The scale factor depends on the numeric version value and, in the first group, on
            ' bIs3_0. For an entry of 600 the factors give 600 * 1/60 = 10, 600 * 2/60 = 20, or
            ' 600 * 4/230 = 10.43, which CInt rounds to 10.
            Select Case CInt(RhinoVersion)
                Case 1, 10, 11, 12, 18, 21, 22, 28, 29, 33, 34, 35, 37, 38, 40
                    If bIs3_0 Then
                        hz = CInt(Val(txtTopDrill.Text) * (1 / 60))
                    Else
                        hz = CInt(Val(txtTopDrill.Text) * (2 / 60))
                    End If
                Case 0, 26, 30 'bore, hdis, GTMC36DD (+verticals)
                    hz = CInt(Val(txtTopDrill.Text) * (2 / 60))
                Case Else
                    hz = CInt(Val(txtTopDrill.Text) * (4 / 230))
            End Select
            ' Running is judged from the measured velocity, not a stored flag. Above 1.0 every
            ' press stops the jog, first at zero speed and then with the trigger cleared, whatever
            ' the text box holds.
            If Yas1.YasReadVelocity(SAW_MOTOR2) > 1.0F Then
                Yas1.SMJog(SAW_MOTOR2, 0.0F, 0.0F)
                Yas1.YasTriggerJog(SAW_MOTOR2, False)
                btnTopDrill.BackColor = Color.DimGray
            Else
                ' An entry that rounds below 1, such as 20 at the 1/60 factor, clears jog
                ' triggering and sends no jog.
                If hz < 1 Then
                    Yas1.YasTriggerJog(SAW_MOTOR2, False)
                    btnTopDrill.BackColor = Color.DimGray
                Else
                    Yas1.SMJog(SAW_MOTOR2, hz, 0.0F)
                    ' Green marks a jog started here, but the next press is still decided by the
                    ' velocity check, not by this colour.
                    btnTopDrill.BackColor = Color.Green
                End If
            End If
            Exit Sub

        End If
        'Turn on the drill bit
        If D1on = True Then txtTopDrill.Text = "0"
        ' Stopping works by forcing the text to "0", which discards the entered speed. Any text
        ' Val reads as 0, "00" or blank text included, counts as off.
        If Val(txtTopDrill.Text) = 0 Then D1on = False Else D1on = True
        ' The colour set here is always overwritten by one of the two branches below.
        btnTopDrill.BackColor = Color.LimeGreen
        'sets on/off
        If D1on = True Then

            ' Val ignores trailing non-numeric text, so an entry of "300rpm" starts spindle 1 at
            ' 300.
            Yas1.Drill_ON(1, CSng(Val(txtTopDrill.Text)), True, False)
            ' A torque reading is added only when the top drill starts, taken right after Drill_ON
            ' returns.
            DrillTorqueBaseline(Spindles.Top)
            btnTopDrill.BackColor = Color.LimeGreen
        Else
            ' The text box now reads 0, so the next press repeats Drill_OFF until a new speed is
            ' typed.
            Yas1.Drill_OFF(1)
            btnTopDrill.BackColor = Color.Gray
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnFrontDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrontDrill.Click

        On Error GoTo ErrHandler

        'Turn on the drill bit
        If D3on = True Then txtFrontDrill.Text = "0"
        ' The front spindle is drill number 3 in the Drill_ON and Drill_OFF calls and is tracked
        ' by D3on.
        If Val(txtFrontDrill.Text) = 0 Then D3on = False Else D3on = True
        btnFrontDrill.BackColor = Color.LimeGreen
        'sets on/off
        If D3on = True Then
            ' Unlike the top drill, starting this spindle records no torque baseline.
            Yas1.Drill_ON(3, CSng(Val(txtFrontDrill.Text)), True, False)
            btnFrontDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(3)
            btnFrontDrill.BackColor = Color.Gray
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBottomDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomDrill.Click

        On Error GoTo ErrHandler


        'Turn on the drill bit
        If D2on = True Then txtBottomDrill.Text = "0"
        ' The bottom spindle is drill number 2 with flag D2on, so drill numbers follow the flag
        ' numbers, not the button order.
        If Val(txtBottomDrill.Text) = 0 Then D2on = False Else D2on = True
        btnBottomDrill.BackColor = Color.LimeGreen
        'sets on/off
        If D2on = True Then
            Yas1.Drill_ON(2, CSng(Val(txtBottomDrill.Text)), True, False)
            btnBottomDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(2)
            btnBottomDrill.BackColor = Color.Gray

        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnBackDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDrill.Click


        On Error GoTo ErrHandler


        'Turn on the drill bit
        If D4on = True Then txtBackDrill.Text = "0"
        ' The back spindle is drill number 4 with flag D4on, and a press while it is on stops it
        ' the same way.
        If Val(txtBackDrill.Text) = 0 Then D4on = False Else D4on = True
        btnBackDrill.BackColor = Color.LimeGreen
        'sets on/off
        If D4on = True Then
            Yas1.Drill_ON(4, CSng(Val(txtBackDrill.Text)), True, False)
            btnBackDrill.BackColor = Color.LimeGreen
        Else
            Yas1.Drill_OFF(4)
            btnBackDrill.BackColor = Color.Gray
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Timer1 is disabled first so it stops ticking once this screen is left.
        Timer1.Enabled = False
        ' The current screen comes off ScreenStack before the setup menu is shown.
        ScreenStack.Pop()
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, True, True)
    End Sub
    ''' <summary>
    ''' Adds the started spindle's present torque to its list in TorqueBaseLine (keyed by the
    ''' spindle's motor number).
    ''' </summary>
    Private Sub DrillTorqueBaseline(ByVal Spindle As Spindles)
        Dim Motor As Integer
        Select Case Spindle
            Case Spindles.Top : Motor = DRILL_TOP
            Case Spindles.Front : Motor = DRILL_FNT
            Case Spindles.Bottom : Motor = DRILL_BTM
            Case Spindles.Back : Motor = DRILL_BACK
            ' A spindle value outside the four cases records nothing.
            Case Else : Exit Sub
        End Select
        ' A motor's list is created on its first reading and later starts append to it. Nothing
        ' here clears it, so it gains one entry per start.
        If Not TorqueBaseLine.ContainsKey(Motor) Then TorqueBaseLine(Motor) = New List(Of Single)
        TorqueBaseLine(Motor).Add(Yas1.YasReadTorque(Motor))
    End Sub

End Class
