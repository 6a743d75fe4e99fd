''' <summary>
''' Runs a demonstration sequence and a park/unpark routine for a robot and its slide axes, and
''' shows a machine image chosen by model number. The Start/Stop button's own text is the demo
''' state. Click handlers disable the control and show a wait cursor while a sequence runs. Starting
''' the demo primes axis 24, parks the slides, then configures the robot and raises demo mode. Two
''' flag fields pass stop results from helper routines back to their callers, and a 250 ms timer
''' copies two robot status bits onto error labels.
''' </summary>
Public Class ctlShowDemo

    ''' <summary>
    ''' Set True before ParkSlidesForRobot and cleared by it only after its last move, so if it is
    ''' still True afterwards the slide sequence was stopped early and the demo must not start.
    ''' </summary>
    Private bCancelDemo As Boolean
    ''' <summary>
    ''' Set by MoveToNextPosition when its wait ends on the stop button; ParkUnpark checks it after
    ''' each move to skip the remaining positions.
    ''' </summary>
    Private bMoveStopped As Boolean

    Private Sub ctlShowDemo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Enabled = True

        CurctlShowDemo = Me

        LoadScreen()

        ' Starts in the idle state; btnStartDemo_Click compares against this exact text to choose
        ' between start and stop.
        Me.btnStartDemo.BackColor = Color.Green
        Me.btnStartDemo.Text = "START DEMO"
        ' Timer1_Tick polls robot status every 250 ms to update the error labels.
        Me.Timer1.Interval = 250
        Me.Timer1.Enabled = True
    End Sub

    Private Sub btnStartDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartDemo.Click
        Dim bOK As Boolean

        On Error GoTo ErrorHandler

        ' The control stays disabled for the whole sequence, and every exit path below re-enables
        ' it and restores the cursor.
        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The button text is the only demo state: "START DEMO" runs the start sequence, and any
        ' other text switches demo mode off.
        If Me.btnStartDemo.Text = "START DEMO" Then
            Dim iiAID As Integer = 24       'all sigma7 robots in demo
            Const FLT_Wait_Value As Single = 0.1
            Const FLT_Wait_Value1 As Single = 0.25

            ' The servo is switched off first and every motion trigger (set-home, jog, absolute,
            ' relative, torque) is dropped, so each starts low before the servo comes back on.
            bOK = Yas1.YasServoON(iiAID, False)

            CALTENIX.Wait(FLT_Wait_Value)
            bOK = Yas1.YasControlSigma7.xWriteMotionTriggerSetHome(iiAID, False)
            bOK = Yas1.YasTriggerJog(iiAID, False)
            bOK = Yas1.YasTriggerAbsoluteState(iiAID, False)
            bOK = Yas1.YasTriggerRelativeState(iiAID, False)
            bOK = Yas1.YasTriggerTorque(iiAID, False)

            CALTENIX.Wait(FLT_Wait_Value1)

            ' The servo is turned back on with a torque limit of 75 before any move is commanded.
            bOK = Yas1.YasServoON(iiAID, True)
            bOK = Yas1.YasSetTorqueLimit(iiAID, 75)

            'Setup the MoveAbsolutePosition
            Yas1.YasControlSigma7.xWriteMotionTriggerAbsolute(iiAID, False)
            Yas1.YasControlSigma7.xWriteMotionSetAccelerationsAbsolute(iiAID, 90)
            Yas1.YasControlSigma7.xWriteMotionSetVelocityAbsolute(iiAID, 90)
            Yas1.YasControlSigma7.xWriteMotionSetAbsolutePosition(iiAID, 0.5)
            ' The trigger was driven low before acceleration 90, velocity 90 and target 0.5 were
            ' written, so raising it here starts the absolute move with those values.
            Yas1.YasControlSigma7.xWriteMotionTriggerAbsolute(iiAID)
            Yas1.SMStop(0, False)

            ' This exit skips the common cleanup at the end, so it restores the control and cursor
            ' itself.
            If Stop_Button(0) = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Preset to True so that an early return from ParkSlidesForRobot on the stop button
            ' leaves it True; only a complete slide sequence clears it.
            bCancelDemo = True
            Call ParkSlidesForRobot()
            If bCancelDemo = True Then
                Me.Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If

            bOK = Yas1.YasControlSigma7.xWriteRobotAccel(100)
            bOK = Yas1.YasControlSigma7.xWriteRobotSpeed(CType(Robot_Speed, Single))
            bOK = Yas1.YasControlSigma7.xWriteUseHSK(True)
            bOK = Yas1.YasControlSigma7.xWriteRobotEnableAutoHSKControls(True)
            bOK = Yas1.YasControlSigma7.xWriteRobotSelectGripperOrientation(True)
            bOK = Yas1.YasControlSigma7.xWriteRobotSelectGripper(True)

            ' Demo mode is written False, then True after a short wait, so the bit goes low then
            ' high even if it was left high.
            bOK = Yas1.YasControlSigma7.xWriteRobotEnableDemoMode(False, True)
            CALTENIX.Wait(FLT_Wait_Value)
            Yas1.YasControlSigma7.xWriteRobotEnableDemoMode(True, True)
            ' The button flips to the red STOP state, which routes the next click to the Else
            ' branch.
            bCancelDemo = False
            Me.btnStartDemo.BackColor = Color.Red
            Me.btnStartDemo.Text = "STOP DEMO"
        Else
            ' Stopping only drops demo mode; servo settings and slide positions from the start
            ' path stay as they are.
            Yas1.YasControlSigma7.xWriteRobotEnableDemoMode(False, False)
            Me.btnStartDemo.BackColor = Color.Green
            Me.btnStartDemo.Text = "START DEMO"
        End If

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        ' Any runtime error in either branch lands here, and the control is re-enabled so the
        ' screen does not stay locked.
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub


    Private Sub btnParkRobot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParkRobot.Click
        On Error GoTo ErrorHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Errors inside ParkUnpark are reported there and it returns normally, so the next lines
        ' still restore the control.
        ParkRobot()
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub ParkRobot()
        ' Parking visits positions 40 to 43 in ascending order; UnParkRobot visits the same four
        ' in reverse.
        Call ParkUnpark(40, 41, 42, 43)
    End Sub

    Private Sub ParkSlidesForRobot()

        ' Each slide move is preceded by a stop-button check. On stop, the routine re-enables the
        ' control and returns without clearing bCancelDemo, which is how btnStartDemo_Click learns
        ' the sequence was cut short.
        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Axes move one at a time in this fixed order: the three T axes, the three Back axes, then
        ' BZ, BX and BY.
        Yas1.SMMove(16, mTX, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 8, mTY, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 8, mTZ, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 2, mBackX, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(7.75, mBackY, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 8, mBackZ, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 8, mBZ, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' BX is the only axis sent to its home position instead of to a given value.
        Yas1.SMMoveAxisToHomePosition(mBX, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        Yas1.SMMove(1 / 8, mBY, False, False, 0, False, False, 0)

        If Stop_Button(0) = True Then
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Reached only when every check has passed, which signals a complete slide sequence to
        ' btnStartDemo_Click.
        bCancelDemo = False
    End Sub

    Private Sub ParkUnpark(ByVal vii_Location1 As Integer, ByVal vii_Location2 As Integer, ByVal vii_Location3 As Integer, ByVal vii_Location4 As Integer)
        On Error GoTo ErrorHandler

        ' Writes the motion setup and clears demo mode, the tool bits and the move bit before the
        ' status wait and the first position.
        Yas1.YasControlSigma7.xWriteRobotAccel(100)
        Yas1.YasControlSigma7.xWriteRobotSpeed(CType(Robot_Speed, Single))

        Yas1.YasControlSigma7.xWriteUseHSK(True)
        Yas1.YasControlSigma7.xWriteRobotEnableAutoHSKControls(True)
        Yas1.YasControlSigma7.xWriteRobotEnableDemoMode(False, False)

        Yas1.YasControlSigma7.xWriteRobotPickAndPlaceTool(False)
        Yas1.YasControlSigma7.xWriteRobotPlaceTool(False)
        Yas1.YasControlSigma7.xWriteRobotPickTool(False)
        Yas1.YasControlSigma7.xWriteRobotMoveToPosition(False, False)

        'Wait for robot to be ready
        If WaitForRobotToContinue(27) = False Then
            ' The stop button ended the wait on mask 27 (bits 1, 2, 8 and 16), so no position is
            ' visited and nothing is shown.
            Exit Sub
        End If

        ' Each move returns once status bit 2 clears or the stop button fires; bMoveStopped tells
        ' the two apart, and the remaining positions are skipped on stop.
        Call MoveToNextPosition(vii_Location1)
        If bMoveStopped = True Then Exit Sub

        Call MoveToNextPosition(vii_Location2)
        If bMoveStopped = True Then Exit Sub

        Call MoveToNextPosition(vii_Location3)
        If bMoveStopped = True Then Exit Sub

        ' No check follows the last move because the routine ends either way.
        Call MoveToNextPosition(vii_Location4)

        Exit Sub

ErrorHandler:
        ' Errors are only reported here; the calling click handler re-enables the control after
        ' this returns.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Polls until every status bit in the mask reads zero and then returns True, or returns False
    ''' as soon as Stop_Button(0) is active; there is no time limit. Example with mask 2: status 18
    ''' gives 18 And 2 = 2, so the wait goes on, while status 16 gives 0 and returns True even
    ''' though bit 16 is set.
    ''' </summary>
    Private Function WaitForRobotToContinue(ByVal vii_WaitBCD As Integer) As Boolean
        Dim iBits As Integer
        Const FLT_Wait_Value As Single = 0.032

        iBits = Yas1.YasControlSigma7.xReadRobotStatus
        iBits = iBits And vii_WaitBCD    'only interested in reaching position or error

        ' If the masked bits are already zero, the body never runs and the result is True without
        ' any stop-button check.
        Do While iBits > 0
            Yas1.SMStop(0, False)

            If Stop_Button(0) = True Then
                Return False
            End If

            CALTENIX.Wait(FLT_Wait_Value)
            iBits = Yas1.YasControlSigma7.xReadRobotStatus
            iBits = iBits And vii_WaitBCD    'only interested in reaching position or error
        Loop

        Return True
    End Function

    ''' <summary>
    ''' The parameter is Short, and ParkUnpark passes Integer positions 40 to 43, which narrow
    ''' implicitly.
    ''' </summary>
    Private Sub MoveToNextPosition(ByVal vii_WhichLocation As Short)
        Const FLT_Wait_Value As Single = 0.05
        Const FLT_Wait_Value2 As Single = 0.15

        ' Reset first so a stop from an earlier move does not abort this one.
        bMoveStopped = False

        ' The move bit goes low, the position is selected, and the bit is raised after a pause, so
        ' the new request carries the new position.
        Yas1.YasControlSigma7.xWriteRobotMoveToPosition(False, False)
        Yas1.YasControlSigma7.xWriteRobotSelectPositionToMoveTo(vii_WhichLocation)

        CALTENIX.Wait(FLT_Wait_Value)

        Yas1.YasControlSigma7.xWriteRobotMoveToPosition(True, False)

        CALTENIX.Wait(FLT_Wait_Value2)

        If WaitForRobotToContinue(2) = False Then
            ' The move bit is left high on stop; only a completed wait drops it below.
            bMoveStopped = True
            MessageBox.Show("WaitForRobotToContinue ended on e-stop")
            Exit Sub
        End If

        ' Drops the move request once bit 2 is clear, so the next call starts from a low bit.
        Yas1.YasControlSigma7.xWriteRobotMoveToPosition(False, False)
    End Sub

    Private Sub UnParkRobot()
        ' Uses the same positions as ParkRobot in reverse, 43 down to 40.
        Call ParkUnpark(43, 42, 41, 40)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        On Error GoTo ErrorHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub


    Public Sub LoadScreen()
        On Error GoTo ErrorHandler

        ' Chooses the image by CInt(RhinoVersion); several values share one image, and a value
        ' with no Case keeps whatever image PictureBox1 already shows.
        Select Case CInt(RhinoVersion)
            Case 29
                PictureBox1.Image = My.Resources.TELNEDEX_3_0_1450

            Case 12, 35            '1400 FAMILY IMAGE
                PictureBox1.Image = My.Resources.Rhino_1400_10_18

            Case 10, 21
                PictureBox1.Image = My.Resources.Rhino_1100_10_18

            Case 6, 7, 8, 20
                PictureBox1.Image = My.Resources.Rhino_900_10_18

            Case 3, 4, 5
                PictureBox1.Image = My.Resources.Rhino_600_10_18

            Case 1, 22
                PictureBox1.Image = My.Resources.Rhino_545_10_18

            Case 0, 26, 30
                PictureBox1.Image = My.Resources.Rhino_145_10_18

            Case 9
                PictureBox1.Image = My.Resources.Rhino_950_10_18

            Case 11
                PictureBox1.Image = My.Resources.Rhino_1150_10_18

            Case 17, 19
                PictureBox1.Image = My.Resources.Rhino_100_10_18

            Case 13, 15
                PictureBox1.Image = My.Resources.Rhino_Stop_10_18

            Case 14, 16
                PictureBox1.Image = My.Resources.RHINO_PUSHER_RHINO_PUSHER

            Case 18
                PictureBox1.Image = My.Resources.Rhino_1350_10_18

            Case 28
                PictureBox1.Image = My.Resources.TELNEDEX_3_0_1650__DMP_

            Case 24
                PictureBox1.Image = My.Resources.TELNEDEX_1250_22IN

            Case 25, 41
                PictureBox1.Image = My.Resources.TELNEDEX_DOORFAB_30IN

            Case 27
                PictureBox1.Image = My.Resources.TELNEDEX_245__DMP_

            Case 32
                PictureBox1.Image = My.Resources.TELNEDEX_645

            Case 31
                PictureBox1.Image = My.Resources.TELNEDEX_214__DMP_

            Case 33, 40
                PictureBox1.Image = My.Resources.TELNEDEX9600

            Case 34, 37
                PictureBox1.Image = My.Resources.TELNEDEX9700

            Case 38
                PictureBox1.Image = My.Resources.TELNEDEX_345
        End Select

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub


    Private Sub btnUnParkRobot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnParkRobot.Click
        On Error GoTo ErrorHandler

        frmMain.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        UnParkRobot()
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim iBits As Integer
        Dim bOK As Boolean

        ' Bit 16 (&H10) drives the connection-error label and bit 4 drives the robot-error label,
        ' each shown only while its bit is set; for example, status 20 shows both.
        iBits = Yas1.YasControlSigma7.xReadRobotStatus
        bOK = iBits And &H0

        '16 - Robot connection error
        lblRobotConnectionError.Visible = (iBits And &H10) > 0

        '4 - Robot error
        lblRobotError.Visible = (iBits And &H4) > 0

    End Sub

    Private Sub btnMoveSlides_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveSlides.Click
        ' Runs the slide sequence directly, without the wait cursor or the disabling the other
        ' buttons apply; on stop, ParkSlidesForRobot still enables the control and resets the
        ' cursor.
        Call ParkSlidesForRobot()
    End Sub


End Class
