' Runs a single test cut and gives the operator manual control of the saw clamps and rollers.
' Values come in through a modal keypad and are range-checked before btnStart closes the clamps
' and hands the cut to ExecuteCut. ExecuteCut positions the miter or bevel axis, waits for it to
' settle and runs the saw routine that suits the machine. The form shares state with the rest of
' the program through globals such as FabRun, the feed values, SystemHalt and Stop_Button. Axis
' and output indexes set to -1 mark hardware the machine lacks, and Load hides or disables the
' matching controls.
Imports System.Math

Public Class frmCutTest
    ''' <summary>
    ''' Animation is turned off while SetupToggleSwitches sets the initial state, so the switch
    ''' shows that state without sliding, and is turned back on afterwards. Only switches held
    ''' directly in TableLayoutPanel9.Controls are affected.
    ''' </summary>
    Private Sub frmCutTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo LocalErr

        For Each x In TableLayoutPanel9.Controls
            If TypeOf x Is JCS.ToggleSwitch Then
                Dim y As JCS.ToggleSwitch = x
                y.UseAnimation = False
            End If
        Next

        SetupToggleSwitches(tsOil, True)

        For Each x In TableLayoutPanel9.Controls
            If TypeOf x Is JCS.ToggleSwitch Then
                Dim y As JCS.ToggleSwitch = x
                y.UseAnimation = True
            End If
        Next

        ' With a separate in/out vertical clamp, the first button becomes V-SAW-IN and a second
        ' button is shown. Otherwise a single button drives CLAMP_SAW. btnVSawIn_Click chooses its
        ' output by reading this exact text, so changing the label changes what the button
        ' switches.
        If Not CLAMP_SAW_IN = -1 Then
            btnVSawIn.Text = "V-SAW-IN"
            btnVSawOut.Visible = True
        Else
            btnVSawIn.Text = "V-SAW"
            btnVSawOut.Visible = False
        End If

        If mBevel = -1 Then
            cboCutType.Enabled = False
        End If

        ' Without a miter axis the angle is fixed at 90 and the feed entry is relabelled. btnStart
        ' copies the same text box into SawHeight as well as the feed globals.
        If mMiter = -1 Then
            tlpAngle.Enabled = False
            txtAngle.Text = "90"
            btnFeed.Text = "SAW HEIGHT"
            btnCutSteps.Visible = False
            txtCutSteps.Visible = False
        End If
' This label is reached both by falling through and by an error; Err.Number is 0 on the normal
' path, so only real errors are shown.
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnHeight_Click(sender As System.Object, e As System.EventArgs) Handles btnHeight.Click
        On Error GoTo LocalErr
        ' The keypad is used modally through its shared sValue: seed it, show it, read it back.
        ' This handler does not set bPassCode, so it keeps whatever a previous caller left there.
        frmKeypad.sValue = txtHeight.Text
        frmKeypad.ShowDialog()
        txtHeight.Text = frmKeypad.sValue
        txtHeight.Focus()
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnDepth_Click(sender As System.Object, e As System.EventArgs) Handles btnDepth.Click
        On Error GoTo LocalErr
        frmKeypad.sValue = txtDepth.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        txtDepth.Text = frmKeypad.sValue
        txtDepth.Focus()

LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnFeed_Click(sender As System.Object, e As System.EventArgs) Handles btnFeed.Click
        On Error GoTo LocalErr
        frmKeypad.sValue = txtFeed.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        txtFeed.Text = frmKeypad.sValue
        txtFeed.Focus()

LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    Private Sub btnAngle_Click(sender As System.Object, e As System.EventArgs) Handles btnAngle.Click
        On Error GoTo LocalErr
        frmKeypad.sValue = txtAngle.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        txtAngle.Text = frmKeypad.sValue
        txtAngle.Focus()

LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Moves the angle axis at once without cutting and with no range check. Val turns non-numeric
    ''' text into 0, and "45x" into 45.
    ''' </summary>
    Private Sub btnMoveToAngle_Click(sender As Object, e As EventArgs) Handles btnMoveToAngle.Click
        On Error GoTo LocalErr
        If cboCutType.Text = "BEVEL" Then
            Yas1.SMBevelAngleMove(Val(txtAngle.Text))
        Else
            Yas1.SMMove(Val(txtAngle.Text), mMiter)
        End If
        ' A pressed stop button ends the handler, while a halt is only cleared.
        If Stop_Button(0) Then
            Exit Sub
        ElseIf SystemHalt Then
            SystemHalt = False
        End If


LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub
    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        On Error GoTo LocalErr
        Dim cAngle As Double
        Dim sMessage As String

        ' Axis 0 is stopped first, and the cut is refused if the stop or halt flag is already set.
        Yas1.SMStop(0)
        If Stop_Button(0) Then
            Exit Sub
        ElseIf SystemHalt Then
            Exit Sub
        End If


        ' Accepted ranges are height in (0,5], depth in (0,10] and angle in [44,136]. Each failure
        ' shows a message, focuses the field and exits before any output changes. For example, an
        ' angle of 43.5 is rejected and 44 passes.
        If NullCheckSingle(txtHeight.Text) <= 0 Then
            sMessage = "PLEASE ENTER A VALID PART HEIGHT GREATER THAN ZERO."
            OPTMSG(sMessage)
            txtHeight.Focus()
            Exit Sub
        End If

        If NullCheckSingle(txtHeight.Text) > 5 Then
            sMessage = "PLEASE ENTER A VALID HEIGHT THAT IS GREATER THAN ZERO AND LESS THAN OR EQUAL TO 5."
            OPTMSG(sMessage)
            txtHeight.Focus()
            Exit Sub
        End If

        If NullCheckSingle(txtDepth.Text) <= 0 Then
            sMessage = "PLEASE ENTER A VALID PART DEPTH GREATER THAN ZERO."
            OPTMSG(sMessage)
            txtDepth.Focus()
            Exit Sub
        End If

        If NullCheckSingle(txtDepth.Text) > 10 Then
            sMessage = "PLEASE ENTER A VALID DEPTH THAT IS GREATER THAN ZERO AND LESS THAN OR EQUAL TO 10."
            OPTMSG(sMessage)
            txtDepth.Focus()
            Exit Sub
        End If

        If NullCheckSingle(txtAngle.Text) < 44 Then
            sMessage = "PLEASE ENTER A VALID ANGLE BETWEEN 44 AND 136 DEGREES."
            OPTMSG(sMessage)
            txtAngle.Focus()
            Exit Sub
        End If


        If NullCheckSingle(txtAngle.Text) > 136 Then
            sMessage = "PLEASE ENTER A VALID ANGLE BETWEEN 44 AND 136 DEGREES."
            OPTMSG(sMessage)
            txtAngle.Focus()
            Exit Sub
        End If

        ' Load already disables the combo on machines without a bevel, but the combo still holds
        ' its text, so a BEVEL selection is checked against mBevel here.
        If cboCutType.Text.Trim.ToUpper = "BEVEL" And mBevel = -1 Then
            sMessage = "THE ORIENTATION CANNOT BE SET TO BEVEL BECAUSE THIS MACHINE DOES NOT HAVE A BEVEL."
            OPTMSG(sMessage)
            Exit Sub
        End If

        ' The form is disabled so nothing else can be pressed during the cut. The error path at
        ' LocalErr restores the form and the cursors.
        frmMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        FabRun.Oil = tsOil.Checked
        FabRun.PartHeight = NullCheckSingle(txtHeight.Text)
        FabRun.PartDepth = NullCheckSingle(txtDepth.Text)
        PartHeight = NullCheckSingle(txtHeight.Text)
        PartDepth = NullCheckSingle(txtDepth.Text)

        ' CutSteps is overwritten only by a positive value; a blank or zero entry keeps the
        ' earlier FabRun.CutSteps.
        If Val(txtCutSteps.Text) > 0 Then FabRun.CutSteps = Val(txtCutSteps.Text)

        ' One text box feeds all four globals. ExecuteCut uses SquareFeed for a 90° miter,
        ' MiterFeed for other miters and SawHeight for the upcut saw.
        SquareFeed = NullCheckSingle(txtFeed.Text)
        MiterFeed = NullCheckSingle(txtFeed.Text)
        BevelFeed = NullCheckSingle(txtFeed.Text)
        SawHeight = NullCheckSingle(txtFeed.Text)
        FabRun.CurrentPartLength = 0

        ' The pre-cut position is ToolIndex(mStroke) minus half the saw diameter, minus the larger
        ' of PartHeight and PusherArmHt, minus PreSawOffset. Example: index 20, SawDia 14,
        ' PusherArmHt 2, offset 0.5. A height of 1.5 gives 20-7-2-0.5 = 10.5, and a height of 3
        ' gives 9.5.
        If Not mStroke = -1 Then
            If PartHeight < PusherArmHt Then
                PreMiterPosition = ToolIndex(mStroke) - SawDia / 2 - PusherArmHt - PreSawOffset
            Else
                PreMiterPosition = ToolIndex(mStroke) - SawDia / 2 - PartHeight - PreSawOffset
            End If
        End If
        If Not TRAP_DOOR = -1 Then Yas1.TurnOffOutput(TRAP_DOOR)

        ' The rollers close first, then a 0.5 s pause, then the saw clamps, then 0.25 s before any
        ' motion.
        Yas1.TurnOnOutput(ROLL_S_IN)
        Yas1.TurnOnOutput(ROLL_S_OUT)
        Wait(0.5)
        Yas1.TurnOnOutput(CLAMP_SAW_IN)
        Yas1.TurnOnOutput(CLAMP_SAW_OUT)
        Yas1.TurnOnOutput(CLAMP_SAW)
        Wait(0.25)

        ' A bevel passes the typed angle. A miter passes the axis's current position, or 90
        ' without a miter axis, so ExecuteCut sees no angle change; the miter must be moved
        ' beforehand with btnMoveToAngle. The cleanup below runs whatever ExecuteCut returns.
        If cboCutType.Text.Trim.ToUpper = "BEVEL" Then
            ExecuteCut(NullCheckSingle(txtAngle.Text), "BEVEL")
            Yas1.TurnOffSaw()
        Else
            If Not mMiter = -1 Then
                cAngle = Yas1.SMPosition(mMiter)
            Else
                cAngle = 90
            End If
            ExecuteCut(cAngle)
            Yas1.TurnOffSaw()
        End If

        ' With Keep Clamps On checked, the clamps stay closed and the buttons keep their current
        ' colours.
        If Not chkKeepClampsOn.Checked Then
            Yas1.AllClampsOff()
            btnHSawIn.BackColor = Color.DimGray
            btnHSawOut.BackColor = Color.DimGray
            btnVSawIn.BackColor = Color.DimGray
            btnVSawOut.BackColor = Color.DimGray
        End If

        ' Dust, oil, the air knives and the saw are switched off after every cut that returns
        ' normally.
        Yas1.TurnOffOutput(DUST)
        Yas1.TurnOffOutput(DUST_BEVEL)
        Yas1.TurnOffOutput(DUST_MITER)
        Yas1.TurnOffOutput(OIL_Bevel)
        Yas1.TurnOffOutput(OIL_SAW)
        Yas1.TurnOffOutput(AIR_KNIFE)
        Yas1.TurnOffOutput(AIR_KNIFE_2)
        Yas1.StopAllOilers()
        Yas1.SAW_OFF()

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default

LocalErr:
        ' On the error path, only the form and the cursors are restored; the outputs switched on
        ' above are left as they are.
        If Not Err.Number = 0 Then
            SafelyDisplayError(Err.Description)
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Toggle pattern: Yas_ReadOutput refreshes Output_Array for this output, then the state is
    ''' inverted and the button coloured green for on and DimGray for off. The two H-saw buttons
    ''' also zero FabRun.CurrentPartLength, which the V-saw buttons do not.
    ''' </summary>
    Private Sub btnHSawIn_Click(sender As Object, e As EventArgs) Handles btnHSawIn.Click
        On Error GoTo LocalErr
        FabRun.CurrentPartLength = 0

        Yas1.Yas_ReadOutput(ROLL_S_IN)

        If Output_Array(ROLL_S_IN) Then
            btnHSawIn.BackColor = Color.DimGray
            Yas1.TurnOffOutput(ROLL_S_IN)
        Else
            btnHSawIn.BackColor = Color.Green
            Yas1.TurnOnOutput(ROLL_S_IN)
        End If
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub
    Private Sub btnHSawOut_Click(sender As Object, e As EventArgs) Handles btnHSawOut.Click
        On Error GoTo LocalErr
        FabRun.CurrentPartLength = 0

        Yas1.Yas_ReadOutput(ROLL_S_OUT)

        If Output_Array(ROLL_S_OUT) Then
            btnHSawOut.BackColor = Color.DimGray
            Yas1.TurnOffOutput(ROLL_S_OUT)
        Else
            btnHSawOut.BackColor = Color.Green
            Yas1.TurnOnOutput(ROLL_S_OUT)
        End If
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub
    Private Sub btnVSawIn_Click(sender As Object, e As EventArgs) Handles btnVSawIn.Click
        On Error GoTo LocalErr
        ' The button text set in Load decides between CLAMP_SAW_IN and CLAMP_SAW for both the read
        ' and the toggle.
        If btnVSawIn.Text = "V-SAW-IN" Then Yas1.Yas_ReadOutput(CLAMP_SAW_IN) Else Yas1.Yas_ReadOutput(CLAMP_SAW)

        If btnVSawIn.Text = "V-SAW-IN" Then
            If Output_Array(CLAMP_SAW_IN) Then
                btnVSawIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_SAW_IN)
            Else
                btnVSawIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_SAW_IN)
            End If
        Else
            If Output_Array(CLAMP_SAW) Then
                btnVSawIn.BackColor = Color.DimGray
                Yas1.TurnOffOutput(CLAMP_SAW)
            Else
                btnVSawIn.BackColor = Color.Green
                Yas1.TurnOnOutput(CLAMP_SAW)
            End If
        End If
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' This button is visible only when CLAMP_SAW_IN exists, as set in Load.
    ''' </summary>
    Private Sub btnVSawOut_Click(sender As Object, e As EventArgs) Handles btnVSawOut.Click
        On Error GoTo LocalErr
        Yas1.Yas_ReadOutput(CLAMP_SAW_OUT)

        If Output_Array(CLAMP_SAW_OUT) Then
            btnVSawOut.BackColor = Color.DimGray
            Yas1.TurnOffOutput(CLAMP_SAW_OUT)
        Else
            btnVSawOut.BackColor = Color.Green
            Yas1.TurnOnOutput(CLAMP_SAW_OUT)
        End If
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' Passes False to YasTriggerJog for SAW_MOTOR each time the form closes.
    ''' </summary>
    Private Sub frmCutTest_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error GoTo LocalErr
        Yas1.YasTriggerJog(SAW_MOTOR, False)
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)
    End Sub

    ''' <summary>
    ''' There is no declared return type, so the True/False results come back as Object. The result
    ''' is True only when the wait-and-cut loop exits normally. It is False on stop, on a v9700
    ''' bevel angle outside the accepted bands, on a failed move or saw routine, or on error.
    ''' Control moves by labels: MoveMiter or MoveBevel, then WaitAndCut.
    ''' </summary>
    Public Function ExecuteCut(ByVal CutAngle As Single, Optional ByVal Orientation As String = "MITER")
        On Error GoTo LocalErr
        Dim dBevelComp As Double

        If Orientation = "BEVEL" Then
            ' dBevelComp is used only to decide whether the bevel must move; the move itself uses
            ' CutAngle. On v9700: 120 gives 90-30 = 60, 60 gives 300, 180 stays 180, and 150
            ' returns False after the gate has already been lowered. Other models: 120 gives 300,
            ' and 60 stays 60.
            If RhinoVersion = RV.v9700 Or RhinoVersion = RV.v9700FS Then
                Yas1.MoveBevelGateDown()
                If CutAngle = 180 Or CutAngle = 360 Then
                    dBevelComp = CutAngle
                ElseIf CutAngle >= 90 And CutAngle <= 140 Then
                    dBevelComp = 90 - (CutAngle - 90)
                ElseIf CutAngle > 43 And CutAngle < 90 Then
                    dBevelComp = 360 - CutAngle
                Else
                    Return False
                End If
            Else
                If CutAngle = 180 Or CutAngle = 360 Then
                    dBevelComp = CutAngle
                Else
                    If CutAngle > 90 Then
                        dBevelComp = CutAngle + 180
                    Else
                        dBevelComp = CutAngle
                    End If
                End If
            End If
        End If

        ' A miter angle outside the axis limits is silently replaced by 90.
        If Not mMiter = -1 Then
            If Orientation = "MITER" And (CutAngle < MinDim(mMiter) Or CutAngle > MaxDim(mMiter)) Then
                CutAngle = 90
            End If
        End If

        Yas1.SaveOutputs()
        ' MoveMiter runs only for a non-bevel cut on a machine with a miter, and only when the
        ' axis is more than 0.05 off. Otherwise control goes to MoveBevel, which does nothing for
        ' a miter and falls through into WaitAndCut.
        If bHasMiter = True And Not Orientation = "BEVEL" And Abs(CutAngle - Yas1.SMPosition(mMiter)) > 0.05 Then
            GoTo MoveMiter
        Else
            GoTo MoveBevel
        End If

