' Sends motion settings for one numbered motor to the right servo controller object: absolute
' position, relative distance, and several kinds of acceleration. Every setter returns False for
' motor -1. On Sigma7 hardware, writes go to YasControlSigma7, with mFX and mFY first redirected
' to mBX and mBY when bHasSharedFrontDrill is set. Otherwise the motor constant picks YasControl1
' or YasControl2. Only the absolute-position and absolute-acceleration setters retry a refused
' write. Exceptions go to SafelyDisplayYasError, and the caller receives whatever result was last
' assigned.
Imports MSIYaskawaControls
Imports MSIYaskawaControlsInterpolated

Partial Public Class YASKAWA

    ''' <summary>
    ''' Returns True once the controller accepts the position. A False reply is retried, but an
    ''' exception goes straight to the handler with no retry.
    ''' </summary>
    Public Function YasSetPositionAbsolute(Motor As Long, Position As Single) As Boolean
        On Error GoTo Error_Handler

        ' Returning here leaves the result at its default False and writes nothing.
        If Motor = -1 Then Exit Function
        Dim retry As Integer = 0

        ' Demo mode stores the request in DEMO_POSITIONS before any hardware write. This line sits
        ' above the retry label, so it runs once per call, and motor 0 is never stored.
        If Motor > 0 AndAlso Demo Then DEMO_POSITIONS(Motor) = Position

RETRY_SET_POSITION:

        ' This branch sends every motor to one controller object, so no motor is refused here for
        ' being unlisted.
        If bIsSigma7 Then
            ' From here on, the redirected Motor is also the value the error handler reports.
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetPositionAbsolute = YasControlSigma7.xWriteMotionSetAbsolutePosition(Motor, Position)
        Else
            ' Legacy hardware splits the axes between two controllers. A motor in neither list
            ' gets False without any write.
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetPositionAbsolute = YasControl1.xWriteMotionSetAbsolutePosition(Motor, Position)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetPositionAbsolute = YasControl2.xWriteMotionSetAbsolutePosition(Motor, Position)
                Case Else
                    YasSetPositionAbsolute = False
            End Select
        End If
        ' False compares equal to 0, so this catches a refused write. Trace: attempts run with
        ' retry at 0, 1, 2 and 3. A motor that keeps refusing gets four writes and three 50 ms
        ' pauses, then the function returns False.
        If YasSetPositionAbsolute = 0 Then
            If retry > 2 Then Exit Function
            System.Threading.Thread.Sleep(50)
            retry += 1
            GoTo RETRY_SET_POSITION
        End If
        Exit Function

' When the first controller call throws, no result has been assigned yet, so the caller receives
' False.
Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Makes a single attempt: a refused write returns False at once, with no retry and no demo
    ''' bookkeeping.
    ''' </summary>
    Public Function YasSetPositionRelative(Motor As Long, distance As Single) As Boolean
        'sets the distance the motor will travel from the current
        ' *sets distance not actual position*

        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetPositionRelative = YasControlSigma7.xWriteMotionSetRelativeDistance(Motor, distance)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetPositionRelative = YasControl1.xWriteMotionSetRelativeDistance(Motor, distance)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetPositionRelative = YasControl2.xWriteMotionSetRelativeDistance(Motor, distance)

                Case Else
                    YasSetPositionRelative = False
            End Select
        End If

        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Uses the same routing and four-attempt retry as YasSetPositionAbsolute, but writes the
    ''' acceleration for absolute moves.
    ''' </summary>
    Public Function YasSetAccelerationAbsolute(Motor As Long, accel As Single) As Boolean
        On Error GoTo Error_Handler

        Dim retry As Integer = 0

        If Motor = -1 Then Exit Function

