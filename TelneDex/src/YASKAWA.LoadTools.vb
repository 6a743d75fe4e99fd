' Drives the machine's axes into a tool-loading pose and then, if conditions allow, hands off to
' the robot to place a tool. A single pass through a Do loop issues a fixed series of SMMove and
' SMDualMove calls chosen by RhinoVersion and the side string. After most single-axis moves it
' polls the shared Stop_Button(0) and SystemHalt flags. A stop abandons the series and, because
' the flag stays set, also blocks the robot step; a halt replays the series from its first move.
' Most targets come from MinDim and MaxDim so axes stop 0.125 inside their travel limits, and
' LoadToolFromRobot runs only after the loop ends without a stop.
Partial Public Class YASKAWA
    ''' <summary>
    ''' Moves the axes to tool-loading positions for the side named in Motor ("TOP", "FRONT",
    ''' "BOTTOM", "BACK", or "" by default). The move sequence depends on RhinoVersion.
    ''' With a robot (and not SkipRobot), ToolName is then loaded into that spindle by the robot
    ''' (LoadToolFromRobot from ToolPosition, or where FIND_TOOL_IN_CAROUSEL finds it when -1).
    ''' </summary>
    Sub LoadTools(Optional ByVal Motor As String = "", Optional ByVal ToolPosition As Integer = -1, Optional ByVal ToolName As String = "", _
                  Optional ByVal SkipRobot As Boolean = False, Optional ByVal ParkRobotAfter As Boolean = False)
        ' The body normally runs once, since it ends in Exit Do. Continue Do is the only way back
        ' to the top: it is taken when SystemHalt is found set after a move, and it replays the
        ' whole series from the first move rather than resuming part-way.
        Do 'Check to see if the system was halted
            ' The halt flag is cleared on every pass so the halt that caused a restart does not
            ' trigger another Continue Do at once. A new halt raised during the replayed moves
            ' restarts it again, so the loop repeats for as long as halts keep arriving.
            If SystemHalt Then SystemHalt = False
            ' The stop flag is cleared at the start of each pass, so a stop left over from before
            ' the call does not cancel this series; only a stop raised during the moves ends it.
            If Stop_Button(0) Then Stop_Button(0) = False
            ' For the door machine and the 1250, 1450 and 1650 models the side is overwritten with
            ' empty, so they always take the Case "" series whatever side was passed. The empty
            ' Motor also fails the Motor <> "" test after the loop, so the robot step does not run
            ' for them.
            If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1650 Then Motor = ""
            ' A Motor string matching none of the cases moves no axis. Because such a string is
            ' not empty, the robot step after the loop can still run with it.
            Select Case Motor                                                        'Code determines the toolloading orientation
                Case "TOP"
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, MaxDim(mTX) - 0.125, mTY, 1, False)
                        SMMove(0.125, mFX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mFY, 0.125, mFZ, 0.125, False)
                        SMMove(MaxDim(mBY) - 0.125, mBY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(3.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(4, mBackY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBackX) - 0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    ElseIf RhinoVersion = RV.vDoorMachine Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, 0.125, mTY, 0.125, False)
                    Else 'Foxtrot and earlier
                        ' The position check comes before any move. Exit Do here skips all motion
                        ' but still reaches the robot step after the loop.
                        If IsInLoadPosition("TOP") Then Exit Do
                        ' Bottom Z is lowered to 0.75 only when it is above that; if it is already
                        ' at or below 0.75 it is left where it is.
                        If SMPosition(mBZ) > 0.75 Then
                            SMMove(0.75, mBZ)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        ' Both Z axes go to 0.125 above their lower limits in one dual move; a
                        ' MinDim of 0 gives a target of 0.125. No stop/halt check follows a dual
                        ' move, so a stop during it is noticed only after the next single-axis
                        ' move.
                        SMDualMove(mTZ, MinDim(mTZ) + 0.125, mFZ, MinDim(mFZ) + 0.125) 'Move Z axis into position
                        ' An axis variable equal to -1 skips the moves on that axis. Here the mFY
                        ' move is gated by mTY rather than by its own value, so both Y moves are
                        ' skipped together.
                        If Not (mTY = -1) Then
                            SMMove(0.75, mTY) 'Move back bed all the way back
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                            SMMove(MinDim(mFY) + 0.125, mFY) 'Move Back bed all the way back
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        ' Top X runs to 0.125 short of its upper limit; with a MaxDim of 48 the
                        ' target is 47.875.
                        SMMove(MaxDim(mTX) - 0.125, mTX) 'Move x axis into position
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' Bottom Z is raised near its upper limit only if bottom X is past 0.5;
                        ' otherwise it stays where the earlier lowering step left it.
                        If SMPosition(mBX) > 0.5 Then
                            SMMove(MaxDim(mBZ) - 0.125, mBZ)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                    End If
                Case "FRONT"
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, MaxDim(mTX) - 0.125, mTY, 1, False)
                        SMMove(0.125, mFX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mFY, 0.125, mFZ, 0.125, False)
                        SMMove(MaxDim(mBY) - 0.125, mBY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(3.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(4, mBackY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBackX) - 0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    Else 'Foxtrot and earlier
                        ' This uses the same early exit as the TOP series. FRONT differs in moving
                        ' front X to its low end before the Y axes, and it does not move top X.
                        If IsInLoadPosition("FRONT") Then Exit Do
                        If SMPosition(mBZ) > 0.75 Then
                            SMMove(0.75, mBZ) 'Move z axis into position
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        SMDualMove(mTZ, MinDim(mTZ) + 0.125, mFZ, MinDim(mFZ) + 0.125)
                        SMMove(MinDim(mFX) + 0.125, mFX) 'Moves the x axis into laoding
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        If Not (mTY = -1) Then
                            SMMove(0.75, mTY) 'Moves y axis into laoding
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                            SMMove(MinDim(mFY) + 0.125, mFY)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        If SMPosition(mBX) > 0.5 Then
                            SMMove(MaxDim(mBZ) - 0.125, mBZ)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                    End If
                Case "BOTTOM"
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, MaxDim(mTX) - 0.125, mTY, 1, False)
                        SMMove(0.125, mFX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mFY, 0.125, mFZ, 0.125, False)
                        SMMove(MaxDim(mBY) - 0.125, mBY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(3.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(4, mBackY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBackX) - 0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    ElseIf RhinoVersion = RV.vDoorMachine Then
                        SMDualMove(mBX, 0.125, mBY, MaxDim(mBY) - 0.125, False)
                        SMMove(mBZ, CInt(MaxDim(mBZ) - 0.125))
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    Else
                        ' The BOTTOM series lowers the Z axes and parks front X at its low end. It
                        ' then sends bottom X and Y toward their upper limits before raising
                        ' bottom Z last.
                        If IsInLoadPosition("BOTTOM") Then Exit Do
                        ' When bottom Z is above 0.75, it is lowered together with top Z. The
                        ' single top Z move that follows repeats the same target, so top Z reaches
                        ' it whether or not the dual move ran.
                        If SMPosition(mBZ) > 0.75 Then SMDualMove(mTZ, MinDim(mTZ) + 0.125, mBZ, 0.75)
                        SMMove(MinDim(mTZ) + 0.125, mTZ) 'Moves the z axis into cmd 
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MinDim(mFX) + 0.125, mFX) 'Move s the x axis into cmd 
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' With a bottom Y axis, bottom X and Y move together, and Y stops a full 1
                        ' below its limit rather than 0.125 (a MaxDim of 30 gives 29). Without a
                        ' bottom Y axis, only bottom X moves, and it gets a stop/halt check that
                        ' the dual move lacks.
                        If Not (mBY = -1) Then
                            SMDualMove(mBX, (MaxDim(mBX) - 0.125), mBY, (MaxDim(mBY) - 1))
                        Else
                            SMMove(MaxDim(mBX) - 0.125, mBX)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    End If
                Case "BACK"
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, MaxDim(mTX) - 0.125, mTY, 1, False)
                        SMMove(0.125, mFX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mFY, 0.125, mFZ, 0.125, False)
                        SMMove(MaxDim(mBY) - 0.125, mBY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(3.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(4, mBackY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        If bIs3_0 Then
                            SMMove(0.125, mBackX)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        Else
                            SMMove(MaxDim(mBackX) - 0.125, mBackX)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                    ElseIf RhinoVersion = RV.vDoorMachine Then
                        SMMove(0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mBackZ, 0.125, mBackY, 0.125, False)
                    Else
                        ' The BACK series has no IsInLoadPosition check, so it runs in full even
                        ' when the axes are already in place.
                        If SMPosition(mBZ) > 0.75 Then
                            SMMove(0.75, mBZ)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        ' Top Z and back Z drop to 0.125 above their lower limits. Back Z is
                        ' raised again at the end of this series.
                        SMDualMove(mTZ, MinDim(mTZ) + 0.125, mBackZ, MinDim(mBackZ) + 0.125) 'Move Z axis into laoding
                        If Not (mTY = -1) Then
                            SMMove(0.75, mTY)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                            ' Back Y moves only when both top Y and back Y exist. It goes to 2
                            ' above its lower limit, so a MinDim of 0 gives 2.
                            If Not (mBackY = -1) Then
                                SMMove(MinDim(mBackY) + 2, mBackY)
                                If Stop_Button(0) Then Exit Do
                                If SystemHalt Then Continue Do
                            End If
                        End If
                        SMMove(MaxDim(mBackX) - 0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' Back Z ends 2.5 below its upper limit, after back X has reached its far
                        ' end; with a MaxDim of 10 the target is 7.5.
                        SMMove(MaxDim(mBackZ) - 2.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    End If
                Case ""
                    ' The 1250, 1450 and 1650 models reach this branch because their Motor was
                    ' forced to empty. Top Z goes to 0.125 first, then the top, front, bottom and
                    ' back axes follow in turn.
                    If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' Top X goes near its upper limit while top Y goes to 1. Neither gets a
                        ' stop/halt check until the front X move that follows.
                        SMDualMove(mTX, MaxDim(mTX) - 0.125, mTY, 1, False)
                        SMMove(0.125, mFX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mFY, 0.125, mFZ, 0.125, False)
                        SMMove(MaxDim(mBY) - 0.125, mBY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' Back Z and back Y take fixed targets of 3.5 and 4 rather than
                        ' limit-relative ones, before back X runs to near its upper limit.
                        SMMove(3.5, mBackZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(4, mBackY)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBackX) - 0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    ElseIf RhinoVersion = RV.vDoorMachine Then
                        SMMove(0.125, mTZ, False)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mTX, 0.125, mTY, 0.125, False)
                        SMMove(0.125, mBackX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMDualMove(mBackZ, 0.125, mBackY, 0.125, False)
                        SMDualMove(mBX, 0.125, mBY, MaxDim(mBY) - 0.125, False)
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    Else
                        ' This default series for other models is skipped by IsInLoadPosition("")
                        ' in the same way as the named sides.
                        If IsInLoadPosition("") Then Exit Do
                        If SMPosition(mBZ) > 0.75 Then
                            SMMove(0.75, mBZ)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        SMDualMove(mTZ, MinDim(mTZ) + 0.125, mFZ, MinDim(mFZ) + 0.125)
                        If Not (mTY = -1) Then
                            SMMove(0.75, mTY)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        ' Unlike the TOP and FRONT series, front Y is gated on its own -1 value,
                        ' independently of top Y.
                        If Not (mFY = -1) Then
                            SMMove(MinDim(mFY) + 0.125, mFY)
                            If Stop_Button(0) Then Exit Do
                            If SystemHalt Then Continue Do
                        End If
                        ' Top X goes high while front X goes low in one move. The single top X
                        ' move that follows uses the same target, and the stop/halt check for this
                        ' pair happens after it.
                        SMDualMove(mTX, (MaxDim(mTX) - 0.125), mFX, (MinDim(mFX) + 0.125))
                        SMMove(MaxDim(mTX) - 0.125, mTX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        ' Neither bottom move here is conditional. The TOP and FRONT series, by
                        ' contrast, raise bottom Z only when bottom X is past 0.5.
                        SMMove(MaxDim(mBX) - 0.125, mBX)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                        SMMove(MaxDim(mBZ) - 0.125, mBZ)
                        If Stop_Button(0) Then Exit Do
                        If SystemHalt Then Continue Do
                    End If
            End Select
            ' This is the normal end of the single pass. It is reached only when every step
            ' finished without Stop_Button(0) or SystemHalt being seen.
            Exit Do
        Loop
        ' The robot load needs a robot, no SkipRobot, a tool name, a non-empty side and no pending
        ' stop. Stop_Button(0) is still set after a stop-triggered exit, so a stopped series never
        ' reaches the robot, while an early exit for being already in position does.
        If bRobot AndAlso Not SkipRobot AndAlso ToolName <> "" AndAlso Motor <> "" AndAlso Not Stop_Button(0) Then
            ' ToolPosition and ParkRobotAfter are forwarded unchanged, including a ToolPosition of
            ' -1.
            LoadToolFromRobot(Motor, ToolPosition, ToolName, 2, ParkRobotAfter)
        End If
    End Sub
End Class