MoveMiter:
        ' A halted miter move clears the halt, resets the clamps and retries from MoveMiter,
        ' repeating for as long as halts keep arriving.
        If SystemHalt Then
            Yas1.ResetClamps()
            SystemHalt = False
        End If

        If bHasMiter Then
            Yas1.SMMove(CutAngle, mMiter)
        End If

        If Stop_Button(0) Then
            Return False
        ElseIf SystemHalt Then
            SystemHalt = False
            Yas1.ResetClamps()
            GoTo MoveMiter
        End If
        GoTo WaitAndCut
MoveBevel:
        ' The bevel turns only when it is more than 0.1 from dBevelComp. First the stroke goes to
        ' MinDim+0.125 and, if present, the bevel stroke to 0.125. A halt at either step restarts
        ' from MoveBevel.
        If Not mBevel = -1 And Orientation = "BEVEL" Then
            If Abs(dBevelComp - Yas1.YasReadPosition(mBevel)) > 0.1 Then

                Yas1.SMMove(MinDim(mStroke) + 0.125, mStroke)

                If Stop_Button(0) Then
                    Exit Function
                ElseIf SystemHalt Then
                    SystemHalt = False
                    GoTo MoveBevel
                ElseIf Not mBevelStroke = -1 Then
                    If Not Yas1.SMMove(0.125, mBevelStroke) Then
                        Return False
                    End If
                End If
                If Stop_Button(0) Then
                    Exit Function
                ElseIf SystemHalt Then
                    SystemHalt = False
                    GoTo MoveBevel
                End If

                If Not Yas1.SMBevelAngleMove(CutAngle) Then
                    Return False
                End If
            End If
        End If
