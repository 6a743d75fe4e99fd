' Moves a machine's slides clear for the robot, then drives a robot through the controller object
' YasControlSigma7 to park, unpark and swap tools between the carousel, two grippers (red and
' blue) and four spindles. Moves, picks and places are sent as a pulse: the trigger is cleared,
' the choice written, the trigger set, and WaitForRobotToContinue polls the status until the robot
' is done, a stop or halt occurs, or it reports a fault. LoadToolFromRobot joins these steps: it
' finds the tool, calls ParkSlidesForRobot, picks the tool from the carousel when needed, then
' swaps it with the spindle's tool in RobotPickAndPlace. The pick and place routines update the
' shared gripper, spindle and carousel records only after the robot reports done, then call
' SAVE_CAROUSEL_LOCATIONS. Stop_Button(0) and SystemHalt are read throughout: a stop ends the
' current operation, and in ParkSlidesForRobot a halt is cleared and the move sequence starts
' again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic
Partial Public Class YASKAWA

#Region " Yaskawa Variables "
#End Region

#Region " Helper Detail Code "
    ''' <summary>
    ''' Sends the machine's slides to the positions stored for DrillLocation, so the robot can reach
    ''' that spindle, in two retry loops: the first places the table and drill axes, the second the
    ''' back and bottom axes. DrillLocation is compared exactly with "FRONT", "BOTTOM" and "BACK";
    ''' any other value gets only the moves that do not depend on the location.
    ''' </summary>
    Public Sub ParkSlidesForRobot(DrillLocation As String)
        On Error GoTo ErrHandler

        ' This is cleared on a normal finish, on a stop and in ErrHandler.
        bParkingSlidesForRobot = True

        Dim i As Integer
        Dim dv As DataView

        Dim ii_RobotMinimum As Single
        ii_RobotMinimum = (MaxDim(mTX)) - 2
        If ii_RobotMinimum < 16 Then ii_RobotMinimum = 16

        ' Target positions indexed by motor number, 0 to 30. A motor without a row keeps 0, and a
        ' motor_number above 30 raises an error that goes to ErrHandler.
        Dim ii_RobotPosition(30) As Single

        ' Takes the rows for this machine whose LoadType contains DrillLocation anywhere, since
        ' LIKE has % on both sides. Single quotes are doubled so a value with an apostrophe stays
        ' inside the SQL literal.
        dv = GetDataView("SELECT * FROM RobotSlidePositions " & "WHERE (LoadType LIKE '%" & Replace(DrillLocation, "'", "''") & "%')" & " AND (MachineNumber = " & RhinoVersion & ")", DataDB, "", True)
        ' When two rows share a motor number, the loop below lets the row that comes later in this
        ' order overwrite the earlier one.
        dv.Sort = "motor_number"

        For i = 0 To dv.Count - 1
            ii_RobotPosition(NCLong(dv.Item(i).Item("motor_number"))) = NCSingle(dv.Item(i).Item("Position"), 0)
        Next i

        ' Each move is followed by the same two checks: a pressed stop leaves at once through
        ' StopPark, while a halt is cleared and Continue Do starts the sequence again from the
        ' first move. Every path through the body ends in Exit Do, so the body repeats only after
        ' a halt.
        Do
            '1. Turn around the drill, table to Z1/2"
            SMMove(0.125, mFZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo StopPark
            If SystemHalt Then
                SystemHalt = False
                Continue Do
            End If
            '2. Move to park drill Y
            SMMove(ii_RobotPosition(mTZ), mTZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo StopPark
            If SystemHalt Then
                SystemHalt = False
                Continue Do
            End If
            '3. Move to park drill X
            SMMove(ii_RobotPosition(mTX), mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo StopPark
            If SystemHalt Then
                SystemHalt = False
                Continue Do
            End If
            '4. Move to park drill Z
            SMMove(ii_RobotPosition(mTY), mTY, False, False, 0, False, False, 0)
            If Stop_Button(0) Then GoTo StopPark
            If SystemHalt Then
                SystemHalt = False
                Continue Do
            End If

            ' When mFZ is -1 the loop ends after the four moves above. Otherwise the extra moves
            ' depend on the shared front drill flag, then the door cabinet flag, checked in that
            ' order.
            If mFZ <> -1 Then
                ' With a shared front drill only FRONT gets more moves, and the loop then ends for
                ' every location, so the door cabinet branches below are never reached.
                If bHasSharedFrontDrill Then
                    If DrillLocation = "FRONT" Then
                        SMMove(0.125, mTZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mTY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mBZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        ' The bottom slides are driven to the targets stored for the front motors.
                        ' X first goes 6 past the stored front X, then Y moves, the front Z goes
                        ' to its own target, and X comes back to the stored value; with a stored
                        ' front X of 10, mBX goes to 16 and then to 10.
                        SMMove(ii_RobotPosition(mFX) + 6, mBX, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFY), mBY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFZ), mFZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFX), mBX, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                    Else
                        'Others Do nothing weird side vice considerations here
                    End If
                    Exit Do 'Do not move anything else for Hybrid Carousel
                End If
                ' Without the door cabinet each location has its own clearing moves, and TOP has
                ' none, so it ends after the four shared moves. With the door cabinet, the front Z
                ' goes to its stored target and the table Z and Y are sent to theirs again before
                ' the loop ends.
                If Not bHasDoorMachineCabinet Then
                    'Current configuration has no doors (i.e. too many vices)
                    If DrillLocation = "BOTTOM" Then
                        ' The dual move has no stop or halt check of its own; a stop or halt
                        ' during it is seen only after the next single move.
                        SMDualMove(mFX, 0.015, mTZ, 0.125, False, 0, 0, False, False)
                        SMMove(0.015, mFZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.25, mTY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.015, mFY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If

                    End If
                    If DrillLocation = "BACK" Then
                        SMMove(0.125, mFX, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mFZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mFY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mTZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.25, mTY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                    End If
                    If DrillLocation = "FRONT" Then
                        ' As with BOTTOM, this dual move is checked only after the following move
                        ' of the table Y.
                        SMDualMove(mTZ, 0.125, mBZ, 0.125, False, 0, 0, False, False)
                        SMMove(0.125, mTY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        ' The back X is moved only when that axis exists, meaning mBackX is above
                        ' -1.
                        If mBackX > -1 Then
                            SMMove(ii_RobotPosition(mBackX), mBackX, False, False, 0, False, False, 0)
                        End If
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFX), mFX, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFY), mFY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(ii_RobotPosition(mFZ), mFZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mBZ, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.125, mBX, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                        SMMove(0.126, mBY, False, False, 0, False, False, 0)
                        If Stop_Button(0) Then GoTo StopPark
                        If SystemHalt Then
                            SystemHalt = False
                            Continue Do
                        End If
                    End If
                    Exit Do
                Else
                    '4. Move to park drill Z
                    SMMove(ii_RobotPosition(mFZ), mFZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then GoTo StopPark
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If

                    '2. Move to park drill Y
                    SMMove(ii_RobotPosition(mTZ), mTZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then GoTo StopPark
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If

                    '3. Move to park drill X
                    SMMove(ii_RobotPosition(mTY), mTY, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then GoTo StopPark
                    If SystemHalt Then
                        SystemHalt = False
                        Continue Do
                    End If
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        ' Second stage, with the same stop and halt handling. When mBackX is not -1, the back
        ' slides go to their stored targets in X, Y, Z order; the bottom slides follow for any
        ' location except FRONT.
        Do
            If mBackX <> -1 Then
                SMMove(ii_RobotPosition(mBackX), mBackX, False, False, 0, False, False, 0)
                If Stop_Button(0) Then GoTo StopPark
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
                SMMove(ii_RobotPosition(mBackY), mBackY, False, False, 0, False, False, 0)
                If Stop_Button(0) Then GoTo StopPark
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
                SMMove(ii_RobotPosition(mBackZ), mBackZ, False, False, 0, False, False, 0)
                If Stop_Button(0) Then GoTo StopPark
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
            End If
            ' With the door cabinet the bottom slides go Z, then X, then Y, with a stop and halt
            ' check after each step, even when FRONT skips the move itself.
            If bHasDoorMachineCabinet Then
                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBZ), mBZ, False, False, 0, False, False, 0)
                End If
                If Stop_Button(0) Then GoTo StopPark
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBX), mBX, False, False, 0, False, False, 0)
                End If
                If Stop_Button(0) Then GoTo StopPark
                If SystemHalt Then
                    SystemHalt = False
                    Continue Do
                End If
                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBY), mBY, False, False, 0, False, False, 0)
                End If
            Else
                ' Without the door cabinet the order is Y, X, Z, and stop and halt are not checked
                ' until every move, including the drill return, is done. A bottom Z above 0.25 is
                ' first sent to MinDim(mBZ) plus 0.125 before Y and X move.
                If DrillLocation <> "FRONT" Then
                    If SMPosition(mBZ, False) > 0.25 Then
                        SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
                    End If
                End If
                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBY), mBY, False, False, 0, False, False, 0)
                End If

                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBX), mBX, False, False, 0, False, False, 0)
                End If

                If DrillLocation <> "FRONT" Then
                    SMMove(ii_RobotPosition(mBZ), mBZ, False, False, 0, False, False, 0)
                End If

                If DrillLocation <> "FRONT" Then
                    '6. Return drill to Z1/2"
                    SMMove(0.125, mFX, False, False, 0, False, False, 0)
                    SMMove(0.015, mFY, False, False, 0, False, False, 0)
                    SMMove(0.015, mFZ, False, False, 0, False, False, 0)
                End If
            End If
            ' A halt here is cleared and the whole second stage runs again; otherwise the loop
            ' ends.
            If Stop_Button(0) Then GoTo StopPark
            If SystemHalt Then
                SystemHalt = False
            Else
                Exit Do
            End If
        Loop
