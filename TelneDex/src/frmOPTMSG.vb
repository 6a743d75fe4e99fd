' Shows an operator message with optional affirmative and negative buttons, reports the choice
' through public flags and ReturnKeyStr, and can also serve as a live emergency-stop status panel.
' Load reads the hardware inputs, logs error messages, lays out the controls and, if bIsEStop is
' set, starts Timer2, which rebuilds the stop-cause text every 300 ms through CreateEStopMessage.
' SetControlLocations both positions the controls and decides whether Timer1 polls the hardware,
' so a physical continue input or stop button can answer the dialog. Callers set the public flags,
' label text and button visibility before the form loads, because Load reads them.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports System.Threading

Public Class frmOPTMSG
    ''' <summary>
    ''' Result flags the caller reads after the form closes: bOK is set only by the affirmative path
    ''' and bCancel only by the negative path.
    ''' </summary>
    Public bOK As Boolean = False
    Public bCancel As Boolean = False
    Public bIsError As Boolean = False
    ''' <summary>
    ''' When True at load, the dialog becomes a stop-status display refreshed by Timer2. Either
    ''' button clears it, which also ends the Timer2 refresh loop.
    ''' </summary>
    Public bIsEStop As Boolean = False
    ''' <summary>
    ''' When True, each Timer1 tick also checks the stop button, and a press answers the dialog as
    ''' if the negative button were clicked.
    ''' </summary>
    Public bCheckForEStop As Boolean = False
    ''' <summary>
    ''' Edge-detection latch for the continue input. Load clears it if the input is already on, so a
    ''' press left over from an earlier step does not confirm this dialog. Timer1 sets it again once
    ''' it sees the input off, so only a fresh press confirms.
    ''' </summary>
    Public bWatchForContinueButton As Boolean = True

    ''' <summary>
    ''' Hands back the displayed message text in ReturnKeyStr. Timer1 also calls this with Nothing
    ''' arguments when the continue input confirms.
    ''' </summary>
    Private Sub btnAffirmative_Click(sender As Object, e As EventArgs) Handles btnAffirmative.Click
        bIsEStop = False
        Timer2.Enabled = False
        bOK = True
        ReturnKeyStr = lblMessageLabel.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also reached from Timer1 when the stop button is pressed. Errors are shown through
    ''' SafelyDisplayError rather than raised.
    ''' </summary>
    Private Sub btnNegative_Click(sender As Object, e As EventArgs) Handles btnNegative.Click
        On Error GoTo Err_Handler
        bIsEStop = False
        Timer2.Enabled = False
        ReturnKeyStr = "NO"
        ReturnKeyStr = "NO"
        bCancel = True
        Me.Close()
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume
    End Sub

    Private Sub frmOPTMSG_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'MAKE SURE WE GET THE RIGHT CONTINUE MESSAGE
        Yas1.Read_Inputs()
        If Input_Array(CONTINU) = True Then bWatchForContinueButton = False

        If bIsError = True Then
            AppendError("OPTMSG: " & lblMessageLabel.Text)
        End If
        SetControlLocations()

        CenterOnPrimaryScreen(Me)

        'IF THERE IS NO STOP SWITCH THEN ASSUME THE PROGRAM WILL BE USED AT A PLACE THAT DOES NOT NEED IT ... SKIP E-STOP CHECK
        If ESTOP_FRONT_DOOR = -1 Then
            bIsEStop = False
            Timer1.Enabled = False
        End If

        ' The message is built at once so the label is correct before Timer2 first fires 300 ms
        ' later.
        If bIsEStop = True Then
            Call CreateEStopMessage()
            Timer2.Interval = 300
            Timer2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Can run before Load, because it also fires on resize and on button visibility changes, and
    ''' On Error Resume Next skips any failing step. With no buttons, the label is centred
    ''' vertically. With one button, that button is centred horizontally, for example a form 500
    ''' wide with a 100 wide button gives Left = 200. With both buttons, they take the fixed
    ''' positions 117 and 303.
    ''' </summary>
    Private Sub SetControlLocations()
        On Error Resume Next
        If btnAffirmative.Visible = False And btnNegative.Visible = False Then
            lblMessageLabel.Top = (Me.Height - lblMessageLabel.Height) / 2
        Else
            lblMessageLabel.Top = 12
        End If

        If btnAffirmative.Visible = True And btnNegative.Visible = False Then
            btnAffirmative.Left = (Me.Width - btnAffirmative.Width) / 2
        ElseIf btnAffirmative.Visible = False And btnNegative.Visible = True Then
            btnNegative.Left = (Me.Width - btnNegative.Width) / 2
        Else
            btnAffirmative.Left = 303
            btnNegative.Left = 117

        End If

        ' Hardware polling runs only on a Sigma7 system while the affirmative button is visible
        ' and the dialog is not in stop-display mode. Otherwise Timer1 is forced off.
        If bIsEStop = False And btnAffirmative.Visible = True And bIsSigma7 = True Then
            Timer1.Enabled = True
            Timer1.Start()
        Else
            Timer1.Enabled = False
            Timer1.Stop()
        End If
    End Sub

    Private Sub btnAffirmative_VisibleChanged(sender As Object, e As EventArgs) Handles btnAffirmative.VisibleChanged
        SetControlLocations()
    End Sub

    Private Sub btnNegative_VisibleChanged(sender As Object, e As EventArgs) Handles btnNegative.VisibleChanged
        SetControlLocations()
    End Sub

    Private Sub frmOPTMSG_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SetControlLocations()

    End Sub

    ''' <summary>
    ''' Timer1 is switched off at the top and switched back on only at the last line, so any early
    ''' exit leaves polling stopped. A hidden form is closed and both timers are stopped.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If Me.Visible = False Then
            Timer1.Enabled = False
            Timer2.Enabled = False
            Me.Close()
            Exit Sub
        Else
            Timer1.Enabled = False
        End If

        ' Only the thread whose id matches MainThreadID goes on to read the hardware. Any other
        ' thread leaves the timer off.
        If Thread.CurrentThread.ManagedThreadId <> MainThreadID Then
            Timer1.Enabled = False
            Exit Sub
        End If
        ' Polling of the continue input is skipped while bWriteParameters is set.
        If bIsSigma7 = True And bWriteParameters = False And btnAffirmative.Visible = True Then
            Yas1.Read_Inputs()
            ' Seeing the input off re-arms the latch. The next tick that sees it on then confirms,
            ' so the operator must release and press again.
            If Input_Array(CONTINU) = False Then bWatchForContinueButton = True
            If Input_Array(CONTINU) = True And bWatchForContinueButton = True Then
                btnAffirmative_Click(Nothing, Nothing)
                Exit Sub
            End If
        End If

        If bCheckForEStop = True Then
            ' Stop_Button(0) is checked right after this SMStop call, and a press takes the
            ' negative path.
            Yas1.SMStop(0, False)

            If Stop_Button(0) = True Then
                btnNegative_Click(Nothing, Nothing)
                Exit Sub
            End If
        End If

        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds one line per active stop cause, joined with vbCrLf. Each input index of -1 means not
    ''' configured, and AndAlso keeps Input_Array from being read at -1. Pressure uses its digital
    ''' input when one is mapped. Otherwise it falls back to Yas1.YasIsPressureEstop, and at most
    ''' one pressure line is added. Door and button-box inputs are read only when ESTOP_FRONT_DOOR
    ''' is configured.
    ''' </summary>
    Private Sub CreateEStopMessage()
        On Error GoTo Err_Handler
        Dim sTemp As String = ""
        Dim iESTOPCount As Integer

        Call Yas1.Read_Inputs()
        'CHECK PRESSURE STOP
        If UNDERPRESSURE > -1 AndAlso Input_Array(UNDERPRESSURE) = True Then
            If sTemp = "" Then
                sTemp = "LOW AIR PRESSURE"
            Else
                sTemp = sTemp & vbCrLf & "LOW AIR PRESSURE"
            End If
            iESTOPCount += 1
        ElseIf Yas1.YasIsPressureEstop() = True Then
            If sTemp = "" Then
                sTemp = "AIR PRESSURE DROPPED BELOW THRESHOLD"
            Else
                sTemp = sTemp & vbCrLf & "AIR PRESSURE DROPPED BELOW THRESHOLD"
            End If
            iESTOPCount += 1
        End If

        If ESTOP_FRONT_DOOR > -1 Then
            If ESTOP_HMI > -1 AndAlso Input_Array(ESTOP_HMI) = True Then
                If sTemp = "" Then
                    sTemp = "COMPUTER E-STOP IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "COMPUTER E-STOP IS PUSHED"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_INFEED_BUTTON_BOX > -1 AndAlso Input_Array(ESTOP_INFEED_BUTTON_BOX) = True Then
                If sTemp = "" Then
                    sTemp = "INFEED BUTTON BOX E-STOP IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "INFEED BUTTON BOX E-STOP IS PUSHED"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_BUTTON_BOX > -1 AndAlso Input_Array(ESTOP_BUTTON_BOX) = True Then
                If sTemp = "" Then
                    sTemp = "BUTTON BOX E-STOP IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "BUTTON BOX E-STOP IS PUSHED"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_FRONT_DOOR > -1 AndAlso Input_Array(ESTOP_FRONT_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "FRONT FAB DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "FRONT FAB DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_BACK_DOOR > -1 AndAlso Input_Array(ESTOP_BACK_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "BACK FAB DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "BACK FAB DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_SAW_DOOR > -1 AndAlso Input_Array(ESTOP_SAW_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "SAW DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "SAW DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_BEVEL_LEFT > -1 AndAlso Input_Array(ESTOP_BEVEL_LEFT) = True Then
                If sTemp = "" Then
                    sTemp = "LEFT BEVEL COVER IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "LEFT BEVEL COVER IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_BEVEL_RIGHT > -1 AndAlso Input_Array(ESTOP_BEVEL_RIGHT) = True Then
                If sTemp = "" Then
                    sTemp = "RIGHT BEVEL COVER IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "RIGHT BEVEL COVER IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_BEVEL > -1 AndAlso Input_Array(ESTOP_BEVEL) = True Then
                If sTemp = "" Then
                    sTemp = "BEVEL COVER IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "BEVEL COVER IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_UNLOADER_BUTTON_BOX > -1 AndAlso Input_Array(ESTOP_UNLOADER_BUTTON_BOX) = True Then
                If sTemp = "" Then
                    sTemp = "UNLOADER BUTTON BOX IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "UNLOADER BUTTON BOX IS PUSHED"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_SAW_UPPER_DOOR > -1 AndAlso Input_Array(ESTOP_SAW_UPPER_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "UPPER SAW DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "UPPER SAW DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_SAW_LOWER_DOOR > -1 AndAlso Input_Array(ESTOP_SAW_LOWER_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "LOWER SAW DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "LOWER SAW DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_SAW_SIDE_DOOR > -1 AndAlso Input_Array(ESTOP_SAW_SIDE_DOOR) = True Then
                If sTemp = "" Then
                    sTemp = "SAW SIDE DOOR IS OPEN"
                Else
                    sTemp = sTemp & vbCrLf & "SAW SIDE DOOR IS OPEN"
                End If
                iESTOPCount += 1
            End If

            ' The infeed box is tested a second time, but the InStr guard stops a duplicate line
            ' and a double count.
            If ESTOP_INFEED_BUTTON_BOX > -1 AndAlso Input_Array(ESTOP_INFEED_BUTTON_BOX) = True AndAlso InStr(sTemp, "INFEED BUTTON BOX E-STOP IS PUSHED") = 0 Then
                If sTemp = "" Then
                    sTemp = "INFEED BUTTON BOX E-STOP IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "INFEED BUTTON BOX E-STOP IS PUSHED"
                End If
                iESTOPCount += 1
            End If

            If ESTOP_OUTFEED_BUTTON_BOX > -1 AndAlso Input_Array(ESTOP_OUTFEED_BUTTON_BOX) = True Then
                If sTemp = "" Then
                    sTemp = "OUTFEED BUTTON BOX E-STOP IS PUSHED"
                Else
                    sTemp = sTemp & vbCrLf & "OUTFEED BUTTON BOX E-STOP IS PUSHED"
                End If
                iESTOPCount += 1
            End If
        End If

        ' A heading line is always added and counted, so iESTOPCount equals the number of lines
        ' shown. With no active cause the heading stands alone and the count is 1.
        If sTemp = "" Then
            sTemp = "EMERGENCY STOP PRESSED!"
        Else
            sTemp = "EMERGENCY STOP!" & vbCrLf & sTemp
        End If
        iESTOPCount += 1

        ' The label is rewritten only when the text changes, so the 300 ms refresh does not
        ' recreate fonts or redraw for no reason. The font size follows the line count. For
        ' example, two open doors give 2 + 1 = 3 lines at 18 pt, 5 or 6 lines use 16 pt, and 7 or
        ' more use 12 pt.
        If lblMessageLabel.Text <> sTemp Then
            If iESTOPCount > 4 And iESTOPCount < 7 Then
                lblMessageLabel.Font = New Font(lblMessageLabel.Font.Name, 16, lblMessageLabel.Font.Style)
            ElseIf iESTOPCount >= 7 Then
                lblMessageLabel.Font = New Font(lblMessageLabel.Font.Name, 12, lblMessageLabel.Font.Style)
            Else
                lblMessageLabel.Font = New Font(lblMessageLabel.Font.Name, 18, lblMessageLabel.Font.Style)
            End If


            lblMessageLabel.Text = sTemp
            ' New text can change the label, so the layout is redone. With bIsEStop set, this also
            ' keeps Timer1 off.
            SetControlLocations()
            lblMessageLabel.Refresh()
        End If
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")

        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Timer2 is off while the message is rebuilt and is turned back on afterwards. Once a button
    ''' clears bIsEStop, the next tick exits with the timer left off, which ends the refresh.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        On Error Resume Next

        Timer2.Enabled = False
        If bIsEStop = False Then Exit Sub
        Call CreateEStopMessage()
        Timer2.Enabled = True
    End Sub
End Class
