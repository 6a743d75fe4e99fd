' Guides an operator through taking a chuck off one machine station and putting it back with the
' robot, stopping for a prompt before each motion. The station comes from the SlidePosition
' string, and that station's flag picks one of two paths: the full remove-and-replace sequence, or
' a return to robot position 43 followed by a prompt to reload the tools. Each planned move
' follows the same order. The current position is read from Yas1 into the shared Robot_position
' field, and a path is built into the shared Robot_Pos array. Populate_List_Box usually shows that
' path, and Move_Robot_Path_Moves runs it. Normal completion, a declined prompt or a confirmed
' clamp all end at last_part, which retracts all four spindles and refreshes the location box; a
' stop, halt or runtime error exits before that point.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    Private Sub PreloadPosition(ByVal SlidePosition As String)

        Dim s As Object, msg As String
        On Error GoTo ErrorHandler
        ' In demo mode nothing happens at all: the robot position is not read and the location
        ' text box is not updated.
        If Demo Then
            Exit Sub
        End If
        Robot_position = Yas1.Read_robot_position
        ' ColorOffset is added to every target number below, so the blue gripper uses a second
        ' block of positions 20 higher. For example, with chkGripperBlue checked the TOP approach
        ' target 103 becomes 123 and the pick target 101 becomes 121.
        Dim ColorOffset As Integer
        If chkGripperBlue.Checked = True Then
            ColorOffset = 20
        Else
            ColorOffset = 0
        End If

        ' Shows the starting position before any motion, so the operator can compare it with the
        ' value written again at last_part.
        txtRobotLocation.Text = Robot_position


        ' Matching is on the exact string. A value that matches none of the cases skips every
        ' branch and falls through to last_part, which only retracts the spindles and refreshes
        ' the position.
        Select Case SlidePosition

            Case "CAROUSEL"
                If CarouselFlag = True Then



                    ' Carousel access parks the slides with the same "TOP" argument that the TOP
                    ' case uses.
                    Yas1.ParkSlidesForRobot("TOP")


                    ' This extra axis move runs only on the RV.v1250 machine version. Other
                    ' versions go straight to the prompts.
                    If RhinoVersion = RV.v1250 Then Yas1.SMMove(0.25, mTY)

                    msg = "UNLOAD ALL TOOLS FROM GRIPPERS"
                    ' The reply from OptOK is stored in s but never tested, so the sequence
                    ' continues whatever the operator answers. The same holds for every OptOK call
                    ' below.
                    s = OptOK(msg)

                    msg = "MOVING CAROUSEL TO POSITON 5"
                    s = OptOK(msg)

                    '   Send to chuck 5
                    Yas1.SMMove(5, mCarousel)


                    Robot_position = Yas1.Read_robot_position
                    ' Plans a path from wherever the robot is now to carousel target 3 plus the
                    ' offset, which is 23 for the blue gripper. Populate_List_Box then shows that
                    ' path before it is executed.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 3 + ColorOffset)

                    Populate_List_Box(Robot_Pos)

                    Yas1.Move_Robot_Path_Moves(Robot_Pos)

                    ' This stop or halt check follows every move in the routine. Taking Exit Sub
                    ' here leaves last_part unrun, so the spindles are not retracted and the
                    ' location box keeps its old value.
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    msg = "GRIPPER IN POSITION"


                    ' A "No" here or at any later OptYesNo skips the rest of the branch and drops
                    ' to last_part.
                    If OptYesNo(msg) Then
                        Robot_position = Yas1.Read_robot_position
                        ' The second leg goes from the approach point to target 1 plus the offset.
                        ' This path is executed without being shown in the list box.
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 1 + ColorOffset)

                        Yas1.Move_Robot_Path_Moves(Robot_Pos)


                        Robot_position = Yas1.Read_robot_position

                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        msg = "PULL CHUCK OFF CAROUSEL"

                        If OptYesNo(msg) Then


                            ' The carousel pull is a fixed two-point path out to 5 and then back
                            ' to 1, both shifted by the offset. It runs under a single
                            ' confirmation, unlike the spindle stations, which ask separately
                            ' before removing and before replacing. These fixed paths pass True as
                            ' the third argument to Move_Robot_Path_Moves, which the planned paths
                            ' do not.
                            Robot_Pos = {1 + ColorOffset, 5 + ColorOffset}
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                            Robot_Pos = {5 + ColorOffset, 1 + ColorOffset}
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub


                        End If

                    End If
                Else
                    If CarouselFlag = False Then
                        Robot_position = Yas1.Read_robot_position
                        ' If the robot already reports position 43 no move is made; otherwise a
                        ' planned path to 43 is run first. The same pattern closes every station's
                        ' flag-off branch.
                        If Robot_position = 43 Then
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        End If

                        msg = "LOAD TOOLS BACK IN GRIPPERS"
                        s = OptOK(msg)
                    End If

                End If
            Case "TOP"
                If TopFlag = True Then


                    Yas1.ParkSlidesForRobot("TOP")

                    '   Unload all tools
                    msg = "UNLOAD ALL TOOLS FROM GRIPPERS"
                    s = OptOK(msg)


                    Robot_position = Yas1.Read_robot_position
                    ' TOP uses a 100-series block of targets: 103 for the approach, 101 for the
                    ' chuck, and 105 for the pulled-out point.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 103 + ColorOffset)

                    Populate_List_Box(Robot_Pos)

                    Yas1.Move_Robot_Path_Moves(Robot_Pos)

                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    msg = "GRIPPER IN POSITION?"


                    If OptYesNo(msg) Then
                        Robot_position = Yas1.Read_robot_position
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 101 + ColorOffset)

                        Populate_List_Box(Robot_Pos)

                        Yas1.Move_Robot_Path_Moves(Robot_Pos)


                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        msg = "TAKE OUT OF TOP SPINDLE?"

                        If OptYesNo(msg) Then
                            Robot_position = Yas1.Read_robot_position
                            ' The pull path runs from 101 to 105. The spindle is ejected and given
                            ' 0.125 s before the arm moves, so the chuck is released before it is
                            ' drawn out.
                            Robot_Pos = {101 + ColorOffset, 105 + ColorOffset}

                            Populate_List_Box(Robot_Pos)

                            Yas1.EjectHSKSpindle(1)
                            Wait(0.125)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            msg = "PLACE BACK INTO TOP SPINDLE?"

                            If OptYesNo(msg) Then


                                Robot_position = Yas1.Read_robot_position
                                Robot_Pos = {105 + ColorOffset, 101 + ColorOffset}

                                Populate_List_Box(Robot_Pos)

                                ' The spindle is ejected again before reinsertion so the holder is
                                ' open while the chuck enters. After the move, a 0.125 s pause
                                ' comes before the retract, and a 0.5 s pause before the clamp
                                ' sensor is read.
                                Yas1.EjectHSKSpindle(1)

                                Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                                Wait(0.125)

                                Yas1.RetractHSKSpindle(1)

                                Wait(0.5)

                                ' The reseat loop runs only if the first retract did not clamp.
                                ' The four passes, 0 to 3, each stop through SMStop(0) and wait
                                ' 0.75 s before testing the clamp. Each unclamped pass waits,
                                ' ejects and retracts again, which allows up to four extra clamp
                                ' attempts.
                                If Yas1.HSKClamped(1) = False Then

                                    For l1 = 0 To 3

                                        If Yas1.SMStop(0) Then

                                        End If

                                        Wait(0.75)

                                        If Yas1.HSKClamped(1) = True Then
                                            ' A confirmed clamp jumps straight out of both the
                                            ' loop and the Select to last_part.
                                            GoTo last_part
                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(1)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(1)
                                        End If
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                                    Next

                                    ' This warning is reached only after all four retries have
                                    ' failed, and it names the slide offset the operator must
                                    ' raise before resetting the chuck.
                                    If Yas1.HSKClamped(1) = False Then

                                        msg = "CHUCK IS NOT SEATED PROPERLY INTO THE TOP SPINDLE PLEASE INCREASE THE TOP-Z SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE TOP SPINDLE"
                                        OPTMSG(msg)

                                    End If
                                    If Stop_Button(0) Or SystemHalt Then Exit Sub
                                End If


                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If

                        End If
                    End If
                Else
                    If TopFlag = False Then
                        Robot_position = Yas1.Read_robot_position
                        If Robot_position = 43 Then
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos)
                            ' Only the TOP return path calls Read_Robot_Last_Valid_Position after
                            ' moving, and its result is not used here.
                            Yas1.Read_Robot_Last_Valid_Position()
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        End If

                        msg = "LOAD TOOLS BACK IN GRIPPERS"
                        s = OptOK(msg)
                    End If
                End If
            Case "BOTTOM"
                If BottomFlag = True Then

                    Yas1.ParkSlidesForRobot("BOTTOM")

                    '   Unload all tools
                    msg = "UNLOAD ALL TOOLS FROM GRIPPERS"
                    s = OptOK(msg)


                    Robot_position = Yas1.Read_robot_position
                    ' BOTTOM follows the TOP pattern with spindle 2 and a 200-series block: 202
                    ' for the approach, 200 for the chuck, and 204 for the pulled-out point.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 202 + ColorOffset)

                    Populate_List_Box(Robot_Pos)

                    Yas1.Move_Robot_Path_Moves(Robot_Pos)

                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    msg = "GRIPPER IN POSITION"

                    If OptYesNo(msg) Then
                        Robot_position = Yas1.Read_robot_position
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 200 + ColorOffset)

                        Populate_List_Box(Robot_Pos)

                        Yas1.Move_Robot_Path_Moves(Robot_Pos)

                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        msg = "PULL CHUCK OFF OF BOTTOM SPINDE?"

                        If OptYesNo(msg) Then
                            Robot_position = Yas1.Read_robot_position
                            Robot_Pos = {200 + ColorOffset, 204 + ColorOffset}

                            Populate_List_Box(Robot_Pos)
                            Yas1.EjectHSKSpindle(2)

                            Wait(0.125)

                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            msg = "PUT CHUCK BACK INTO BOTTOM SPINDLE?"


                            If OptYesNo(msg) Then
                                Robot_position = Yas1.Read_robot_position
                                Robot_Pos = {204 + ColorOffset, 200 + ColorOffset}

                                Populate_List_Box(Robot_Pos)
                                Yas1.EjectHSKSpindle(2)

                                Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                                Wait(0.125)

                                Yas1.RetractHSKSpindle(2)

                                Wait(0.5)


                                If Yas1.HSKClamped(2) = False Then

                                    ' This is the same four-pass reseat loop as TOP, with all
                                    ' waits at 0.75 s, applied to spindle 2.
                                    For l2 = 0 To 3

                                        If Yas1.SMStop(0) Then

                                        End If
                                        Wait(0.75)
                                        If Yas1.HSKClamped(2) = True Then

                                            GoTo last_part

                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(2)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(2)
                                        End If
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                                    Next


                                    ' As with TOP, the operator is told to raise the BTM-Z slide
                                    ' offset only after every retry has left the chuck unclamped.
                                    If Yas1.HSKClamped(2) = False Then

                                        msg = "CHUCK IS NOT SEATED PROPERLY INTO THE BOTTOM SPINDLE PLEASE INCREASE THE BTM-Z SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE BOTTOM SPINDLE"
                                        OPTMSG(msg)

                                    End If

                                    If Stop_Button(0) Or SystemHalt Then Exit Sub
                                End If

                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                Else
                    If BottomFlag = False Then
                        Robot_position = Yas1.Read_robot_position
                        If Robot_position = 43 Then
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos)
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        End If

                        ' BOTTOM and FRONT, but not TOP or BACK, move the mFZ axis to 0.125 after
                        ' the robot reaches 43 and before the reload prompt. This move runs even
                        ' when the robot was already at 43.
                        Yas1.SMMove(0.125, mFZ)

                        msg = "LOAD TOOLS BACK IN GRIPPERS"
                        s = OptOK(msg)

                    End If
                End If

            Case "FRONT"
                If FrontFlag = True Then


                    Yas1.ParkSlidesForRobot("FRONT")

                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    '   Unload all tools
                    msg = "UNLOAD ALL TOOLS FROM GRIPPERS"
                    s = OptOK(msg)


                    Robot_position = Yas1.Read_robot_position

                    ' FRONT targets depend on the door cabinet option. Without it the robot uses
                    ' 303, 301 and 305; with it, 302, 300 and 304, each plus the offset. For
                    ' example, a blue gripper with a door cabinet approaches 322.
                    If bHasDoorMachineCabinet = False Then
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 303 + ColorOffset)
                    Else
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 302 + ColorOffset)
                    End If

                    Populate_List_Box(Robot_Pos)

                    Yas1.Move_Robot_Path_Moves(Robot_Pos)

                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    msg = "GRIPPER IN POSITION"

                    If OptYesNo(msg) Then
                        Robot_position = Yas1.Read_robot_position

                        If bHasDoorMachineCabinet = False Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 301 + ColorOffset)
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 300 + ColorOffset)
                        End If

                        ' The list box is not refreshed for this leg or for the FRONT pull and
                        ' reinsert paths, so it still shows the approach path.
                        Yas1.Move_Robot_Path_Moves(Robot_Pos)


                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        msg = "PULL CHUCK OUT OF FRONT SPINDLE?"

                        If OptYesNo(msg) Then
                            Robot_position = Yas1.Read_robot_position

                            If bHasDoorMachineCabinet = False Then
                                Robot_Pos = {301 + ColorOffset, 305 + ColorOffset}
                            Else
                                Robot_Pos = {300 + ColorOffset, 304 + ColorOffset}
                            End If

                            ' Spindle 3 is ejected and given 0.125 s before the pull path runs.
                            Yas1.EjectHSKSpindle(3)

                            Wait(0.125)

                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                            msg = "PUT CHUCK BACK IN FRONT SPINDLE?"

                            If OptYesNo(msg) Then
                                Robot_position = Yas1.Read_robot_position

                                If bHasDoorMachineCabinet = False Then
                                    Robot_Pos = {305 + ColorOffset, 301 + ColorOffset}
                                Else
                                    Robot_Pos = {304 + ColorOffset, 300 + ColorOffset}
                                End If

                                ' FRONT reinsertion has no eject call before the move. It moves
                                ' in, waits 0.125 s and retracts, then waits 0.5 s before checking
                                ' the clamp.
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                                Wait(0.125)

                                Yas1.RetractHSKSpindle(3)

                                Wait(0.5)


                                If Yas1.HSKClamped(3) = False Then

                                    ' The FRONT retry loop uses the same counter name as the
                                    ' BOTTOM loop, and it runs the same four passes on spindle 3.
                                    For l2 = 0 To 3
                                        If Yas1.SMStop(0) Then

                                        End If
                                        Wait(0.75)

                                        If Yas1.HSKClamped(3) = True Then
                                            GoTo last_part
                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(3)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(3)
                                        End If

                                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                                    Next


                                    If Yas1.HSKClamped(3) = False Then

                                        msg = "CHUCK IS NOT SEATED PROPERLY INTO THE FRONT SPINDLE PLEASE INCREASE THE FRONT-X SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE FRONT SPINDLE"
                                        OPTMSG(msg)

                                    End If


                                    If Stop_Button(0) Or SystemHalt Then Exit Sub
                                End If

                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                Else
                    If FrontFlag = False Then
                        Robot_position = Yas1.Read_robot_position
                        If Robot_position = 43 Then
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)

                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                        End If

                        Yas1.SMMove(0.125, mFZ)

                        msg = "LOAD TOOLS BACK IN GRIPPERS"
                        s = OptOK(msg)
                    End If
                End If
            Case "BACK"
                If BackFlag = True Then


                    Yas1.ParkSlidesForRobot("BACK")


                    '   Unload all tools
                    msg = "UNLOAD ALL TOOLS FROM GRIPPERS"
                    s = OptOK(msg)


                    Robot_position = Yas1.Read_robot_position


                    ' BACK maps the door cabinet option the opposite way from FRONT. Without a
                    ' door cabinet it uses 402, 400 and 404; with one it uses 403, 401 and 405.
                    ' For example, a red gripper without a door cabinet approaches 402 and then
                    ' picks at 400.
                    If bHasDoorMachineCabinet = False Then
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 402 + ColorOffset)
                    Else
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 403 + ColorOffset)
                    End If

                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos)

                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    msg = "GRIPPER IN POSITION?"

                    If OptYesNo(msg) Then
                        Robot_position = Yas1.Read_robot_position

                        If bHasDoorMachineCabinet = False Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 400 + ColorOffset)
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 401 + ColorOffset)
                        End If

                        Populate_List_Box(Robot_Pos)

                        Yas1.Move_Robot_Path_Moves(Robot_Pos)


                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        msg = "PULL CHUCK OUT OF THE BACK SPINDLE?"


                        If OptYesNo(msg) Then
                            Robot_position = Yas1.Read_robot_position

                            If bHasDoorMachineCabinet = False Then
                                Robot_Pos = {400 + ColorOffset, 404 + ColorOffset}
                            Else
                                Robot_Pos = {401 + ColorOffset, 405 + ColorOffset}
                            End If

                            Populate_List_Box(Robot_Pos)
                            Yas1.EjectHSKSpindle(4)
                            Wait(0.125)

                            Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            msg = "PUT CHUCK BACK INTO THE BACK SPINDLE?"

                            If OptYesNo(msg) Then
                                Robot_position = Yas1.Read_robot_position

                                If bHasDoorMachineCabinet = False Then
                                    Robot_Pos = {404 + ColorOffset, 400 + ColorOffset}
                                Else
                                    Robot_Pos = {405 + ColorOffset, 401 + ColorOffset}
                                End If

                                ' As on TOP and BOTTOM, spindle 4 is ejected before the chuck is
                                ' pushed back in. Here the eject comes before the list box update
                                ' rather than after it.
                                Yas1.EjectHSKSpindle(4)

                                Populate_List_Box(Robot_Pos)

                                Yas1.Move_Robot_Path_Moves(Robot_Pos, , True)


                                Wait(0.125)
                                Yas1.RetractHSKSpindle(4)

                                Wait(0.5)

                                If Yas1.HSKClamped(4) = False Then

                                    ' This is the same four-pass reseat loop on spindle 4. The
                                    ' pause before each re-eject is 0.5 s here, against 0.75 s at
                                    ' the other stations.
                                    For l2 = 0 To 3

                                        If Yas1.SMStop(0) Then

                                        End If

                                        Wait(0.75)

                                        If Yas1.HSKClamped(4) = True Then
                                            GoTo last_part
                                        Else
                                            Wait(0.5)
                                            Yas1.EjectHSKSpindle(4)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(4)
                                        End If

                                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                                    Next

                                    If Yas1.HSKClamped(4) = False Then
                                        msg = "CHUCK IS NOT SEATED POROPERLY INTO THE BACK SPINDLE, PLEASE INCREASE THE BACK-Z SLIDE IN SLIDE OFFSET & RESET THE CHUCK IN THE BACK SPINDLE"
                                        OPTMSG(msg)
                                    End If
                                End If

                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                Else
                    If BackFlag = False Then
                        Robot_position = Yas1.Read_robot_position
                        If Robot_position = 43 Then
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)

                            Yas1.Move_Robot_Path_Moves(Robot_Pos)

                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        End If

                        msg = "LOAD TOOLS BACK IN GRIPPERS"
                        s = OptOK(msg)
                    End If
                End If

        End Select
