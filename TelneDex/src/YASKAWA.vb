' Finds and brings up the servo motors listed for this machine in the MotorSettings table, and at
' startup also writes each motor's initial triggers, scale ratio and torque limit. A single method
' drives the motion controller through the Yas helper calls and, on Sigma-7 hardware, through the
' YasControlSigma7 object, while a shared status form shows progress. A retry loop repeats the
' find pass until the count of motors reporting a positive status reaches the row count, or until
' the operator declines to retry. Only after that loop does the startup initialisation run. Shared
' flags such as bWriteParameters and bNeedToFindMotors are read and updated here, and any runtime
' error jumps to one handler that closes the form and reports the drive error.
Imports System.Data.OleDb
Imports System.Math

Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid
Imports ObleVia
Imports C1.Win.C1Command
Imports MSIYaskawa1400
Imports System.Timers
Imports System.Threading.Thread

Partial Public Class YASKAWA

    ''' <summary>
    ''' Set from the found count at startup; that count includes the two rows skipped for a shared
    ''' front drill.
    ''' </summary>
    Dim MotorCount As Short
    ''' <summary>
    ''' Receives the Boolean result of each drive call, and every call overwrites it, so it only
    ''' holds the latest result.
    ''' </summary>
    Dim completed As Boolean


    ''' <summary>
    ''' Must be assigned before FindYasMotors runs on Sigma-7 hardware, because its calls start
    ''' right after the Sigma-7 check; a missing object sends control to the error handler.
    ''' </summary>
    Public YasControlSigma7 As YaskawaControlsClass
    ''' <summary>
    ''' Runs the find pass on every call and the initialisation pass only when InStartup is True;
    ''' outside startup every motor is servo-cycled, while at startup only motors flagged with a
    ''' drive error are.
    ''' </summary>
    Public Sub FindYasMotors(Optional ByVal InStartup As Boolean = False)

        Dim dv As DataView
        Dim MotorNumber As Integer
        Dim sMotorsNotFound As String
        Dim j As Integer

        Dim i As Integer
        Dim status As Long
        Dim sVel As Single
        Dim sPos As Single

        Dim StoredEncoderClicks As Long
        Dim sclick As Long
        Dim s1 As Long
        Dim s2 As Long

        Dim dr As DataRowView

        Dim counter As Integer

        ' Names of motors whose absolute encoder needs a reset, the first alone and later ones
        ' after ", "; it stays empty when bWriteParameters was already True on entry.
        Dim MotorsNeedResetting As String = ""

        ' Demo mode touches no hardware and leaves bNeedToFindMotors as it was.
        If Demo = True Then Exit Sub

        ' From here on any runtime error goes to the bad label instead of propagating to the
        ' caller.
        On Error GoTo bad

        ' Non-Sigma-7 controllers are handled entirely by the Sigma-5 routine, which receives the
        ' same InStartup flag.
        If Not bIsSigma7 = True Then
            FindYasMotorsSigma5(InStartup)
            Exit Sub
        End If

        ' DrillType 2 also selects the 1/300 drill scale later in the startup pass.
        If DrillType = 2 Then
            completed = YasControlSigma7.xWriteUseHSK(True)
        End If
        frmOPTMSG.bIsEStop = False
        frmOPTMSG.Timer2.Enabled = False

        frmOPTMSG.lblMessageLabel.Text = "FINDING MOTORS "
        frmOPTMSG.btnAffirmative.Visible = False
        frmOPTMSG.btnNegative.Visible = False
        frmOPTMSG.Show()
        frmOPTMSG.TopMost = True
        If InStartup Then frmOPTMSG.TopMost = True
        Application.DoEvents()
        ' The encoder scan only runs when no parameter write is already pending; each encoder that
        ' needs a reset forces one.
        If bWriteParameters = False Then    'Changed 20120712
            For m As Integer = 0 To HasAbsoluteEncoder.Count - 1
                If HasAbsoluteEncoder(m) = True Then
                    If YasAbsEncoderResetRequired(m) = True Then
                        bWriteParameters = True
                        If MotorsNeedResetting = "" Then
                            MotorsNeedResetting = GetMotorNameFromIndex(m)
                        Else
                            MotorsNeedResetting = MotorsNeedResetting & ", " & GetMotorNameFromIndex(m)
                        End If
                    End If
                End If
            Next m
        End If
        ' Trim makes a string of only spaces count as empty, so the warning shows only when at
        ' least one motor was named.
        If Not MotorsNeedResetting.Trim = "" Then
            CALTENIX.OPTMSG("ABSOLUTE ENCODER ERROR ON: (" & MotorsNeedResetting & ")" & vbCrLf & "PARAMETERS MUST BE WRITTEN", False)
        End If

        ' With parameters to write, the motors are disabled before the find loop starts cycling
        ' servos.
        If bWriteParameters = True Then DisableYasMotors(True)

        ' A value of -1 marks a motor this machine does not have; when the carousel is present,
        ' its position wraps at 360.
        If Not mCarousel = -1 Then YasControlSigma7.xWriteMotionSetModulo(mCarousel, 360)

        ' Each pass rebuilds the motor list, the found count and the name string from scratch, so
        ' a retry sees any table changes and never counts a motor twice.
        Do
            counter = 0
            sMotorsNotFound = ""

            If bRobot = False Then

                ' Without a robot the carousel row is excluded, so the carousel is neither found
                ' nor initialised here.
                dv = GetDataView("SELECT * FROM MotorSettings WHERE (MachineNumber = " & RhinoVersion & ") AND (Motor_Name <> 'Carousel')", DataDB, "", True)
            Else
                dv = GetDataView("SELECT * FROM MotorSettings WHERE (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
            End If

            ' Sorting brings motors up in ascending motor number on every pass, and the startup
            ' pass reuses this same ordered view.
            dv.Sort = "motor_number"


            For j = 0 To dv.Count - 1
                MotorNumber = CType(dv(j)("Motor_Number"), Integer)

                ' A shared front drill has no separate front X and Y motors to find; the two
                ' skipped rows are made up for after the loop.
                If bHasSharedFrontDrill AndAlso (MotorNumber = mFX Or MotorNumber = mFY) Then Continue For

                frmOPTMSG.lblMessageLabel.Text = "FINDING MOTOR: " & modScreens.GetMotorNameFromIndex(MotorNumber)
                ' The bound keeps the encoder and home arrays from being indexed with higher motor
                ' numbers; both conditions are evaluated because And does not short-circuit.
                If MotorNumber < 30 Then
                    If HasAbsoluteEncoder(MotorNumber) And home_complete(MotorNumber) = True Then MarkAsHomed(MotorNumber)
                End If

                ' The saw's jog trigger is cleared before its servo is cycled or switched on
                ' below.
                If MotorNumber = SAW_MOTOR Then YasTriggerJog(SAW_MOTOR, False)
                If RhinoVersion = RV.v214 Then
                    If MotorNumber = SAW_MOTOR2 Then
                        YasTriggerJog(SAW_MOTOR2, False)
                    End If
                End If

                ' Outside startup every motor gets an off/on servo cycle; at startup only motors
                ' with a recorded drive error do.
                If motor_drive_error(MotorNumber) OrElse InStartup = False Then
                    '20100331 robot finds many motors
                    completed = YasServoON(MotorNumber, False)
                    Wait(0.25)
                    completed = YasServoON(MotorNumber, True)
                    Wait(0.25)
                End If
                If (MotorNumber = mConveyor OrElse MotorNumber = mConveyorUL) AndAlso Not InStartup Then

                    ' The conveyor move is disabled on the motor being found while it is
                    ' cycled, and re-enabled afterwards on the same motor.
                    completed = YasEnableConveyorMove(MotorNumber, False)
                    Wait(0.25)
                    completed = YasServoON(MotorNumber, False)
                    Wait(0.25)
                    completed = YasServoON(MotorNumber, True)
                    Wait(0.125)
                    completed = YasEnableConveyorMove(MotorNumber, True)
                End If
                ' Each motor gets a stop acceleration of 200 and is switched on. It is held for
                ' 0.75 if it is motor 3 or 4 and 0.25 otherwise, then stopped, and its status is
                ' read.
                completed = YasSetAccelerationStop(MotorNumber, 200)
                completed = YasServoON(MotorNumber, True)

                If MotorNumber = 3 Or MotorNumber = 4 Then Wait(0.75) Else Wait(0.25)
                completed = YasMotorStop(MotorNumber)

                Wait(0.04)
                ' A status above zero is what this routine counts as found, and it adds a "*"
                ' placeholder to the name string; only motors still at zero or below after the
                ' second try are listed by AXIS_NAME.
                status = YasReadStatus(MotorNumber)

                'not found because of collision or ???
                If status > 0 Then
                    YasTriggerTorque(MotorNumber, False)
                    completed = YasTriggerFindPart(MotorNumber, False)
                    counter += 1
                    sMotorsNotFound = sMotorsNotFound & "*" & "\"
                    Application.DoEvents()
                Else

                    ' Second try: the servo is cycled again with longer pauses and stopped; the
                    ' status read here is not used, because the check below reads it again.
                    status = YasReadStatus(MotorNumber)
                    Wait(0.05)
                    completed = YasServoON(MotorNumber, False)
                    Wait(0.5)
                    completed = YasServoON(MotorNumber, True)
                    Wait(0.5)
                    completed = YasMotorStop(MotorNumber)

                    ' With three rows where only the second stays at zero, the string becomes "*\"
                    ' then that axis name then "\*\", so the retry prompt shows which position
                    ' failed.
                    If YasReadStatus(MotorNumber) > 0 Then
                        counter += 1
                        sMotorsNotFound = sMotorsNotFound & "*" & "\"
                    Else
                        sMotorsNotFound = sMotorsNotFound & AXIS_NAME(MotorNumber) & "\"
                    End If

                End If

                ' On bevel machines the saw servo is switched back off once it has been found.
                If Not mBevel = -1 Then
                    If MotorNumber = SAW_MOTOR Then
                        YasServoON(SAW_MOTOR, False)
                        '4000-10099 saw on
                    End If
                End If
            Next
            ' The connection read is skipped for these four machine versions.
            If Not RhinoVersion = RV.v545 And Not RhinoVersion = RV.v145 And Not RhinoVersion = RV.v145_Sigma7 And Not RhinoVersion = RV.v145_Sigma7Brivatia Then
                completed = YasReadConnected()
            End If
            If bHasSharedFrontDrill Then
                counter = counter + 2
            End If
            ' counter holds the motors whose status read above zero, plus two when the shared
            ' front drill skips mFX and mFY. The loop exits once counter reaches dv.Count, so
            ' every row must be counted. With 6 rows and 5 counted, 5 < 6 and the retry
            ' prompt appears; with 6 counted it exits.
            If counter < dv.Count Then
                ' The status form is closed before the retry prompt, and is set up again with the
                ' same text below when the operator chooses to retry.
                If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing 'leave outside
                ' Declining leaves the loop with counter below the row count; the routine then
                ' carries on as if the find pass had finished.
                If Not EstopRetry("NOT ALL MOTORS WERE FOUND! " & sMotorsNotFound) Then Exit Do
                frmOPTMSG.bIsEStop = False
                frmOPTMSG.Timer2.Enabled = False
                frmOPTMSG.lblMessageLabel.Text = "FINDING MOTORS "
                frmOPTMSG.btnAffirmative.Visible = False
                frmOPTMSG.btnNegative.Visible = False
                frmOPTMSG.Show()

                frmOPTMSG.TopMost = True
                If InStartup Then frmOPTMSG.TopMost = True
                Application.DoEvents()
            Else
                Exit Do
            End If

        Loop

        ' Cleared whether the loop ended with all rows counted or with the operator declining the
        ' retry.
        bNeedToFindMotors = False

        If InStartup = True Then
            ' Initialisation runs only when at least one motor was counted, and it walks the view
            ' from the last find pass, so each row of that pass is set up once.
            If counter > 0 Then
                'motors were found
                MotorCount = CShort(counter)


                For j = 0 To dv.Count - 1
                    MotorNumber = CType(dv(j)("Motor_Number"), Integer)

                    ' The shared front drill's X and Y, and an offloader's gripper and unload
                    ' conveyor, get no setup here.
                    If bHasSharedFrontDrill AndAlso (MotorNumber = mFX Or MotorNumber = mFY) Then
                    ElseIf OffloaderSystem AndAlso (MotorNumber = mGripper Or MotorNumber = mConveyorUL) Then  'motors that are initiallized
                    Else
                        If frmOPTMSG Is Nothing Then
                            frmOPTMSG.bIsEStop = False
                            frmOPTMSG.Timer2.Enabled = False
                            frmOPTMSG.lblMessageLabel.Text = "INITIALIZING MOTORS "
                            frmOPTMSG.btnAffirmative.Visible = False
                            frmOPTMSG.btnNegative.Visible = False
                            frmOPTMSG.Show()
                            frmOPTMSG.TopMost = True
                        End If

                        frmOPTMSG.lblMessageLabel.Text = "INITIALIZING MOTORS " & GetMotorNameFromIndex(MotorNumber)
                        Application.DoEvents()
                        ' Select Case takes the first matching Case, so a number equal to two of
                        ' these motor constants gets only the earlier block. Most blocks clear the
                        ' set-home, jog, absolute, relative, torque and find-part triggers, write
                        ' a torque limit from Move_Strength and switch the servo on.
                        Select Case MotorNumber
                            Case mGripper
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                completed = YasControlSigma7.xWriteMotionTriggerFindOtherEnd(mGripper, False)
                                completed = YasControlSigma7.xWriteMotionSetPusherOpenLoop(mGripper, True)
                                ' The gripper's scale is 100000 over its calibration value, so a
                                ' calibration of 50000 gives a ratio of 2.
                                completed = YasWriteScaleNumerator(MotorNumber, 100000)
                                completed = YasWriteScaleDenominator(MotorNumber, YasCalibration(mGripper))
                            Case mPusher, mPusher2
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                ' FindOtherEnd and open loop are written to the pusher being set up;
                                ' the torque limit always uses mPusher's strength.
                                completed = YasControlSigma7.xWriteMotionTriggerFindOtherEnd(MotorNumber, False)
                                ' An EncoderNumerator of 2 runs the pusher open loop with a
                                ' calibrated ratio; otherwise it runs closed loop with one of two
                                ' fixed ratios chosen by pusher type and machine version.
                                If EncoderNumerator = 2 Then
                                    completed = YasControlSigma7.xWriteMotionSetPusherOpenLoop(MotorNumber, True)
                                    completed = YasWriteScaleNumerator(MotorNumber, 100000)
                                    completed = YasWriteScaleDenominator(MotorNumber, YasCalibration(mPusher))
                                Else
                                    completed = YasControlSigma7.xWriteMotionSetPusherOpenLoop(MotorNumber, False)
                                    ' Pusher type 2 and these four versions use 1000000/748302;
                                    ' all others use 100000/82736.
                                    If PusherType = 2 OrElse RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                                        'diffrent ratio i 960
                                        completed = YasWriteScaleNumerator(MotorNumber, 1000000)
                                        completed = YasWriteScaleDenominator(MotorNumber, 748302)
                                    Else
                                        completed = YasWriteScaleNumerator(MotorNumber, 100000)
                                        completed = YasWriteScaleDenominator(MotorNumber, 82736)
                                    End If
                                End If
                                Wait(0.25)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, CLng(Move_Strength(mPusher)))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            Case mMiter
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                Wait(0.25)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            Case mStroke, mStroke2
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                Wait(0.25)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            Case mConveyor, mConveyorUL
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                ' The main conveyor's move stays disabled until servo and torque are
                                ' set, then is re-enabled; mConveyorUL starts its outfeed program.
                                If MotorNumber = mConveyor Then completed = YasEnableConveyorMove(mConveyor, False)
                                Wait(0.25)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(mConveyor))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                                If MotorNumber = mConveyorUL Then
                                    Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
                                Else

                                    completed = YasEnableConveyorMove(MotorNumber, True)
                                End If
                            Case mTZ, mBZ, mFX, mBackX
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                Wait(0.25)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            Case mTY, mBY, mFY, mBackY
                                ' On Is600 machines the Y axes are left as they are, with no
                                ' triggers cleared and no servo switched on.
                                If Is600 Then
                                Else
                                    completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                    completed = YasTriggerJog(MotorNumber, False)
                                    completed = YasTriggerAbsoluteState(MotorNumber, False)
                                    completed = YasTriggerRelativeState(MotorNumber, False)
                                    completed = YasTriggerTorque(MotorNumber, False)
                                    completed = YasTriggerFindPart(MotorNumber, False)
                                    ' Unlike the pusher, miter and stroke blocks, the Y axes and
                                    ' the block below write their torque limit with no pause
                                    ' first.
                                    completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                    completed = YasServoON(MotorNumber, True)
                                    Wait(0.125)
                                End If
                            Case mTX, mBX, mFZ, mBackZ
                                completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            ' Drill spindles keep their set-home trigger and get no torque limit;
                            ' only their triggers, scale and servo are set.
                            Case DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK
                                'reset jogging
                                completed = YasTriggerJog(MotorNumber, False)
                                completed = YasTriggerAbsoluteState(MotorNumber, False)
                                completed = YasTriggerRelativeState(MotorNumber, False)
                                completed = YasTriggerTorque(MotorNumber, False)
                                completed = YasTriggerFindPart(MotorNumber, False)
                                completed = YasWriteScaleNumerator(MotorNumber, 1)

                                ' The denominator follows DrillType: 1 gives 1/60, 2 gives 1/300,
                                ' 3 gives 1/600, and any other value falls back to 1/60.
                                Select Case DrillType
                                    Case 1
                                        completed = YasWriteScaleDenominator(MotorNumber, 60)
                                    Case 2
                                        completed = YasWriteScaleDenominator(MotorNumber, 300)
                                    Case 3
                                        completed = YasWriteScaleDenominator(MotorNumber, 600)
                                    Case Else
                                        completed = YasWriteScaleDenominator(MotorNumber, 60)
                                End Select
                                completed = YasServoON(MotorNumber, True)
                                Wait(0.125)
                            ' Saw motors get a 1:1 scale here, with no trigger clearing and no
                            ' torque limit.
                            Case SAW_MOTOR, SAW_MOTOR2
                                'we set saw motors to a velocity move due to a bug with the Yaskawa firmware
                                completed = YasWriteScaleNumerator(MotorNumber, 1)
                                completed = YasWriteScaleDenominator(MotorNumber, 1)
                                ' On the listed versions a zero acceleration is replaced by 30
                                ' before a zero-speed jog is issued and the jog trigger is
                                ' cleared.
                                If RhinoVersion = RV.v1350 OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v1650 OrElse RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS _
                                        OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS OrElse (bHasMiter And bIs3_0) Then ' bypass for miter machine, 10/23/18
                                    If accel(MotorNumber) = 0 Then accel(MotorNumber) = 30
                                    SMJog(MotorNumber, 0, 0)
                                    YasTriggerJog(MotorNumber, False)
                                End If
                            Case mBevel, mBevelStroke, mBevelDrive, mCarousel
                                '20201002 telescopic bevel c7
                                If MotorNumber = mBevelDrive And bIs3_0 Then
                                    completed = YasWriteScaleNumerator(MotorNumber, 1)
                                    completed = YasWriteScaleDenominator(MotorNumber, 1) 'ratio is 1:1
                                    If RhinoVersion = RV.v1350 OrElse RhinoVersion = RV.v545_2 OrElse RhinoVersion = RV.v1650 OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS _
                                            OrElse (bHasMiter And bIs3_0) Then ' bypass for miter machine, 10/23/18
                                        If accel(MotorNumber) = 0 Then accel(MotorNumber) = 30
                                        SMJog(MotorNumber, 0, 0)
                                        YasTriggerJog(MotorNumber, False)
                                    End If
                                Else
                                    ' The bevel, bevel stroke and carousel, and the bevel drive on
                                    ' other machines, get the standard trigger reset, pause,
                                    ' torque limit and servo on.
                                    completed = YasControlSigma7.xWriteMotionTriggerSetHome(MotorNumber, False)
                                    completed = YasTriggerJog(MotorNumber, False)
                                    completed = YasTriggerAbsoluteState(MotorNumber, False)
                                    completed = YasTriggerRelativeState(MotorNumber, False)
                                    completed = YasTriggerTorque(MotorNumber, False)
                                    completed = YasTriggerFindPart(MotorNumber, False)
                                    Wait(0.25)
                                    completed = YasControlSigma7.xWriteMotionSetTorqueLimit(MotorNumber, Move_Strength(MotorNumber))
                                    completed = YasServoON(MotorNumber, True)
                                    Wait(0.125)
                                End If
                        End Select
                    End If
                Next
            End If
        End If

        ' This tail runs after every find pass, at startup or not, and also when the operator
        ' declined the retry.
        YasControlSigma7.xWriteVFDQuantity(VFDCount)
        SetSawHertz()

        ' Both saws jog at the same Saw_Hertz, which is set just above; a second saw numbered -1
        ' is skipped.
        If Not RhinoVersion = RV.v545 Then
            completed = YasControlSigma7.xWriteMotionSetVelocityJog(SAW_MOTOR, Saw_Hertz)
            If Not SAW_MOTOR2 = -1 Then completed = YasControlSigma7.xWriteMotionSetVelocityJog(SAW_MOTOR2, Saw_Hertz)
        End If
        ' The bevel drive jog speed is written only when a bevel exists and the machine is 3.0.
        If Not mBevel = -1 And bIs3_0 Then
            completed = YasControlSigma7.xWriteMotionSetVelocityJog(mBevelDrive, Bevel_Hertz)
        End If
        ' The roller's conveyor move is disabled, and open loop is set further down, only when
        ' mRoller4 is motor number 4.
        If mRoller4 = 4 Then
            completed = YasEnableConveyorMove(mRoller4, False)
        End If
        ' On machines with a door-machine cabinet, the torque trigger is cleared on all four
        ' rollers.
        If bHasDoorMachineCabinet Then
            completed = YasTriggerTorque(mRoller1, False)
            completed = YasTriggerTorque(mRoller2, False)
            completed = YasTriggerTorque(mRoller3, False)
            completed = YasTriggerTorque(mRoller4, False)

        End If

        ' The conveyor is put in open loop after every find pass, after the startup setup when one
        ' runs.
        If Not mConveyor = -1 Then
            YasControlSigma7.xWriteMotionSetPusherOpenLoop(mConveyor, True)
        End If
        If mRoller4 = 4 Then
            YasControlSigma7.xWriteMotionSetPusherOpenLoop(mRoller4, True)
        End If
        If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
        ' On 3.0 machines only v900_Sigma7, v950 and v1250 enable the upcut saw; every other
        ' version disables it.
        If bIs3_0 Then
            Select Case RhinoVersion
                Case RV.v900_Sigma7, RV.v950, RV.v1250
                    YasSetUpcutSaw(True)
                Case Else
                    YasSetUpcutSaw(False)
            End Select
        End If
        Exit Sub
' Reached from any runtime error after On Error; the status form is closed first so it does not
' stay on screen behind the error message.
bad:

        If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
        ' MotorNumber holds the row being processed when the error occurred, or zero if no row had
        ' been read yet.
        SafelyDisplayYasError(Err.Description, MotorNumber)
        Exit Sub
        Resume

    End Sub


End Class
