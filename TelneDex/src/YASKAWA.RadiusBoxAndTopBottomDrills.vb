' Drives Yaskawa axes in three routines: a queued arc-line-arc path on one of three drill axes, a
' start-up of DRILL_TOP and then DRILL_BTM that retries until each reads enough speed, and a pass
' that moves rollers by comparing a target position with fixed saw distances. Each routine polls
' the shared SystemHalt and Stop_Button state, and leaves early on a stop. Rout_radius_box must
' clear, fill and build the path queue before it runs it. Drill_ON_TOP_AND_BOTTOM settles the top
' axis before it checks or restarts the bottom one.
Imports System.math
Imports MSIYaskawaControlsInterpolated
Imports MSIYaskawa1400
Partial Public Class YASKAWA

    ''' <summary>
    ''' Only mTX, mBX and mFZ are accepted, and any other motorset does nothing. Any setup call that
    ''' returns False ends the sub at once, so a failure partway leaves the queue filled but not
    ''' run. The path is an arc of Radius from 0 to 180, then a line to (StartX2 - BoxWidth,
    ''' StartY1), then an arc from 180 back to 0.
    ''' </summary>
    Sub Rout_radius_box(ByVal StartX1 As Single, ByVal StartY1 As Single, ByVal StartX2 As Single, ByVal BoxWidth As Single, ByVal BoxHeight As Single, ByVal motorset As Long, ByVal Radius As Single, Optional ByVal FeedRate As Single = 7.5 / 100)
        If motorset = mTX Or motorset = mBX Or motorset = mFZ Then
            Dim waittime As Single

            If Not YasSetInterpolateVelocity(motorset, FeedRate) Then Exit Sub
            If Not YasSetInterpolateAccel(motorset, accel(motorset)) Then Exit Sub
            ' Clearing before adding keeps segments left from an earlier call out of this path.
            If Not YasClearPathQueue(motorset) Then Exit Sub
            If Not YasAddPathQueueArc(motorset, Radius, 0, 180, False) Then Exit Sub
            If Not YasAddPathQueueLine(motorset, StartX2 - BoxWidth, StartY1, False) Then Exit Sub
            If Not YasAddPathQueueArc(motorset, Radius, 180, 0, False) Then Exit Sub
            ' The build is triggered only after all three segments are queued, and Wait(1)
            ' separates it from the start of the run.
            If Not YasControl2.xWriteMotionTriggerBuildQueue(CInt(motorset)) Then Exit Sub
            waittime = 1
            Wait(waittime)
            ' The run started here with True is switched off with False once the status loop below
            ' sees completion.
            If Not YasRunPathQueue(motorset, True) Then Exit Sub

            Dim Axis As Integer
            Select Case motorset
                Case mTX : Axis = DRILL_TOP
                Case mBX : Axis = DRILL_BTM
                Case mFZ : Axis = DRILL_FNT
            End Select
            ' Waits while bit 1024 of the motion status is clear; a stop or halt switches the queue
            ' run off, stops both axes and leaves. Otherwise the run is switched off once that bit sets.
            While (YasControl2.xReadMotionStatus(CInt(motorset)) And 1024L) / 1024 = 0
                If PathStoppedByStopOrHalt(motorset) Then Exit Sub
            End While
            If Not YasRunPathQueue(motorset, False) Then Exit Sub
        End If

    End Sub

    Sub Drill_ON_TOP_AND_BOTTOM(ByVal FabAxis As Integer, ByVal RPM As Single, ByVal FABAXIS2 As Integer, ByVal RPM2 As Single)


        Dim Cutter_Velocity As Single
        Dim framecheck As Boolean
        Dim Draw_Hard_Edge_Command As Boolean
        Dim WaitTime As Single
        Dim ITentative As Integer

        ' In demo mode no axis is touched.
        If Demo = True Then Exit Sub

        If RPM > 18000 Then RPM = 18000  ' max value that can be sent through one word in Yaskawa
        If RPM2 > 18000 Then RPM2 = 18000

        ' Each pass sets framecheck to True, so the first stall retry below cycles servo power and
        ' later retries only toggle the jog trigger. framecheck is shared by the top and bottom
        ' retries. If the top used the power-cycle retry, the bottom's first retry goes straight
        ' to the trigger toggle.
        Do
            framecheck = True

            ' A disabled axis is switched off and on with 0.125 waits. The results are stored in
            ' completed and not tested, so the sequence carries on either way.
            If Not motor_enabled(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.125
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.125
                Wait(WaitTime)
            End If

            If Not motor_enabled(DRILL_BTM) Then
                completed = YasServoON(DRILL_BTM, False)
                WaitTime = 0.125
                Wait(WaitTime)
                completed = YasServoON(DRILL_BTM, True)
                WaitTime = 0.125
                Wait(WaitTime)
            End If

            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If
            ' This second, identical check gives the top drive one more off/on cycle if the error
            ' is still there after the first.
            If motor_drive_error(DRILL_TOP) Then
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If

            ' Both axes are jogged with acceleration 8000 at the clamped speeds before either
            ' speed is read.
            completed = YasSetAccelerationJog(DRILL_TOP, 8000)
            completed = YasSetVelocityJog(DRILL_TOP, RPM)
            completed = YasTriggerJog(DRILL_TOP, True)

            completed = YasSetAccelerationJog(DRILL_BTM, 8000)
            completed = YasSetVelocityJog(DRILL_BTM, RPM2)
            completed = YasTriggerJog(DRILL_BTM, True)

            WaitTime = .125              'needs wait..
            Wait(WaitTime)
            GoTo GoTo_HOGGER_BOTH_1

' Retry target when the top reads near zero. No count limits these retries, so only a stop, a halt
' or a reading of at least 0.015 leaves this cycle.
GoTo_BOTH_1:
            If (SMStop(0, False)) Then Exit Sub
            If (Stop_Button(0) Or SystemHalt) Then Exit Sub

            If framecheck = True Then

                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                framecheck = False

            Else

                completed = YasTriggerJog(DRILL_TOP, False)
                WaitTime = 0.25
                Wait(WaitTime)
                Application.DoEvents()
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
                completed = YasSetAccelerationJog(DRILL_TOP, 8000)
                completed = YasSetVelocityJog(DRILL_TOP, RPM)
                completed = YasTriggerJog(DRILL_TOP, True)
                WaitTime = 0.25
                Wait(WaitTime)
            End If

GoTo_HOGGER_BOTH_1:

            ' Speed ladder for the top axis. Below 0.015 it retries the jog. From 0.015 up to 30
            ' it cycles servo power with 0.5 waits and starts the loop again. At 30 or more it
            ' moves on to the bottom axis. Example: a reading of 12 gives the power cycle, then a
            ' new pass re-enables and re-jogs both axes.
            If Math.Abs(YasReadVelocity(DRILL_TOP)) < 0.015 Then GoTo GoTo_BOTH_1
            Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_TOP))

            If Math.Abs(Cutter_Velocity) < 30 Then

                Application.DoEvents()
                WaitTime = 0.5
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, False)
                WaitTime = 0.5
                Wait(WaitTime)
                completed = YasServoON(DRILL_TOP, True)
                WaitTime = 0.5
                Wait(WaitTime)
            Else
                'Start Bottom
                If Math.Abs(YasReadVelocity(DRILL_BTM)) > 0.15 Then Exit Do

                ' This is reached only when the bottom reads 0.15 or less. The bottom axis is
                ' enabled, cleared of a drive error and re-jogged at RPM2.
                If Not motor_enabled(DRILL_BTM) Then
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If

                If motor_drive_error(DRILL_BTM) Then

                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If
                completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                completed = YasTriggerJog(DRILL_BTM, True)

                WaitTime = .125              'needs wait..
                Wait(WaitTime)
                GoTo GoTo_MIXEDUP_BOTH_2

