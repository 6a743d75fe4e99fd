Imports TelneDex.modScreens

Partial Public Class YASKAWA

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
                    If Stop_Button(0) = True Then InTorqueMove(Motor) = False : Exit Sub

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
                            InTorqueMove(Motor) = False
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
                        InTorqueMove(Motor) = False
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
