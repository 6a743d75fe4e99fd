' Routes axis trigger, e-stop retract and path-queue requests to a motion controller object:
' YasControlSigma7 when bIsSigma7 is set, otherwise YasControl1 or YasControl2 depending on the
' axis group. On the Sigma7 paths, mFX and mFY are redirected to mBX and mBY when
' bHasSharedFrontDrill is set. A path is built by setting interpolation accel and velocity,
' clearing the queue, adding line and arc segments, and then running it. Line segments are
' filtered against last-queued positions kept in class fields across calls. Runtime errors jump to
' a local handler that reports through SafelyDisplayYasError and leaves the result at its default.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading

Imports YaskawaControlsInterpolated.YaskawaControls
Imports YaskawaControlsInterpolated.YaskawaControls.CodesysAddress

Imports ObleVia.YaskawaControls1400
Imports ObleVia.YaskawaControls1400.CodesysAddress1400

Partial Public Class YASKAWA
#Region "Axis Functions"
    ''' <summary>
    ''' When State is True, writes the axis origin before sending the home trigger, so the
    ''' controller homes to that value. Pushers home at their minimum dimension, the carousel at a
    ''' stored slide position, the miter at AxisHomeLoc and other listed axes at 0. Motor = -1
    ''' returns False with no controller call.
    ''' </summary>
    Public Function YasTriggerSetHome(Motor As Long, State As Boolean) As Boolean
        Dim AxisHomeLoc As Single
        On Error GoTo Err

        If Motor = -1 Then Exit Function

        ' AxisHomeLoc is set only on machines with a miter, otherwise it stays 0. For example,
        ' feeding left to right on v545 or v145 homes the miter at MaxDim(mMiter), while other
        ' versions use MinDim(mMiter); the right-to-left feed swaps the two.
        If bHasMiter Then

            If FEED_LEFT_TO_RIGHT Then
                If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Then
                    AxisHomeLoc = MaxDim(mMiter)
                Else
                    AxisHomeLoc = MinDim(mMiter)
                End If
            Else
                If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Then
                    AxisHomeLoc = MinDim(mMiter)
                Else
                    AxisHomeLoc = MaxDim(mMiter)
                End If
            End If

        End If

        If bIsSigma7 Then

            ' With a shared front drill, front X/Y requests are redirected to the back X/Y axes
            ' before the Select below, so front axes resolve through the mBX/mBY case.
            If bHasSharedFrontDrill = True AndAlso Motor = mFX Then
                Motor = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso Motor = mFY Then
                Motor = mBY
            End If

            Select Case Motor

                Case mPusher, mPusher2
                    ' Each pusher gets its own minimum through MinDim(Motor), whereas the
                    ' non-Sigma7 branch uses MinDim(mPusher) for both pushers.
                    If State Then completed = YasControlSigma7.xWriteMotionSetOrigin(Motor, MinDim(Motor))
                    YasTriggerSetHome = YasControlSigma7.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mCarousel
                    Dim sql As String
                    Dim dv As DataView
                    sql = ""
                    ' The load side follows the feed direction: LEFT when feeding left to right,
                    ' otherwise RIGHT.
                    If FEED_LEFT_TO_RIGHT Then
                        sql = "LEFT"
                    Else
                        sql = "RIGHT"
                    End If
                    ' The row is matched on load side and on the integer value of RhinoVersion as
                    ' machine number; only the first row's Position is used.
                    dv = GetDataView("SELECT * FROM RobotSlidePositions WHERE (LoadType = '" & sql & "') AND MachineNumber = " & CInt(RhinoVersion), DataDB, "", True)

                    Dim pos As Single
                    ' If no row matches, pos stays 0 and the carousel homes at 0.
                    If dv.Count > 0 Then
                        pos = NCSingle(dv.Item(0).Item("Position"), 0)
                    End If
                    dv.Dispose()
                    dv = Nothing

                    If State Then completed = YasControlSigma7.xWriteMotionSetOrigin(Motor, pos)
                    YasTriggerSetHome = YasControlSigma7.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK, mConveyor, mStroke, mStroke2, mBackY, mBevelStroke,
                        mRoller1, mRoller2, mRoller3, mRoller4, mGripper, mConveyorUL
                    If State Then completed = YasControlSigma7.xWriteMotionSetOrigin(Motor, 0)
                    YasTriggerSetHome = YasControlSigma7.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mTX, mTY, mFZ, mFY, mBX, mBY, mBackZ, mBackX
                    If State Then completed = YasControlSigma7.xWriteMotionSetOrigin(Motor, 0)
                    YasTriggerSetHome = YasControlSigma7.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mMiter
                    ' The miter origin goes through YasSetOrigin rather than a direct controller
                    ' write, and its result is not kept in completed.
                    If State Then Call YasSetOrigin(mMiter, AxisHomeLoc)
                    YasTriggerSetHome = YasControlSigma7.xWriteMotionTriggerSetHome(CInt(Motor), State)

                ' Unlisted axes return False without touching the controller.
                Case Else
                    YasTriggerSetHome = False
                    Exit Function
            End Select

        Else

            ' Without Sigma7 there is no front-to-back remap, and axes are split between
            ' controllers: TX, TY, FZ, FY, BX and BY use YasControl2, while the rest use
            ' YasControl1.
            Select Case Motor

                Case mPusher, mPusher2
                    If State Then completed = YasControl1.xWriteMotionSetOrigin(Motor, MinDim(mPusher))
                    YasTriggerSetHome = YasControl1.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mStroke2
                    If State Then completed = YasControl1.xWriteMotionSetOrigin(Motor, 0)
                    YasTriggerSetHome = YasControl1.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mTX, mTY, mFZ, mFY, mBX, mBY
                    If State Then completed = YasControl2.xWriteMotionSetOrigin(Motor, 0)
                    YasTriggerSetHome = YasControl2.xWriteMotionTriggerSetHome(CInt(Motor), State)

                Case mMiter
                    If State Then completed = YasControl1.xWriteMotionSetOrigin(Motor, AxisHomeLoc)
                    YasTriggerSetHome = YasControl1.xWriteMotionTriggerSetHome(CInt(Motor), State)

                ' Axes not in these lists, such as mCarousel here, return False.
                Case Else
                    YasTriggerSetHome = False

            End Select
        End If

        Exit Function