' Same retry as the top axis, applied to DRILL_BTM and using the framecheck value the top left
' behind.
GoTo_BOTH_2:
                If (SMStop(0, False)) Then Exit Sub
                If (Stop_Button(0) Or SystemHalt) Then Exit Sub

                If framecheck = True Then

                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                    completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    framecheck = False

                Else

                    completed = YasTriggerJog(DRILL_BTM, False)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    Application.DoEvents()
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                    completed = YasSetAccelerationJog(DRILL_BTM, 8000)
                    completed = YasSetVelocityJog(DRILL_BTM, RPM2)
                    completed = YasTriggerJog(DRILL_BTM, True)
                    WaitTime = 0.25
                    Wait(WaitTime)
                End If

GoTo_MIXEDUP_BOTH_2:
                ' Bottom ladder: below 0.015 it retries, and below 30 it cycles servo power and
                ' restarts the outer loop from the top checks. At 30 or more it ends the loop.
                ' Example: top at 500 and bottom at 40 leaves the sub with both axes jogging.
                If Math.Abs(YasReadVelocity(DRILL_BTM)) < 0.015 Then GoTo GoTo_BOTH_2
                Cutter_Velocity = Math.Abs(YasReadVelocity(DRILL_BTM))
                If Math.Abs(Cutter_Velocity) < 30 Then

                    Application.DoEvents()
                    WaitTime = 0.5
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, False)
                    WaitTime = 0.5
                    Wait(WaitTime)
                    completed = YasServoON(DRILL_BTM, True)
                    WaitTime = 0.5
                    Wait(WaitTime)
                Else
                    Exit Do
                End If
                'End BOTTOM
            End If
            ' Checked after each power cycle, so a stop ends the sub instead of starting another
            ' pass.
            If (SMStop(0, False)) Then Exit Sub
            If (Stop_Button(0) Or SystemHalt) Then Exit Sub
        Loop
    End Sub
    ''' <summary>
    ''' For each of four rollers, SMMove is called with 5 when the roller's position reads below 4
    ''' and TargetPosition is below that roller's saw distance. Example: with roller 2 at 3 and
    ''' TargetPosition below SawToHFabIn, roller 2 moves, while roller 2 at 6 is left alone.
    ''' </summary>
    Private Sub MoveRollersOutOfPusherPath(ByVal TargetPosition As Double)


        Do
            If (SMPosition(mRoller1, False) < 4) And TargetPosition < SawToTensionRollerIn Then
                SMMove(5, mRoller1, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                ' A halt is cleared and jumps to the label just before Loop, which restarts the
                ' pass from roller 1 rather than leaving. Stop_Button leaves the pass at once.
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            If (SMPosition(mRoller2, False) < 4) And TargetPosition < SawToHFabIn Then
                SMMove(5, mRoller2, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If

            If (SMPosition(mRoller3, False) < 4) And TargetPosition < SawToHFabOut Then
                SMMove(5, mRoller3, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            If (SMPosition(mRoller4, False) < 4) And TargetPosition < SawToTensionRollerOut Then
                SMMove(5, mRoller4, False, False, 0, False, False, 0)
                If (Stop_Button(0)) Then Exit Do
                If SystemHalt = True Then SystemHalt = False : GoTo Goto_moverollers
            End If
            ' With no stop or halt, the pass runs once and ends here.
            Exit Do
Goto_moverollers:
        Loop

    End Sub

End Class
