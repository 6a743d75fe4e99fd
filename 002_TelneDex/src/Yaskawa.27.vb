Imports TelneDex.modScreens

Partial Public Class YASKAWA


    Private SyncObjectWriteOutput As New Object


    Public InTorqueMove(20) As Boolean

    Private SyncObjectRollerDoor As New Object

    Private SyncObjectTurnOffRollerDoor As New Object
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Status word bits read by these functions: 1 enabled, 2 moving, 8 homing busy, 16 absolute
    ''' encoder reset required, 32 reset complete, 64 E-stop, 128 drive error, 256 home complete.
    ''' Masking and then dividing by the same mask gives 0 or 1.
    ''' </summary>
    Public Function motor_enabled(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bEnabled As Single
        bEnabled = (YasReadStatus(Motor) And 1) / 1
        motor_enabled = (bEnabled = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function is_moving(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        bA = (YasReadStatus(Motor) And 2) / 2
        is_moving = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function YasAbsEncoderResetRequired(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        ' Motor -1 means no motor. It returns False without reading the drive.
        If Motor = -1 Then Return False
        bA = (YasReadStatus(Motor) And 16) / 16 'changed from 8 to 16
        YasAbsEncoderResetRequired = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function YasAbsEncoderResetComplete(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        bA = (YasReadStatus(Motor) And 32) / 32 'changed from 64 to 32
        YasAbsEncoderResetComplete = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function homing_busy(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        bA = (YasReadStatus(Motor) And 8) / 8 'changed from 64 to 8
        homing_busy = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function YAS_ESTOP(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        ' The E-stop bit is read from mPusher's status word whatever Motor is passed.
        bA = (YasReadStatus(mPusher) And 64) / 64
        YAS_ESTOP = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function motor_drive_error(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        bA = (YasReadStatus(Motor) And 128) / 128
        motor_drive_error = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function home_complete(Motor As Integer) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim bA As Single
        bA = (YasReadStatus(Motor) And 256) / 256
        home_complete = (bA = 1)
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function Yas_WriteOutput(OutputNumber As Long, State As Boolean) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Dim M3RevNumField As Integer
        If Demo Then Exit Function

        Try

            If OutputNumber = -1 Then GoTo prompt_user
            ' With MoxaIO set, the output goes only to the remote module. DigitalOutputBCD and
            ' Output_Array are left unchanged, and the function returns False.
            If MoxaIO Then
                If State = True Then
                    Call MXTurnOnOutput(OutputNumber)
                Else
                    Call MXTurnOffOutput(OutputNumber)
                End If
                GoTo prompt_user
            End If

            If State = True Then
                ' Output N is bit N of the word. Example: output 3 ORs in 2^3 = 8.
                DigitalOutputBCD = DigitalOutputBCD Or CLng(2 ^ OutputNumber)
            Else
                ' The bit is cleared only when it is already set, so the subtraction never borrows
                ' from other outputs. Example: word 13 (1101), clearing output 2 gives 13 - 4 = 9
                ' (1001).
                If (DigitalOutputBCD And CLng(2 ^ OutputNumber)) > 0 Then DigitalOutputBCD = CLng(DigitalOutputBCD - 2 ^ OutputNumber)
            End If


            ' This lock makes sure bits in the digital output word are not changed out of sequence before being set on the drives.
            ' Shorter sequences (fewer bits changed in a word) can finish before longer sequences, leading to unexpected outputs.
            ' The lock ensures proper ordering.
            SyncLock SyncObjectWriteOutput
                ' The drive control is created on the first write if it does not exist yet. This
                ' happens inside the lock, so only one thread initializes it.
                If bIsSigma7 = True Then
                    If (YasControlSigma7 Is Nothing) Then
                        Call InitializeYaskawa()
                    End If

                    If bIs3_0 Then

                        dvGlobalOutputs.Sort = "OutputNumber"


                        Dim RowIndex As Integer = -1
                        ' The output table is 1-based: output 0 is looked up as row key 1.
                        ' DataView.Find searches the Sort column, so the Sort set above must stay
                        ' "OutputNumber". If no row matches, nothing is written and the function
                        ' returns False.
                        RowIndex = dvGlobalOutputs.Find(OutputNumber + 1)

                        If RowIndex <> -1 Then
                            M3RevNumField = dvGlobalOutputs(RowIndex)("Rev3Number")

                            ' Rev3Number 64 or below is written as an ordinary controller I/O
                            ' point. Numbers from 65 go to the EtherNet/IP block with 65
                            ' subtracted. Example: 65 becomes point 0 and 70 becomes point 5.
                            If M3RevNumField <= 64 Then
                                YasControlSigma7.xWriteIO(0, M3RevNumField, State)
                            Else
                                M3RevNumField = M3RevNumField - 65
                                YasControlSigma7.xWriteIOeIP(0, M3RevNumField, State)
                            End If

                        End If

                    Else

                        If bUseCoils Then
                            Yas_WriteOutput = YasControlSigma7.xWriteIO(0, OutputNumber, State)
                        Else
                            Yas_WriteOutput = YasControlSigma7.xWriteIOBlock(0, DigitalOutputBCD)
                        End If
                    End If

                Else
                    If (YasControl1 Is Nothing) Then
                        Call InitializeYaskawa()
                    End If

                    If bUseCoils Then
                        Yas_WriteOutput = YasControl1.xWriteIO(0, OutputNumber, State)
                    Else

                        Yas_WriteOutput = YasControl1.xWriteIOBlock(0, DigitalOutputBCD)
                    End If
                End If
            End SyncLock
            ' Output_Array is updated only after a write that did not throw, and it is updated
            ' outside the lock.
            Output_Array(OutputNumber) = State

        Catch ex As Exception
            Dim st As StackTrace
            Dim sf As StackFrame
            Dim line As Int32
            ' Passing True asks for file and line info. Without debug symbols the line number
            ' comes back as 0.
            st = New StackTrace(ex, True)
            sf = st.GetFrame(0)
            line = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
' Demo mode, output -1, the Moxa path and exceptions all return False. Only the drive write paths
' set a result.
prompt_user:
        Return Yas_WriteOutput
    End Function


    ''' <summary>
    ''' Perform routing of 2 slots at once.  Calls SMDrillMove
    ''' </summary>
    ''' <param name="motorA">First drill motor to use</param>
    ''' <param name="PositionA">First drill move distance</param>
    ''' <param name="FeedRateA">First drill feedrate</param>
    ''' <param name="DrillSpeedA">First drill speed</param>
    ''' <param name="Drill_MotorA">First spindle motor to use</param>
    ''' <param name="motorB">Second drill motor to use, Optional</param>
    ''' <param name="PositionB">Second drill move distance, Optional</param>
    ''' <param name="FeedRateB">Second drill feedrate, Optional</param>
    ''' <param name="DrillSpeedB">Second drill speed, Optional</param>
    ''' <param name="Drill_MotorB">Second spindle motor to use, Optional</param>
    ''' <param name="skip_tolerance">Does not check XFERZONE, Optional, Default = False</param>
    ''' <returns>Boolean value: do not proceed</returns>
    Function RoutSlot(motorA As Integer, PositionA As Single, FeedRateA As Single, DrillSpeedA As Single, Drill_MotorA As Integer, _
                   Optional motorB As Integer = 0, Optional PositionB As Single = 0, Optional FeedRateB As Single = 0, Optional drillSpeedB As Single = 0, Optional Drill_MotorB As Integer = 0, Optional skip_tolerance As Boolean = False) As Boolean
        'Buffer motor positions
        Dim old_position1 As Single = SMPosition(motorA, False)
        ' The drills run one after the other: B starts only after A's SMDrillMove returns. A
        ' position of zero or less skips that drill. Negative positions are reported but do not
        ' stop the routine.
        Dim old_position2 As Single = SMPosition(motorB, False)
        Dim MessageString As String

        Try
            If PositionA < 0 Then
                MessageString = "ERROR MOVE TOO SMALL: " & modScreens.GetMotorNameFromIndex(motorA) & " - " & PositionA
                OPTMSG(MessageString, False)
            End If
            If PositionB < 0 Then
                MessageString = "ERROR MOVE TOO SMALL: " & modScreens.GetMotorNameFromIndex(motorB) & " - " & PositionB
                OPTMSG(MessageString, False)
            End If
            'Initiate moves
            If PositionA > 0 Then
                If Not SMDrillMove(motorA, PositionA, FeedRateA, DrillSpeedA, _
                                   Drill_MotorA, skip_tolerance, -1, False) Then Return False
            End If
            ' A halt after drill A returns True without starting drill B.
            If SystemHalt Then Return True
            If PositionB > 0 Then
                If Not SMDrillMove(motorB, PositionB, FeedRateB, drillSpeedB, _
                                   Drill_MotorB, skip_tolerance, -1, False) Then Return False
            End If
            Return True
        Catch
            ' Drills are switched off only when SMStop reports a stop. A halt or Stop press
            ' returns False with no message box.
            If SMStop(0, False) Then Call AllDrillsOff()
            If Stop_Button(0) Or SystemHalt Then
                Exit Function
            Else
                MsgBox(Err.Description, 48, "Slotting Error!")
            End If
        End Try

    End Function


    ''' <summary>
    ''' Dual motor move
    ''' </summary>
    ''' <param name="motorA">First motor in X-Axis</param>
    ''' <param name="PositionA">First motor position</param>
    ''' <param name="motorB">Second motor in X-Axis</param>
    ''' <param name="PositionB">Second motor position</param>
    ''' <returns>Succeed or Fail</returns>
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function SMDualMove(motorA As Integer, PositionA As Single, motorB As Integer, PositionB As Single, Optional unattented As Boolean = False,
                               Optional velocityA As Double = 0.0, Optional velocityB As Double = 0.0, Optional skip_miter_offset_wait As Boolean = False) As Boolean

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        ' -1 marks an unused axis. When both are -1 the call succeeds without moving. When only
        ' one is -1, a single Y_Move runs with that axis's own velocity.
        If motorA = -1 And motorB = -1 Then Return (True)
        If motorA = -1 Then
            MotionLogDataView(motorB, PositionB, True)
            If Not Y_Move(PositionB, motorB, False, velocityB, False, 0, 0) Then Return (False)
        ElseIf motorB = -1 Then
            MotionLogDataView(motorA, PositionA, True)
            If Not Y_Move(PositionA, motorA, False, velocityA, False, 0, 0) Then Return (False)
        Else
            MotionLogDataView(motorA, PositionA, True)
            MotionLogDataView(motorB, PositionB, True)
            If Not Y_DualMove(motorA, PositionA, motorB, PositionB, velocityA, velocityB, skip_miter_offset_wait) Then Return (False)
        End If
        Return (True)
    End Function


    Public Sub motor_stop(Motor As Integer)
        ' The deceleration is set to 200 before the stop so the stop uses that rate.
        completed = YasSetAccelerationStop(Motor, 200)
        completed = YasMotorStop(Motor)
    End Sub


    ''' <summary>
    ''' Finds torque level required for drill burl to penetrate material.  Uses YasTrigger torque to stop move at min.
    ''' level.
    ''' </summary>
    Public Sub FindMinimumTorque(Motor As Integer, Optional FeedRate As Single = -1, Optional ByRef MinimumTorque As Single = -1)
        ' Raises the torque limit in 2% steps until the axis can travel at its feed rate. Because
        ' MinimumTorque is ByRef, the caller gets back the last torque tried. Passing -1 starts
        ' the search at 2%.
        Dim distance As Single
        Dim strMSG As String
        Try
            If Motor = -1 Then Exit Sub                      'If no motor was passed, then exit the sub - no error
            If Demo Then Exit Sub                                   'If the demo jumper is on, then exit the sub - no error

            distance = SMPosition(Motor, False)
            ' The loop body ends in Exit Sub, so it repeats only when Continue Do follows a halt.
            ' It ends early when SMStop reports a stop.
            Do Until SMStop(0, False)

                ' If user presses the Emergency Stop button, cancel torque trip and re-enable servos.
                If SystemHalt Then
                    YasTriggerTorque(Motor, False)
                    YasServoON(Motor, False)
                    Wait(0.125)
                    YasServoON(Motor, True)
                    Wait(0.125)

                    ' Acknowledge the stop.
                    SystemHalt = False

                    ' SMMove takes an absolute position. The axis backs off 0.25 when it is more
                    ' than 0.25 from zero, and otherwise it goes to 0.125.
                    If SMPosition(Motor, False) > 0.25 Then
                        ' Move back some.
                        SMMove(SMPosition(Motor, False) - 0.25, Motor, False, False, 0, False, False, 0)
                    Else
                        ' Move forward some.
                        SMMove(0.125, Motor, False, False, 0, False, False, 0)
                    End If

                    ' If the user clicked Stop, cancel the move.
                    If Stop_Button(0) = True Then Exit Sub

                    ' If the user clicked GO, skip the move.
                    If SystemHalt = True Then
                        SystemHalt = False
                        Continue Do
                    End If
                End If

                'Reset motor if drive error occurred
                If motor_drive_error(Motor) Then
                    completed = YasServoON(Motor, False)
                    Wait(0.125)

                    completed = YasServoON(Motor, True)
                    Wait(0.125)

                    completed = YasSetAccelerationStop(Motor, 200)
                    completed = YasMotorStop(Motor)
                End If

                System.Windows.Forms.Application.DoEvents()

                ' The axis groups map to spindles 1 to 4 for the drill speed check.
                Select Case Motor
                    Case mTX, mTY, mTZ
                        Call CheckDrillVelocity(1, 0)
                    Case mFX, mFY, mFZ
                        Call CheckDrillVelocity(2, 0)
                    Case mBX, mBY, mBZ
                        Call CheckDrillVelocity(3, 0)
                    Case mBackX, mBackY, mBackZ
                        Call CheckDrillVelocity(4, 0)
                End Select

                completed = YasSetAccelerationTorque(Motor, accel(Motor))
                completed = YasSetVelocityTorque(Motor, FeedRate)

                If MinimumTorque = -1 Then MinimumTorque = 2

                completed = YasSetTorque(Motor, MinimumTorque)      'Yaskawa Torque Function - Set Torque
                completed = YasTriggerTorque(Motor, True)           'Yaskawa Control - Trigger torque

                ' InTorqueMove is indexed by motor number, so Motor must be in 0 to 20.
                InTorqueMove(Motor) = True                          'Set torque move status to true

                Dim iAttemptCount As Integer = 0
                Dim RetractVel As Single

                ' The material counts as penetrated once the speed reaches 95% of FeedRate.
                ' Example: FeedRate 0.2 gives a threshold of 0.19. With no FeedRate the threshold
                ' is 0.005.
                If FeedRate = -1 Then
                    RetractVel = 0.005
                Else
                    RetractVel = FeedRate * 0.95
                End If

                ' Each pass waits 0.1 s. After more than 10 slow passes (about 1 s) the torque
                ' rises 2% and the count restarts.
                While System.Math.Abs(YasReadVelocity(Motor)) < RetractVel
                    If SMStop(0, False) Then Exit Do
                    If Stop_Button(0) Then Exit Do
                    If SystemHalt Then Continue Do
                    Wait(0.1)

                    iAttemptCount = iAttemptCount + 1

                    If iAttemptCount > 10 Then                  'Search greater than 10 tries
                        ' The search gives up only once the torque has passed 70. Starting from 2,
                        ' the last value reported is 72.
                        If MinimumTorque > 70 Then              'Search torque is greater than 70%
                            strMSG = "FIND MINIMUM TORQUE, TORQUE AT FINAL ATTEMPT: " & MinimumTorque
                            OPTMSG(strMSG, False)
                            completed = YasTriggerTorque(Motor, False)
                            Exit Sub
                        Else
                            MinimumTorque = MinimumTorque + 2           ' Increase by 2%

                            ' Set the new minimum torque.
                            completed = YasTriggerTorque(Motor, False)
                            completed = YasSetTorque(Motor, MinimumTorque)
                            completed = YasTriggerTorque(Motor, True)
                            iAttemptCount = 0
                        End If
                    End If

                    'Used to exit the do loop if max dim has been reached
                    If MaxDim(Motor) - SMPosition(Motor, False) < 0.25 Then
                        strMSG = "MAX DIM REACHED, TORQUE AT FINAL ATTEMPT: " & MinimumTorque
                        OPTMSG(strMSG, False)
                        completed = YasTriggerTorque(Motor, False)
                        Exit Sub
                    End If

                End While

                If SMStop(0, False) Then Exit Do
                If Stop_Button(0) Then Exit Do
                If SystemHalt Then Continue Do

                ' The trigger is cleared only after the axis has nearly stopped (below 0.005).
                While Math.Abs(YasReadVelocity(Motor)) > 0.005
                    If SMStop(0, False) Then Exit Do
                    If Stop_Button(0) Then Exit Do
                    If SystemHalt Then Continue Do
                    Wait(0.125)
                End While


                completed = YasTriggerTorque(Motor, False)

                If SMStop(0, False) Then Exit Do
                If Stop_Button(0) Then Exit Do
                If SystemHalt Then Continue Do

                ' Reset the Yaskawa output (which turns off the OPTIMIZER MESSAGE light) after asking the operator to find the min. torque.
                If My.Forms.m_frmOPTMSG Is Nothing = False Then
                    frmOPTMSG.Dispose()
                    frmOPTMSG = Nothing
                End If

                completed = YasTriggerTorque(Motor, False)

                InTorqueMove(Motor) = False
                Exit Sub
            Loop

            ' This is the stop path. The trigger is dropped, the servo is cycled and SystemHalt is
            ' cleared so later moves are not blocked.
            completed = YasTriggerTorque(Motor, False)
            Wait(0.125)
            YasServoON(Motor, False)
            Wait(0.125)
            YasServoON(Motor, True)
            Wait(0.125)

            If My.Forms.m_frmOPTMSG Is Nothing = False Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If
            InTorqueMove(Motor) = False
            SystemHalt = False
        Catch
            InTorqueMove(Motor) = False
            If My.Forms.m_frmOPTMSG Is Nothing = False Then
                frmOPTMSG.Dispose()
                frmOPTMSG = Nothing
            End If
            MsgBox(Err.Description, 48, "Yaskawa Motor Error!")
        End Try
    End Sub

End Class
