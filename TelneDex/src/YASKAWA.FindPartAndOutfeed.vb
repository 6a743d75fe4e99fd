' Provides servo-drive routines for the YASKAWA class: restarting motors after a high-voltage
' shutdown, a torque-limited find-part move, conveyor outfeed enable and disable, a raw torque
' read, and stopping the saws while waiting for them to spin down. The find-part move sets
' acceleration, velocity and torque, arms a trigger, waits for the axis to start moving, waits for
' it to settle against the part, and then reads the position. The motion routines share the
' InTorqueMove flags, the SystemHalt flag, the frmOPTMSG message form and the completed result.
' The NC helpers turn database or control values that may be Nothing, DBNull or blank into plain
' Boolean, Integer, Single or String values.
Option Strict Off
Option Explicit On
Imports ObleVia
Imports System.Threading

Partial Public Class YASKAWA

#Region "       Functions"

    ''' <summary>
    ''' Switches the servo off on each configured motor except drills and saws, then asks the drive
    ''' controller to refind motors and rescans them with FindYasMotors(True), in that order. Any
    ''' error is reported with motor -1.
    ''' </summary>
    Public Sub RefindMotorsAfterHighVoltageShutdown()

        On Error GoTo zErr

        Dim DriveNumber As Integer
        ' The loop index is only a row in dvGlobalMotorSettings; the drive is addressed by the
        ' row's Motor_Number column. The name match ignores case, so a row named "Bevel Saw"
        ' becomes "BEVEL SAW", matches SAW and keeps its servo state.
        For DriveNumber = 0 To dvGlobalMotorSettings.Count - 1
            If NCStr(dvGlobalMotorSettings(DriveNumber).Item("motor_name")).ToUpper.Contains("DRILL") Then
                Continue For
            End If

            If NCStr(dvGlobalMotorSettings(DriveNumber).Item("motor_name")).ToUpper.Contains("SAW") Then
                Continue For
            End If

            YasServoON(NCLong(dvGlobalMotorSettings(DriveNumber).Item("Motor_Number")), False)
        Next DriveNumber

        Call YasControlSigma7.xWriteRefindMotors()
        FindYasMotors(True)
        Exit Sub
zErr:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub

    'Includes this Torque at the beginning 
    Sub SMFindPartNew(ByVal Motor As Integer, ByVal FeedRate As Single, Optional ByRef Current_pos As Single = -1, Optional ByVal home_torque As Single = -1, Optional ByVal bUseNewFindPart As Boolean = False, Optional ByVal TorqueAddition As Single = 0)

        ' Drives Motor in torque mode at FeedRate until it stalls against the part, then writes
        ' the stopped position into Current_pos. Current_pos is set to 0 when five retries fail.
        ' Motor -1 means the axis is absent, and Demo mode skips all hardware access.
        If Motor = -1 Then Exit Sub
        If Demo Then Exit Sub

        Dim delta As Double

        Dim moving As Boolean
        Dim torque_value As Single
        Dim Slow_Var As Integer

        Dim Old_Position As Single

        ' Old_Position is read only once, before the first attempt. The check after the move
        ' compares against it to decide whether to run a second pass.
        Old_Position = SMPosition(Motor, False)

        ' Slow_Var is the velocity limit used in the settle loop. The moving flag lets a single
        ' fast sample keep that loop sampling.
        Slow_Var = 15
        moving = True
        Dim bOverMoved As Boolean = False

' Execution returns here after a SystemHalt and when the first pass moved the axis less than 0.1.
Start:
        If SMStop(0, False) Then GoTo EndTrue


        ' On a halt, both triggers are cancelled and the servo is cycled with 0.125 s waits. The
        ' axis then backs off 0.25, or goes to 0.125 when it is within 0.25 of zero. For example,
        ' 3.0 goes to 2.75 and 0.2 goes to 0.125. The operator can then stop the move, which
        ' clears the busy flags, or halt again, which restarts the sequence.
        If SystemHalt Then

            YasTriggerTorque(Motor, False)
            YasTriggerFindPart(Motor, False)
            YasServoON(Motor, False)
            Wait(0.125!)
            YasServoON(Motor, True)
            Wait(0.125!)

            SystemHalt = False
            'SystemHalt button pressed so reset it and continue.
            'This happens in button click event

            If SMPosition(Motor, False) > 0.25 Then
                SMMove(SMPosition(Motor, False) - 0.25, Motor, False, False, 0, False, False, 0)
            Else
                SMMove(0.125, Motor, False, False, 0, False, False, 0)
            End If

            If Stop_Button(0) Then
                InTorqueMove(Motor) = False
                If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
                Exit Sub
            ElseIf SystemHalt Then
                SystemHalt = False
                GoTo Start

            End If

        End If

        CheckMotorIsEnabled(Motor)
        ' Runtime errors raised from here on go to cancelpart. Errors raised earlier in this
        ' routine are not caught here.
        On Error GoTo cancelpart
        System.Windows.Forms.Application.DoEvents()

        ' Selects the drill group (1 to 4) whose velocity is checked before the move. Motors
        ' outside these axes skip the check.
        Select Case Motor
            Case mTX, mTY, mTZ
                Call CheckDrillVelocity(1, 0)
            Case mBX, mBY, mBZ
                Call CheckDrillVelocity(2, 0)
            Case mFX, mFY, mFZ
                Call CheckDrillVelocity(3, 0)
            Case mBackX, mBackY, mBackZ
                Call CheckDrillVelocity(4, 0)
        End Select

        completed = YasSetAccelerationTorque(Motor, 1)
        completed = YasSetVelocityTorque(Motor, FeedRate)

        ' The torque addition is written only when it is positive, so 0 or a negative value leaves
        ' the drive's setting unchanged.
        If TorqueAddition > 0 Then
            YasControlSigma7.xWriteMotionFindPartTorqueAddition(Motor, TorqueAddition)
        End If

        ' The torque is home_torque unless that is -1. Otherwise it is CalibrationTorque + 5 when
        ' the calibration exceeds 2, or Home_Strength as a fallback. For example, a calibration of
        ' 10 gives 15. On firmware 1206 or newer, 8 more is added in the torque's direction, so 15
        ' becomes 23 and -12 becomes -20; a torque of 0 becomes +8.
        If home_torque <> -1 Then
            torque_value = home_torque
        Else
            If CalibrationTorque(Motor) > 2 Then
                torque_value = CalibrationTorque(Motor) + 5
            Else
                torque_value = Home_Strength(Motor)
            End If
        End If

        If YasReadOnBoardVersion() >= 1206 Then
            'This is needed when somebody has loaded in the drive code to fixinterrupt rather than torquewait issue. 
            If torque_value < 0 Then
                torque_value -= 8
            Else
                torque_value += 8
            End If
        End If

        ' On a shared front drill, mFX pushes in the opposite direction, so its torque sign is
        ' flipped after the firmware adjustment.
        If bHasSharedFrontDrill AndAlso Motor = mFX Then
            torque_value *= -1
        End If

        completed = YasSetTorque(Motor, torque_value)

        'MODIFIED 20200428: separated the return of the find part condition(position vs. NOMOVE) for bHasSharedFrontDrill.

        If YasReadOnBoardVersion() >= 1206 Then
            ' Firmware 1206 or newer is armed with the find-part trigger; older firmware uses the
            ' torque trigger. Every exit path clears both triggers.
            completed = YasTriggerFindPart(Motor, True)
        Else
            completed = YasTriggerTorque(Motor, True)
        End If

        ' For a shared front drill, a move on mFX marks mBX as busy instead of mFX. Every exit
        ' path clears both flags.
        If bHasSharedFrontDrill AndAlso Motor = mFX Then
            InTorqueMove(mBX) = True
        Else
            InTorqueMove(Motor) = True
        End If

        ' This is the number of one-second waits allowed before failures start to be counted: 15
        ' normally, 21 for the shared front drill on mFX.
        Dim iDelayCheck As Integer = 15
        If bHasSharedFrontDrill AndAlso Motor = mFX Then
            iDelayCheck = 21
        End If

        Dim icounter As Integer = 0
        Dim failedFindPartCounter As Integer = 0
        Dim myfloat As Single
        'See if motor is moving
        While (Math.Abs(YasReadVelocity(Motor)) < 0.05)
            If SMStop(0, False) Then GoTo EndTrue
            If Stop_Button(0) Then GoTo EndTrue
            If SystemHalt Then GoTo Start

            ' Each pass waits 1 s while the absolute velocity stays under 0.05. Once iDelayCheck
            ' passes have gone by, each further pass counts one failure, and the fifth failure
            ' aborts. With iDelayCheck = 15, the abort comes on pass 20, about 20 s after arming.
            myfloat = 1
            Wait(myfloat)

            icounter = icounter + 1

            If (icounter > iDelayCheck) Then
                failedFindPartCounter = failedFindPartCounter + 1

                'MODIFIED 20200511: changed the failed find part counter to 5.
                If home_torque <> 0 Then
                    ' This branch runs for any nonzero home_torque, including the default -1.
                    ' Failures 1 to 4 each raise the torque by 2 in its own direction and rearm
                    ' the trigger. For example, 23 becomes 25, 27, 29 and 31. The fifth failure
                    ' disarms the triggers, reports the last home_torque and sets Current_pos to
                    ' 0.
                    If failedFindPartCounter = 5 Then
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasTriggerFindPart(Motor, False)
                        OPTMSG("FIND PART FAILED, TORQUE AT FINAL ATTEMPT: " & home_torque, False)
                        Current_pos = 0
                        InTorqueMove(Motor) = False
                        If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
                        Exit Sub
                    Else


                        ' ValueDirection is the sign of home_torque, either +1 or -1. The divisor
                        ' cannot be zero here because this branch requires a nonzero home_torque.
                        ' A home_torque of -1 becomes -3 after one retry.
                        Dim ValueDirection As Single = home_torque / (Math.Abs(home_torque))
                        home_torque = home_torque + ValueDirection * 2
                        If torque_value < 0 Then torque_value -= 2 Else torque_value += 2

                        completed = YasTriggerTorque(Motor, False)
                        completed = YasTriggerFindPart(Motor, False)
                        completed = YasSetTorque(Motor, torque_value)
                        ' A short pause lets the new torque take effect before the trigger is
                        ' armed again.
                        Wait(0.07!)

                        'MODIFIED 20200428: separated the return of the find part condition(position vs. NOMOVE) for bHasSharedFrontDrill.
                        If YasReadOnBoardVersion() >= 1206 Then
                            completed = YasTriggerFindPart(Motor, True)
                        Else
                            completed = YasTriggerTorque(Motor, True)
                        End If

                    End If

                Else

                    'MODIFIED 20200511: changed the failed find part counter to 5.
                    If failedFindPartCounter = 5 Then
                        ' With home_torque exactly 0, the torque is never escalated; the fifth
                        ' failure simply aborts.
                        OPTMSG("FIND PART FAILED", False)
                        completed = YasTriggerTorque(Motor, False)
                        completed = YasTriggerFindPart(Motor, False)
                        Current_pos = 0
                        InTorqueMove(Motor) = False
                        If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
                        Exit Sub
                    End If

                End If


            End If
        End While

        If SMStop(0, False) Then GoTo EndTrue
        If Stop_Button(0) Then GoTo EndTrue
        If SystemHalt Then GoTo Start

        ' Samples velocity every 0.25 s until torque_mode_settled reports true. The first sample
        ' above Slow_Var clears moving and samples again. Any later sample, or a first sample at
        ' or below Slow_Var, leaves the inner loop so the settled flag is checked again.
        While torque_mode_settled(Motor) = False
            While True
                If SMStop(0, False) Then GoTo EndTrue
                If Stop_Button(0) Then GoTo EndTrue
                If SystemHalt Then GoTo Start

                Wait(0.25!)
                delta = Math.Abs(YasReadVelocity(Motor))
                If moving And delta > Slow_Var Then
                    moving = False
                Else
                    Exit While
                End If
            End While
        End While

        ' The position is read before the triggers are cleared, so it is taken while the axis is
        ' still held against the part.
        Current_pos = SMPosition(Motor, False)

        completed = YasTriggerTorque(Motor, False)
        completed = YasTriggerFindPart(Motor, False)

        If SMStop(0, False) Then GoTo EndTrue
        If Stop_Button(0) Then GoTo EndTrue
        If SystemHalt Then GoTo Start

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If

        ' On the second pass the routine exits without repeating the distance check. A first pass
        ' that moved less than 0.1 (for example, Old_Position 5.00 and Current_pos 5.05) runs the
        ' whole sequence once more from Start.
        If bOverMoved = True Then

            InTorqueMove(Motor) = False
            If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
            Exit Sub
        ElseIf Math.Abs(Current_pos - Old_Position) < 0.1 Then

            moving = False
            bOverMoved = True
            GoTo Start

        End If


        'Return the bools
        If bHasSharedFrontDrill AndAlso Motor = mFX Then

            InTorqueMove(Motor) = False
            InTorqueMove(mBX) = False

        Else
            InTorqueMove(Motor) = False

        End If

        Exit Sub
' This path is taken on a stop request or the stop button. It cancels both triggers, cycles the
' servo with 0.125 s waits, clears the busy flags and SystemHalt, and does not write Current_pos.
EndTrue:
        ' Software Limits Were Hit.  So, pause is not used here. 
        completed = YasTriggerTorque(Motor, False)
        completed = YasTriggerFindPart(Motor, False)
        Wait(0.125!)
        YasServoON(Motor, False)
        Wait(0.125!)
        YasServoON(Motor, True)
        Wait(0.125!)

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If

        InTorqueMove(Motor) = False
        If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
        SystemHalt = False
        Exit Sub
' This path handles a runtime error raised after the handler was armed. It clears the flags and
' triggers, closes the message form and shows the error text in a message box.
cancelpart:
        InTorqueMove(Motor) = False
        If bHasSharedFrontDrill AndAlso Motor = mFX Then InTorqueMove(mBX) = False
        completed = YasTriggerTorque(Motor, False)
        completed = YasTriggerFindPart(Motor, False)

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If

        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Yaskawa Motor Error!")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Returns False for Nothing or DBNull. A string gives True only for Y or TRUE in any case;
    ''' every other string gives False. Other types go through CBool, so 0 gives False and any other
    ''' number gives True. If the conversion fails, the error is displayed and False is returned.
    ''' </summary>
    Function NCBool(ByVal Item As Object) As Boolean
        'Ensures the values coming out of our 1400 controls as 64's are always good
        On Error GoTo zErr

        If Item Is Nothing OrElse IsDBNull(Item) Then
            NCBool = False
            Exit Function
        End If

        If TypeOf (Item) Is String Then
            Select Case Item.ToString.ToUpper
                Case "" : NCBool = False
                Case "Y", "TRUE" : NCBool = True
                Case "N", "FALSE" : NCBool = False
                Case Else : NCBool = False
            End Select
        Else
            NCBool = CBool(Item)
        End If
        Exit Function
