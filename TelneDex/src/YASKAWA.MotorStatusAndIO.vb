' Finds, resets and configures the Yaskawa servo motors listed for the current machine, and wraps
' status-bit tests and digital and analog I/O over the Yaskawa controller objects or Moxa I/O.
' FindYasMotorsSigma5 probes each motor by cycling its servo and reading its status word. It
' repeats the whole probe until every listed motor answers or the operator gives up, then writes
' per-axis triggers, scaling and torque limits. The status helpers each call YasReadStatus and
' test one bit, so every call is a fresh controller read. Output writes keep DigitalOutputBCD in
' step with the hardware under a lock, while the input helpers go through Read_Inputs and
' Input_Array.
Imports System.ComponentModel
Imports MSIYaskawaControls
Imports MSIYaskawaControlsInterpolated
Imports ObleVia

Partial Public Class YASKAWA
    ''' <summary>
    ''' Shadow bitmask of the digital outputs, where bit n mirrors output n. Yas_WriteOutput updates
    ''' it under SyncObjectWriteOutput and, when coils aren't used, sends the whole mask in one
    ''' block write, so a bit changed on the hardware by any other path is reset to the mask value
    ''' on the next block write.
    ''' </summary>
    Public DigitalOutputBCD As Long
    ''' <summary>
    ''' Used for the home trigger and torque limit of the pusher, miter, stroke, conveyor and
    ''' fixture-roller axes, and for digital I/O on machines that are not Sigma7; those I/O paths
    ''' call InitializeYaskawa first if it is Nothing.
    ''' </summary>
    Public YasControl1 As MSIYaskawaControls.YaskawaControlsClass   'Yaskawa control Class
    ''' <summary>
    ''' Used for the Y and X/Z axis groups in FindYasMotorsSigma5 and for the saw jog velocity; no
    ''' method here initializes it on demand.
    ''' </summary>
    Public YasControl2 As MSIYaskawaControlsInterpolated.YaskawaControlsClass   'Yaskawa control Class

    ''' <summary>
    ''' Probes every motor listed in MotorSettings for RhinoVersion, then configures each motor by
    ''' axis group. A motor counts as found when YasReadStatus returns a value above zero, and a
    ''' motor that fails gets one longer servo off/on cycle before it is marked missing. If fewer
    ''' motors answer than there are rows, EstopRetry decides between ending the program and
    ''' rerunning the whole probe from Find_motors.
    ''' </summary>
    Public Sub FindYasMotorsSigma5(Optional InStartup As Boolean = False)
        On Error GoTo vbErrorHandler
        ' Demo mode returns before any form is shown, so bNeedToFindMotors and MotorCount are left
        ' untouched.
        If Demo Then Exit Sub
        Dim Motor As Integer
        Dim motorcnt As Integer
        Dim MotorFlagMovingStr As String
        Dim status As Long
        Dim i As Integer
        Dim msg As String
        Dim Wt As Single
        Dim rs As DataView
        Dim tempF As Single

        'THE MOTOR CONNECTED TO THE SERVO NOT CONNECTED TO MOTOR CONNECTOR IS NOT CORRECT MOTOR NUMBER, CHECKSUM
        'AND NODE NUMBER HAS TO BE CHECKED BEFORE THIS CAN CONNECT CORRECTLY
        frmOPTMSG.lblMessageLabel.Text = "FINDING MOTORS "
        frmOPTMSG.btnAffirmative.Visible = False
        frmOPTMSG.btnNegative.Visible = False
        frmOPTMSG.Show()
        frmOPTMSG.TopMost = True
        If InStartup = True Then
            frmOPTMSG.TopMost = True
        End If
        Application.DoEvents()
