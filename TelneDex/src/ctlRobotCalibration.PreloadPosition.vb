' Runs an operator-confirmed routine for robot calibration. The robot pulls a chuck from one
' station (carousel, top, bottom, front or back spindle) and puts it back. The method picks the
' station from its string argument. When that station's flag is set, it parks the slides, moves
' the robot along planned approach paths, then along fixed two-point pull and put paths, asking
' the operator to confirm each stage. When the flag is clear, it either runs robot recovery or
' moves the robot to position 43 and reloads tools. The shared BRobotRecovery field is set when
' the robot is found off its expected position and is consumed by the next call made with the flag
' clear.
Partial Public Class ctlRobotCalibration
    Inherits BaseUC

    ''' <summary>
    ''' SlidePosition selects one of five station labels, and an argument matching none of them runs
    ''' only the closing block after the Select. Every stop or halt check leaves with Exit Sub,
    ''' which skips that closing block. On those paths the spindles are not retracted, the E-stop
    ''' move-back positions are not written and the location box is not refreshed.
    ''' </summary>
    Private Sub PreloadPosition(ByVal SlidePosition As String)
        ' Any runtime error jumps to ErrorHandler, which only reports the message. Hardware steps
        ' not yet reached, including the closing spindle retracts, are then not performed.
        On Error GoTo ErrorHandler

        ' In demo mode the method returns before any robot or spindle call, so txtRobotLocation
        ' keeps its previous text.
        If Demo Then Exit Sub

        'Populate in the form
        Robot_position = Yas1.Read_robot_position(True)

        ' GColor shifts every station position number by 20 when the gripper-colour toggle is
        ' checked, selecting a second set of positions. For example, the top approach 103 becomes
        ' 123 and the top pull path {101, 105} becomes {121, 125}.
        Dim GColor As Integer
        ' GColor is only ever 0 or 20, so each paired recovery test below reduces to "position
        ' differs from base + GColor".
        If tsPreloadGripperColor.Checked = True Then
            GColor = 20
        Else
            GColor = 0
        End If

        txtRobotLocation.Text = CStr(Robot_position)
        Dim AutoOKBool As Boolean
        ' Each station case has two halves. The flag-set half performs the pull-and-replace
        ' sequence, and the flag-clear half performs recovery or the move to position 43 followed
        ' by ReloadCorrectTools.
        Select Case SlidePosition
            Case "CAROUSEL"
                ' Carousel stations use the position numbers 1, 3 and 5 plus GColor.
                If CarouselFlag = True Then
                    ' The carousel sequence parks the slides with the same "TOP" label as the
                    ' top-spindle case.
                    Yas1.ParkSlidesForRobot("TOP")

                    AutoOKBool = OptOK("UNLOAD ALL TOOLS FROM GRIPPERS", False, 0)
                    AutoOKBool = OptOK("MOVING CAROUSEL TO POSITON 5", False, 0)
                    ' The carousel axis move targets 5, matching the operator message just shown,
                    ' and runs before the robot approaches.
                    Yas1.SMMove(5, mCarousel, False, False, 0, False, False, 0)

                    ' The position is re-read after the carousel move so the planner starts from
                    ' where the robot actually is. The plan leads to 3 + GColor, which is 3 or 23.
                    Robot_position = Yas1.Read_robot_position(True)
                    ' The planned sequence goes into Robot_Pos, which is shown in the list box and
                    ' then executed. The planned paths are passed with the third argument False,
                    ' while the fixed pull and put paths below pass True.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 3 + GColor)
                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub


                    ' Only after the operator confirms the gripper is placed does the robot
                    ' continue to 1 + GColor, the point from which the chuck is pulled.
                    If OptYesNo("GRIPPER IN POSITION?", False, 0) Then
                        Robot_position = Yas1.Read_robot_position(True)
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 1 + GColor)
                        Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                        Robot_position = Yas1.Read_robot_position(True)

                        If OptYesNo("PULL CHUCK OFF CAROUSEL?", False, 0) Then
                            Robot_position = Yas1.Read_robot_position(True)
                            ' The robot must be exactly at 1 + GColor (1, or 21 with the toggle)
                            ' before the fixed pull path runs. Otherwise BRobotRecovery is set and
                            ' Exit Select jumps straight to the closing block, leaving recovery
                            ' for the next call made with the flag clear.
                            If (GColor = 20 AndAlso CInt(Robot_position) <> 1 + 20) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 1 + 0) Then
                                OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                BRobotRecovery = True
                                Exit Select
                            Else
                                ' The pull path is a hand-built two-point move from 1 + GColor to
                                ' 5 + GColor. For example, with GColor 20 it is {21, 25}.
                                Robot_Pos = New Integer() {1 + GColor, 5 + GColor}
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                            End If

                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            If OptYesNo("PUT CHUCK BACK ON CAROUSEL?", False, 0) Then
                                Robot_position = Yas1.Read_robot_position(True)
                                ' Before putting the chuck back, the robot must still be at 5 +
                                ' GColor, where the pull path ended. Any other reading aborts the
                                ' sequence the same way as the pull check.
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 5 + 20) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 5 + 0) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                Else
                                    ' The put-back path is the pull path reversed, for example
                                    ' {25, 21} with GColor 20.
                                    Robot_Pos = New Integer() {5 + GColor, 1 + GColor}
                                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                                End If

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                ElseIf CarouselFlag = False Then
                    ' A recovery flag left by an aborted carousel, bottom, front or back sequence
                    ' is consumed here. The robot recovery runs once and the flag is cleared, so
                    ' the next call with the flag clear moves to 43 instead.
                    If BRobotRecovery = True Then
                        Yas1.RobotRecovery()
                        BRobotRecovery = False
                    Else
                        Robot_position = Yas1.Read_robot_position(True)
                        ' When the robot is away from 43, a path to 43 is planned, shown and
                        ' executed. When it already reads 43, a single move to 43 is issued
                        ' instead.
                        If CInt(Robot_position) <> 43 Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        Else
                            If CInt(Robot_position) = 43 Then
                                Yas1.Move_Robot_ONE_Move(43, False)
                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                    ' Tools are reloaded after either branch, whether recovery ran or the robot
                    ' was moved to 43.
                    ReloadCorrectTools()
                End If

            Case "TOP"
                ' The top spindle uses positions in the 100 range plus GColor and spindle number 1
                ' for the eject, retract and clamp calls.
                If TopFlag = True Then
                    Yas1.ParkSlidesForRobot("TOP")
                    AutoOKBool = OptOK("UNLOAD ALL TOOLS FROM GRIPPERS", False, 0)

                    Robot_position = Yas1.Read_robot_position(True)
                    ' The approach target is 103 + GColor (103 or 123), then 101 + GColor once the
                    ' operator confirms the gripper.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 103 + GColor)
                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    If OptYesNo("GRIPPER IN POSITION?", False, 0) Then
                        Robot_position = Yas1.Read_robot_position(True)
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 101 + GColor)
                        Populate_List_Box(Robot_Pos)
                        Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                        'Button was pushed
                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        If OptYesNo("TAKE OUT OF TOP SPINDLE?", False, 0) Then
                            Robot_position = Yas1.Read_robot_position(True)
                            ' The robot must read 101, or 121 with the toggle, before pulling.
                            ' Otherwise BRobotRecovery is set and Exit Select leaves for the
                            ' closing block without any message to the operator.
                            If (GColor = 20 AndAlso CInt(Robot_position) <> 121) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 101) Then
                                BRobotRecovery = True
                                Exit Select
                            Else
                                ' The pull path runs from 101 + GColor to 105 + GColor.
                                Robot_Pos = New Integer() {101 + GColor, 105 + GColor}
                            End If

                            Populate_List_Box(Robot_Pos)
                            ' Spindle 1 is ejected and given a short wait before the pull path
                            ' runs, so the chuck is released before the robot draws it out.
                            Yas1.EjectHSKSpindle(1)
                            Wait(0.225)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)

                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            If OptYesNo("PLACE BACK INTO TOP SPINDLE?", False, 0) Then
                                Robot_position = Yas1.Read_robot_position(True)
                                ' The put-back check expects the end of the pull path: 105, or 125
                                ' with the toggle.
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 125) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 105) Then
                                    BRobotRecovery = True
                                    Exit Select
                                Else
                                    ' The put-back path is the pull path reversed, {105, 101} or
                                    ' {125, 121}.
                                    Robot_Pos = New Integer() {105 + GColor, 101 + GColor}
                                End If

                                Populate_List_Box(Robot_Pos)
                                ' The spindle is ejected again so it can accept the chuck, and the
                                ' robot moves in. Then the spindle is retracted, and the code
                                ' waits before reading the clamp sensor.
                                Yas1.EjectHSKSpindle(1)
                                Wait(0.225)
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                                Wait(0.125)
                                Yas1.RetractHSKSpindle(1)
                                Wait(0.65)
                                ' If the spindle does not report clamped, the code tries up to
                                ' four more times (i = 0 to 3). Each pass calls SMStop, waits and
                                ' tests the clamp. A clamped result leaves the whole Select
                                ' through Exit Select, skipping the failure message below. An
                                ' unclamped result ejects and retracts the spindle again with
                                ' waits in between.
                                If Yas1.HSKClamped(1) = False Then
                                    For i As Integer = 0 To 3
                                        If Yas1.SMStop(0, False) Then

                                        End If
                                        Wait(0.75)
                                        If Yas1.HSKClamped(1) = True Then
                                            Exit Select
                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(1)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(1)
                                        End If

                                        'Button was pushed
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub
                                    Next

                                    ' After four unsuccessful passes the operator is told to raise
                                    ' the top Z slide offset. BRobotRecovery is not set for a
                                    ' clamp failure, and the method still continues to the closing
                                    ' block.
                                    If Yas1.HSKClamped(1) = False Then
                                        OPTMSG("CHUCK IS NOT SEATED PROPERLY INTO THE TOP SPINDLE PLEASE INCREASE THE TOP-Z SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE TOP SPINDLE", False)
                                    End If

                                    'Button was pushed
                                    If Stop_Button(0) Or SystemHalt Then Exit Sub
                                End If

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub

                            End If
                        End If
                    End If
                ElseIf TopFlag = False Then
                    ' A clear top flag uses the same recovery-or-move-to-43 logic as the carousel.
                    If BRobotRecovery = True Then
                        Yas1.RobotRecovery()
                        BRobotRecovery = False
                    Else
                        Robot_position = Yas1.Read_robot_position(True)

                        If CInt(Robot_position) <> 43 Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                            ' After the planned move to 43, the top case alone also calls
                            ' Read_Robot_Last_Valid_Position.
                            Yas1.Read_Robot_Last_Valid_Position()

                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        Else
                            If CInt(Robot_position) = 43 Then
                                Yas1.Move_Robot_ONE_Move(43, False)

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                    ReloadCorrectTools()
                End If

            Case "BOTTOM"
                ' The bottom spindle uses positions in the 200 range plus GColor, spindle number 2
                ' and the "BOTTOM" park label.
                If BottomFlag = True Then
                    Yas1.ParkSlidesForRobot("BOTTOM")
                    AutoOKBool = OptOK("UNLOAD ALL TOOLS FROM GRIPPERS", False, 0)

                    Robot_position = Yas1.Read_robot_position(True)
                    ' The approach target is 202 + GColor, then 200 + GColor after the operator
                    ' confirms.
                    Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 202 + GColor)
                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    If OptYesNo("GRIPPER IN POSITION", False, 0) Then
                        Robot_position = Yas1.Read_robot_position(True)
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 200 + GColor)
                        Populate_List_Box(Robot_Pos)
                        Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                        'Button was pushed
                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        If OptYesNo("PULL CHUCK OFF OF BOTTOM SPINDE?", False, 0) Then
                            Robot_position = Yas1.Read_robot_position(True)
                            ' Pulling requires the robot at 200, or 220 with the toggle. Any other
                            ' position shows the recovery message, sets BRobotRecovery and exits
                            ' the Select.
                            If (GColor = 20 AndAlso CInt(Robot_position) <> 220) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 200) Then
                                OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                BRobotRecovery = True
                                Exit Select
                            Else
                                ' The pull path runs from 200 + GColor to 204 + GColor, for
                                ' example {220, 224} with GColor 20.
                                Robot_Pos = New Integer() {200 + GColor, 204 + GColor}
                            End If

                            Populate_List_Box(Robot_Pos)
                            ' Spindle 2 is ejected and given a wait before the pull move, so the
                            ' chuck is released first.
                            Yas1.EjectHSKSpindle(2)
                            Wait(0.325)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            If OptYesNo("PUT CHUCK BACK INTO BOTTOM SPINDLE?", False, 0) Then
                                Robot_position = Yas1.Read_robot_position(True)
                                ' The put-back check expects 204, or 224 with the toggle, where
                                ' the pull path ended.
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 224) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 204) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                Else
                                    Robot_Pos = New Integer() {204 + GColor, 200 + GColor}
                                End If

                                Populate_List_Box(Robot_Pos)
                                ' For the bottom put-back, the eject is followed immediately by
                                ' the move, with no wait between them. The retract and clamp check
                                ' then follow as for the top spindle.
                                Yas1.EjectHSKSpindle(2)
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                                Wait(0.125)
                                Yas1.RetractHSKSpindle(2)
                                Wait(0.65)
                                ' This clamp retry loop for spindle 2 works the same way as the
                                ' top one. It makes up to four passes, and a clamped result exits
                                ' the Select, which skips the offset message.
                                If Yas1.HSKClamped(2) = False Then
                                    For i As Integer = 0 To 3
                                        If Yas1.SMStop(0, False) Then

                                        End If
                                        Wait(0.75)
                                        If Yas1.HSKClamped(2) = True Then
                                            Exit Select
                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(2)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(2)
                                        End If

                                        'Button was pushed
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub
                                    Next

                                    If Yas1.HSKClamped(2) = False Then
                                        OPTMSG("CHUCK IS NOT SEATED PROPERLY INTO THE BOTTOM SPINDLE PLEASE INCREASE THE BTM-Z SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE BOTTOM SPINDLE", False)
                                    End If
                                    'Button was pushed
                                    If Stop_Button(0) Or SystemHalt Then Exit Sub
                                End If

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub


                            End If

                        End If
                    End If

                ElseIf BottomFlag = False Then
                    If BRobotRecovery = True Then
                        Yas1.RobotRecovery()
                        BRobotRecovery = False
                    Else
                        Robot_position = Yas1.Read_robot_position(True)
                        ' The bottom return path uses the same move-to-43 logic as the other
                        ' stations.
                        If CInt(Robot_position) <> 43 Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        Else
                            If CInt(Robot_position) = 43 Then
                                Yas1.Move_Robot_ONE_Move(43, False)
                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                    ' Only the bottom and front return paths then move the mFZ axis to 0.125. This
                    ' happens whether recovery or the move to 43 ran.
                    Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
                    ReloadCorrectTools()
                End If


            Case "FRONT"
                ' The front spindle uses spindle number 3, and its positions depend on
                ' bHasDoorMachineCabinet. Without the door cabinet the positions are 303, 301 and
                ' 305; with it they are 302, 300 and 304, each plus GColor.
                If FrontFlag = True Then
                    ' Only the front case checks the stop button directly after parking the
                    ' slides.
                    Yas1.ParkSlidesForRobot("FRONT")
                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    AutoOKBool = OptOK("UNLOAD ALL TOOLS FROM GRIPPERS", False, 0)

                    Robot_position = Yas1.Read_robot_position(True)
                    ' For example, with GColor 20 and no door cabinet, the approach target is 323,
                    ' the gripper position is 321 and the pull ends at 325.
                    If Not bHasDoorMachineCabinet Then
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 303 + GColor)
                    Else
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 302 + GColor)
                    End If

                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    If OptYesNo("GRIPPER IN POSITION", False, 0) Then
                        Robot_position = Yas1.Read_robot_position(True)
                        If Not bHasDoorMachineCabinet Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 301 + GColor)
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 300 + GColor)
                        End If
                        Populate_List_Box(Robot_Pos)
                        Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                        'Button was pushed
                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        If OptYesNo("PULL CHUCK OUT OF FRONT SPINDLE?", False, 0) Then
                            Robot_position = Yas1.Read_robot_position(True)
                            ' The expected pre-pull position follows the same door choice: 301 or
                            ' 321 without the door cabinet, and 300 or 320 with it. A mismatch
                            ' shows the recovery message, sets BRobotRecovery and exits the
                            ' Select.
                            If Not bHasDoorMachineCabinet Then
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 321) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 301) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                End If
                            Else
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 320) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 300) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                End If
                            End If

                            ' Here the eject and its wait happen after the position check and
                            ' before the pull path is built. A recovery abort therefore leaves
                            ' spindle 3 unejected.
                            Yas1.EjectHSKSpindle(3)
                            Wait(0.425)
                            ' The pull path is {301, 305} or {300, 304}, shifted by GColor.
                            If Not bHasDoorMachineCabinet Then
                                Robot_Pos = New Integer() {301 + GColor, 305 + GColor}
                            Else
                                Robot_Pos = New Integer() {300 + GColor, 304 + GColor}
                            End If
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            If OptYesNo("PUT CHUCK BACK IN FRONT SPINDLE?", False, 0) Then
                                Robot_position = Yas1.Read_robot_position(True)
                                ' The put-back check expects the pull path's end point: 305 or 325
                                ' without the door cabinet, and 304 or 324 with it.
                                If Not bHasDoorMachineCabinet Then
                                    If (GColor = 20 AndAlso CInt(Robot_position) <> 325) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 305) Then
                                        OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                        BRobotRecovery = True
                                        Exit Select
                                    End If
                                Else
                                    If (GColor = 20 AndAlso CInt(Robot_position) <> 324) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 304) Then
                                        OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                        BRobotRecovery = True
                                        Exit Select
                                    End If
                                End If
                                ' The put-back path reverses the pull path for the same door
                                ' choice.
                                If Not bHasDoorMachineCabinet Then
                                    Robot_Pos = New Integer() {305 + GColor, 301 + GColor}
                                Else
                                    Robot_Pos = New Integer() {304 + GColor, 300 + GColor}
                                End If
                                Populate_List_Box(Robot_Pos)
                                ' The front put-back moves in without a new eject call, then
                                ' retracts spindle 3 and waits before checking the clamp.
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                                Wait(0.125)
                                Yas1.RetractHSKSpindle(3)
                                Wait(0.65)
                                ' Spindle 3 uses the same four-pass clamp retry. A clamped result
                                ' exits the Select and skips the front X offset message.
                                If Yas1.HSKClamped(3) = False Then
                                    For i As Integer = 0 To 3
                                        If Yas1.SMStop(0, False) Then

                                        End If
                                        Wait(0.75)
                                        If Yas1.HSKClamped(3) = True Then
                                            Exit Select
                                        Else
                                            Wait(0.75)
                                            Yas1.EjectHSKSpindle(3)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(3)
                                        End If
                                        'Button was pushed
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub
                                    Next

                                    If Yas1.HSKClamped(3) = False Then
                                        OPTMSG("CHUCK IS NOT SEATED PROPERLY INTO THE FRONT SPINDLE PLEASE INCREASE THE FRONT-X SLIDE POSITION IN SLIDE OFFSET & RESET THE CHUCK IN THE FRONT SPINDLE", False)
                                    End If
                                    'Button was pushed
                                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                                End If

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub

                            End If
                        End If
                    End If

                ElseIf FrontFlag = False Then
                    If BRobotRecovery = True Then
                        Yas1.RobotRecovery()
                        BRobotRecovery = False
                    Else
                        Robot_position = Yas1.Read_robot_position(True)
                        ' The front return path moves to 43 or recovers, and then, like the bottom
                        ' path, moves mFZ before reloading tools.
                        If CInt(Robot_position) <> 43 Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub
                        Else
                            If CInt(Robot_position) = 43 Then
                                Yas1.Move_Robot_ONE_Move(43, False)
                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                    Yas1.SMMove(0.125, mFZ, False, False, 0, False, False, 0)
                    ReloadCorrectTools()
                End If


            Case "BACK"
                ' The back spindle uses spindle number 4, and its door mapping is the opposite of
                ' the front's. Without the door cabinet the positions are 402, 400 and 404; with
                ' it they are 403, 401 and 405, each plus GColor.
                If BackFlag = True Then
                    Yas1.ParkSlidesForRobot("BACK")
                    AutoOKBool = OptOK("UNLOAD ALL TOOLS FROM GRIPPERS", False, 0)
                    Robot_position = Yas1.Read_robot_position(True)
                    ' For example, with GColor 0 and the door cabinet present, the approach target
                    ' is 403, the gripper position is 401 and the pull ends at 405.
                    If Not bHasDoorMachineCabinet Then
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 402 + GColor)
                    Else
                        Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 403 + GColor)
                    End If
                    Populate_List_Box(Robot_Pos)
                    Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                    'Button was pushed
                    If Stop_Button(0) Or SystemHalt Then Exit Sub

                    If OptYesNo("GRIPPER IN POSITION?", False, 0) Then
                        Robot_position = Yas1.Read_robot_position(True)
                        If Not bHasDoorMachineCabinet Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 400 + GColor)
                        Else
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 401 + GColor)
                        End If

                        Populate_List_Box(Robot_Pos)
                        Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)

                        'Button was pushed
                        If Stop_Button(0) Or SystemHalt Then Exit Sub

                        If OptYesNo("PULL CHUCK OUT OF THE BACK SPINDLE?", False, 0) Then
                            Robot_position = Yas1.Read_robot_position(True)
                            ' The expected pre-pull position is 400 or 420 without the door
                            ' cabinet, and 401 or 421 with it. A mismatch shows the recovery
                            ' message, sets BRobotRecovery and exits the Select.
                            If Not bHasDoorMachineCabinet Then
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 420) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 400) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                End If
                            Else
                                If (GColor = 20 AndAlso CInt(Robot_position) <> 421) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 401) Then
                                    OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                    BRobotRecovery = True
                                    Exit Select
                                End If
                            End If

                            ' Spindle 4 is ejected after the position check and given a wait
                            ' before the pull path runs.
                            Yas1.EjectHSKSpindle(4)
                            Wait(0.525)

                            ' The pull path is {400, 404} or {401, 405}, shifted by GColor.
                            If Not bHasDoorMachineCabinet Then
                                Robot_Pos = New Integer() {400 + GColor, 404 + GColor}
                            Else
                                Robot_Pos = New Integer() {401 + GColor, 405 + GColor}
                            End If
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                            If OptYesNo("PUT CHUCK BACK INTO THE BACK SPINDLE?", False, 0) Then
                                Robot_position = Yas1.Read_robot_position(True)
                                ' The put-back check expects 404 or 424 without the door cabinet,
                                ' and 405 or 425 with it.
                                If Not bHasDoorMachineCabinet Then
                                    If (GColor = 20 AndAlso CInt(Robot_position) <> 424) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 404) Then
                                        OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                        BRobotRecovery = True
                                        Exit Select
                                    End If
                                Else
                                    If (GColor = 20 AndAlso CInt(Robot_position) <> 425) OrElse (GColor = 0 AndAlso CInt(Robot_position) <> 405) Then
                                        OptOK("Robot entered Recovery Mode and will Abort the Robot Calibration. Please Park the Robot and Retry Robot Calibration", False, 0)
                                        BRobotRecovery = True
                                        Exit Select
                                    End If
                                End If
                                ' The put-back path reverses the pull path for the same door
                                ' choice.
                                If Not bHasDoorMachineCabinet Then
                                    Robot_Pos = New Integer() {404 + GColor, 400 + GColor}
                                Else
                                    Robot_Pos = New Integer() {405 + GColor, 401 + GColor}
                                End If

                                ' The spindle is ejected so it can accept the chuck before the
                                ' robot moves in. It is then retracted, with a wait before the
                                ' clamp check.
                                Yas1.EjectHSKSpindle(4)
                                Populate_List_Box(Robot_Pos)
                                Yas1.Move_Robot_Path_Moves(Robot_Pos, True, True)
                                Wait(0.125)
                                Yas1.RetractHSKSpindle(4)
                                Wait(0.65)
                                ' The back retry loop differs slightly from the others. It waits
                                ' 0.5 instead of 0.75 before re-ejecting and adds a wait after
                                ' each retract. A clamped result exits the Select.
                                If Yas1.HSKClamped(4) = False Then
                                    For i As Integer = 0 To 3
                                        If Yas1.SMStop(0, False) Then

                                        End If
                                        Wait(0.75)
                                        If Yas1.HSKClamped(4) = True Then
                                            Exit Select
                                        Else
                                            Wait(0.5)
                                            Yas1.EjectHSKSpindle(4)
                                            Wait(0.75)
                                            Yas1.RetractHSKSpindle(4)
                                            Wait(0.75)
                                        End If
                                        'Button was pushed
                                        If Stop_Button(0) Or SystemHalt Then Exit Sub
                                    Next

                                    If Yas1.HSKClamped(4) = False Then
                                        OPTMSG("CHUCK IS NOT SEATED POROPERLY INTO THE BACK SPINDLE, PLEASE INCREASE THE BACK-Z SLIDE IN SLIDE OFFSET & RESET THE CHUCK IN THE BACK SPINDLE", False)
                                    End If

                                End If

                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                ElseIf BackFlag = False Then

                    ' A clear back flag uses the same recovery-or-move-to-43 logic. It does not
                    ' move mFZ.
                    If BRobotRecovery = True Then
                        Yas1.RobotRecovery()
                        BRobotRecovery = False
                    Else
                        Robot_position = Yas1.Read_robot_position(True)
                        If CInt(Robot_position) <> 43 Then
                            Robot_Pos = Yas1.YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
                            Populate_List_Box(Robot_Pos)
                            Yas1.Move_Robot_Path_Moves(Robot_Pos, True, False)
                            'Button was pushed
                            If Stop_Button(0) Or SystemHalt Then Exit Sub

                        Else
                            If CInt(Robot_position) = 43 Then
                                Yas1.Move_Robot_ONE_Move(43, False)
                                'Button was pushed
                                If Stop_Button(0) Or SystemHalt Then Exit Sub
                            End If
                        End If
                    End If
                    ReloadCorrectTools()
                End If
        End Select

        ' This block runs after any station finishes, after a recovery Exit Select, after a
        ' successful clamp Exit Select, or when no label matched. For each of mFX, mBackX and mBZ,
        ' the axis's current position is written as its E-stop move-back position. An axis value
        ' of -1 skips that write.
        If mFX <> -1 Then AutoOKBool = Yas1.YasControlSigma7.xWriteMotionSetEstopMoveBackPosition(mFX, Yas1.SMPosition(mFX, False))
        If mBackX <> -1 Then AutoOKBool = Yas1.YasControlSigma7.xWriteMotionSetEstopMoveBackPosition(mBackX, Yas1.SMPosition(mBackX, False))
        If mBZ <> -1 Then AutoOKBool = Yas1.YasControlSigma7.xWriteMotionSetEstopMoveBackPosition(mBZ, Yas1.SMPosition(mBZ, False))

        ' All four spindles, numbered 1 to 4 as the top, bottom, front and back cases use them,
        ' are retracted. This means one left ejected by an aborted or partial sequence is
        ' retracted before the method ends.
        Yas1.RetractHSKSpindle(1)
        Yas1.RetractHSKSpindle(2)
        Yas1.RetractHSKSpindle(3)
        Yas1.RetractHSKSpindle(4)
        ' The final robot position is read again and shown, so txtRobotLocation reflects where the
        ' sequence ended.
        Robot_position = Yas1.Read_robot_position(True)

        txtRobotLocation.Text = CStr(Robot_position)
        Exit Sub
ErrorHandler:
        ' The error is only displayed. No spindle retract, move-back write or position refresh is
        ' attempted after a failure.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
