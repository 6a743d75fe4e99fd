' Runs a fixture-based calibration of the machine's drill heads when the start button is clicked.
' First it switches off every listed output, homes each configured axis and has the pusher touch
' the loaded fixture; that touch position is kept and used later for every head. Then, for each of
' up to four heads (top, front, bottom, back), it loads a pin tool, moves the head near the
' fixture and touches off along each of the head's three axes. Each found position goes into
' NewCalibrationPositions, and the matching text box shows the difference from the value recorded
' before. The form stays disabled with a wait cursor throughout. Stop_Button(0) ends the run,
' while a set SystemHalt flag is cleared and the interrupted phase is repeated.
Option Strict Off
Option Explicit On
Partial Public Class frmCalibrateUsingFixture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control moves by labels rather than nested blocks. LoopTop restarts the homing and
    ''' fixture-tap pass, RetryStep repeats the current head from its tool load, NextStep moves on
    ''' to the next head, ExitSub restores the form, and EH handles runtime errors. Any edit that
    ''' moves a label changes which work is repeated.
    ''' </summary>
    Private Sub btnStartCalibration_Click(sender As Object, e As EventArgs) Handles btnStartCalibration.Click
        ' Any runtime error from here on jumps to EH, which shows the error and re-enables the
        ' form and cursor.
        On Error GoTo EH
        Dim BeginningFixtureY As Single
        Dim Material_Thickness As Single
        Dim DistanceFromPusherTotemplate As Single
        Dim DistanceFromToolToEdgeOfPartY As Single
        Dim DistanceFromToolToEdgeOfPartX As Single
        Dim i As Integer

        Dim DrillDepth As Single
        ' The wait cursor and disabled form block a second click during motion. Each exit path
        ' below sets both back, so a new early exit must do the same.
        frmMain.Cursor = Cursors.WaitCursor : Me.Enabled = False

        Dim SawDepth As Single

        Dim TapPos As Single
        Dim OriginalDim1 As Single
        Dim OriginalDim2 As Single
        Dim OverAllDim2 As Single
        Dim OverallDim1 As Single
        Dim TapPosition1 As Single
        Dim TapPosition2 As Single

        Dim SandDrop As Single
        Dim YPosition As Single

        Dim YBarJob1 As Single
        Dim YBarJob2 As Single
        Dim Differnce As Single
        Dim mCycleTime As Single
        Dim strangejob As Boolean
        ' These fixed sizes feed the OverallDim and Material_Thickness values of each head. For
        ' example, the front and back heads use OriginalDim1 / 2 = 0.5 as their Z offset, and the
        ' front X tap uses OverallDim1 = OriginalDim2 = 2.
        OriginalDim1 = 1
        OriginalDim2 = 2
        ' Clears any halt left over from an earlier run, so the first SystemHalt check below does
        ' not restart the pass on its own.
        SystemHalt = False

        ' The pusher is sent to Backup - 16 once, before the homing loop begins.
        OPTMSG("PUSHER WILL MOVE OUTSIDE FAB AREA", False)
        Yas1.SMMove(Backup - 16, mPusher, False, False, 0, False, False, 0)
        ' Each pass of this loop switches outputs off, homes the axes, clamps the fixture and taps
        ' it with the pusher. A SystemHalt seen anywhere in the pass jumps to LoopTop, which sits
        ' just before Loop, so the whole pass runs again from the outputs-off step. Only a pass
        ' that gets through the pusher retraction reaches Exit Do.
        Do
            Yas1.TurnOffOutput(OIL_FNT)
            Yas1.TurnOffOutput(OIL_TOP)
            Yas1.TurnOffOutput(OIL_BTM)

            Yas1.TurnOffOutput(DUST)

            Yas1.TurnOffOutput(PLUNGER)
            Yas1.TurnOffOutput(OIL_SAW)
            Yas1.TurnOffOutput(CLAMP_F_IN)
            Yas1.TurnOffOutput(CLAMP_F_OUT)
            Yas1.TurnOffOutput(CLAMP_F_IN_S)
            Yas1.TurnOffOutput(CLAMP_F_OUT_S)
            Yas1.TurnOffOutput(CLAMP_SAW)
            Yas1.TurnOffOutput(YELLOW_LIGHT)
            Yas1.TurnOffOutput(GREEN_LIGHT)
            Yas1.TurnOffOutput(ROLL_F_IN)
            Yas1.TurnOffOutput(ROLL_S_OUT)
            Yas1.ConveyorOff()
            Yas1.AllDrillsOff(False)
            Yas1.AllClampsOff()

            ' Half a second passes between switching everything off and the first homing move.
            Wait(0.5)

            ' NoHome is declared inside the loop, so it is reset to False on every pass and the
            ' same variable goes to every SMHome call.
            Dim NoHome As Boolean

            NoHome = False
            ' The back head's axes are homed only when mBackX is configured, that is not -1. They
            ' go in the order Z, X, Y. The top and bottom heads also home Z first.
            If mBackX <> -1 Then

                Yas1.SMHome(mBackZ, NoHome)
                ' The same pair of checks follows every homing move. Stop_Button(0) leaves the
                ' handler at once, restoring the form without calling Halt_ALL_Runs. SystemHalt
                ' clears the flag and restarts the loop pass.
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
                Yas1.SMHome(mBackX, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
                Yas1.SMHome(mBackY, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
            End If

            ' The top head homes Z, then X. Its Y is homed only if mTY is configured.
            Yas1.SMHome(mTZ, NoHome)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo LoopTop
            End If
            Yas1.SMHome(mTX, NoHome)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo LoopTop
            End If

            If mTY <> -1 Then
                Yas1.SMHome(mTY, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
            End If

            ' The bottom head follows the same order as the top: Z, X, then Y only when mBY is not
            ' -1.
            Yas1.SMHome(mBZ, NoHome)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo LoopTop
            End If
            Yas1.SMHome(mBX, NoHome)
            If Stop_Button(0) Then
                Enabled = True
                frmMain.Cursor = Cursors.Default
                Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo LoopTop
            End If

            If mBY <> -1 Then
                Yas1.SMHome(mBY, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default : Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
            End If

            ' A front head with its own axes homes X, Z and Y. This block and the next are
            ' exclusive because of the bHasSharedFrontDrill test, and both need mFX to be
            ' configured.
            If mFX <> -1 AndAlso Not bHasSharedFrontDrill Then

                Yas1.SMHome(mFX, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default : Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If

                Yas1.SMHome(mFZ, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default : Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If

                Yas1.SMHome(mFY, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default : Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If
            End If

            ' With a shared front drill only the front Z axis is homed here.
            If mFX <> -1 AndAlso bHasSharedFrontDrill Then

                Yas1.SMHome(mFZ, NoHome)
                If Stop_Button(0) Then
                    Enabled = True
                    frmMain.Cursor = Cursors.Default : Exit Sub
                End If
                If SystemHalt = True Then
                    SystemHalt = False
                    GoTo LoopTop
                End If

            End If

            ' After this prompt the rollers and clutches are set. The clutch values stay low for
            ' the pusher's fixture tap and are raised after it.
            OPTMSG("LOAD FIXTURE AND PINS PRESS OK", False)


            Yas1.TurnOnOutput(ROLL_F_IN)
            Yas1.TurnOnOutput(ROLL_F_OUT)
            Wait(1)
            Yas1.Yas_SetAnalog_value(HORIZ_CLUTCH, 10)
            Wait(0.25)
            Yas1.Yas_SetAnalog_value(POLY_CLUTCH, 1)
            Wait(0.25)


CalibratechuckFirst:

            lblStatus.Text = "TAPPING FIXTURE"

            ' The pusher creeps toward the fixture and the touch position is read back from
            ' BeginningFixtureY. A stop here calls Halt_ALL_Runs. A SystemHalt here leaves the
            ' handler through ExitSub instead of restarting the loop.
            Yas1.SMFindPartForCalibration(mPusher, 0.5, BeginningFixtureY, -20, False, 13)
            If Stop_Button(0) Then
                lblStatus.Text = "CALIBRATION STOPPED"
                Halt_ALL_Runs()
                GoTo ExitSub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo ExitSub
            End If
            lblStatus.Text = "CALIBRATING TOP..."
            ' After the fixture tap the clutch values go up (10 to 40 and 1 to 5) and both front
            ' clamps close. The two-second wait comes before any further move.
            Yas1.Yas_SetAnalog_value(HORIZ_CLUTCH, 40)
            Wait(0.25)
            Yas1.Yas_SetAnalog_value(POLY_CLUTCH, 5)
            Wait(0.25)
            Yas1.TurnOnOutput(CLAMP_F_IN)
            Yas1.TurnOnOutput(CLAMP_F_OUT)

            Wait(2)




            ' The pusher touch position must be copied here, before BeginningFixtureY is zeroed
            ' ahead of the head loop. Every head's expected Y position uses it: for example, with
            ' DistanceFromPusherTotemplate = 20, SAW_TO_DRILL_OFFSET = 8 and ToolIndex(mTY) = 3,
            ' the top Y value is 13.5 - (20 - 8) + 3 = 4.5.
            DistanceFromPusherTotemplate = BeginningFixtureY

            ' The pusher retracts to Backup - 15. A SystemHalt here repeats the whole pass,
            ' including rehoming and a new fixture tap.
            Yas1.SMMove(Backup - 15, mPusher, False, False, 0, False, False, 0)
            If Stop_Button(0) Then
                Halt_ALL_Runs()
                Enabled = True
                frmMain.Cursor = Cursors.Default : Exit Sub
            End If
            If SystemHalt = True Then
                SystemHalt = False
                GoTo LoopTop

            End If

            Exit Do
LoopTop:
        Loop

        ' BeginningFixtureY now serves only as the output of the head probes, so it is cleared of
        ' the pusher value.
        BeginningFixtureY = 0
        ' Each i picks one head: 1 top, 2 front, 3 bottom, 4 back. Each case loads the pin tool,
        ' moves the head near the fixture, probes three axes, stores and shows each result, parks
        ' the head and, on robot machines, reloads a gripper.
        For i = 1 To 4


' A SystemHalt inside a case jumps here and re-runs that case from its tool load. Probes the head
' has already made are repeated, and their stored positions are overwritten.
RetryStep:
            Select Case i
                Case 1
                    Yas1.LoadTools("TOP", -1, "DOWLPEN", False, False)

                    OverAllDim2 = OriginalDim2 - 0.25
                    OverallDim1 = OriginalDim1

                    ' get tap positions
                    DistanceFromToolToEdgeOfPartX = 2.75
                    DistanceFromToolToEdgeOfPartY = 1
                    ' Top thickness is derived from the chuck: if chuck(1).Dim2 = 0.5, then
                    ' Material_Thickness = 1 - 0.5 = 0.5.
                    Material_Thickness = OriginalDim1 - chuck(1).Dim2
                    'For TAP
                    tool(1).DrillLen = 2.03
                    tool(1).DrillDia = 0.375


                    ' Y and X move together to their tool index plus the edge offsets, 2.75 on Y
                    ' and 1 on X, before the Z probe.
                    Yas1.SMDualMove(mTY, ToolIndex(mTY) + DistanceFromToolToEdgeOfPartX, mTX, ToolIndex(mTX) + DistanceFromToolToEdgeOfPartY, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    ' Example: with ToolIndex(mTZ) = 10 and Material_Thickness = 0.5, TapPos = 10
                    ' - 2.03 - 0.5 + 0.253 = 7.723. The approach move then goes 0.5 short of that,
                    ' to 7.223.
                    TapPos = ToolIndex(mTZ) - tool(1).DrillLen - Material_Thickness + 0.253
                    Yas1.SMMove(TapPos - 0.5, mTZ, False, False, 0, False, False, 0)
                    lblStatus.Text = "TAPPING TOP"
                    ' The Z probe starts from the approach point and passes TopTorque where the Y
                    ' and X probes pass -20. The touch position comes back in BeginningFixtureY.
                    Yas1.SMFindPartForCalibration(mTZ, 0.25, BeginningFixtureY, TopTorque, True, 2.5)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING TOP..."
                    DrillDepth = BeginningFixtureY - TapPos
                    ' The new position is stored per axis and the change is shown to four decimals
                    ' at most. For example, found 7.7251 against a before box of 7.72 shows
                    ' 0.0051. NullCheckSingle is given 0 as the fallback for that box.
                    NewCalibrationPositions(mTZ) = BeginningFixtureY
                    txtChangeTopZ.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionTopZBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If
                    'retraction move..
                    Yas1.SMMove(BeginningFixtureY - 0.09375, mTZ, False, False, 0, False, False, 0)
                    ' TapPos is reused here as the expected Y position, computed as in the pusher
                    ' example above, and is only used in the DrillDepth that follows the probe.
                    TapPos = 13.5 - (DistanceFromPusherTotemplate - SAW_TO_DRILL_OFFSET) + ToolIndex(mTY)

                    lblStatus.Text = "TAPPING TOP"


                    Yas1.SMFindPartForCalibration(mTY, 0.25, BeginningFixtureY, -20, True, 4)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    lblStatus.Text = "CALIBRATING TOP..."
                    ' Y depth also removes half the tool diameter: with a touch at 4.8 and TapPos
                    ' 4.5, DrillDepth = 4.8 - 0.1875 - 4.5 = 0.1125.
                    DrillDepth = BeginningFixtureY - tool(1).DrillDia / 2 - TapPos

                    NewCalibrationPositions(mTY) = BeginningFixtureY

                    txtChangeTopY.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionTopYBefore.Text, 0)).ToString("0.####")
                    If Not Demo Then
                    End If

                    ' Y backs off 0.25 from its current position, read through SMPosition, so the
                    ' pin is clear before X is probed.
                    Yas1.SMMove(Yas1.SMPosition(mTY, False) + 0.25, mTY, False, False, 0, False, False, 0)

                    ' The expected X position is ToolIndex(mTX) + 0.464 + 0.1875. For example,
                    ' with an index of 2 it is 2.6515.
                    TapPos = ToolIndex(mTX) + 0.464 + tool(1).DrillDia / 2
                    lblStatus.Text = "TAPPING TOP"

                    Yas1.SMFindPartForCalibration(mTX, 0.25, BeginningFixtureY, -20, True, 2.5)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    'retraction move..
                    Yas1.SMMove(Yas1.SMPosition(mTX, False) + 0.5, mTX, False, False, 0, False, False, 0)
                    lblStatus.Text = "CALIBRATING TOP..."
                    ' The retraction move above does not take BeginningFixtureY, so the value
                    ' stored here is still the X touch position.
                    NewCalibrationPositions(mTX) = BeginningFixtureY
                    txtChangeTopX.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionTopXBefore.Text, 0)).ToString("0.####")

                    DrillDepth = BeginningFixtureY - TapPos
                    If Not Demo Then
                    End If
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "PARKING TOP DRILL"
                    ' Parking lifts Z to just above MinDim first, then moves Y to 0.125 and X to
                    ' just above MinDim together.
                    Yas1.SMMove(MinDim(mTZ) + 0.125, mTZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    Yas1.SMDualMove(mTY, 0.125, mTX, MinDim(mTX) + 0.125, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    ' On robot machines the red gripper is loaded unless GripperRed1 reads EMPTY,
                    ' in which case the blue gripper is used. The front and bottom cases repeat
                    ' this for their own heads.
                    If bRobot Then
                        If GripperRed1 <> "EMPTY" Then
                            Yas1.LoadTools("TOP", -1, GripperRed1, False, False)
                        Else
                            Yas1.LoadTools("TOP", -1, GripperBlue2, False, False)
                        End If
                    End If
                    ' This jump skips the gripper block after End Select, which loads onto the
                    ' BACK head.
                    GoTo NextStep

                Case 2
                    ' The front head positions Y and then Z before its first probe, which is along
                    ' X.
                    Yas1.LoadTools("FRONT", -1, "DOWLPEN", False, False)

                    OverAllDim2 = OriginalDim1 - 0.25
                    OverallDim1 = OriginalDim2


                    ' get tap positions

                    DistanceFromToolToEdgeOfPartX = 2.75

                    ' Front Z is set half of OriginalDim1 (0.5) past its tool index before X is
                    ' probed.
                    Material_Thickness = OriginalDim1 / 2

                    tool(3).DrillLen = 2.03
                    tool(3).DrillDia = 0.375

                    'Tap for Y
                    Yas1.SMMove(ToolIndex(mFY) + DistanceFromToolToEdgeOfPartX, mFY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    Yas1.SMMove(ToolIndex(mFZ) + Material_Thickness, mFZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        SystemHalt = False
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    'Tap for Z
                    TapPos = ToolIndex(mFX) - tool(3).DrillLen - OverallDim1 + 0.25
                    Yas1.SMMove(TapPos - 0.5, mFX, False, False, 0, False, False, 0)

                    lblStatus.Text = "TAPPING FRONT DRILL"

                    ' The front X probe passes FrontTorque where the other probes on this head
                    ' pass -20 or 50.
                    Yas1.SMFindPartForCalibration(mFX, 0.25, BeginningFixtureY, FrontTorque, True, 2.5)


                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING FRONT..."

                    DrillDepth = BeginningFixtureY - TapPos
                    NewCalibrationPositions(mFX) = BeginningFixtureY
                    txtChangeFrontX.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionFrontXBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If
                    'retraction move..
                    lblStatus.Text = "MOVING FRONT TO PRE-DRILL POSITION"
                    ' X backs off 0.09375 from its touch point before Y is probed.
                    Yas1.SMMove(BeginningFixtureY - 0.09375, mFX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    lblStatus.Text = "TAPPING FRONT Y"
                    Yas1.SMFindPartForCalibration(mFY, 0.25, BeginningFixtureY, -20, True, 4)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING FRONT..."
                    ' The expected Y position uses the same pusher-based formula as the top head,
                    ' but with the front Y tool index.
                    YPosition = 13.5 - (DistanceFromPusherTotemplate - SAW_TO_DRILL_OFFSET) + ToolIndex(mFY)
                    DrillDepth = BeginningFixtureY - tool(3).DrillDia / 2 - YPosition

                    NewCalibrationPositions(mFY) = BeginningFixtureY
                    txtChangeFrontY.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionFrontYBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If
                    ' backup for z
                    Yas1.SMMove(BeginningFixtureY + 0.25, mFY, False, False, 0, False, False, 0)
                    'tap for Z
                    lblStatus.Text = "TAPPING FRONT Z"
                    ' The front Z probe passes 50 in the slot where the Y probes pass -20.
                    Yas1.SMFindPartForCalibration(mFZ, 0.25, BeginningFixtureY, 50, True, 3.5)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    lblStatus.Text = "CALIBRATING FRONT..."
                    ' Example: with ToolIndex(mFZ) = 4, TapPos = 4 + 0.1875 + 0.50655 = 4.69405.
                    TapPos = ToolIndex(mFZ) + tool(3).DrillDia / 2 + 0.50655

                    'backup for x calibration
                    Yas1.SMMove(Yas1.SMPosition(mFZ, False) - 0.25, mFZ, False, False, 0, False, False, 0)


                    DrillDepth = BeginningFixtureY - TapPos

                    NewCalibrationPositions(mFZ) = BeginningFixtureY
                    txtChangeFrontZ.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionFrontZBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If

                    lblStatus.Text = "PARKING FRONT DRILL"
                    ' Front X parks by a move to its home position rather than to MinDim, and Y
                    ' and Z follow together.
                    Yas1.SMMoveAxisToHomePosition(mFX, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    Yas1.SMDualMove(mFY, 0.125, mFZ, MinDim(mFZ) + 0.125, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    If bRobot Then
                        If GripperRed1 <> "EMPTY" Then
                            Yas1.LoadTools("FRONT", -1, GripperRed1, False, False)
                        Else
                            Yas1.LoadTools("FRONT", -1, GripperBlue2, False, False)
                        End If
                    End If
                    GoTo NextStep

                Case 3
                    ' The bottom head positions Y and then X, then probes Z with no approach move
                    ' first. Its Z probe uses a step argument of 0.5, where the other heads use
                    ' 0.25.
                    Yas1.LoadTools("BOTTOM", -1, "DOWLPEN", False, False)

                    OverAllDim2 = OriginalDim2 - 0.25
                    OverallDim1 = OriginalDim1

                    ' get tap positions
                    DistanceFromToolToEdgeOfPartX = 2.75
                    DistanceFromToolToEdgeOfPartY = 1
                    ' The bottom thickness is a fixed 0.25 rather than derived from OriginalDim1.
                    Material_Thickness = 0.25
                    'For TAP
                    tool(2).DrillLen = 2.03
                    tool(2).DrillDia = 0.375


                    Yas1.SMMove(ToolIndex(mBY) + DistanceFromToolToEdgeOfPartX, mBY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    Yas1.SMMove(ToolIndex(mBX) + DistanceFromToolToEdgeOfPartY, mBX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    ' Example: with ToolIndex(mBZ) = 10 and chuck(2).Dim2 = 0.5, TapPos = 10 -
                    ' 2.03 - 0.5 + 0.25 = 7.72.
                    TapPos = ToolIndex(mBZ) - tool(2).DrillLen - chuck(2).Dim2 + Material_Thickness
                    lblStatus.Text = "TAPPING BOTTOM"
                    Yas1.SMFindPartForCalibration(mBZ, 0.5, BeginningFixtureY, BottomTorque, True, 2.5)


                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING BOTTOM..."
                    DrillDepth = BeginningFixtureY - TapPos
                    NewCalibrationPositions(mBZ) = BeginningFixtureY
                    txtChangeBottomZ.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBottomZBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If


                    Yas1.SMMove(BeginningFixtureY - 0.09375, mBZ, False, False, 0, False, False, 0)
                    ' The bottom Y expectation uses the same pusher-based formula as the other
                    ' heads.
                    TapPos = 13.5 - (DistanceFromPusherTotemplate - SAW_TO_DRILL_OFFSET) + ToolIndex(mBY)

                    lblStatus.Text = "TAPPING BOTTOM"


                    Yas1.SMFindPartForCalibration(mBY, 0.25, BeginningFixtureY, -20, True, 4)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If

                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    lblStatus.Text = "CALIBRATING TOP..."
                    DrillDepth = BeginningFixtureY - tool(2).DrillDia / 2 - TapPos

                    NewCalibrationPositions(mBY) = BeginningFixtureY
                    txtChangeBottomY.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBottomYBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If

                    Yas1.SMMove(BeginningFixtureY + 0.25, mBY, False, False, 0, False, False, 0)

                    ' Example: with ToolIndex(mBX) = 2, TapPos = 2 + 1 + 0.1875 - 0.5145 = 2.673.
                    TapPos = ToolIndex(mBX) + DistanceFromToolToEdgeOfPartY + tool(2).DrillDia / 2 - 0.5145
                    lblStatus.Text = "TAPPING BOTTOM"

                    Yas1.SMFindPartForCalibration(mBX, 0.25, BeginningFixtureY, -20, True, 2.5)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If


                    ' Bottom X backs off by adding 0.09375, while the top X adds 0.5 to its
                    ' current position.
                    Yas1.SMMove(BeginningFixtureY + 0.09375, mBX, False, False, 0, False, False, 0)
                    lblStatus.Text = "CALIBRATING BOTTOM..."
                    DrillDepth = BeginningFixtureY - TapPos
                    NewCalibrationPositions(mBX) = BeginningFixtureY
                    txtChangeBottomX.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBottomXBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    ' Bottom Z parks just above MinDim before Y and X move.
                    Yas1.SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    ' Where bottom X parks depends on the machine. If RhinoVersion matches either
                    ' listed value it goes to half of MaxDim(mBX), so 30 gives 15. Otherwise a
                    ' shared front drill sends it to 12, and any other setup sends it just above
                    ' MinDim.
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Then
                        Yas1.SMDualMove(mBY, 0.125, mBX, MaxDim(mBX) / 2, False, 0, 0, False, False)
                    Else
                        If bHasSharedFrontDrill Then
                            Yas1.SMDualMove(mBY, 0.125, mBX, 12, False, 0, 0, False, False)
                        Else
                            Yas1.SMDualMove(mBY, 0.125, mBX, MinDim(mBX) + 0.125, False, 0, 0, False, False)
                        End If
                    End If

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    If bRobot Then
                        If GripperRed1 <> "EMPTY" Then
                            Yas1.LoadTools("BOTTOM", -1, GripperRed1, False, False)
                        Else
                            Yas1.LoadTools("BOTTOM", -1, GripperBlue2, False, False)
                        End If
                    End If
                    GoTo NextStep

                ' The back head is skipped when mBackX is -1, matching the homing condition at the
                ' top of the loop.
                Case 4
                    If mBackX = -1 Then GoTo NextStep

                    Yas1.LoadTools("BACK", -1, "DOWLPEN", False, False)

                    OverAllDim2 = OriginalDim1 - 0.25
                    OverallDim1 = OriginalDim2

                    ' get tap positions
                    DistanceFromToolToEdgeOfPartX = 0
                    ' For the back head the X edge offset is 0 and Y uses 2.75. Y and then Z (half
                    ' of OriginalDim1 past its index) are set before X is probed.
                    DistanceFromToolToEdgeOfPartY = 2.75
                    Material_Thickness = OriginalDim1 / 2
                    'For TAP
                    tool(4).DrillLen = 2.03
                    tool(4).DrillDia = 0.375


                    Yas1.SMMove(ToolIndex(mBackY) + DistanceFromToolToEdgeOfPartY, mBackY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    Yas1.SMMove(ToolIndex(mBackZ) + Material_Thickness, mBackZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If


                    ' Example: with ToolIndex(mBackX) = 10, TapPos = 10 - 2.03 - 0 + 0.25 = 8.22.
                    ' The approach here stops 0.75 short, at 7.47.
                    TapPos = ToolIndex(mBackX) - tool(4).DrillLen - DistanceFromToolToEdgeOfPartX + 0.25
                    Yas1.SMMove(TapPos - 0.75, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "TAPPING BACK X"
                    ' The back X probe passes BackTorque, and its result is stored as mBackX's new
                    ' position.
                    Yas1.SMFindPartForCalibration(mBackX, 0.25, BeginningFixtureY, BackTorque, True, 2.5)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING BACK X..."
                    DrillDepth = BeginningFixtureY - TapPos
                    NewCalibrationPositions(mBackX) = BeginningFixtureY
                    txtChangeBackX.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBackXBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If
                    'retraction move..
                    lblStatus.Text = "MOVING BACK TO PRE-DRILL POSITION"
                    Yas1.SMMove(BeginningFixtureY - 0.09375, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

                    ' The expected back Y uses the same pusher-based formula with mBackY's tool
                    ' index.
                    YPosition = 13.5 - (DistanceFromPusherTotemplate - SAW_TO_DRILL_OFFSET) + ToolIndex(mBackY)
                    lblStatus.Text = "TAPPING BACK X"
                    Yas1.SMFindPartForCalibration(mBackY, 0.25, BeginningFixtureY, -20, True, 4)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING BACK ..."
                    DrillDepth = BeginningFixtureY - tool(4).DrillDia / 2 - YPosition
                    NewCalibrationPositions(mBackY) = BeginningFixtureY
                    txtChangeBackY.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBackYBefore.Text, 0)).ToString("0.####")

                    If Not Demo Then
                    End If

                    ' backup for Z
                    Yas1.SMMove(BeginningFixtureY + 0.25, mBackY, False, False, 0, False, False, 0)
                    'tap for Z
                    lblStatus.Text = "TAPPING BACK"
                    ' The back Z probe passes 50, as the front Z probe does, after Y has moved
                    ' 0.25 past its touch point.
                    Yas1.SMFindPartForCalibration(mBackZ, 0.25, BeginningFixtureY, 50, True, 2.5)

                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    lblStatus.Text = "CALIBRATING BACK..."
                    ' The expected Z is ToolIndex(mBackZ) + 0.1875 + 0.50655. For example, an
                    ' index of 4 gives 4.69405.
                    TapPos = ToolIndex(mBackZ) + tool(4).DrillDia / 2 + 0.50655
                    DrillDepth = BeginningFixtureY - TapPos
                    NewCalibrationPositions(mBackZ) = BeginningFixtureY

                    txtChangeBackZ.Text = (BeginningFixtureY - NullCheckSingle(txtTapPositionBackZBefore.Text, 0)).ToString("0.####")
                    If Not Demo Then
                    End If
                    lblStatus.Text = "PARKING BACK DRILL"
                    ' Back X parks just above MinDim first, then Y goes to 0.125 and Z to just
                    ' above MinDim together.
                    Yas1.SMMove(MinDim(mBackX) + 0.125, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If
                    Yas1.SMDualMove(mBackY, 0.125, mBackZ, MinDim(mBackZ) + 0.125, False, 0, 0, False, False)
                    If Stop_Button(0) Then
                        lblStatus.Text = "CALIBRATION STOPPED"
                        Halt_ALL_Runs()
                        GoTo ExitSub
                    End If
                    If SystemHalt = True Then
                        SystemHalt = False
                        GoTo RetryStep
                    End If

            End Select

            ' Only case 4 reaches this block, because the other cases, and case 4 with mBackX =
            ' -1, jump to NextStep. It reloads a gripper onto the BACK head.
            If bRobot Then
                If GripperRed1 <> "EMPTY" Then
                    Yas1.LoadTools("BACK", -1, GripperRed1, False, False)
                Else
                    Yas1.LoadTools("BACK", -1, GripperBlue2, False, False)
                End If
            End If
' Clears the status label between heads. A skipped back head also lands here.
NextStep:
            lblStatus.Text = ""
        Next i

        ' After all heads, the gripper is loaded onto BACK once more, with True as the final
        ' argument instead of False.
        If bRobot Then
            If GripperRed1 <> "EMPTY" Then
                Yas1.LoadTools("BACK", -1, GripperRed1, False, True)
            Else
                Yas1.LoadTools("BACK", -1, GripperBlue2, False, True)
            End If
        End If
        ' Clamps are released before the operator is told to remove the fixture.
        Yas1.AllClampsOff()
        OPTMSG("REMOVE FIXTURE FROM MACHINE", False)
        ' Testing the m_frmOPTMSG field avoids creating the default form instance just to check
        ' it. An existing message form is disposed and its default instance cleared.
        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing

        End If
' Reached by the normal end and by every stop during the fixture tap or head probes. It re-enables
' the form and restores the cursor.
ExitSub:
        Enabled = True
        frmMain.Cursor = Cursors.Default

        Exit Sub
' Runtime errors land here. Only the error text is shown and the form and cursor are restored;
' motion and outputs are left as they were.
EH:
        SafelyDisplayError(Err.Description, "")
        Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume

    End Sub


End Class