' Reached on a normal finish and on any stop in either stage; the data view is released before the
' flag is cleared.
StopPark:
        dv.Dispose()
        dv = Nothing
        bParkingSlidesForRobot = False

        Exit Sub
' Any runtime error in the sub lands here, including a motor number outside the bounds of
' ii_RobotPosition, and ends the park.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        bParkingSlidesForRobot = False
        Exit Sub
        Resume
    End Sub
#End Region

    ''' <summary>
    ''' Puts the controller into a known state: acceleration 100, the configured speed, HSK controls
    ''' on, demo mode off and every tool trigger cleared. It then waits for the status bits in mask
    ''' 27 to clear and sends the robot through four taught positions in the given order.
    ''' </summary>
    Private Sub ParkUnpark(vii_Location1 As Integer, vii_Location2 As Integer, vii_Location3 As Integer, vii_Location4 As Integer)
        On Error GoTo ErrHandler

        YasControlSigma7.xWriteRobotAccel(100)
        YasControlSigma7.xWriteRobotSpeed(Robot_Speed)
        YasControlSigma7.xWriteUseHSK(True)
        YasControlSigma7.xWriteRobotEnableAutoHSKControls(True)
        YasControlSigma7.xWriteRobotEnableDemoMode(False, False)
        YasControlSigma7.xWriteRobotPickAndPlaceTool(False)
        YasControlSigma7.xWriteRobotPlaceTool(False)
        YasControlSigma7.xWriteRobotPickTool(False)

        YasControlSigma7.xWriteRobotMoveToPosition(False, False)
        ' No target position is given here, so only the masked status is awaited; a False result
        ' ends the sub before any move.
        If Not WaitForRobotToContinue(27, 0) Then Exit Sub

        ' Each move is attempted whatever the previous one returned, and completed keeps only the
        ' fourth result.
        completed = MoveRobotToNextPosition(vii_Location1)
        completed = MoveRobotToNextPosition(vii_Location2)
        completed = MoveRobotToNextPosition(vii_Location3)
        completed = MoveRobotToNextPosition(vii_Location4)

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Starts the controller's own unpark routine with one trigger and waits for it to finish at
    ''' position 40, the last position UnParkRobot steps through. Nothing is sent when SMStop or the
    ''' stop button reports true.
    ''' </summary>
    Public Sub UnParkRobotSmooth()
        On Error GoTo ErrHandler

        If SMStop(0, False) Then Exit Sub
        If Stop_Button(0) Then Exit Sub

        YasControlSigma7.xWriteRobotTriggerUnpark(True)

        ' Pause of 0.032, the same as each polling wait in WaitForRobotToContinue, before the
        ' status is read.
        CALTENIX.Wait(0.032)

        ' With mask 2 and position 40, the wait also fails if the robot finishes anywhere other
        ' than position 40.
        If Not WaitForRobotToContinue(2, 40) Then
            MessageBox.Show("Robot ended on an E-Stop, and will Enter Recover Mode")
            Exit Sub
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Works like UnParkRobotSmooth but with the park trigger; success needs the robot to end at
    ''' position 43, which RobotRecovery treats as home.
    ''' </summary>
    Public Sub ParkRobotSmooth()
        On Error GoTo ErrHandler

        If SMStop(0, False) Then Exit Sub
        If Stop_Button(0) Then Exit Sub

        YasControlSigma7.xWriteRobotTriggerPark(True)

        CALTENIX.Wait(0.032)

        If Not WaitForRobotToContinue(2, 43) Then
            MessageBox.Show("Robot ended on an E-Stop, and will Enter Recover Mode")
            Exit Sub
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Polls the controller status until the bits selected by vii_WaitBCD are all clear, then
    ''' returns True; in Demo it returns True at once. A status of 0 counts as not ready and keeps
    ''' the loop going, and the loop has no time limit. With mask 2, a status of 3 gives 2 and the
    ''' wait goes on, while a status of 1 gives 0 and ends it.
    ''' </summary>
    Private Function WaitForRobotToContinue(vii_WaitBCD As Integer, _
           Optional MovePosition As Integer = 0) As Boolean
        On Error GoTo ErrHandler

        If Demo Then Return True

        Dim tmpReturnCode As List(Of Integer)

        tmpReturnCode = New List(Of Integer)

        Dim i As Integer = 999
        While i > 0
            SMStop(0, False)
            ' A stop or halt seen before the pause returns False without calling
            ' RobotProblemExitProgram. A stop seen after the pause goes through ExitFunc, which
            ' does call it.
            If Stop_Button(0) = True OrElse SystemHalt = True Then Return False
            CALTENIX.Wait(0.032)
            If Stop_Button(0) = True Then GoTo ExitFunc
            i = YasControlSigma7.xReadRobotStatus()
            ' 0 is replaced by 999 so that the While condition stays true.
            If i = 0 Then
                i = 999
            Else
                i = i And vii_WaitBCD
                ' A masked value of 6 sets the stop button flag, so the caller and later stop
                ' checks see a stop, then leaves through ExitFunc.
                If i = 6 Then
                    Stop_Button(0) = True
                    GoTo ExitFunc
                End If
            End If
        End While

        ' i is 0 whenever the loop ends normally. When a target was given, the position is read
        ' with SaveAsLastValid, so a reached position is also stored in LastRobotLocation, and any
        ' other position counts as a failure.
        If MovePosition > 0 AndAlso i = 0 AndAlso Read_robot_position(True) <> MovePosition Then
            GoTo ExitFunc

        End If
        Return True