zErr:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns 0 for Nothing, DBNull or an empty string. Other values go through CInt, which rounds
    ''' halves to even, so "2.5" gives 2. A string made only of spaces fails the conversion, shows
    ''' the error and returns 0.
    ''' </summary>
    Function NCLong(ByVal Item As Object) As Integer
        'Ensures the values coming out of our 1400 controls as 64's are always good
        On Error GoTo zErr

        If Item Is Nothing OrElse IsDBNull(Item) Then Return 0
        If Item.ToString = "" Then Return 0
        Return CInt(Item)

        Exit Function
zErr:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Blank or whitespace-only input gives 0. A nonzero Digits rounds the value through
    ''' Math.Round, so 3.14159 with Digits = 2 gives 3.14. A negative Digits makes Math.Round throw,
    ''' which shows the error and returns 0.
    ''' </summary>
    Function NCSingle(ByVal Item As Object, Optional ByVal Digits As Integer = 0) As Single
        'Ensures the values coming out of our 1400 controls as 64's are always good
        On Error GoTo zErr

        Dim tmp As Single
        If Item Is Nothing OrElse IsDBNull(Item) OrElse Item.ToString.Trim = "" Then
            tmp = 0
        Else
            If Item.ToString = "" Then
                tmp = 0
            Else
                tmp = CSng(Item)
            End If
        End If

        If Digits Then
            tmp = Math.Round(tmp, Digits)
        End If

        NCSingle = tmp
        Exit Function
