' Routes speed, torque and conveyor setpoints for a numbered motor to a drive-controller object
' and returns that controller's Boolean result. When bIsSigma7 is set, calls go to
' YasControlSigma7, and most of these functions first replace mFX/mFY with mBX/mBY if
' bHasSharedFrontDrill is set. Otherwise fixed Select Case lists split the motors between
' YasControl1 and YasControl2, and unlisted motors return False. Motor = -1 returns the Boolean
' default False without any write. Controller errors go to SafelyDisplayYasError, and the function
' returns whatever result was already assigned.
Imports System.Math
Imports System.IO.Ports
Imports System.Threading

Partial Public Class YASKAWA

#Region "Yaskawa Cart Motion Commands"

    ''' <summary>
    ''' The only function here that retries: a False result, whether from the controller or from an
    ''' unlisted motor, repeats the whole routing step after a 50 ms sleep.
    ''' </summary>
    Public Function YasSetVelocityAbsolute(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        Dim Cnt As Int32
        Cnt = 0
        ' Checked before the loop, so -1 never costs a retry or a sleep.
        If (Motor = -1) Then Exit Function
        Do

            If bIsSigma7 = True Then
                If bHasSharedFrontDrill = True Then
                    ' Motor is overwritten in place, so the remapped ID is the one passed to the
                    ' controller on every retry and reported by the error handler.
                    If Motor = mFX Then Motor = mBX
                    If Motor = mFY Then Motor = mBY
                End If
                YasSetVelocityAbsolute = YasControlSigma7.xWriteMotionSetVelocityAbsolute(Motor, (speed))
            Else
                ' Each ID appears in only one of the two lists. A motor in neither list falls to
                ' Case Else and returns False, and in this function that also triggers the full
                ' retry sequence before giving up.
                Select Case Motor
                    Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                        YasSetVelocityAbsolute = YasControl1.xWriteMotionSetVelocityAbsolute(Motor, (speed))
                    Case mTX, mTY, mFZ, mFY, mBX, mBY
                        YasSetVelocityAbsolute = YasControl2.xWriteMotionSetVelocityAbsolute(Motor, (speed))
                    Case Else
                        YasSetVelocityAbsolute = False
                End Select
            End If
            If (YasSetVelocityAbsolute = False) Then
                ' Cnt counts failures already slept on. Failures at Cnt 0, 1 and 2 each sleep and
                ' increment, and the fourth failure sees Cnt = 3 and exits. That gives at most
                ' four attempts and about 150 ms of sleeping before returning False.
                If (Cnt > 2) Then
                    Exit Function
                End If
                System.Threading.Thread.Sleep(50)
                Cnt = Cnt + 1
            End If
        Loop While (YasSetVelocityAbsolute = False)
        Exit Function
ErrHandler:
        ' Reports the possibly remapped Motor ID. The result is whatever the last completed
        ' assignment left, or False if none finished.
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Uses the same routing as the absolute-velocity setter but makes one attempt with no retry,
    ''' so a False from the controller is returned immediately.
    ''' </summary>
    Public Function YasSetVelocityHome(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        ' The Sigma7 path has no motor list, so any ID other than -1 is passed to the controller,
        ' which decides the result.
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetVelocityHome = YasControlSigma7.xWriteMotionSetVelocityHome(Motor, (speed))

            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetVelocityHome = YasControl1.xWriteMotionSetVelocityHome(Motor, (speed))
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetVelocityHome = YasControl2.xWriteMotionSetVelocityHome(Motor, (speed))
            Case Else
                YasSetVelocityHome = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Same routing and single-attempt behaviour as YasSetVelocityHome, writing the jog speed
    ''' instead.
    ''' </summary>
    Public Function YasSetVelocityJog(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetVelocityJog = YasControlSigma7.xWriteMotionSetVelocityJog(Motor, (speed))

            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetVelocityJog = YasControl1.xWriteMotionSetVelocityJog(Motor, (speed))
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetVelocityJog = YasControl2.xWriteMotionSetVelocityJog(Motor, (speed))
            Case Else
                YasSetVelocityJog = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Same routing and single-attempt behaviour as YasSetVelocityHome, writing the relative-move
    ''' speed instead.
    ''' </summary>
    Public Function YasSetVelocityRelative(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetVelocityRelative = YasControlSigma7.xWriteMotionSetVelocityRelative(Motor, (speed))

            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetVelocityRelative = YasControl1.xWriteMotionSetVelocityRelative(Motor, (speed))
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetVelocityRelative = YasControl2.xWriteMotionSetVelocityRelative(Motor, (speed))
            Case Else
                YasSetVelocityRelative = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Unlike the other setters, the Sigma7 path here filters motors through its own wider lists,
    ''' so IDs outside both lists return False without a write.
    ''' </summary>
    Public Function YasSetVelocityTorque(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, mBackX, DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK, mConveyor, mStroke, mStroke2, mMiter, mBevel, mBevelDrive, mBevelStroke, mRoller1, mRoller2, mRoller3, mRoller4, mGripper, mConveyorUL
                    YasSetVelocityTorque = YasControlSigma7.xWriteMotionSetVelocityTorque(Motor, (speed))
                ' For these axes the same value is written twice, first as torque-mode velocity
                ' and then as absolute velocity.
                Case mTX, mTY, mFZ, mFY, mBX, mBY, mBackZ, mBackY
                    YasSetVelocityTorque = YasControlSigma7.xWriteMotionSetVelocityTorque(Motor, (speed))
                    ' This assignment replaces the torque write's result, so the function reports
                    ' only whether the absolute-velocity write succeeded.
                    YasSetVelocityTorque = YasControlSigma7.xWriteMotionSetVelocityAbsolute(Motor, (speed))
                Case Else
                    YasSetVelocityTorque = False
            End Select
            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetVelocityTorque = YasControl1.xWriteMotionSetVelocityTorque(Motor, (speed))
            ' Mirrors the Sigma7 case: for YasControl2 axes the second write's result is the one
            ' returned.
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetVelocityTorque = YasControl2.xWriteMotionSetVelocityTorque(Motor, (speed))
                YasSetVelocityTorque = YasControl2.xWriteMotionSetVelocityAbsolute(Motor, (speed))
            Case Else
                YasSetVelocityTorque = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' On Sigma7 the conveyor check and the fall-through make the same call. As a result, every
    ''' motor except -1 reaches xWriteMotionSetConveyorMoveDistance, and the front-drill remap is
    ''' not applied.
    ''' </summary>
    Public Function YasSetConveyorMoveDistance(ByVal Motor As Long, ByVal distance As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If Motor = mConveyor Or Motor = mConveyorUL Then
                YasSetConveyorMoveDistance = YasControlSigma7.xWriteMotionSetConveyorMoveDistance(Motor, (distance))
                Exit Function
            End If

            YasSetConveyorMoveDistance = YasControlSigma7.xWriteMotionSetConveyorMoveDistance(Motor, (distance))

            Exit Function
        End If

        ' Without Sigma7, only mConveyor is accepted; mConveyorUL and every other ID return False.
        If Motor = mConveyor Then
            YasSetConveyorMoveDistance = YasControl1.xWriteMotionSetConveyorMoveDistance(Motor, (distance))
        Else
            YasSetConveyorMoveDistance = False
        End If

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Sets conveyor speed only for conveyor motors, with no front-drill remap. Sigma7 accepts
    ''' mConveyor or mConveyorUL, and the YasControl1 path accepts only mConveyor.
    ''' </summary>
    Public Function YasSetConveyorSpeed(ByVal Motor As Long, ByVal speed As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If Motor = mConveyor Or Motor = mConveyorUL Then
                YasSetConveyorSpeed = YasControlSigma7.xWriteMotionSetConveyorSpeed(Motor, (speed))
                Exit Function
            End If
            YasSetConveyorSpeed = False
            Exit Function
        End If

        If Motor = mConveyor Then
            YasSetConveyorSpeed = YasControl1.xWriteMotionSetConveyorSpeed(Motor, (speed))
        Else
            YasSetConveyorSpeed = False
        End If

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' percent is passed to the controller unchanged; no range check is made here.
    ''' </summary>
    Public Function YasSetTorque(ByVal Motor As Long, ByVal percent As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetTorque = YasControlSigma7.xWriteMotionSetTorque(Motor, (percent))

            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetTorque = YasControl1.xWriteMotionSetTorque(Motor, (percent))
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetTorque = YasControl2.xWriteMotionSetTorque(Motor, (percent))
            Case Else
                YasSetTorque = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' The YasControl1 branch calls xWriteMotionSetHomeTorque, while the YasControl2 and Sigma7
    ''' branches call xWriteMotionSetHomingTorque, so renaming either controller method means
    ''' updating the matching branch.
    ''' </summary>
    Public Function YasSetTorqueHome(ByVal Motor As Long, ByVal percent As Single) As Boolean
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetTorqueHome = YasControlSigma7.xWriteMotionSetHomingTorque(Motor, (percent))

            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetTorqueHome = YasControl1.xWriteMotionSetHomeTorque(Motor, (percent))
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetTorqueHome = YasControl2.xWriteMotionSetHomingTorque(Motor, (percent))
            Case Else
                YasSetTorqueHome = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

#End Region

End Class