' Every failure except the early stop or halt return ends here: RobotProblemExitProgram runs and
' the function returns its default value, False.
ExitFunc:
        RobotProblemExitProgram()
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        GoTo ExitFunc
        Resume
    End Function

    ''' <summary>
    ''' Sends the robot to one taught position and waits until it is there. The trigger is cleared,
    ''' the position written, and the trigger set after a short pause, so it only turns on once the
    ''' new position is in place. Unless SkipEstopCheck is set, an active stop returns False before
    ''' anything is written. On success the trigger is cleared again and LastRobotLocation is set.
    ''' </summary>
    Public Function MoveRobotToNextPosition(vii_WhichLocation As Short, _
                    Optional MoveType As Boolean = False, _
                    Optional SkipEstopCheck As Boolean = False) As Boolean
        On Error GoTo ErrHandler

        If (SkipEstopCheck = False) Then
            If SMStop(0, False) Then Exit Function
            If Stop_Button(0) Then Exit Function
        End If

        YasControlSigma7.xWriteRobotMoveToPosition(False, MoveType)
        YasControlSigma7.xWriteRobotSelectPositionToMoveTo(vii_WhichLocation)
        CALTENIX.Wait(0.05)
        YasControlSigma7.xWriteRobotMoveToPosition(True, MoveType)
        CALTENIX.Wait(0.15)

        ' Passing the target as MovePosition makes arrival at any other position a failure.
        If Not WaitForRobotToContinue(2, vii_WhichLocation) Then
            MessageBox.Show("Robot ended on an E-Stop, and will Enter Recover Mode")
            Return False
        End If

        YasControlSigma7.xWriteRobotMoveToPosition(False, MoveType)
        LastRobotLocation = CType(vii_WhichLocation, Integer)
        Return True