zErr:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull. If ToString fails, an empty string is
    ''' returned and no message is shown.
    ''' </summary>
    Function NCStr(ByVal Item As Object) As String
        'Ensures the values coming out of our 1400 controls as 64's are always good
        On Error GoTo Error10

        If Item Is Nothing Then Return ""
        If IsDBNull(Item) Then Return ""
        Return Item.ToString()
        Exit Function
Error10:
        Return ""
    End Function

#End Region

#Region "       Conveyor"

    ''' <summary>
    ''' Every drive call here addresses mConveyorUL. Motor is used only for the -1 guard and for
    ''' error reporting. If the conveyor drive has an error or is disabled, its servo is cycled with
    ''' 0.25 s waits before the move is configured.
    ''' </summary>
    Sub ConveyorOutfeedProgramRUN(ByVal Motor As Integer, ByVal btnAdvanceOutfeedPAddress As Integer, ByVal ConveyorFullPAddress As Integer, Optional ByVal new_distance As Double = -1, Optional ByVal trip_switch As Boolean = False)
        On Error GoTo zErr

        If Demo Then Exit Sub
        If Motor = -1 Then Exit Sub
        If mConveyorUL = -1 Then Exit Sub
        If Not OffloaderSystem Then Exit Sub
        If motor_drive_error(mConveyorUL) OrElse Not motor_enabled(mConveyorUL) Then
            completed = YasServoON(mConveyorUL, False)
            Wait(0.25!)
            completed = YasServoON(mConveyorUL, True)
            Wait(0.25!)
        End If

        'enable dwell on the conveyor so that there is no movement unless commanded by enable move
        YasControlSigma7.xWriteConveyorAdvance(mConveyorUL, btnAdvanceOutfeedPAddress, True, ConveyorFullPAddress, True)

        ' Sets speed 10, stop acceleration 205 and distance 90, then disables the move. After a
        ' 0.125 s pause the move is enabled again, so each call rearms the conveyor with fresh
        ' settings.
        completed = YasSetConveyorSpeed(mConveyorUL, 10)
        completed = YasSetAccelerationStop(mConveyorUL, 205)
        completed = YasSetConveyorMoveDistance(mConveyorUL, 90) 'We have space to drive 100 inches, or about 90 after all the overhead.
        completed = YasEnableConveyorMove(mConveyorUL, False)

        Wait(0.125!)

        'We just look to make sure the drive is enabled
        'We also have to keep enabling the move in case the drive board got reset or something. 

        completed = YasEnableConveyorMove(mConveyorUL, True)

        Exit Sub
zErr:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Disables the conveyor move on mConveyorUL. Motor is used only when an error is reported.
    ''' </summary>
    Sub ConveyorOutfeedProgramEND(ByVal Motor As Integer)
        On Error GoTo zErr

        If Demo Then Exit Sub

        completed = YasEnableConveyorMove(mConveyorUL, False)

        Wait(0.125!)
        Exit Sub