' This label is reached when a branch ends, a prompt is declined, SlidePosition matches no case,
' or GoTo fires after a clamp is confirmed. All four spindles are retracted whichever station was
' used.
last_part:
        Yas1.RetractHSKSpindle(1)
        Yas1.RetractHSKSpindle(2)
        Yas1.RetractHSKSpindle(3)
        Yas1.RetractHSKSpindle(4)

        ' The position is re-read rather than reused from Robot_position, because the last
        ' assignment may predate the final move.
        Robot_position = Yas1.Read_robot_position
        txtRobotLocation.Text = Robot_position

        Exit Sub
ErrorHandler:
        ' Any runtime error inside PreloadPosition jumps here, including one thrown from
        ' Populate_List_Box. The message is shown and the routine exits without running last_part,
        ' so the spindles are not retracted.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Replaces the list box contents with the given positions, one item per element in array
    ''' order, each converted to its text form. An empty array leaves the box empty. This routine
    ''' has no error handler of its own, so an exception here goes to the caller's handler.
    ''' </summary>
    Private Sub Populate_List_Box(ByVal list_array() As Integer)
        lstRobotPositions.Items.Clear()

        ' Count on an array is the element count, so the last index is Count - 1. For a two-point
        ' path such as {101, 105}, indexes 0 and 1 are added.
        For loop_count = 0 To list_array.Count - 1
            lstRobotPositions.Items.Add(CStr(list_array(loop_count)))
        Next
    End Sub
End Class