' An error shows its message and returns the default value, False.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Swaps tools at one station in a single robot cycle. The gripper chosen by gripper_PICK_blue
    ''' (True for blue) takes the station's tool, and the other gripper's tool goes into its place.
    ''' Speed, acceleration and HSK settings are written first, and the same crossed orientation is
    ''' selected for both the pick and the place.
    ''' </summary>
    Public Function RobotPickAndPlace(ByVal gripper_PICK_blue As Boolean, _
                                      ByVal Gripper_cross As Boolean, _
                                      ByVal WhichStation As Integer, _
                                      ByRef StationTool As String, _
                                      ByRef GripperRed1 As String, _
                                      ByRef GripperRed1Crossed As Boolean, _
                                      ByRef GripperBlue2 As String, _
                                      ByRef GripperBlue2Crossed As Boolean, _
                                      Optional ByVal CarouselNumber As Integer = -1) As Boolean
        On Error GoTo ErrHandler

        YasControlSigma7.xWriteRobotAccel(100)
        YasControlSigma7.xWriteRobotSpeed(Robot_Speed)
        YasControlSigma7.xWriteUseHSK(True)
        YasControlSigma7.xWriteRobotEnableAutoHSKControls(True)
        YasControlSigma7.xWriteRobotSelectGripper(gripper_PICK_blue)
        YasControlSigma7.xWriteRobotSelectGripperOrientation(Gripper_cross)
        YasControlSigma7.xWriteRobotSelectGripperOrientationPlace(Gripper_cross)
        YasControlSigma7.xWriteRobotSelectStation(WhichStation)

        YasControlSigma7.xWriteRobotPickAndPlaceTool(False)
        CALTENIX.Wait(0.05)
        YasControlSigma7.xWriteRobotPickAndPlaceTool(True)
        CALTENIX.Wait(0.15)

        If Not WaitForRobotToContinue(2) Then
            MessageBox.Show("Robot ended on an E-Stop, and will Enter Recover Mode")
            Return False
        End If

        YasControlSigma7.xWriteRobotPickAndPlaceTool(False)

        ' The records change only after the robot reports done. With blue picking, a station
        ' holding "T5", red holding "T9" and blue empty become blue "T5" (crossed as
        ' Gripper_cross), station "T9", and red empty and not crossed.
        If gripper_PICK_blue = True Then
            GripperBlue2 = StationTool
            GripperBlue2Crossed = Gripper_cross
            StationTool = GripperRed1
            GripperRed1 = ""
            GripperRed1Crossed = False
        Else
            GripperRed1 = StationTool
            GripperRed1Crossed = Gripper_cross
            StationTool = GripperBlue2
            GripperBlue2 = ""
            GripperBlue2Crossed = False
        End If

        ' The station's new tool is copied to its shared record. Station 0 updates CARLOC only
        ' when CarouselNumber is above 0, so the default -1 leaves the carousel record alone;
        ' stations 1 to 4 set the spindle records, and any other number updates none.
        Select Case WhichStation
            Case 0  '  CARO
                If CarouselNumber > 0 Then
                    CARLOC(CarouselNumber) = StationTool
                End If
            Case 1  '  topspindle
                TopSpindle = StationTool
            Case 2  '  bottomspindle
                BottomSpindle = StationTool
            Case 3  '  frontspindle
                FrontSpindle = StationTool
            Case 4  '  backspindle
                BackSpindle = StationTool
        End Select

        ' Runs after every successful cycle, whatever the station.
        SAVE_CAROUSEL_LOCATIONS()

        Return True
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Takes the tool from a station into one gripper and places nothing. Unlike RobotPickAndPlace
    ''' it writes no speed, acceleration or HSK settings, and it selects only the pick orientation.
    ''' It is declared without a return type, so it returns an Object holding True or False.
    ''' </summary>
    Public Function RobotPick(ByVal gripper_PICK_blue As Boolean, _
                       ByVal Gripper_cross As Boolean, _
                       ByVal WhichStation As Integer, _
                       ByRef StationTool As String, _
                       ByRef GripperRed1 As String, _
                       ByRef GripperRed1Crossed As Boolean, _
                       ByRef GripperBlue2 As String, _
                       ByRef GripperBlue2Crossed As Boolean, _
                       Optional ByVal CarouselNumber As Integer = -1)
        On Error GoTo ErrHandler

        YasControlSigma7.xWriteRobotSelectGripper(gripper_PICK_blue)
        YasControlSigma7.xWriteRobotSelectGripperOrientation(Gripper_cross)
        YasControlSigma7.xWriteRobotSelectStation(WhichStation)

        YasControlSigma7.xWriteRobotPickTool(False)
        CALTENIX.Wait(0.05)
        YasControlSigma7.xWriteRobotPickTool(True)
        CALTENIX.Wait(0.15)

        If Not WaitForRobotToContinue(2) Then
            MessageBox.Show("Robot Entered an E-Stop Condition and will Recover")
            Return False
        End If

        YasControlSigma7.xWriteRobotPickTool(False)

        ' The picking gripper takes over the tool name and orientation, and the station becomes
        ' empty (""); the other gripper's record is not changed.
        If gripper_PICK_blue = True Then
            GripperBlue2 = StationTool
            GripperBlue2Crossed = Gripper_cross
            StationTool = ""
        Else
            GripperRed1 = StationTool
            GripperRed1Crossed = Gripper_cross
            StationTool = ""
        End If

        ' Because StationTool is now empty, the matching station record is cleared too.
        Select Case WhichStation
            Case 0  '  CARO
                If CarouselNumber > 0 Then
                    CARLOC(CarouselNumber) = StationTool
                End If
            Case 1  '  topspindle
                TopSpindle = StationTool
            Case 2  '  bottomspindle
                BottomSpindle = StationTool
            Case 3  '  frontspindle
                FrontSpindle = StationTool
            Case 4  '  backspindle
                BackSpindle = StationTool
        End Select

        SAVE_CAROUSEL_LOCATIONS()

        Return True
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Puts the selected gripper's tool into the station. Only the place orientation is selected,
    ''' and, as in RobotPick, no speed or HSK settings are written.
    ''' </summary>
    Public Function RobotPlace(ByVal gripper_PLACE_blue As Boolean, _
                        ByVal Gripper_cross As Boolean, _
                        ByVal WhichStation As Integer, _
                        ByRef StationTool As String, _
                        ByRef GripperRed1 As String, _
                        ByRef GripperRed1Crossed As Boolean, _
                        ByRef GripperBlue2 As String, _
                        ByRef GripperBlue2Crossed As Boolean, _
                        Optional ByVal CarouselNumber As Integer = -1) As Boolean
        On Error GoTo ErrHandler


        YasControlSigma7.xWriteRobotSelectGripper(gripper_PLACE_blue)
        YasControlSigma7.xWriteRobotSelectGripperOrientationPlace(Gripper_cross)
        YasControlSigma7.xWriteRobotSelectStation(WhichStation)

        YasControlSigma7.xWriteRobotPlaceTool(False)
        CALTENIX.Wait(0.05)
        YasControlSigma7.xWriteRobotPlaceTool(True)
        CALTENIX.Wait(0.15)

        If Not WaitForRobotToContinue(2) Then
            MessageBox.Show("Robot ended on e-stop Robot will enter Recover Mode")
            Return False
        End If

        YasControlSigma7.xWriteRobotPlaceTool(False)

        ' After the place, the station holds the gripper's tool name and that gripper is empty and
        ' not crossed; with blue holding "T7", the station becomes "T7" and blue becomes empty.
        If gripper_PLACE_blue = True Then
            StationTool = GripperBlue2
            GripperBlue2 = ""
            GripperBlue2Crossed = False
        Else
            StationTool = GripperRed1
            GripperRed1 = ""
            GripperRed1Crossed = False
        End If

        Select Case WhichStation
            Case 0  '  CARO
                If CarouselNumber > 0 Then
                    CARLOC(CarouselNumber) = StationTool
                End If
            Case 1  '  topspindle
                TopSpindle = StationTool
            Case 2  '  bottomspindle
                BottomSpindle = StationTool
            Case 3  '  frontspindle
                FrontSpindle = StationTool
            Case 4  '  backspindle
                BackSpindle = StationTool
        End Select
        SAVE_CAROUSEL_LOCATIONS()

        Return True
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Steps the robot out of park through positions 43, 42, 41 and 40 using ParkUnpark, then moves
    ''' it to position 12; completed keeps the result of that last move.
    ''' </summary>
    Public Sub UnParkRobot()
        On Error GoTo ErrHandler

        ParkUnpark(43, 42, 41, 40)
        completed = MoveRobotToNextPosition(12)

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Reads the taught position number the robot stands at. With SaveAsLastValid, a real
    ''' position (above 0) is also kept in LastRobotLocation. Demo reads LastRobotLocation.
    ''' </summary>
    Public Function Read_robot_position(Optional ByVal SaveAsLastValid As Boolean = False) As Integer
        On Error GoTo ErrHandler
        If Demo Then Return LastRobotLocation
        If YasControlSigma7 Is Nothing Then InitializeYaskawa()
        Read_robot_position = YasControlSigma7.xReadRobotPosition()
        If SaveAsLastValid AndAlso Read_robot_position > 0 Then LastRobotLocation = Read_robot_position
        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Robot_position becomes the robot's position, or LastRobotLocation when the robot reports
    ''' none (0, between positions).
    ''' </summary>
    Public Function Read_Robot_Last_Valid_Position() As Integer
        ' Robot_position is a shared field, and RobotRecovery reads it after this call instead of
        ' using the return value.
        Robot_position = Read_robot_position(True)
        If Robot_position <= 0 Then Robot_position = LastRobotLocation
        Return Robot_position
    End Function

    ''' <summary>
    ''' Moves the robot through each position of a planned path in turn. Zero entries are skipped.
    ''' Returns False at the first move that does not arrive, or on a stop or halt.
    ''' </summary>
    Public Function Move_Robot_Path_Moves(ByVal Moves() As Integer, Optional ByVal MoveType As Boolean = False, Optional ByVal SkipEstopCheck As Boolean = False) As Boolean
        ' A missing path counts as done.
        If Moves Is Nothing Then Return True
        For Each iMove As Integer In Moves
            If iMove <= 0 Then Continue For
            ' Checked before each move, so a stop between moves ends the path before the next move
            ' starts; Or evaluates both operands.
            If Stop_Button(0) Or SystemHalt Then Return False
            If Not MoveRobotToNextPosition(iMove, MoveType, SkipEstopCheck) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same as MoveRobotToNextPosition with its stop check always on. WhichLocation is narrowed to
    ''' Short at this call, so a value outside that range raises an overflow here.
    ''' </summary>
    Public Function Move_Robot_ONE_Move(ByVal WhichLocation As Integer, Optional ByVal MoveType As Boolean = False) As Boolean
        Return MoveRobotToNextPosition(WhichLocation, MoveType)
    End Function

    ''' <summary>
    ''' After a stop during a robot move, brings the robot from its last valid position back to
    ''' the home position 43 along the planned path.
    ''' </summary>
    Public Sub RobotRecovery()
        On Error GoTo ErrHandler
        If SMStop(0, False) Then Exit Sub
        ' Fills Robot_position; when the robot is between positions, the last stored position
        ' becomes the start of the path.
        Read_Robot_Last_Valid_Position()
        If Robot_position <> 43 Then
            ' The controller gives the sequence of positions from the current one to 43, and the
            ' path is followed with MoveType True and each move's stop check on. The position is
            ' read again afterwards, so Robot_position shows where the robot ended whether or not
            ' the path finished.
            Robot_Pos = YasControlSigma7.xRobotMoveSequenceFromPositionToPosition(Robot_position, 43)
            Move_Robot_Path_Moves(Robot_Pos, True, False)
            Read_Robot_Last_Valid_Position()
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Changes the tool in the spindle at Location for ToolName with the robot. ToolPosition is
    ''' the tool's place as FIND_TOOL_IN_CAROUSEL gives it (carousel 1-99; gripper 100-203, even
    ''' red, odd blue); below 1 it is looked up. Gripper (1 red, 2 blue) takes a tool from the
    ''' carousel, in the orientation FIND_TOOL_IN_CAROUSEL counts as ready for Location (crossed
    ''' for TOP and, with the door cabinet, BACK, else FRONT). The tool taken out of the spindle
    ''' stays in the other gripper.
    ''' </summary>
    Public Function LoadToolFromRobot(ByVal Location As String, ByVal ToolPosition As Integer, ByVal ToolName As String, ByVal Gripper As Integer, Optional ByVal ParkRobotAfter As Boolean = True) As Boolean
        On Error GoTo ErrHandler
        Dim Station As Integer
        Dim bNewToolInBlue As Boolean
        Dim bCross As Boolean
        ' An unknown location returns False before anything moves.
        Select Case Location.ToUpper
            Case "TOP" : Station = Spindles.Top
            Case "BOTTOM" : Station = Spindles.Bottom
            Case "FRONT" : Station = Spindles.Front
            Case "BACK" : Station = Spindles.Back
            Case Else : Return False
        End Select
        ' FIND_TOOL_IN_CAROUSEL fills ToolPosition by reference; a value still below 1 means the
        ' tool was not found.
        If ToolPosition < 1 Then FIND_TOOL_IN_CAROUSEL(ToolName, ToolPosition, Location)
        If ToolPosition < 1 Then
            OPTMSG(ToolName & " IS NOT IN THE CAROUSEL OR A GRIPPER", False)
            Return False
        End If

        ' The slides are parked for the spindle before any robot motion, and a stop or halt during
        ' parking ends the change with False.
        ParkSlidesForRobot(Location)
        If Stop_Button(0) Or SystemHalt Then Return False

        ' A value of 300 or more means another spindle. From 100 to 299 the tool is already in a
        ' gripper, where odd means blue, so 101 is blue and 100 is red, and the orientation stored
        ' with that gripper is used again.
        If ToolPosition >= 300 Then
            OPTMSG(ToolName & " IS IN ANOTHER SPINDLE", False)
            Return False
        ElseIf ToolPosition >= 100 Then
            bNewToolInBlue = (ToolPosition Mod 2 = 1)
            bCross = If(bNewToolInBlue, GripperBlue2Crossed, GripperRed1Crossed)
        Else
            ' The carousel turns the tool's seat to the robot, which takes it with the chosen gripper.
            bNewToolInBlue = (Gripper = 2)
            ' Crossed for TOP, and for BACK with the door cabinet or FRONT without it; FRONT
            ' without the cabinet gives crossed, and BOTTOM is never crossed.
            bCross = (Station = Spindles.Top) OrElse (Station = If(bHasDoorMachineCabinet, Spindles.Back, Spindles.Front))
            ' The carousel motor is sent to the tool's slot number before the pick.
            SMMove(ToolPosition, mCarousel)
            If Stop_Button(0) Or SystemHalt Then Return False
            ' CARLOC(ToolPosition) is passed by reference, so the pick empties that slot's record.
            If Not RobotPick(bNewToolInBlue, bCross, 0, CARLOC(ToolPosition), GripperRed1, GripperRed1Crossed, GripperBlue2, GripperBlue2Crossed, ToolPosition) Then Return False
        End If

        ' The other gripper takes the spindle's tool and the new tool goes in.
        Select Case Station
            ' Not bNewToolInBlue picks with the other gripper. The spindle record, passed by
            ' reference, ends up holding the new tool, and the old tool stays recorded in the
            ' picking gripper.
            Case Spindles.Top : If Not RobotPickAndPlace(Not bNewToolInBlue, bCross, Station, TopSpindle, GripperRed1, GripperRed1Crossed, GripperBlue2, GripperBlue2Crossed) Then Return False
            Case Spindles.Bottom : If Not RobotPickAndPlace(Not bNewToolInBlue, bCross, Station, BottomSpindle, GripperRed1, GripperRed1Crossed, GripperBlue2, GripperBlue2Crossed) Then Return False
            Case Spindles.Front : If Not RobotPickAndPlace(Not bNewToolInBlue, bCross, Station, FrontSpindle, GripperRed1, GripperRed1Crossed, GripperBlue2, GripperBlue2Crossed) Then Return False
            Case Spindles.Back : If Not RobotPickAndPlace(Not bNewToolInBlue, bCross, Station, BackSpindle, GripperRed1, GripperRed1Crossed, GripperBlue2, GripperBlue2Crossed) Then Return False
        End Select

        ' ParkRobot runs only when both robot steps succeeded and ParkRobotAfter is True.
        If ParkRobotAfter Then ParkRobot()
        Return True
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
End Class