WaitAndCut:
        ' Each pass re-checks halt and stop, waits for the axis to settle, verifies the angle and
        ' runs the saw. A halt after the saw routine resets the clamps and repeats the whole pass,
        ' including the cut.
        Do While True
            If SystemHalt Then
                Yas1.ResetClamps()
                SystemHalt = False
            End If

            If Stop_Button(0) = True Then
                Return False
            ElseIf SystemHalt Then
                Yas1.ResetClamps()
            Else
                Dim iCtr As Integer = 0
                If Demo = False And bHasMiter = True And Not mMiter = -1 And Not Orientation = "BEVEL" Then
                    ' Polls every 0.1 s. After 21 polls, about 2.1 s, it reissues the move once
                    ' and leaves the poll. iCtr is shared with the bevel poll, but only one of
                    ' them runs per call because the orientation differs.
                    Do While Abs(Yas1.SMPosition(mMiter) - CutAngle) > 0.1
                        Wait(0.1)
                        iCtr = iCtr + 1
                        If iCtr > 20 Then
                            Yas1.SMMove(CutAngle, mMiter)
                            If Stop_Button(0) Then
                                Exit Function
                            ElseIf SystemHalt Then
                                SystemHalt = False
                                GoTo WaitAndCut
                            Else
                                Exit Do
                            End If
                        End If
                    Loop
                End If
                If Demo = False And Not mBevel = -1 And Orientation = "BEVEL" Then
                    ' The bevel settle compares SMPosition(mBevel) with CutAngle, not with
                    ' dBevelComp.
                    Do While Abs(Yas1.SMPosition(mBevel) - CutAngle) > 0.1
                        Wait(0.1)
                        iCtr = iCtr + 1
                        If iCtr > 20 Then
                            If Not Yas1.SMBevelAngleMove(CutAngle) Then
                                Return False
                            Else
                                Exit Do
                            End If
                        End If
                    Loop
                End If

                ' These loops act as single checks. Any remaining error over 0.1 shows a message,
                ' sets Stop_Button(0) and aborts.
                If Demo = False And bHasMiter = True And Not mMiter = -1 And Not Orientation = "BEVEL" Then
                    Do While Abs(Yas1.SMPosition(mMiter) - CutAngle) > 0.1
                        Dim sMessage As String = "COULD NOT GET TO CORRECT ANGLE"
                        OPTMSG(sMessage)
                        Stop_Button(0) = True
                        Return False
                    Loop
                End If
                If Demo = False And Not mBevel = -1 And Orientation = "BEVEL" Then
                    Do While Abs(Yas1.SMPosition(mBevel) - CutAngle) > 0.1
                        Dim sMessage As String = "COULD NOT GET TO CORRECT ANGLE"
                        OPTMSG(sMessage)
                        Stop_Button(0) = True
                        Return False
                    Loop
                End If

                ' Rhino Pusher and Stop models skip the saw routine entirely. Otherwise the saw
                ' call depends on the machine: miter machines use SquareFeed at 90° and MiterFeed
                ' at other angles, the bevel uses fixed parameters, and machines without a miter
                ' use the upcut saw only when SAW_EXTEND exists. If no branch applies, bLRESULT
                ' stays True.
                If Not RhinoVersion = RV.vRhinoPusher_1 And Not RhinoVersion = RV.vRhinoStop_1 And Not RhinoVersion = RV.vRhinoPusher_2 And Not RhinoVersion = RV.vRhinoStop_2 Then
                    Dim bLRESULT As Boolean = True
                    If bHasMiter Then
                        If Orientation = "MITER" Then
                            If CutAngle = 90 Then
                                bLRESULT = Yas1.RunMiterSaw(PreMiterPosition, SquareFeed)
                            Else
                                bLRESULT = Yas1.RunMiterSaw(PreMiterPosition, MiterFeed)
                            End If
                        ElseIf Orientation = "BEVEL" Then
                            If Not mBevel = -1 Then
                                bLRESULT = Yas1.RunBevelSaw(300, 20, 3000, 0.65, 0.75, True, CutAngle)
                            End If
                        End If
                    Else
                        If Not SAW_EXTEND = -1 Then
                            bLRESULT = Yas1.RunUpcutSaw(SawHeight)
                        End If
                    End If

                    ' A failed saw routine also sets the stop flag so that callers checking
                    ' Stop_Button see it.
                    If Not bLRESULT Then
                        Stop_Button(0) = True
                        Return False
                    ElseIf Stop_Button(0) Or Not bLRESULT Then
                        Return False
                    ElseIf SystemHalt Then
                        Yas1.ResetClamps()
                    Else
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop
        Return True
' An error is reported and the function returns False.
LocalErr:
        If Not Err.Number = 0 Then SafelyDisplayError(Err.Description)

        Return False
    End Function
End Class