zErr:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Sub
        Resume
    End Sub
#End Region

#Region " Lock Drive "

    ''' <summary>
    ''' Returns the drive's torque reading as an untyped value. If the read fails, the error is
    ''' displayed and Nothing is returned.
    ''' </summary>
    Function ReadVFDTorque(ByVal Motor As Integer)
        On Error GoTo zErr

        ReadVFDTorque = YasControlSigma7.xReadMotionTorque(Motor)
        Exit Function

zErr:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

#End Region

#Region "StopSaws"
    ''' <summary>
    ''' Returns True at once when neither saw exists. Otherwise it shows a message, turns the saws
    ''' off and polls each saw's velocity until it drops to 0.001 or below. When the operator
    ''' chooses Retry, the whole sequence restarts from start; declining returns False.
    ''' </summary>
    Public Function StopSawsWaitForCompleteStop() As Boolean
        On Error GoTo zErr

        If mMiter = -1 AndAlso mBevel = -1 Then Return True
start:

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        frmOPTMSG.lblMessageLabel.Text = "TURNING OFF SAWS TO REMOVE SMALL PART..."
        frmOPTMSG.btnAffirmative.Visible = False
        frmOPTMSG.btnNegative.Visible = False
        frmOPTMSG.Show()
        frmOPTMSG.TopMost = True
        Application.DoEvents()

        Call TurnOffSaw()

        Dim icounterbevel As Integer
        Dim icountermiter As Integer
        Dim strMessage As String
        Dim myfloat As Single

        If Not mBevel = -1 Then
            icounterbevel = 0
            'Keep asking them to stop the saw if the bevel isn't fully stopped. This could mean we stay here 
            'forever if they are holding the e-stop. This loop is required because you can only push estop once. It 
            'can not be held like the drill speed pedal. 
            While YasReadVelocity(mBevelDrive) > 0.001

                ' The 41st poll at 0.25 s intervals, about 10 s, brings up the retry prompt. This
                ' loop reads the velocity of mBevelDrive, while presence is decided by mBevel.
                If icounterbevel > 40 Then
                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If

                    strMessage = "THE BEVEL SAW IS STILL ROTATING AND NEEDS TO BE STOPPED SO THE PART CAN BE REMOVED."

                    If OptRetry(strMessage, False, False, 0) Then GoTo start

                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    Return False
                End If

                myfloat = 0.25!
                Wait(myfloat)
                icounterbevel = icounterbevel + 1
            End While
        End If

        ' The miter saw's spin-down is waited for only when bIs3_0 is set.
        If Not mMiter = -1 AndAlso (bIs3_0) Then
            icountermiter = 0
            While YasReadVelocity(mMiter) > 0.001

                If icountermiter > 40 Then
                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If

                    strMessage = "THE MITER SAW IS STILL ROTATING AND NEEDS TO BE STOPPED SO THE PART CAN BE REMOVED."

                    If OptRetry(strMessage, False, False, 0) Then GoTo start

                    If Not frmOPTMSG Is Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    Return False
                End If

                myfloat = 0.25!
                Wait(myfloat)
                icountermiter = icountermiter + 1
            End While
        End If

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If

        Return True
' An error is displayed under this function's name, the message form is closed and False is
' returned.
zErr:
        SafelyDisplayError(Err.Description, "StopSawsWaitForCompleteStop")

        If Not frmOPTMSG Is Nothing Then
            frmOPTMSG.Dispose()
            frmOPTMSG = Nothing
        End If
        Return False
        Resume

    End Function
#End Region


End Class
