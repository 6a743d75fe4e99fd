' Brings every Yaskawa motor listed for the current machine to servo-off and, when WriteParameters
' is set, writes its scale ratio and direction bit to the drive. DisableYasMotors reads the
' MotorSettings rows for modFenveTra.RhinoVersion in motor-number order and walks them in one of
' two loops, chosen by bIsOld1400. For each processed row it first resets the absolute encoder of
' a motor below 30 that requests it, then turns the servo off and writes whether the encoder is
' absolute, all before any scale or direction writes. The newer loop also writes E-stop backup
' positions and shows frmOPTMSG as a progress display. On success the WriteParameters entry in
' MachineSettings.ini is set to False; any runtime error instead disposes the form and shows the
' error text.
Option Strict Off
Option Explicit On

Imports System.ServiceModel.Channels
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.Interaction
Imports Yaskawa.MP2000

Partial Public Class YASKAWA

    ''' <summary>
    ''' WriteParameters False, the default, still runs the encoder reset, servo-off and
    ''' absolute-encoder flag for every row. True adds the per-motor scale and direction writes,
    ''' plus E-stop backup positions on the newer loop. The newer loop writes the saw and
    ''' bevel-drive scales after the loop either way.
    ''' </summary>
    Public Sub DisableYasMotors(Optional ByVal WriteParameters As Boolean = False)

        ' Any runtime error below, whether from the query, a drive call or the form, jumps
        ' straight to BadCode. Motors after the failing one are then left untouched, and the ini
        ' entry at the end is not written.
        On Error GoTo BadCode
        Dim dvTmp As System.Data.DataView

        Dim row As Integer
        Dim MyMotor As Integer
        ' Without the robot option, rows whose motor_name is 'carousel' are left out of the query,
        ' so a carousel row is processed only when bRobot is set.
        If Not modRobot.bRobot Then
            ' RhinoVersion is concatenated into the SQL as a number. ORDER BY motor_number makes
            ' both loops, and the status label, advance in ascending motor order.
            dvTmp = modDbsUtils.GetDataView("SELECT * FROM MotorSettings " &
                        "WHERE (MachineNumber = " & modFenveTra.RhinoVersion & ") AND (motor_name <> 'carousel') " &
                        "ORDER BY motor_number", DataDB, "", True)
        Else
            dvTmp = modDbsUtils.GetDataView("SELECT * FROM MotorSettings " &
                        "WHERE (MachineNumber = " & modFenveTra.RhinoVersion & ") " &
                        "ORDER BY motor_number", DataDB, "", True)
        End If
        ' bIsOld1400 picks the older loop. That loop shows no form of its own, uses fixed scale
        ' constants for more axes, writes no E-stop backup positions and rewrites the saw scales
        ' inside the loop. The Else loop holds the per-version rules for all other machines.
        If modFenveTra.bIsOld1400 Then


            ' An empty view skips this loop entirely, so in this branch the saw scales are not
            ' written at all. The Else branch, by contrast, writes them after its loop
            ' unconditionally.
            For row = 0 To dvTmp.Count - 1

                ' With Option Strict Off the column value is converted implicitly to Integer. A
                ' null Motor_Number raises an error and goes to BadCode.
                MyMotor = dvTmp(row).Item("Motor_Number")

                frmOPTMSG.lblMessageLabel.Text = "WRITING PARAMETERS - " & modScreens.GetMotorNameFromIndex(MyMotor)
                ' DoEvents lets the label repaint before the blocking drive calls that follow.
                My.Application.DoEvents()

                'put code here for reseting the absolute motors if they need it.
                If MyMotor < 30 AndAlso modFenveTra.HasAbsoluteEncoder(MyMotor) AndAlso YasAbsEncoderResetRequired(MyMotor) Then
                    ' The servo is switched on before the reset is asserted, and the reset bit is
                    ' held while polling every 0.25. The loop ends only when the drive reports
                    ' completion. Clearing the bit and waiting once more happens before the
                    ' servo-off below.
                    completed = YasServoON(MyMotor, True)
                    YasResetAbsEncoder(MyMotor, True)
                    While YasAbsEncoderResetComplete(MyMotor) = False
                        CALTENIX.Wait(0.25!)
                    End While
                    YasResetAbsEncoder(MyMotor, False)
                    CALTENIX.Wait(0.25!)

                End If


                ' Every processed motor is switched off here, including ones just turned on for
                ' the encoder reset, so the parameter writes below go to a drive with servo off.
                ' Each result overwrites completed, and nothing in this method branches on it, so
                ' a failed write does not stop the loop.
                completed = YasServoON(MyMotor, False)

                ' Motors numbered 30 and above get no absolute-encoder flag. Below 30 the flag is
                ' written either way, so an incremental motor is explicitly set to False.
                If MyMotor < 30 Then
                    Dim bIsAbs As Boolean
                    bIsAbs = modFenveTra.HasAbsoluteEncoder(MyMotor)
                    completed = YasControlSigma7.xWriteMotionUseEncoderAsAbsolute(MyMotor, bIsAbs)
                End If

                If WriteParameters = True Then
                    ' The first Case whose list contains MyMotor wins. A motor matching none of
                    ' them gets no scale or direction write here, but still gets the saw writes
                    ' below.
                    Select Case MyMotor
                        Case Is = modFenveTra.mGripper
                            ' In this loop the gripper ratio is fixed at 1000000/747400, about
                            ' 1.338, while the newer loop takes its denominator from
                            ' YasCalibration.
                            completed = YasWriteScaleNumerator(MyMotor, 1000000)
                            completed = YasWriteScaleDenominator(MyMotor, 747400)

                            ' Feeding left-to-right sets the gripper direction bit True, otherwise
                            ' False; these two calls discard their result.
                            If (modFenveTra.FEED_LEFT_TO_RIGHT = TRUE) Then
                                YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            Else
                                YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                            End If
                        Case Is = modFenveTra.mConveyorUL
                            completed = YasWriteScaleNumerator(MyMotor, 100000)
                            ' The mConveyorUL denominator comes from the calibration table, so the
                            ' ratio follows the stored value; for example, 100000/80000 gives
                            ' 1.25.
                            completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mConveyorUL))
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)

                        Case Is = modFenveTra.mPusher
                            ' The 9600/9700 family, with or without FS, or PusherType 2 selects
                            ' 1000000/748302, about 1.336. Every other pusher uses 100000/82736,
                            ' about 1.209.
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS OrElse modFenveTra.PusherType = 2 Then
                                completed = YasWriteScaleNumerator(MyMotor, 1000000)
                                completed = YasWriteScaleDenominator(MyMotor, 748302)
                            Else
                                completed = YasWriteScaleNumerator(MyMotor, 100000)
                                completed = YasWriteScaleDenominator(MyMotor, 82736)
                            End If
                            ' The same machine test flips the direction. Feeding left-to-right, a
                            ' 9600/9700 machine or PusherType 2 gets False and all others get
                            ' True; feeding right-to-left reverses both. So a v9700FS feeding
                            ' right-to-left writes True.
                            If (modFenveTra.FEED_LEFT_TO_RIGHT = TRUE) Then
                                If modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS OrElse modFenveTra.PusherType = 2 Then
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                Else
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                End If
                            Else
                                If modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS OrElse modFenveTra.PusherType = 2 Then
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                Else
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                End If
                            End If
                        Case Is = modFenveTra.mMiter
                            ' The miter ratio here is always 65/360, whereas the newer loop uses
                            ' 40/360 for one version.
                            completed = YasWriteScaleNumerator(MyMotor, 65)
                            completed = YasWriteScaleDenominator(MyMotor, 360)
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        Case Is = modFenveTra.mStroke, modFenveTra.mStroke2
                            ' Both stroke motors share 254/50 = 5.08 and direction True.
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            completed = YasWriteScaleDenominator(MyMotor, 50)
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        Case Is = modFenveTra.mConveyor
                            completed = YasWriteScaleNumerator(MyMotor, 100000)
                            completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mConveyor))
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        Case Is = modFenveTra.mTZ, modFenveTra.mBZ, modFenveTra.mFX, modFenveTra.mBackX
                            ' mTZ, mBZ, mFX and mBackX use 254/40 = 6.35 and direction False on
                            ' every version in this loop.
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            completed = YasWriteScaleDenominator(MyMotor, 40)
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                        Case Is = modFenveTra.mTY, modFenveTra.mBY, modFenveTra.mFY, modFenveTra.mBackY
                            ' When Is600 is set, Continue For skips the rest of this pass for
                            ' these four motors, including the saw scale writes at the end of the
                            ' loop body. Servo-off and the absolute flag have already been written
                            ' above.
                            If Is600 = True Then
                                Continue For
                            Else
                                completed = YasWriteScaleNumerator(MyMotor, 254)
                                completed = YasWriteScaleDenominator(MyMotor, 40)
                                ' SAVES RECALIBRATING LIMIT switches
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            End If

                        Case Is = modFenveTra.mTX, modFenveTra.mBX, modFenveTra.mFZ, modFenveTra.mBackZ
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            completed = YasWriteScaleDenominator(MyMotor, 40)
                            ' Direction True applies when the version is in this list and the
                            ' motor is mTX or mBX. mFZ and mBackZ never pass the first test and
                            ' fall through to the ElseIf.
                            If (modFenveTra.RhinoVersion = modFenveTra.RV.v1150 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1100_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v950 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1250 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1350 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1650 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachine OrElse modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachineFS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1450 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS) AndAlso (MyMotor = modFenveTra.mTX Or MyMotor = modFenveTra.mBX) Then
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            ElseIf modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Then
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            Else
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                            End If
                        Case Is = modFenveTra.DRILL_TOP, modFenveTra.DRILL_FNT, modFenveTra.DRILL_BTM, modFenveTra.DRILL_BACK
                            ' Drill motors get 1/60, and they are the only motors in this loop for
                            ' which xWriteParametersToDrive is called.
                            completed = YasWriteScaleNumerator(MyMotor, 1)
                            completed = YasWriteScaleDenominator(MyMotor, 60)
                            completed = YasControlSigma7.xWriteParametersToDrive(MyMotor, True)
                    End Select

                    ' The saw scales are rewritten to 1/1 on every pass that reaches here with
                    ' WriteParameters set, so they are written once per row rather than once per
                    ' call.
                    completed = YasWriteScaleNumerator(modFenveTra.SAW_MOTOR, 1)
                    completed = YasWriteScaleDenominator(modFenveTra.SAW_MOTOR, 1)

                    ' -1 in SAW_MOTOR2 means there is no second saw motor, so its writes are
                    ' skipped.
                    If modFenveTra.SAW_MOTOR2 <> -1 Then
                        completed = YasWriteScaleNumerator(modFenveTra.SAW_MOTOR2, 1)
                        completed = YasWriteScaleDenominator(modFenveTra.SAW_MOTOR2, 1)
                    End If
                End If


            Next
        Else
            ' Any form left from an earlier run is disposed first. The label text, hidden buttons
            ' and TopMost setting then make the form a progress display with nothing for the
            ' operator to click.
            If frmOPTMSG IsNot Nothing Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If

            If frmOPTMSG Is Nothing Then
                frmOPTMSG.lblMessageLabel.Text = "WRITING PARAMETERS"
                frmOPTMSG.btnAffirmative.Visible = False
                frmOPTMSG.btnNegative.Visible = False
                frmOPTMSG.Show()
                frmOPTMSG.TopMost = True
                My.Application.DoEvents()
            End If
            For row = 0 To dvTmp.Count - 1
                MyMotor = dvTmp(row).Item("Motor_Number")

                ' With a shared front drill, mFX and mFY rows are skipped entirely: no encoder
                ' reset, no servo-off and no parameter writes.
                If modFenveTra.bHasSharedFrontDrill AndAlso (MyMotor = modFenveTra.mFX Or MyMotor = modFenveTra.mFY) Then
                    Continue For
                End If

                ' Unlike the older loop, the label text comes from the row's motor_name column
                ' rather than from the motor number.
                frmOPTMSG.lblMessageLabel.Text = "WRITING PARAMETERS - " & modScreens.GetMotorName(NCStr(dvTmp(row).Item("motor_name")))
                My.Application.DoEvents()

                'put code here for reseting the absolute motors if they need it.
                If MyMotor < 30 AndAlso modFenveTra.HasAbsoluteEncoder(MyMotor) AndAlso YasAbsEncoderResetRequired(MyMotor) Then
                    completed = YasServoON(MyMotor, True)
                    YasResetAbsEncoder(MyMotor, True)
                    While YasAbsEncoderResetComplete(MyMotor) = False
                        CALTENIX.Wait(0.25!)
                    End While
                    YasResetAbsEncoder(MyMotor, False)
                    CALTENIX.Wait(0.25!)

                End If


                completed = YasServoON(MyMotor, False)

                If MyMotor < 30 Then
                    Dim bIsAbs As Boolean
                    bIsAbs = modFenveTra.HasAbsoluteEncoder(MyMotor)
                    completed = YasControlSigma7.xWriteMotionUseEncoderAsAbsolute(MyMotor, bIsAbs)
                End If

                If WriteParameters = True Then

                    Select Case MyMotor
                        Case Is = modFenveTra.mGripper

                            'FYI this is leading to odd problem settings. 
                            completed = YasWriteScaleNumerator(MyMotor, 1000000)
                            ' The gripper denominator is read from YasCalibration instead of being
                            ' fixed at 747400. With a stored value of 747400 the result matches
                            ' the older loop's 1000000/747400.
                            completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mGripper))

                            If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then
                                YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            Else
                                YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                            End If

                        Case Is = modFenveTra.mConveyorUL
                            completed = YasWriteScaleNumerator(MyMotor, 100000)
                            completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mConveyorUL))
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                        ' mPusher2 follows every rule for mPusher, including the mPusher
                        ' calibration entry, so both pushers end up with the same ratio.
                        Case Is = modFenveTra.mPusher, modFenveTra.mPusher2
                            ' EncoderNumerator 2 takes precedence over the machine test: for
                            ' either pusher, the ratio becomes 100000 over the stored mPusher
                            ' calibration.
                            If modFenveTra.EncoderNumerator = 2 Then
                                completed = YasWriteScaleNumerator(MyMotor, 100000)
                                completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mPusher))
                            Else
                                If modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS OrElse modFenveTra.PusherType = 2 Then
                                    completed = YasWriteScaleNumerator(MyMotor, 1000000)
                                    completed = YasWriteScaleDenominator(MyMotor, 748302)
                                Else
                                    completed = YasWriteScaleNumerator(MyMotor, 100000)
                                    completed = YasWriteScaleDenominator(MyMotor, 82736)
                                End If
                            End If

                            ' On v245 the direction comes from AXIS_DIR. Feeding left-to-right,
                            ' AXIS_DIR -1 writes True and any other value writes False; feeding
                            ' right-to-left reverses this. Other versions use the machine test
                            ' from the older loop.
                            If (modFenveTra.RhinoVersion = modFenveTra.RV.v245) Then
                                If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then
                                    If modFenveTra.AXIS_DIR(MyMotor) = -1 Then
                                        YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                    Else
                                        YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                    End If
                                Else
                                    If modFenveTra.AXIS_DIR(MyMotor) = -1 Then
                                        YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                    Else
                                        YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                    End If

                                End If
                            Else
                                If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then

                                    ' Example: a machine with PusherType 2 feeding left-to-right
                                    ' writes False, and the same machine feeding right-to-left
                                    ' writes True.
                                    If modFenveTra.PusherType = 2 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Then
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                    Else
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                    End If

                                Else
                                    If modFenveTra.PusherType = 2 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Then
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                    Else
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                    End If

                                End If
                            End If


                        Case Is = modFenveTra.mMiter
                            ' v145_Sigma7Brivatia uses 40/360 for the miter; every other version
                            ' keeps 65/360.
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v145_Sigma7Brivatia Then
                                completed = YasWriteScaleNumerator(MyMotor, 40)
                                completed = YasWriteScaleDenominator(MyMotor, 360)
                            Else
                                completed = YasWriteScaleNumerator(MyMotor, 65)
                                completed = YasWriteScaleDenominator(MyMotor, 360)
                            End If
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        ' The carousel gets 50/360 and direction False. Because this Case sits
                        ' before the stroke and axis cases, the carousel rules apply if mCarousel
                        ' shares a number with any of them.
                        Case Is = modRobot.mCarousel
                            completed = YasWriteScaleNumerator(MyMotor, 50)
                            completed = YasWriteScaleDenominator(MyMotor, 360)
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                        Case Is = modFenveTra.mStroke, modFenveTra.mStroke2, modFenveTra.mBevelStroke
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            ' v214 uses 254/40 = 6.35 for all three stroke motors; every other
                            ' version uses 254/50 = 5.08.
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v214 Then
                                completed = YasWriteScaleDenominator(MyMotor, 40)
                            Else
                                completed = YasWriteScaleDenominator(MyMotor, 50)
                            End If
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        Case Is = modFenveTra.mConveyor
                            completed = YasWriteScaleNumerator(MyMotor, 100000)
                            completed = YasWriteScaleDenominator(MyMotor, modFenveTra.YasCalibration(modFenveTra.mConveyor))
                            ' On v100 the conveyor direction follows AXIS_DIR(mConveyor): 1 writes
                            ' False and any other value writes True. Every other version writes
                            ' True.
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v100 Then
                                If modFenveTra.AXIS_DIR(modFenveTra.mConveyor) = 1 Then
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                Else
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                End If
                            Else
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            End If

                        Case Is = modFenveTra.mTZ, modFenveTra.mBZ, modFenveTra.mFX, modFenveTra.mBackX
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            ' The four versions listed use 254/40, and all others use 254/50. The
                            ' same version list sets the denominator for the Y group and the
                            ' mTX/mBX/mFZ/mBackZ group below.
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1100_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Then
                                completed = YasWriteScaleDenominator(MyMotor, 40)
                            Else
                                completed = YasWriteScaleDenominator(MyMotor, 50)
                            End If
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                        Case Is = modFenveTra.mTY, modFenveTra.mBY, modFenveTra.mFY, modFenveTra.mBackY
                            ' Is600 skips the rest of this pass for Y motors, so they also get no
                            ' E-stop backup position write below.
                            If Is600 = True Then
                                Continue For
                            Else
                                completed = YasWriteScaleNumerator(MyMotor, 254)

                                If modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1100_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Then
                                    completed = YasWriteScaleDenominator(MyMotor, 40)
                                Else
                                    completed = YasWriteScaleDenominator(MyMotor, 50)
                                End If
                                ' Not (Not bIs3_0 OrElse ...) is true only when bIs3_0 is set and
                                ' the version is none of the door or 9600/9700 versions. So True
                                ' is written for v1150, v1100_Sigma7, v1350 or v1400_30, or for a
                                ' bIs3_0 machine outside those families. Example: a door machine
                                ' with bIs3_0 set falls to the Else.
                                If RhinoVersion = modFenveTra.RV.v1150 OrElse RhinoVersion = modFenveTra.RV.v1100_Sigma7 OrElse RhinoVersion = modFenveTra.RV.v1350 OrElse RhinoVersion = modFenveTra.RV.v1400_30 OrElse Not (Not bIs3_0 OrElse RhinoVersion = modFenveTra.RV.vDoorMachine OrElse modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachineFS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS) Then
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                Else
                                    ' These branches write fixed bits to mTY, mFY, mBY and mBackY
                                    ' no matter which Y motor this row is, so the same writes
                                    ' repeat for each Y row. Versions matching neither inner test
                                    ' get no direction write at all.
                                    If modFenveTra.RhinoVersion = modFenveTra.RV.v950 Or modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1250 Then
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mTY, False)
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mFY, False)
                                        completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mBY, True)
                                        ' -1 means the machine has no such axis, so that write is
                                        ' skipped.
                                        If modFenveTra.mBackY <> -1 Then
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mBackY, False)
                                        End If
                                    Else
                                        If modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachine OrElse modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachineFS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS Then
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mTY, True)
                                            If modFenveTra.mFY <> -1 Then
                                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mFY, False)
                                            End If
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mBY, True)
                                            If modFenveTra.mBackY <> -1 Then
                                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(modFenveTra.mBackY, True)
                                            End If
                                        End If
                                    End If
                                End If


                            End If

                        Case Is = modFenveTra.mTX, modFenveTra.mBX, modFenveTra.mFZ, modFenveTra.mBackZ
                            completed = YasWriteScaleNumerator(MyMotor, 254)
                            If modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1100_Sigma7 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400 OrElse modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Then
                                completed = YasWriteScaleDenominator(MyMotor, 40)
                            Else
                                completed = YasWriteScaleDenominator(MyMotor, 50)
                            End If
                            ' This is the same version list as the older loop, giving True for mTX
                            ' or mBX. After that, a shared front drill forces True for mFZ, and
                            ' everything else in this group gets False.
                            If (modFenveTra.RhinoVersion = modFenveTra.RV.v1150 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1100_Sigma7 Or modFenveTra.RhinoVersion = modFenveTra.RV.v950 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1250 Or modFenveTra.RhinoVersion = modFenveTra.RV.v900_Sigma7 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1350 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1650 Or modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachine Or modFenveTra.RhinoVersion = modFenveTra.RV.vDoorMachineFS Or modFenveTra.RhinoVersion = modFenveTra.RV.v1450 Or modFenveTra.RhinoVersion = modFenveTra.RV.v1400_30 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9600 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9600FS Or modFenveTra.RhinoVersion = modFenveTra.RV.v9700 Or modFenveTra.RhinoVersion = modFenveTra.RV.v9700FS) AndAlso (MyMotor = modFenveTra.mTX Or MyMotor = modFenveTra.mBX) Then
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            ElseIf bHasSharedFrontDrill AndAlso MyMotor = mFZ Then
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                            Else
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                            End If
                        Case Is = modFenveTra.DRILL_TOP, modFenveTra.DRILL_FNT, modFenveTra.DRILL_BTM, modFenveTra.DRILL_BACK
                            completed = YasWriteScaleNumerator(MyMotor, 1)
                            ' DrillType selects the denominator: 1 or any unlisted value gives
                            ' 1/60, 2 gives 1/300 and 3 gives 1/600. A type-3 drill therefore gets
                            ' a ratio ten times smaller than type 1.
                            Select Case modFenveTra.DrillType
                                Case 1
                                    completed = YasWriteScaleDenominator(MyMotor, 60)
                                Case 2  'ligmotor has gear box
                                    completed = YasWriteScaleDenominator(MyMotor, 300)
                                Case 3  'ligmotor has gear box
                                    completed = YasWriteScaleDenominator(MyMotor, 600)
                                Case Else
                                    completed = YasWriteScaleDenominator(MyMotor, 60)
                            End Select
                            ' The drill motors are the only ones in this loop whose parameters are
                            ' explicitly written to the drive.
                            completed = YasControlSigma7.xWriteParametersToDrive(MyMotor, True)

                        ' mBevel gets only a direction bit; this method writes no scale for it.
                        Case Is = modFenveTra.mBevel
                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                        Case Is = modFenveTra.mBevelDrive
                            ' When bIs3_0 is set, the bevel drive gets no direction write here.
                            ' Its 1/1 scale is written after the loop, and only when its number is
                            ' above 30.
                            If Not modFenveTra.bIs3_0 Then
                                If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                Else
                                    completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                End If
                            End If
                        Case Is = modFenveTra.mRoller1, modFenveTra.mRoller2, modFenveTra.mRoller3, modFenveTra.mRoller4

                            ' On door machines with DoorRollerType 0, all four rollers use 254/50
                            ' and direction False. Every other case reuses the pusher ratio
                            ' 1000000/748302.
                            If ( RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS ) AndAlso modFenveTra.DoorRollerType = 0 Then
                                completed = YasWriteScaleNumerator(MyMotor, 254)
                                completed = YasWriteScaleDenominator(MyMotor, 50)
                                completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                            Else
                                'ELSE reuse of same code from pusher, tested OK on 3.0 mode with belt roller on both ends of door.
                                completed = YasWriteScaleNumerator(MyMotor, 1000000)
                                completed = YasWriteScaleDenominator(MyMotor, 748302)
                                ' With DoorRollerType 1 on a door machine the rollers alternate.
                                ' Feeding left-to-right writes False, True, False, True for
                                ' rollers 1 to 4, and feeding right-to-left writes the reverse.
                                If ( RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS ) AndAlso modFenveTra.DoorRollerType = 1 Then
                                    If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then
                                        If MyMotor = modFenveTra.mRoller1 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                        If MyMotor = modFenveTra.mRoller2 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                        If MyMotor = modFenveTra.mRoller3 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                        If MyMotor = modFenveTra.mRoller4 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                    Else
                                        If MyMotor = modFenveTra.mRoller1 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                        If MyMotor = modFenveTra.mRoller2 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                        If MyMotor = modFenveTra.mRoller3 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                        If MyMotor = modFenveTra.mRoller4 Then completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                    End If
                                Else
                                    ' Elsewhere only mRoller2 differs from the other three: it
                                    ' gets True and the rest get False when feeding left-to-right,
                                    ' reversed otherwise.
                                    If (modFenveTra.FEED_LEFT_TO_RIGHT = True) Then
                                        If MyMotor = modFenveTra.mRoller2 Then
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                        Else
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                        End If
                                    Else
                                        If MyMotor = modFenveTra.mRoller2 Then
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, False)
                                        Else
                                            completed = YasControlSigma7.xWriteMotionSetDirectionBit(MyMotor, True)
                                        End If
                                    End If
                                End If
                            End If
                    End Select

                    ' When WriteParameters is set, an E-stop backup position is written for every
                    ' processed row, and motors no Case matched get 0. The mBevelStroke test comes
                    ' first, so it wins if that number equals another listed motor.
                    If MyMotor = modFenveTra.mBevelStroke Then
                        YasWriteEstopBackupPosition(MyMotor, modFenveTra.MinDim(modFenveTra.mBevelStroke) + 0.1)
                    ElseIf MyMotor = modFenveTra.mFX Or MyMotor = modFenveTra.mBackX Or MyMotor = modFenveTra.mTZ Or MyMotor = modFenveTra.mBZ Then
                        ' Example: MinDim 2.0 for mFX gives a backup position of 2.03125. By
                        ' contrast, mBevelStroke adds 0.1 to its own MinDim, and both stroke
                        ' motors use a fixed 0.25.
                        YasWriteEstopBackupPosition(MyMotor, modFenveTra.MinDim(MyMotor) + 0.03125)
                    ElseIf MyMotor = modFenveTra.mStroke Or MyMotor = modFenveTra.mStroke2 Then
                        YasWriteEstopBackupPosition(MyMotor, 0.25)
                    Else
                        YasWriteEstopBackupPosition(MyMotor, 0)
                    End If
                End If

            Next

            ' These writes run after the loop whether or not WriteParameters is set. On this
            ' branch the saw motors therefore always end with a 1/1 scale, even when the view is
            ' empty.
            completed = YasWriteScaleNumerator(modFenveTra.SAW_MOTOR, 1)
            completed = YasWriteScaleDenominator(modFenveTra.SAW_MOTOR, 1)

            If modFenveTra.SAW_MOTOR2 <> -1 Then
                completed = YasWriteScaleNumerator(modFenveTra.SAW_MOTOR2, 1)
                completed = YasWriteScaleDenominator(modFenveTra.SAW_MOTOR2, 1)
            End If

            ' Only a bevel drive numbered above 30 gets the 1/1 scale; one numbered 30 or below
            ' keeps whatever the loop wrote.
            If modFenveTra.mBevelDrive > 30 Then
                completed = YasWriteScaleNumerator(modFenveTra.mBevelDrive, 1)
                completed = YasWriteScaleDenominator(modFenveTra.mBevelDrive, 1)
            End If
        End If

        ' This line is reached only on success, from either branch. It sets the WriteParameters
        ' key in the MachineSettings section of MachineSettings.ini to the text False, whatever
        ' argument was passed in. The message form is not closed on this path.
        PID_TPS.WritePrivateProfileString("MachineSettings", "WriteParameters", CStr("False"), modDbsUtils.GetAppPath(True) & "\MachineSettings.ini")
        Exit Sub
BadCode:

        ' The error path disposes the message form and then shows the error description. Exit Sub
        ' then returns without touching the ini entry.
        If frmOPTMSG IsNot Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If

        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Yaskawa Find Motor Error!")
        Exit Sub
        Resume

    End Sub


End Class
