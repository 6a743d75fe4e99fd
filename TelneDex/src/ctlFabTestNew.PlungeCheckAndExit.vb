' Checks whether each drill row can be reached within an axis's travel limits, copies the form's
' per-axis tool settings into the shared tool array, stops the machine on emergency stop, and
' handles grid clipboard keys and navigation. CheckMinMaxPlunge reads the tool and chuck entries
' for axes 1 to 4 that SetToolsTemp fills, so those must be current before a check. GoToEstop
' clears bFabRunning and aborts and empties FabThreads, state shared with the running fabrication.
Imports System.Threading

Partial Public Class ctlFabTestNew
    Inherits TelneDex.BaseUC


    ''' <summary>
    ''' Returns "GOOD" when the row is reachable or needs no check, otherwise a message naming the
    ''' limit broken; a runtime error returns its description, which is never "GOOD".
    ''' </summary>
    Private Function CheckMinMaxPlunge(drv As DataRowView) As String

        On Error GoTo VBRigErrorHandler


        Dim StartPos As Double
        Dim Axis As Integer
        Dim MinMaxPOS As Integer
        Dim Depth As Double
        Dim EndPos As Double
        Dim PlungePos As Double

        ' Location picks the axis (1 top, 2 bottom, 3 front, 4 back), the position column to start
        ' from and the motor index used for the limits; MITER and BEVEL rows skip the check.
        Select Case drv("Location").ToString

            Case "TOP"
                Axis = 1
                StartPos = drv("ZPosition")
                MinMaxPOS = mTZ
            Case "BOTTOM"
                Axis = 2
                StartPos = drv("ZPosition")
                MinMaxPOS = mBZ
            Case "FRONT"
                Axis = 3
                StartPos = drv("XPosition")
                MinMaxPOS = mFX
            Case "BACK"
                Axis = 4
                StartPos = drv("XPosition")
                MinMaxPOS = mBackX

            Case "MITER", "BEVEL"
                Return "GOOD"

        End Select


        ' A motor index of -1 skips the limit check.
        If MinMaxPOS = -1 Then
            Return "GOOD"
        End If

        Depth = Val(drv("DrillDepth"))

        ' For a countersink the depth is turned into plunge distance: step length plus the radial
        ' excess over the drill diameter divided by tan of half the angle (degrees to radians).
        ' Example: depth 20, DrillDia 10, CSAngle 90, StepLen 5 gives 5 + 5 / tan(45°) = 10.
        If drv("Type") = "CTSK" And tool(Axis).CSAngle > 0 Then
            Depth = tool(Axis).StepLen + ((Depth - tool(Axis).DrillDia) / 2) / (Math.Tan(tool(Axis).CSAngle / 2 * 0.017453277777777776))
        Else
            Depth = Val(drv("DrillDepth"))
        End If


        ' EndPos is where the bit starts on this axis: tool index less drill length, pre-drill
        ' offset and chuck Dim2, with StartPos added on bottom and back and subtracted on top and
        ' front; a shared front drill on the front motor adds these lengths instead.
        If (drv("Location").ToString = "BOTTOM" Or drv("Location").ToString = "BACK") Then
            EndPos = ToolIndex(MinMaxPOS) - tool(Axis).DrillLen - PreDrillOffset - chuck(Axis).Dim2 + StartPos
        ElseIf bHasSharedFrontDrill AndAlso MinMaxPOS = mFX Then
            EndPos = ToolIndex(MinMaxPOS) + tool(Axis).DrillLen + PreDrillOffset + StartPos + chuck(Axis).Dim2
        Else
            'if we get here, we are either a top shoe or a front shoe face
            EndPos = ToolIndex(MinMaxPOS) - tool(Axis).DrillLen - PreDrillOffset - StartPos - chuck(Axis).Dim2
        End If

        ' PlungePos is EndPos moved by pre-drill offset plus depth, downward for a shared front
        ' drill and upward otherwise.
        If bHasSharedFrontDrill AndAlso MinMaxPOS = mFX Then
            PlungePos = EndPos - PreDrillOffset - Depth 'sees if this is a through drill into the spindle
        Else
            PlungePos = EndPos + PreDrillOffset + Depth 'sees if this is a through drill into the spindle
        End If


        ' The start is checked against the lower limit before the stop is checked against the
        ' upper limit, so only the first failure is reported.
        If EndPos < MinDim(MinMaxPOS) Then
            Return drv("Location").ToString & ": A " & drv("Type") & " CANNOT BE REACHED. THE START POSITION IS TOO SMALL: " & NullCheckNum(EndPos, 3) & ". MUST BE GREATER THAN: " & MinDim(MinMaxPOS) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A SHORTER BIT OR HAVE A SMALLER PRE DRILL OFFSET"
        End If


        If PlungePos > MaxDim(MinMaxPOS) Then
            Return drv("Location").ToString & ": A " & drv("Type") & " CANNOT BE REACHED. THE STOP POSITION IS TOO LARGE: " & NullCheckNum(PlungePos, 3) & ". MUST BE LESS THAN: " & MaxDim(MinMaxPOS) & ". CHECK THE DATA FIRST, THEN SEE IF YOU CAN USE A LONGER BIT."
        End If

        Return "GOOD"



VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Return Err.Description


    End Function

    ''' <summary>
    ''' GetFabData loads each axis from its selected tool and chuck first; the typed values are
    ''' assigned afterwards so they override those fields, and Val turns non-numeric text into 0.
    ''' </summary>
    Private Sub SetToolsTemp()
        Call GetFabData(cboToolTop.Text, 1, cboChuckTOP.Text)
        Call GetFabData(cboToolBottom.Text, 2, cboChuckBottom.Text)
        Call GetFabData(cboToolFront.Text, 3, cboChuckFront.Text)
        Call GetFabData(cboToolBack.Text, 4, cboChuckBack.Text)

        tool(1).DrillDia = Val(txtDIATOP.Text)
        tool(1).DrillLen = Val(txtLengthTOP.Text)
        tool(1).DrillRPM = Val(txtRPMTop.Text)
        tool(1).StepRPM = Val(txtStepRPMTop.Text)
        tool(1).DrillFeed = Val(txtFeedTop.Text)
        tool(1).StepFeed = Val(txtStepFeedTop.Text)

        tool(2).DrillDia = Val(txtDiaBottom.Text)
        tool(2).DrillLen = Val(txtLengthBottom.Text)
        tool(2).DrillRPM = Val(txtRPMBottom.Text)
        tool(2).StepRPM = Val(txtStepRPMBottom.Text)
        tool(2).DrillFeed = Val(txtFeedBottom.Text)
        tool(2).StepFeed = Val(txtStepFeedBottom.Text)

        tool(3).DrillDia = Val(txtDiaFront.Text)
        tool(3).DrillLen = Val(txtLengthFront.Text)
        tool(3).DrillRPM = Val(txtRPMFront.Text)
        tool(3).StepRPM = Val(txtStepRPMFront.Text)
        tool(3).DrillFeed = Val(txtFeedFront.Text)
        tool(3).StepFeed = Val(txtStepFeedFront.Text)

        tool(4).DrillDia = Val(txtDiaBack.Text)
        tool(4).DrillLen = Val(txtLengthBack.Text)
        tool(4).DrillRPM = Val(txtRPMBack.Text)
        tool(4).StepRPM = Val(txtStepRPMBack.Text)
        tool(4).DrillFeed = Val(txtFeedBack.Text)
        tool(4).StepFeed = Val(txtStepFeedBack.Text)

    End Sub

    Private Sub GoToEstop()
        ' Any failure is shown by the handler and the remaining steps still run, including thread
        ' abort, the motion log and turning off DUST.
        On Error GoTo VBRigErrorHandler

        ' Saw and bevel jogs and the yellow light are stopped before drills and clamps are
        ' released.
        Call Yas1.YasTriggerJog(SAW_MOTOR, False)
        Call Yas1.YasTriggerJog(mBevelDrive, False)
        Call Yas1.TurnOffOutput(YELLOW_LIGHT)

        Call Yas1.AllDrillsOff(False)
        Call Yas1.AllClampsOff()
        bFabRunning = False
        Dim i As Integer
        ' Each fabrication thread is aborted, then the list is cleared so a later run starts
        ' empty.
        For i = 0 To FabThreads.Count - 1
            FabThreads(i).Abort()
        Next
        FabThreads.Clear()
        If bMotionLog = True Then Call SaveMotionLog()

        AUTO_LOADER_LOADED = False
        ' The loaded flag ends up equal to whether the loader is switched on.
        If LOADER_TURNED_ON Then AUTO_LOADER_LOADED = True
        Yas1.TurnOffOutput(DUST)
        ' Keeps the normal path out of the handler.
        Exit Sub
VBRigErrorHandler:
        SafelyDisplayError(Err.Description, "")
        ' Resume Next continues with the statement after the one that failed.
        Resume Next
    End Sub
    Private Sub btnCutTest_Click(sender As Object, e As EventArgs) Handles btnCutTest.Click
        frmCutTest.ShowDialog()
    End Sub

    ''' <summary>
    ''' Ctrl+C, Ctrl+X and Ctrl+V act on fg1 only when it is the active control; the key still goes
    ''' on to the base handler, whose result is returned.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = (Keys.C Or Keys.Control) Then
            Dim sCurControl As String
            sCurControl = Me.ActiveControl.Name()
            If sCurControl = "fg1" Then fg1.Copy()
        End If
        If keyData = (Keys.X Or Keys.Control) Then
            Dim sCurControl As String
            sCurControl = Me.ActiveControl.Name()
            If sCurControl = "fg1" Then fg1.Cut()
        End If
        If keyData = (Keys.V Or Keys.Control) Then


            Dim sCurControl As String
            sCurControl = Me.ActiveControl.Name()
            If sCurControl = "fg1" Then
                ' Moves the selection to column 0 of the current row so the pasted data starts
                ' there.
                fg1.Select(fg1.Row, 0)
                fg1.Paste()

            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        ' Exit returns to the machine setup menu screen.
        ShowScreen(ShowScreenTypes.MachineSetupMenu, True, False, True)

    End Sub
End Class