' Retry target: every pass resets the count and the missing-motor list, reapplies the direction
' and stroke settings and queries the motor table again.
Find_motors:
        motorcnt = 0
        MotorFlagMovingStr = ""
        ' The pusher's direction follows the feed direction, so FEED_LEFT_TO_RIGHT must already be
        ' set when this runs.
        If FEED_LEFT_TO_RIGHT = True Then
            completed = YasInvertDirection(mPusher, True)
        Else
            completed = YasInvertDirection(mPusher, False)
        End If
        If mStroke <> -1 Then '1400 and sigma 7 version has no stroke motor
            completed = YasInvertDirection(mStroke, True)
            If mMiter <> -1 Then
                completed = YasInvertDirection(mMiter, True)
            End If
            completed = YasEstopMoveBackPos(mStroke, 0.625)
        End If
        ' The order of the rows by motor_number sets the order in which motors are probed and
        ' configured. rs.Count is the number of motors expected, so a row for a motor that never
        ' answers makes every pass fail.
        rs = GetDataView("SELECT * FROM MotorSettings WHERE MachineNumber = " & RhinoVersion & " ORDER BY motor_number", DataDB, "", True)
        For i = 0 To rs.Count - 1
            Motor = rs(i)("Motor_Number") ' Value
            ' A drive already in error is given a servo off/on cycle, with a 0.25 wait each way,
            ' before it is probed; motor_drive_error tests bit &H80 of the status word.
            If motor_drive_error(Motor) = True Then
                completed = YasServoON(Motor, False)
                Wt = 0.25
                CALTENIX.Wait(Wt)
                completed = YasServoON(Motor, True)
                Wt = 0.25
                CALTENIX.Wait(Wt)
            End If
            completed = YasSetAccelerationStop(Motor, 200)
            'This portion of code is a crap shoot.  It works some of the time, but for the sigma 5 registor 11 command, does not work at all
            'Some motors latch on command, some motors latched on status.  We are puting both in and hoping that one works.
            completed = YasServoON(Motor, True)
            Wt = 0.25
            CALTENIX.Wait(Wt)
            completed = YasMotorStop(Motor)
            status = YasReadStatus(Motor)
            ' Any positive status word counts as a found motor; zero or a negative value sends the
            ' motor to a second attempt.
            If status > 0 Then
                motorcnt = motorcnt + 1
                ' Found motors add "*\" so the message keeps one slot per row. For example, three
                ' rows where only the second fails give "*\" & AXIS_NAME(second) & "\*\".
                MotorFlagMovingStr = MotorFlagMovingStr & "*\"
                Application.DoEvents()
            Else
                ' Second attempt: the status is read twice and discarded, then the servo is cycled
                ' with 0.5 waits, double the drive-error cycle, and the status is read again. A
                ' failure here records the motor's AXIS_NAME in the missing list.
                status = YasReadStatus(Motor)
                status = YasReadStatus(Motor)
                completed = YasServoON(Motor, False)
                Wt = 0.5
                CALTENIX.Wait(Wt)
                completed = YasServoON(Motor, True)
                Wt = 0.5
                CALTENIX.Wait(Wt)
                completed = YasMotorStop(Motor)
                status = YasReadStatus(Motor)
                If status > 0 Then
                    motorcnt = motorcnt + 1
                    MotorFlagMovingStr = MotorFlagMovingStr & "*\"
                Else
                    MotorFlagMovingStr = MotorFlagMovingStr & AXIS_NAME(Motor) & "\"
                End If
            End If
        Next i
        ' YasReadConnected runs only on drill machines and only after the probe loop; its result
        ' does not affect motorcnt.
        If bHasDrills Then completed = YasReadConnected()
        ' Counts are compared, not motor identities, so a retry happens whenever fewer rows
        ' answered than exist.
        If motorcnt < rs.Count Then 'not all motors found do loop again?
            ' The TopMost progress form is disposed before EstopRetry is called, so the form is
            ' not on screen while the retry question is asked.
            If Not My.Forms.m_frmOPTMSG Is Nothing Then
                frmOPTMSG.Dispose()
                My.Forms.frmOPTMSG = Nothing
            End If

            msg = "NOT ALL MOTORS WERE FOUND! " & MotorFlagMovingStr
            ' False ends the whole application with End. True jumps back to Find_motors for a full
            ' new pass, and there is no limit on the number of passes.
            If CALTENIX.EstopRetry(msg) = False Then
                End
            Else
                GoTo Find_motors
            End If
        End If
        ' Reached only once every row has answered, so the flag is cleared only after a complete
        ' find; the error handler leaves it as it was.
        bNeedToFindMotors = False
        ' motorcnt equals rs.Count here, so this is False only when MotorSettings has no rows for
        ' this machine, and then MotorCount and all motor configuration are left unchanged.
        If motorcnt > 0 Then
            MotorCount = motorcnt 'remember how many motors IN FABRUN PROCEDURE
            'NOW SET ALL MOTOR CONFIGURATION
            For i = 0 To rs.Count - 1
                frmOPTMSG.lblMessageLabel.Text = "INITIALIZING MOTORS " & rs(i)("Motor_Number")
                Application.DoEvents()

                Motor = rs(i)("Motor_Number") ' Value

                ' Each axis group clears its triggers, waits, writes its scale and torque limit
                ' and turns the servo on. The home trigger and torque limit go through YasControl1
                ' for pusher, miter, stroke, conveyor and fixture rollers, and through YasControl2
                ' for the Y and X/Z groups, which get no scale writes here.
                Select Case Motor
                    Case mPusher  'PUSH
                        completed = YasControl1.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasControl1.xWriteMotionTriggerFindOtherEnd(mPusher, False)
                        tempF = 0.25
                        CALTENIX.Wait(tempF)
                        ' Models other than v900_2, vRhinoPusher_1 and vRhinoStop_1 choose the
                        ' pusher scale by EncoderNumerator. A value outside 0 to 2 matches no Case
                        ' and leaves the scale unwritten.
                        If RhinoVersion <> RV.v900_2 And RhinoVersion <> RV.vRhinoPusher_1 And RhinoVersion <> RV.vRhinoStop_1 Then
                            'to use crappy or great encoders?
                            Select Case EncoderNumerator
                                Case 0 'crappy
                                    completed = YasWriteScaleNumerator(Motor, 100000)
                                    completed = YasWriteScaleDenominator(Motor, 100000)
                                Case 1 '2 inch yas incremental encoders
                                    completed = YasWriteScaleNumerator(Motor, 100001)
                                    completed = YasWriteScaleDenominator(Motor, 100000)
                                Case 2 'drive electronic encoders
                                    completed = YasWriteScaleNumerator(Motor, 100002)
                                    ' Only this encoder option takes its denominator from
                                    ' YasCalibration(mPusher); the other two options write fixed
                                    ' pairs.
                                    completed = YasWriteScaleDenominator(Motor, YasCalibration(mPusher))
                            End Select
                        Else
                            ' The three listed models always pair numerator 100000 with the pusher
                            ' calibration, whatever EncoderNumerator holds.
                            completed = YasWriteScaleNumerator(Motor, 100000)
                            completed = YasWriteScaleDenominator(Motor, YasCalibration(mPusher))
                        End If
                        completed = YasControl1.xWriteMotionSetTorqueLimit(Motor, Move_Strength(mPusher))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    Case mMiter 'miter
                        completed = YasControl1.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        tempF = 0.25
                        CALTENIX.Wait(tempF)
                        ' Only the v145 model gets the 40/360 miter scale; every other model uses
                        ' 65/360.
                        If RhinoVersion = RV.v145 Then
                            completed = YasWriteScaleNumerator(Motor, 40)
                            completed = YasWriteScaleDenominator(Motor, 360)
                        Else
                            completed = YasWriteScaleNumerator(Motor, 65)
                            completed = YasWriteScaleDenominator(Motor, 360)
                        End If
                        completed = YasControl1.xWriteMotionSetTorqueLimit(Motor, Move_Strength(Motor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    Case mStroke, mStroke2
                        completed = YasControl1.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        tempF = 0.25
                        CALTENIX.Wait(tempF)
                        completed = YasWriteScaleNumerator(Motor, 254)
                        completed = YasWriteScaleDenominator(Motor, 50)
                        completed = YasControl1.xWriteMotionSetTorqueLimit(Motor, Move_Strength(Motor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    Case mConveyor 'roll
                        completed = YasControl1.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        ' Conveyor moves are disabled while the scale and torque limit are
                        ' written, and they are enabled again only after the servo is on and the
                        ' direction is inverted.
                        completed = YasEnableConveyorMove(mConveyor, False)
                        tempF = 0.25
                        CALTENIX.Wait(tempF)
                        completed = YasWriteScaleNumerator(Motor, 100000)
                        completed = YasWriteScaleDenominator(Motor, YasCalibration(mConveyor))
                        completed = YasControl1.xWriteMotionSetTorqueLimit(Motor, Move_Strength(mConveyor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                        completed = YasInvertDirection(Motor, True)
                        completed = YasEnableConveyorMove(Motor, True)
                    Case mTZ, mBZ, mFX, mBackX 'fixture roller
                        completed = YasControl1.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        tempF = 0.25
                        CALTENIX.Wait(tempF)
                        completed = YasWriteScaleNumerator(Motor, 254)
                        completed = YasWriteScaleDenominator(Motor, 40)
                        completed = YasControl1.xWriteMotionSetTorqueLimit(Motor, Move_Strength(Motor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    ' On 600 machines the Y axes get no setup at all, because GoTo NEXT_MOTOR also
                    ' skips their servo-on.
                    Case mTY, mBY, mFY, mBackY
                        If Is600 Then
                            GoTo NEXT_MOTOR
                        End If
                        completed = YasControl2.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasControl2.xWriteMotionSetTorqueLimit(Motor, Move_Strength(Motor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    Case mTX, mBX, mFZ, mBackZ
                        completed = YasControl2.xWriteMotionTriggerSetHome(Motor, False)
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False)
                        completed = YasTriggerRelativeState(Motor, False)
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasControl2.xWriteMotionSetTorqueLimit(Motor, Move_Strength(Motor))
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                    ' Drills skip the home trigger and torque-limit writes that every other group
                    ' gets, and use a fixed 1/60 scale.
                    Case DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK
                        completed = YasTriggerJog(Motor, False)
                        completed = YasTriggerAbsoluteState(Motor, False) 'slew pulse goes high if a absolute move is in progress
                        completed = YasTriggerRelativeState(Motor, False) 'slew pulse goes high if a relative move is in progress
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasWriteScaleNumerator(Motor, 1)
                        completed = YasWriteScaleDenominator(Motor, 60)
                        completed = YasServoON(Motor, True)
                        tempF = 0.125
                        CALTENIX.Wait(tempF)
                End Select
NEXT_MOTOR:
            Next i
        End If
        ' SetSawHertz runs even when no motors were configured. Saw_Hertz is then sent to
        ' SAW_MOTOR through YasControl2, but only for models outside the seven listed.
        Call SetSawHertz()
        If (RhinoVersion <> RV.v545) And (RhinoVersion <> RV.v145) And (RhinoVersion <> RV.v100_Sigma5) And (RhinoVersion <> RV.v145_Sigma7) And (RhinoVersion <> RV.v145_Sigma7Brivatia) And (RhinoVersion <> RV.vRhinoPusher_1) And (RhinoVersion <> RV.vRhinoStop_1) Then
            completed = YasControl2.xWriteMotionSetVelocityJog(SAW_MOTOR, Saw_Hertz)
        End If
        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If

        Exit Sub
' Any runtime error in the probe or the setup lands here: the form is disposed, the message is
' shown, and the method returns without clearing bNeedToFindMotors or retrying.
vbErrorHandler:
        If Not My.Forms.m_frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            My.Forms.frmOPTMSG = Nothing
        End If
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Yaskawa Find Motor Error!")
        Return
        Resume
    End Sub
    ''' <summary>
    ''' Each status helper reads the status word again and isolates one bit: (status And mask) /
    ''' mask is 1 when the bit is set and 0 otherwise. This one tests bit 0, so status &amp;H101
    ''' gives (&amp;H101 And &amp;H1) / 1 = 1, which is True.
    ''' </summary>
    Public Function motor_enabled(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H1) / 1 = 1
    End Function

    ''' <summary>
    ''' Bit 1 (&amp;H2): status &amp;H3 gives 2 / 2 = 1, which is True, while &amp;H1 gives 0, which
    ''' is False.
    ''' </summary>
    Public Function is_moving(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H2) / 2 = 1
    End Function
    ''' <summary>
    ''' Bit 4 (&amp;H10). Motor -1 returns False without a controller read; none of the other status
    ''' helpers has this check.
    ''' </summary>
    Public Function YasAbsEncoderResetRequired(ByVal Motor As Integer) As Boolean
        If Motor = -1 Then
            Return False
        Else
            Return (YasReadStatus(Motor) And &H10) / 16 = 1
        End If

    End Function
    ''' <summary>
    ''' Bit 5 (&amp;H20); unlike YasAbsEncoderResetRequired, a Motor of -1 is passed straight to
    ''' YasReadStatus.
    ''' </summary>
    Public Function YasAbsEncoderResetComplete(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H20) / &H20 = 1
    End Function
    ''' <summary>
    ''' Bit 3 (&amp;H8).
    ''' </summary>
    Public Function homing_busy(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H8) / 8 = 1
    End Function
    ''' <summary>
    ''' Bit 6 (&amp;H40), always read from the mPusher status word whatever Motor is passed.
    ''' </summary>
    Public Function YAS_ESTOP(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(mPusher) And &H40) / &H40 = 1
    End Function
    ''' <summary>
    ''' Bit 7 (&amp;H80); FindYasMotorsSigma5 uses it to decide whether to cycle a servo before
    ''' probing it.
    ''' </summary>
    Public Function motor_drive_error(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H80) / &H80 = 1
    End Function
    ''' <summary>
    ''' Bit 8 (&amp;H100).
    ''' </summary>
    Public Function home_complete(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H100) / &H100 = 1
    End Function
    ''' <summary>
    ''' Bit 19 (&amp;H80000), tested with &gt; 0 instead of the division form; for a single bit both
    ''' give the same answer.
    ''' </summary>
    Public Function torque_mode_settled(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H80000) > 0
    End Function
    ''' <summary>
    ''' Bit 11 (&amp;H800).
    ''' </summary>
    Public Function motor_write_bit_direction_complete(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H800) / &H800 = 1
    End Function
    ''' <summary>
    ''' Bit 12 (&amp;H1000).
    ''' </summary>
    Public Function motor_write_bit_direction_error(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H1000) / &H1000 = 1
    End Function
    Public Function High_Voltage_Shutoff(ByVal Motor As Integer) As Boolean
        Return (YasReadStatus(Motor) And &H100000) / &H100000 = 1 'Bit 20
    End Function
    ''' <summary>
    ''' Reads one digital input. Rev3 (bIs3_0) maps InputNumber through dvGlobalInputs, whose
    ''' InputNumber column is looked up at InputNumber + 1, so input 0 finds row key 1, and no
    ''' matching row leaves the result False. Sigma7 and older controllers test bit InputNumber of
    ''' IO block 0 directly.
    ''' </summary>
    Public Function Yas_ReadInput(ByVal InputNumber As Integer) As Boolean
        On Error GoTo vbErrorHandler
        If bIs3_0 Then   'rev3
            ' DataView.Find searches on the sort column, so the sort is set before each lookup.
            dvGlobalInputs.Sort = "InputNumber"
            Dim IntIndex As Integer = -1
            IntIndex = dvGlobalInputs.Find(InputNumber + 1)
            If IntIndex <> -1 Then
                Dim OutputTemp As Integer = CInt(dvGlobalInputs.Item(IntIndex)("Rev3Number"))
                ' Mapped numbers above 999 are Modbus inputs addressed at the mapped number minus
                ' 64, so 1010 reads Modbus DI 946. Lower numbers are bit positions in IO block 0,
                ' so 6 tests mask 64.
                If OutputTemp > 999 Then
                    Return YasControlSigma7.xReadModbusIO_DI(OutputTemp - 64)
                End If
                Yas_ReadInput = (YasControlSigma7.xReadIOBlock(0) And 2 ^ OutputTemp) / 2 ^ OutputTemp = 1
            End If
        ElseIf bIsSigma7 Then
            Yas_ReadInput = (YasControlSigma7.xReadIOBlock(0) And 2 ^ InputNumber) / 2 ^ InputNumber = 1
        Else
            ' Only this older-controller path initializes its controller on demand; the Sigma7
            ' paths use YasControlSigma7 as it stands.
            If YasControl1 Is Nothing Then
                Call InitializeYaskawa()
            End If
            Yas_ReadInput = (YasControl1.xReadIOBlock(0) And 2 ^ InputNumber) / 2 ^ InputNumber = 1
        End If
        Exit Function
vbErrorHandler:
        ' Errors are reported and the function returns False.
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

    'note: this function does not verify if the yaskawa cards are turnd on.
    Public Function Yas_ReadOutput(ByVal OutputNumber As Integer) As Boolean
        ' Only Sigma7 machines read an output back, and every other machine gets False. The lookup
        ' key is OutputNumber + 1, as in the write path.
        On Error GoTo vbErrorHandler
        Dim IntIndex As Integer = -1
        Dim OutputTemp As Integer
        If bIsSigma7 Then
            dvGlobalOutputs.Sort = "OutputNumber"
            IntIndex = dvGlobalOutputs.Find(OutputNumber + 1)
            If IntIndex <> -1 Then OutputTemp = NCLong(dvGlobalOutputs.Item(IntIndex)("Rev3Number"))

            ' With no matching row, OutputTemp stays 0. Below 1000 the status read uses the mapped
            ' number on rev3 and the raw OutputNumber otherwise.
            If OutputTemp > 999 Then
                ' Mapped numbers above 999 read the Modbus output status at the mapped number
                ' minus 65, the same offset Yas_WriteOutput uses when it writes them.
                Yas_ReadOutput = YasControlSigma7.xWriteModbusIO_DO_StatusRead(OutputTemp - 65)
            Else
                ' A Sigma7 machine without bIs3_0 still takes the Modbus branch above if its row
                ' maps above 999.
                Yas_ReadOutput = YasControlSigma7.xWriteIOStatusRead(0, If(bIs3_0 AndAlso IntIndex <> -1, OutputTemp, OutputNumber))
            End If
        End If  'add sigma7 1400Rhino 2/15/18

        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Writes an analog output only on Sigma7 machines; on other machines nothing is written and
    ''' False is returned. Percent is passed through without a range check here.
    ''' </summary>
    Public Function Yas_SetAnalog_value(ByVal OutputNumber As Integer, ByVal Percent As Integer) As Boolean
        On Error GoTo vbErrorHandler
        If bIsSigma7 Then
            Yas_SetAnalog_value = YasControlSigma7.xWriteAnalogOutput(OutputNumber, Percent)
        End If 'add sigma7 1400Rhino 2/15/18
        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Reads back an analog output's value on Sigma7. Other machines and any error both give 0, and
    ''' errors are not reported, unlike the other I/O helpers.
    ''' </summary>
    Public Function Yas_ReadAnalog_value(ByVal OutputNumber As Integer) As Integer
        On Error GoTo vbErrorHandler
        If bIsSigma7 Then
            Yas_ReadAnalog_value = YasControlSigma7.xWriteAnalogOutputStatusRead(OutputNumber)
        End If
        Exit Function
vbErrorHandler:
        Return 0
        Resume
    End Function
    ''' <summary>
    ''' Sets one digital output and records it in DigitalOutputBCD and Output_Array. The return
    ''' value is assigned only on the coil and block-write paths, so Demo, the early exits, Moxa and
    ''' rev3 all return False.
    ''' </summary>
    Public Function Yas_WriteOutput(ByVal OutputNumber As Long, ByVal State As Boolean) As Boolean
        Dim IntIndex As Integer
        Dim OutputTemp As Integer
        If Demo Then Exit Function
        ' On 9600/9700 models, while a fab run in door mode is active, a request to turn ROLL_S_IN
        ' off is dropped before anything changes, so neither the hardware nor DigitalOutputBCD nor
        ' Output_Array sees it.
        If (RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS) AndAlso State = False AndAlso bFabRunning AndAlso FabRun.DoorMachineMode = DoorMode.Door AndAlso OutputNumber = ROLL_S_IN Then Exit Function
        Try
            ' An output number of -1 is ignored.
            If OutputNumber = -1 Then Exit Function
            ' Moxa outputs skip the lock and leave DigitalOutputBCD and Output_Array untouched.
            If MoxaIO Then
                If State = True Then
                    Call MXTurnOnOutput(OutputNumber)
                Else
                    Call MXTurnOffOutput(OutputNumber)
                End If
                Exit Function
            End If
            ' The lock makes the mask update and the hardware write one step, so two threads
            ' setting different outputs can't send a block that drops the other's bit.
            SyncLock SyncObjectWriteOutput
            If State = True Then
                DigitalOutputBCD = DigitalOutputBCD Or 2 ^ (OutputNumber)
            Else
                ' A bit is subtracted only when it is set, so clearing an already-clear output
                ' leaves the mask as it is. For example, mask 5 with output 2 turned off becomes
                ' 1, while turning off output 1 of mask 5 changes nothing.
                If (DigitalOutputBCD And 2 ^ (OutputNumber)) > 0 Then
                    DigitalOutputBCD = DigitalOutputBCD - (2 ^ (OutputNumber))
                End If
            End If
                If bIsSigma7 Then
                    If YasControlSigma7 Is Nothing Then
                        Call InitializeYaskawa()
                    End If
                    If bIs3_0 Then ' means there is only one output block
                        dvGlobalOutputs.Sort = "OutputNumber"
                        IntIndex = -1
                        ' Rev3 writes go by the mapped Rev3Number. Up to 64 is a direct IO bit.
                        ' From 66 to 96 with OffloaderSystem it goes to Modbus at the mapped
                        ' number minus 65 plus 1000, so 70 becomes 1005. Above 999 it goes to
                        ' Modbus at minus 65. Anything else, such as 65, goes to xWriteIOeIP at
                        ' minus 65, so 80 without an offloader becomes 15. No matching row writes
                        ' nothing.
                        IntIndex = dvGlobalOutputs.Find(OutputNumber + 1)
                        If IntIndex <> -1 Then
                            OutputTemp = NCLong(dvGlobalOutputs.Item(IntIndex)("Rev3Number"))
                            If OutputTemp <= 64 Then
                                YasControlSigma7.xWriteIO(0, OutputTemp, State)
                            ElseIf OffloaderSystem And OutputTemp > 65 And OutputTemp < 97 Then
                                YasControlSigma7.xWriteModbusIO_DO(State, OutputTemp - 65 + 1000) 'this is used for output (M2017 to M2048), Offloader has to be turned ON , and these ports are not used
                            ElseIf OutputTemp > 999 Then
                                YasControlSigma7.xWriteModbusIO_DO(State, OutputTemp - 65) ' this is used for unused outputs
                            Else
                                OutputTemp = OutputTemp - 65
                                YasControlSigma7.xWriteIOeIP(0, OutputTemp, State)
                            End If
                        End If
                    Else
                        ' With coils each output is written on its own; otherwise the whole mask
                        ' is sent, which also rewrites every other bit to its last recorded state.
                        If bUseCoils Then
                            Yas_WriteOutput = YasControlSigma7.xWriteIO(0, OutputNumber, State)   'write output bit
                        Else
                            ' GetBytes of the Long followed by ToInt32 at offset 0 keeps only its
                            ' low 32 bits on little-endian hosts, so bits 32 and up of the mask
                            ' are not sent.
                            Yas_WriteOutput = YasControlSigma7.xWriteIOBlock(0, BitConverter.ToInt32(BitConverter.GetBytes(DigitalOutputBCD), 0)) 'write output register (its 32 bits: output 32 is the sign bit)
                        End If
                    End If
                Else
                    If YasControl1 Is Nothing Then
                        Call InitializeYaskawa()
                    End If
                    If bUseCoils Then
                        Yas_WriteOutput = YasControl1.xWriteIO(0, OutputNumber, State)   'write output bit
                    Else
                        Yas_WriteOutput = YasControl1.xWriteIOBlock(0, BitConverter.ToInt32(BitConverter.GetBytes(DigitalOutputBCD), 0)) 'write output register (its 32 bits: output 32 is the sign bit)
                    End If
                End If
            End SyncLock
            ' Output_Array is updated after the lock is released, and only when no exception
            ' occurred.
            Output_Array(OutputNumber) = State
        Catch ex As Exception
            ' GetFileLineNumber gives 0 when no debug symbols are available, so the message can
            ' show Line: 0.
            Dim trace As New StackTrace(ex, True)        ' Create a StackTrace with source info for exception
            Dim frame As StackFrame = trace.GetFrame(0)
            Dim linenumber As Integer = frame.GetFileLineNumber

            SafelyDisplayYasError("Line: " & linenumber & " - " & ex.Message, -1)
        End Try
    End Function
    Public Function ContinueSwitch() As Boolean
        'Reads the yaskawa output created by
        'the continue button.
        On Error GoTo vbErrorHandler

        ' Demo mode returns False without reading any input.
        ContinueSwitch = False

        If Demo Then Exit Function 'can read but ignore it in cases of demo
        Input_Array(CONTINU) = False 'set to false so not captured in sub read_inputs
        Read_Inputs()
        ContinueSwitch = Input_Array(CONTINU)
        ' A PC_CONTINUE of -1 skips the on-screen check; otherwise a True there returns True even
        ' when the hardware button is not pressed.
        If PC_CONTINUE <> -1 Then   'allows continy button to work from pc screen
            If Input_Array(PC_CONTINUE) Then
                ContinueSwitch = True
                Exit Function
            End If
        End If
        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Refreshes all inputs through Read_Inputs and returns the ADVANCE flag; Demo mode returns
    ''' False without a read.
    ''' </summary>
    Public Function ConveyorAdvance(ByVal Ax As Integer) As Boolean
        On Error GoTo vbErrorHandler

        ConveyorAdvance = False

        If Demo Then Exit Function 'can read but ignore it in cases of demo

        Read_Inputs()
        ConveyorAdvance = Input_Array(ADVANCE)
        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Refreshes all inputs through Read_Inputs and returns the CONVEYOR flag; Demo mode and errors
    ''' return False.
    ''' </summary>
    Public Function ConveyorSwitch(ByVal Ax As Integer) As Boolean
        On Error GoTo vbErrorHandler

        ConveyorSwitch = False

        If Demo Then Exit Function 'can read but ignore it in cases of demo

        Read_Inputs()
        ConveyorSwitch = Input_Array(CONVEYOR)
        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Returns the magnitude of the motor's velocity. Demo mode and errors give 0, because the
    ''' result is set to 0 before the read.
    ''' </summary>
    Public Function ReadVelocity(ByVal Motor As Integer) As Single
        On Error GoTo vbErrorHandler
        ReadVelocity = 0.0!
        If Demo Then Exit Function 'can read but ignore it in cases of demo
        ReadVelocity = Math.Abs(YasReadVelocity(Motor)) ' laser control requires abs velocity
        Exit Function
vbErrorHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

End Class