RETRY_SET_ACCEL:

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetAccelerationAbsolute = YasControlSigma7.xWriteMotionSetAccelerationsAbsolute(Motor, accel)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetAccelerationAbsolute = YasControl1.xWriteMotionSetAccelerationsAbsolute(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationAbsolute = YasControl2.xWriteMotionSetAccelerationsAbsolute(Motor, accel)
                Case Else
                    YasSetAccelerationAbsolute = False
            End Select
        End If

        If Not YasSetAccelerationAbsolute Then
            If retry > 2 Then Exit Function
            System.Threading.Thread.Sleep(50)
            retry += 1
            GoTo RETRY_SET_ACCEL
        End If
        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' This and the jog, relative and stop setters below use the same routing but make only one
    ''' attempt.
    ''' </summary>
    Public Function YasSetAccelerationHome(Motor As Long, accel As Single) As Boolean
        'sets the accel the motor will use (constant up no ramp)
        'when traveling home -sets home speed(constant down)-
        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetAccelerationHome = YasControlSigma7.xWriteMotionSetAccelerationsHome(Motor, accel)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetAccelerationHome = YasControl1.xWriteMotionSetAccelerationsHome(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationHome = YasControl2.xWriteMotionSetAccelerationsHome(Motor, accel)

                Case Else
                    YasSetAccelerationHome = False
            End Select
        End If
        Exit Function

Error_Handler:
        ' Unlike the other handlers, this one reports -1 instead of the motor number.
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

    Public Function YasSetAccelerationJog(Motor As Long, accel As Single) As Boolean
        'sets the acceleration the motor will use (constant up no ramp)
        'when traveling constant(and not homng - different var)
        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetAccelerationJog = YasControlSigma7.xWriteMotionSetAccelerationsJog(Motor, accel)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetAccelerationJog = YasControl1.xWriteMotionSetAccelerationsJog(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationJog = YasControl2.xWriteMotionSetAccelerationsJog(Motor, accel)

                Case Else
                    YasSetAccelerationJog = False
            End Select
        End If
        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasSetAccelerationRelative(Motor As Long, accel As Single) As Boolean
        'sets the accel the motor will use (constant up no ramp)
        'when traveling relative not/maybe call set_distance though

        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetAccelerationRelative = YasControlSigma7.xWriteMotionSetAccelerationsRelative(Motor, accel)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetAccelerationRelative = YasControl1.xWriteMotionSetAccelerationsRelative(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationRelative = YasControl2.xWriteMotionSetAccelerationsRelative(Motor, accel)

                Case Else
                    YasSetAccelerationRelative = False
            End Select
        End If
        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasSetAccelerationStop(Motor As Long, accel As Single) As Boolean
        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasSetAccelerationStop = YasControlSigma7.xWriteMotionSetAccelerationStop(Motor, accel)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                    YasSetAccelerationStop = YasControl1.xWriteMotionSetAcelerationStop(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationStop = YasControl2.xWriteMotionSetAccelerationStop(Motor, accel)
                Case Else
                    YasSetAccelerationStop = False
            End Select
        End If
        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Here the Sigma7 branch checks the motor against its own wider list, so an unlisted motor
    ''' returns False without reaching the controller.
    ''' </summary>
    Public Function YasSetAccelerationTorque(Motor As Long, accel As Single) As Boolean
        On Error GoTo Error_Handler

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY

            Select Case Motor
                ' These axes receive only the torque acceleration, and the call ends right after
                ' that write.
                Case mPusher, mTZ, mFX, mBZ, mBackX, DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK, mConveyor, mStroke, mStroke2, mMiter, mBevel, mBevelDrive, mBevelStroke, mRoller1, mRoller2, mRoller3, mRoller4, mGripper, mConveyorUL
                    YasSetAccelerationTorque = YasControlSigma7.xWriteMotionSetAccelerationsTorque(Motor, accel)
                    Exit Function
                ' After the shared-drill redirect, mFX and mFY arrive in this group as mBX and
                ' mBY. Both the torque and the absolute-move accelerations are set to the same
                ' value.
                Case mTX, mTY, mFZ, mFY, mBX, mBY, mBackZ, mBackY
                    YasSetAccelerationTorque = YasControlSigma7.xWriteMotionSetAccelerationsTorque(Motor, accel)
                    ' This assignment overwrites the torque write's result, so only the absolute
                    ' write decides the return value. A refused torque write followed by an
                    ' accepted absolute write still returns True.
                    YasSetAccelerationTorque = YasControlSigma7.xWriteMotionSetAccelerationsAbsolute(Motor, accel)
                Case Else
                    YasSetAccelerationTorque = False
                    Exit Function
            End Select
        Else
            Select Case Motor
                ' mStroke2 appears in this legacy list but in no other setter's legacy list.
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mStroke2, mMiter

                    YasSetAccelerationTorque = YasControl1.xWriteMotionSetAccelerationsTorque(Motor, accel)

                Case mTX, mTY, mFZ, mFY, mBX, mBY

                    YasSetAccelerationTorque = YasControl2.xWriteMotionSetAccelerationsTorque(Motor, accel)
                    ' As on the Sigma7 branch, only this second write decides the result.
                    YasSetAccelerationTorque = YasControl2.xWriteMotionSetAccelerationsAbsolute(Motor, accel)
                Case Else
                    YasSetAccelerationTorque = False
            End Select
        End If

        Exit Function

Error_Handler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

End Class
