' Spins the top and bottom drill spindles up to a requested jog speed, and clears roller axes out
' of the pusher's way before a move. The drill routine keeps cycling servo power and re-triggering
' jogs until each spindle reads a real speed or a stop or halt intervenes. The roller routine
' checks the four rollers in order and moves any that sit low ahead of the target.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Math

Partial Public Class YASKAWA

#Region "GeneralMotionControlFunctions"
    ''' <summary>
    ''' Each pass of the outer loop first recovers both drives, then jogs both spindles. It ends
    ''' only when both read usable speed or a stop or halt is seen. Otherwise it power-cycles the
    ''' slow spindle and tries again.
    ''' </summary>
    Public Sub Drill_ON_TOP_AND_BOTTOM(ByVal FabAxis As Integer, ByVal RPM As Single, ByVal FABAXIS2 As Integer, ByVal RPM2 As Single)
        Dim SpeedOut As Single
        Dim FirstPass As Boolean
        If Demo Then Exit Sub
        ' Both requests are capped at 18000, so 20000 becomes 18000. Lower values pass through
        ' unchanged.
        If RPM > 18000 Then RPM = 18000
        If RPM2 > 18000 Then RPM2 = 18000
        Do
            ' FirstPass is reset on every outer pass and shared by both spin-up loops below. If
            ' the top loop uses the full servo reset, the bottom loop on that pass goes straight
            ' to the trigger-toggle branch.
            FirstPass = True
            If (Not motor_enabled(DRILL_TOP)) Then
                completed = YasServoON(DRILL_TOP, False)
                CALTENIX.Wait(0.125)
                completed = YasServoON(DRILL_TOP, True)
                CALTENIX.Wait(0.125)
            End If
            If (Not motor_enabled(DRILL_BTM)) Then
                completed = YasServoON(DRILL_BTM, False)
                CALTENIX.Wait(0.125)
                completed = YasServoON(DRILL_BTM, True)
                CALTENIX.Wait(0.125)
            End If

            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                CALTENIX.Wait(0.25)
                completed = YasServoON(DRILL_TOP, True)
                CALTENIX.Wait(0.25)
            End If
            ' The same check runs a second time, so a fault still present after the first power
            ' cycle gets one more.
            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                CALTENIX.Wait(0.25)
                completed = YasServoON(DRILL_TOP, True)
                CALTENIX.Wait(0.25)
            End If
            'turn on control... top drill
            completed = YasSetAccelerationJog(DRILL_TOP, 8000)
            completed = YasSetVelocityJog(DRILL_TOP, RPM)
            completed = YasTriggerJog(DRILL_TOP, True)
            'turn on control... bottom drill
            completed = YasSetAccelerationJog(DRILL_BTM, 8000)
            completed = YasSetVelocityJog(DRILL_BTM, RPM2)
            completed = YasTriggerJog(DRILL_BTM, True)
            CALTENIX.Wait((0.125))
            ' A reading under 0.015 means the top spindle has not started. Stop checks come first,
            ' so the operator can break out of the retry cycle.
            While Abs(YasReadVelocity(DRILL_TOP)) < 0.015
                If SMStop(0, False) Then Exit Do
                If Stop_Button(0) Or SystemHalt Then Exit Do
                ' The first retry power-cycles the servo and reissues the whole jog setup. Later
                ' retries only toggle the jog trigger off and on.
                If FirstPass = True Then
                    completed = YasServoON(DRILL_TOP, False)
                    CALTENIX.Wait(0.25)
                    completed = YasServoON(DRILL_TOP, True)
                    CALTENIX.Wait(0.25)
                    completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                    completed = YasSetVelocityJog(DRILL_TOP, RPM)
                    completed = YasTriggerJog(DRILL_TOP, True)
                    CALTENIX.Wait(0.25)
                    FirstPass = False
                Else
                    completed = YasTriggerJog(DRILL_TOP, False)
                    CALTENIX.Wait(0.25)
                    ' Pumps the message queue so the form stays responsive while this loop holds
                    ' the UI thread.
                    Application.DoEvents()
                    completed = YasTriggerJog(DRILL_TOP, True)
                    CALTENIX.Wait(0.25)
                    completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                    completed = YasSetVelocityJog(DRILL_TOP, RPM)
                    completed = YasTriggerJog(DRILL_TOP, True)
                    CALTENIX.Wait(0.25)
                End If
            End While
            SpeedOut = Abs(YasReadVelocity(DRILL_TOP))
            ' Moving but under 30 counts as too slow. The top servo is power-cycled and the outer
            ' loop restarts without checking the bottom spindle on this pass. For example, a
            ' reading of 20 takes this branch, while 50 goes on to the bottom check.
            If Abs(SpeedOut) < 30 Then
                Application.DoEvents()
                CALTENIX.Wait((0.5))
                completed = YasServoON(DRILL_TOP, False)
                CALTENIX.Wait((0.5))
                completed = YasServoON(DRILL_TOP, True)
                CALTENIX.Wait((0.5))
            Else
                ' With the top spindle above 30, a bottom reading over 0.15 is enough to finish.
                ' For example, top 50 and bottom 0.2 exits here.
                If Abs(YasReadVelocity(DRILL_BTM)) > 0.15 Then
                    Exit Do
                End If
                If (Not motor_enabled(DRILL_BTM)) Then
                    completed = YasServoON(DRILL_BTM, True)
                    CALTENIX.Wait(0.25)
                End If
                If motor_drive_error(DRILL_BTM) Then
                    completed = YasServoON(DRILL_BTM, False)
                    CALTENIX.Wait(0.25)
                    completed = YasServoON(DRILL_BTM, True)
                    CALTENIX.Wait(0.25)
                End If
                completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                completed = YasTriggerJog(DRILL_BTM, True)
                CALTENIX.Wait((0.125))
                While Abs(YasReadVelocity(DRILL_BTM)) < 0.015
                    If SMStop(0, False) Then Exit Do
                    If Stop_Button(0) Or SystemHalt Then Exit Do
                    If FirstPass = True Then
                        completed = YasServoON(DRILL_BTM, False)
                        CALTENIX.Wait(0.25)
                        completed = YasServoON(DRILL_BTM, True)
                        CALTENIX.Wait(0.25)
                        completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                        completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                        completed = YasTriggerJog(DRILL_BTM, True)
                        CALTENIX.Wait(0.25)
                        FirstPass = False
                    Else
                        completed = YasTriggerJog(DRILL_BTM, False)
                        CALTENIX.Wait(0.25)
                        Application.DoEvents()
                        completed = YasTriggerJog(DRILL_BTM, True)
                        CALTENIX.Wait(0.25)
                        completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                        completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                        completed = YasTriggerJog(DRILL_BTM, True)
                        CALTENIX.Wait(0.25)
                    End If
                End While
                SpeedOut = Abs(YasReadVelocity(DRILL_BTM))
                ' A bottom speed of 30 or more ends the routine. Below that, the bottom servo is
                ' power-cycled and the outer loop repeats.
                If Not Abs(SpeedOut) < 30 Then Exit Do
                Application.DoEvents()
                CALTENIX.Wait((0.5))
                completed = YasServoON(DRILL_BTM, False)
                CALTENIX.Wait((0.5))
                completed = YasServoON(DRILL_BTM, True)
                CALTENIX.Wait((0.5))
            End If
            If SMStop(0, False) Then Exit Do
            If Stop_Button(0) Or SystemHalt Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' The loop body normally runs once, ending at the final Exit Do. It repeats from the first
    ''' roller only when a halt is caught and cleared.
    ''' </summary>
    Private Sub MoveRollersOutOfPusherPath(ByVal TargetPosition As Double)
        Do
            ' A roller reading below 4 is moved only when the target lies short of that roller's
            ' saw distance. A roller beyond the target is left where it is.
            If SMPosition(mRoller1, False) < 4 AndAlso TargetPosition < SawToTensionRollerIn Then
                SMMove(5, mRoller1, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Do
                ' The halt flag is cleared and the whole roller check restarts, so every roller is
                ' checked again after the interruption. The stop button instead abandons the
                ' remaining rollers.
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
            End If
            If SMPosition(mRoller2, False) < 4 AndAlso TargetPosition < SawToHFabIn Then
                SMMove(5, mRoller2, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Do
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
            End If
            If SMPosition(mRoller3, False) < 4 AndAlso TargetPosition < SawToHFabOut Then
                SMMove(5, mRoller3, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Do
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
            End If
            If SMPosition(mRoller4, False) < 4 AndAlso TargetPosition < SawToTensionRollerOut Then
                SMMove(5, mRoller4, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Do
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
            End If
            ' Reached when no halt occurred, so each roller was checked exactly once.
            Exit Do
        Loop
    End Sub
#End Region
End Class