Err:
        ' The error text is shown together with the axis number, after any remap, and the function
        ' returns its default False.
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' Only the Sigma7 controller receives a find-part trigger; on other controllers the function
    ''' returns False and does nothing.
    ''' </summary>
    Public Function YasTriggerFindPart(Motor As Long, State As Boolean) As Boolean
        On Error GoTo Err

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then

            If bHasSharedFrontDrill = True AndAlso Motor = mFX Then
                Motor = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso Motor = mFY Then
                Motor = mBY
            End If
            YasTriggerFindPart = YasControlSigma7.xWriteMotionTriggerFindPart(CInt(Motor), State)

            Exit Function

        End If

        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function

        Resume
    End Function

    ''' <summary>
    ''' On Sigma7 every axis, after remap, is passed to the controller; otherwise only the listed
    ''' axes are, and any others return False.
    ''' </summary>
    Public Function YasTriggerTorque(Motor As Long, State As Boolean) As Boolean
        On Error GoTo Err

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso Motor = mFX Then
                Motor = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso Motor = mFY Then
                Motor = mBY
            End If
            YasTriggerTorque = YasControlSigma7.xWriteMotionTriggerTorque(CInt(Motor), State)
            Exit Function

        End If


        Select Case Motor

            ' mPusher2 and mStroke2 are not in either list, so on non-Sigma7 controllers they fall
            ' to Case Else.
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasTriggerTorque = YasControl1.xWriteMotionTriggerTorque(CInt(Motor), State)

            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasTriggerTorque = YasControl2.xWriteMotionTriggerTorque(CInt(Motor), State)

            Case Else
                YasTriggerTorque = False
        End Select

        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function

        Resume
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object. On the non-Sigma7 path the controller
    ''' result goes to completed and the function returns Nothing; that path always writes through
    ''' YasControl1, whatever the axis.
    ''' </summary>
    Public Function YasEstopMoveBackPos(Motor As Integer, Position As Single)
        On Error GoTo Err

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso Motor = mFX Then
                Motor = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso Motor = mFY Then
                Motor = mBY
            End If

            YasEstopMoveBackPos = YasControlSigma7.xWriteMotionSetEstopMoveBackPosition(Motor, Position)
            Exit Function

        End If

        completed = YasControl1.xWriteMotionSetEstopMoveBackPosition(Motor, Position)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function

        Resume
    End Function
#End Region

#Region "Path Queue Functions"
    ''' <summary>
    ''' motorset names the first axis of an interpolated pair, as YasRunPathQueue also checks
    ''' motorset + 1. Without Sigma7 the accel is written to YasControl2 for every motorset.
    ''' </summary>
    Public Function YasSetInterpolateAccel(ByVal motorset As Long, ByVal accel As Single) As Boolean
        On Error GoTo Err

        If motorset = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            YasSetInterpolateAccel = YasControlSigma7.xWriteInterpolateAccel(CInt(motorset), accel)
            Exit Function
        End If


        YasSetInterpolateAccel = YasControl2.xWriteInterpolateAccel(CInt(motorset), accel)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function


    ''' <summary>
    ''' Same routing as YasSetInterpolateAccel, writing the interpolated path speed instead of the
    ''' acceleration.
    ''' </summary>
    Public Function YasSetInterpolateVelocity(ByVal motorset As Long, ByVal speed As Single) As Boolean
        On Error GoTo Err

        If motorset = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            YasSetInterpolateVelocity = YasControlSigma7.xWriteInterpolateVelocity(CInt(motorset), speed)
            Exit Function
        End If


        YasSetInterpolateVelocity = YasControl2.xWriteInterpolateVelocity(CInt(motorset), speed)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function

    ''' <summary>
    ''' In Demo mode this returns False before any controller call. Unlike the other path functions,
    ''' there is no guard against motorset = -1.
    ''' </summary>
    Public Function YasClearPathQueue(ByVal motorset As Long) As Boolean
        On Error GoTo Err

        If Demo Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            ' On Sigma7 the queue is first stopped by running it with trigger False, so the clear
            ' happens with the queue not triggered; this also triggers the servo checks in
            ' YasRunPathQueue.
            completed = YasRunPathQueue(motorset, False)
            YasClearPathQueue = YasControlSigma7.xClearPathQueue(CInt(motorset))
            Exit Function
        End If


        YasClearPathQueue = YasControl2.xClearPathQueue(CInt(motorset))
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function

    Public Function YasAddPathQueueLine(ByVal motorset As Long, ByVal Xpos As Single, ByVal Ypos As Single, Optional Pause As Boolean = False) As Boolean
        On Error GoTo Err

        ' Coordinates within 0.003 of zero are snapped to exactly 0 before comparing and queuing.
        If Math.Abs(xpos) < 0.003 Then xpos = 0
        If Math.Abs(ypos) < 0.003 Then ypos = 0
        Dim distance As Double = 0
        ' The last queued point is kept per thread name: TOP, FRONT, BOTTOM and BACK each have
        ' their own fields, while other names and unnamed threads share
        ' LastXZPathQueue/LastYPathQueue. A point within 0.003 of the previous one on both axes is
        ' skipped and reported as True without reaching the controller.
        If Not Thread.CurrentThread.Name Is Nothing Then
            Select Case Thread.CurrentThread.Name.ToUpper
                Case "TOP"
                    If Math.Abs(LastXZPathQueueTop - Xpos) < 0.003 And Math.Abs(LastYPathQueueTop - Ypos) < 0.003 Then
                        Return True
                    End If
                    ' For example, previous (1.000, 2.000) and new (1.002, 2.001) is skipped,
                    ' while new (1.2, 2.0) gives distance 0.2. The stored point is updated here,
                    ' before the controller write, so it changes even if the write then fails.
                    distance = Math.Sqrt(((Xpos - LastXZPathQueueTop) ^ 2) + ((Ypos - LastYPathQueueTop) ^ 2))
                    LastXZPathQueueTop = Xpos
                    LastYPathQueueTop = Ypos
                Case "FRONT"
                    If Math.Abs(LastXZPathQueueFront - Xpos) < 0.003 And Math.Abs(LastYPathQueueFront - Ypos) < 0.003 Then
                        Return True
                    End If
                    distance = Math.Sqrt(((Xpos - LastXZPathQueueFront) ^ 2) + ((Ypos - LastYPathQueueFront) ^ 2))
                    LastXZPathQueueFront = Xpos
                    LastYPathQueueFront = Ypos
                Case "BOTTOM"
                    If Math.Abs(LastXZPathQueueBottom - Xpos) < 0.003 And Math.Abs(LastYPathQueueBottom - Ypos) < 0.003 Then
                        Return True
                    End If
                    distance = Math.Sqrt(((Xpos - LastXZPathQueueBottom) ^ 2) + ((Ypos - LastYPathQueueBottom) ^ 2))
                    LastXZPathQueueBottom = Xpos
                    LastYPathQueueBottom = Ypos
                Case "BACK"
                    If Math.Abs(LastXZPathQueueBack - Xpos) < 0.003 And Math.Abs(LastYPathQueueBack - Ypos) < 0.003 Then
                        Return True
                    End If
                    distance = Math.Sqrt(((Xpos - LastXZPathQueueBack) ^ 2) + ((Ypos - LastYPathQueueBack) ^ 2))
                    LastXZPathQueueBack = Xpos
                    LastYPathQueueBack = Ypos
                Case Else
                    If Math.Abs(LastXZPathQueue - Xpos) < 0.003 And Math.Abs(LastYPathQueue - Ypos) < 0.003 Then
                        Return True
                    End If
                    distance = Math.Sqrt(((Xpos - LastXZPathQueue) ^ 2) + ((Ypos - LastYPathQueue) ^ 2))
                    LastXZPathQueue = Xpos
                    LastYPathQueue = Ypos
            End Select
        Else
            If Math.Abs(LastXZPathQueue - Xpos) < 0.003 And Math.Abs(LastYPathQueue - Ypos) < 0.003 Then
                Return True
            End If
            distance = Math.Sqrt(((Xpos - LastXZPathQueue) ^ 2) + ((Ypos - LastYPathQueue) ^ 2))
            LastXZPathQueue = Xpos
            LastYPathQueue = Ypos
        End If

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            ' Segments longer than 0.125, or any segment with Pause set, are queued with the pause
            ' option True. For example, distance 0.2 sets True, while 0.1 sets False unless Pause
            ' is given.
            If distance > 0.125 Or Pause Then
                YasAddPathQueueLine = YasControlSigma7.xAddPathQueueLinePauseOption(CInt(motorset), Xpos, Ypos, True)
            Else
                YasAddPathQueueLine = YasControlSigma7.xAddPathQueueLinePauseOption(CInt(motorset), Xpos, Ypos, False)
            End If
            Exit Function
        End If

        ' The non-Sigma7 controller has no pause option, so Pause and the segment length are
        ' ignored here.
        YasAddPathQueueLine = YasControl2.xAddPathQueueLine(CInt(motorset), Xpos, Ypos)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function

    Public Function YasAddPathQueueArc(ByVal motorset As Long, ByVal Radius As Single, ByVal StartAngle As Single, ByVal TraverseAngle As Single, Optional Pause As Boolean = False) As Boolean
        On Error GoTo Err

        ' Each arc request is first logged through MotionLogDataView with -999 in place of an axis
        ' number and the radius as the value.
        MotionLogDataView(-999, Radius, False)

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            Dim Foo As Object
            Dim flat As String = ""
            ' Arcs with radius below 0.1, or with Pause set, are queued with the pause option
            ' True. For example, radius 0.05 sets True, while radius 0.5 sets False unless Pause
            ' is given.
            If Radius < 0.1 Or Pause Then
                Foo = YasControlSigma7.xAddPathQueueArcPauseOption(CInt(motorset), Radius, StartAngle, TraverseAngle, True)
            Else
                Foo = YasControlSigma7.xAddPathQueueArcPauseOption(CInt(motorset), Radius, StartAngle, TraverseAngle, False)
            End If


            ' The controller result is held as Object and converted to Boolean here.
            YasAddPathQueueArc = CType(Foo, Boolean)

        Else

            ' The non-Sigma7 arc call takes no pause option, so Pause is ignored.
            YasAddPathQueueArc = YasControl2.xAddPathQueueArc(CInt(motorset), Radius, StartAngle, TraverseAngle)
        End If

        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function

    ''' <summary>
    ''' On Sigma7, both axes of the pair (motorset and motorset + 1) are checked before the run. Any
    ''' axis that is not enabled or reports a drive error is switched servo off and back on, with
    ''' Wait(0.3) after each step. The queue is then run or stopped according to trigger.
    ''' </summary>
    Public Function YasRunPathQueue(ByVal motorset As Long, ByVal trigger As Boolean) As Boolean
        On Error GoTo Err

        If bIsSigma7 Then
            If bHasSharedFrontDrill = True AndAlso motorset = mFX Then
                motorset = mBX
            End If
            If bHasSharedFrontDrill = True AndAlso motorset = mFY Then
                motorset = mBY
            End If
            If Not motor_enabled(CInt(motorset)) OrElse motor_drive_error(CInt(motorset)) Then
                YasServoON(motorset, False)
                Wait(0.3)
                YasServoON(motorset, True)
                Wait(0.3)
            End If
            ' The second axis is checked and recycled the same way as the first, but the outcome
            ' is not re-checked, so the run command is sent even if the axis is still disabled.
            If Not motor_enabled(CInt(motorset + 1)) OrElse motor_drive_error(CInt(motorset + 1)) Then
                YasServoON(motorset + 1, False)
                Wait(0.3)
                YasServoON(motorset + 1, True)
                Wait(0.3)
                If Not motor_enabled(CInt(motorset + 1)) Then
                End If
            End If
            YasRunPathQueue = YasControlSigma7.xRunPathQueue(CInt(motorset), trigger)
            Exit Function
        End If

        ' Without Sigma7, the run goes straight to YasControl2 without servo checks.
        YasRunPathQueue = YasControl2.xRunPathQueue(CInt(motorset), trigger)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, motorset)
        Exit Function

        Resume
    End Function
#End Region

#Region "APP Level"
    ''' <summary>
    ''' Passes the two ids to the active controller's base axis mapping. Errors are reported with
    ''' axis -1 because no single motor is involved.
    ''' </summary>
    Public Function YasBaseUpdateAxisMapping(ByVal id1 As Integer, ByVal id2 As Integer) As Boolean
        On Error GoTo Err


        If bIsSigma7 Then
            YasBaseUpdateAxisMapping = YasControlSigma7.xBaseUpdateAxisMapping(id1, id2)
            Exit Function
        End If

        YasBaseUpdateAxisMapping = YasControl1.xBaseUpdateAxisMapping(id1, id2)
        Exit Function
Err:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

#End Region

End Class
