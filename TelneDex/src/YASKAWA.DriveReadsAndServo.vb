' Routes per-axis reads (status, torque, velocity, position, plunger count, connection) and writes
' (direction, scale, servo, torque limit, conveyor enable) to the Yaskawa controller object that
' serves the axis. With bIsSigma7 set, one YasControlSigma7 object takes every axis. Otherwise
' each method's Select Case lists send an axis to YasControl1 or YasControl2, and axes in neither
' list get the default result. Demo mode and Motor -1 end early with 0 or False. Errors go to
' SafelyDisplayYasError. The status, torque and velocity reads retry once when the error text
' contains "null".
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports ObleVia
Imports MSIYaskawaControls
Imports MSIYaskawaControlsInterpolated
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Logging
Imports C1.Win.C1FlexGrid

Partial Public Class YASKAWA

    ''' <summary>
    ''' Returns the drive's motion status for Motor. Demo mode, Motor -1 and axes in neither list
    ''' return 0. A missing controller object is created through InitializeYaskawa before the read.
    ''' </summary>
    Function YasReadStatus(ByVal Motor As Long) As Long

        On Error GoTo ErrHandler

        ' Declared above EnterFunction, so its value survives Resume EnterFunction and allows at
        ' most one silent retry per call.
        Dim bRetried As Boolean = False

        YasReadStatus = 0

        If Demo Then Exit Function
        If Motor = -1 Then Exit Function

        ' This lazy initialization sits above EnterFunction, so a retry after a "null" error does
        ' not run it again.
        If bIsSigma7 And YasControlSigma7 Is Nothing Then
            InitializeYaskawa()
        End If

EnterFunction:

        If bIsSigma7 Then

            ' With a shared front drill, mFX is read from mBX and mFY from mBY. Motor is ByVal, so
            ' the caller's value is unchanged. On a retry the already remapped value passes
            ' through unchanged.
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY

            YasReadStatus = YasControlSigma7.xReadMotionStatus(Motor)
            Exit Function

        End If

        ' Axes are split between the two Sigma 5 controllers by these lists. The lists differ from
        ' method to method, so an axis valid here may fall to Case Else elsewhere.
        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter, mGripper, mConveyorUL

                If YasControl1 Is Nothing Then
                    InitializeYaskawa()
                End If

                YasReadStatus = YasControl1.xReadMotionStatus(Motor)

            Case mTX, mTY, mFZ, mFY, mBX, mBY, SAW_MOTOR, SAW_MOTOR2

                If YasControl2 Is Nothing Then
                    InitializeYaskawa()
                End If

                YasReadStatus = YasControl2.xReadMotionStatus(Motor)

            Case Else

                YasReadStatus = 0

        End Select

        Exit Function

ErrHandler:

        ' The first error whose text contains "null" resumes at EnterFunction and is not shown to the
        ' operator; any other error is reported and the function returns 0.
        If Err.Description.Contains("null") AndAlso Not bRetried Then
            bRetried = True
            Resume EnterFunction
        Else
            SafelyDisplayYasError(Err.Description, Motor)
            Exit Function
            Resume
        End If

    End Function

    ''' <summary>
    ''' Reads the torque for Motor with the same routing and the same one-time "null" retry as
    ''' YasReadStatus. It has no Demo check or lazy initialization of its own. On Sigma 5, mGripper,
    ''' mConveyorUL and the saw motors are in neither list and return 0.
    ''' </summary>
    Function YasReadTorque(ByVal Motor As Long) As Single

        On Error GoTo ErrHandler

        Dim bRetried As Boolean = False

        'ONLY USED FOR ADVANCED FUNCTIONALITY ON TPS5 RHINO

        YasReadTorque = 0

        If Motor = -1 Then Exit Function

EnterFunction:

        If bIsSigma7 Then

            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY

            YasReadTorque = YasControlSigma7.xReadMotionTorque(Motor)
            Exit Function

        End If

        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                YasReadTorque = YasControl1.xReadMotionTorque(Motor)

            Case mTX, mTY, mFZ, mFY, mBX, mBY

                YasReadTorque = YasControl2.xReadMotionTorque(Motor)

            Case Else

                YasReadTorque = 0

        End Select

        Exit Function

ErrHandler:

        ' As in YasReadStatus, the first "null" error retries from EnterFunction and any later
        ' error is reported, leaving the result at 0.
        If Err.Description.Contains("null") AndAlso Not bRetried Then
            bRetried = True
            Resume EnterFunction
        Else
            SafelyDisplayYasError(Err.Description, Motor)
            Exit Function
            Resume
        End If

    End Function

    ''' <summary>
    ''' Reads the velocity for Motor. It has two independent retries: one after a "null" error and
    ''' one after a -1 reading from YasControl2.
    ''' </summary>
    Function YasReadVelocity(ByVal Motor As Long) As Single

        On Error GoTo ErrHandler

        ' Permits one re-read when YasControl2 reports -1 and is cleared once that re-read is
        ' used.
        Dim DesperateFix As Boolean = True
        Dim bRetried As Boolean = False

        'USES ADVANCED CONTROL CAPABILITIES OF TPS_5 FOR SMOOTH TRANSITIONS BETWEEN CHUCK GRIPPING AND STOP.
        YasReadVelocity = 0

        If Motor = -1 Then Exit Function

EnterFunction:

        If bIsSigma7 Then

            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY

            YasReadVelocity = YasControlSigma7.xReadMotionVelocity(Motor)
            Exit Function

        End If

        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, mConveyor, DRILL_TOP, DRILL_FNT, DRILL_BTM, mStroke, mMiter, mGripper, mConveyorUL

                YasReadVelocity = YasControl1.xReadMotionVelocity(Motor)

            Case mTX, mTY, mFZ, mFY, mBX, mBY, SAW_MOTOR, SAW_MOTOR2

                ' For these four Rhino versions, axes on the second controller are not read and
                ' the result stays 0.
                If RhinoVersion = RV.v545 Or RhinoVersion = RV.v145 Or _
                    RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v145_Sigma7Brivatia Then Exit Function

                YasReadVelocity = YasControl2.xReadMotionVelocity(Motor)

                'fix for crashing out if it returns -1
                If YasReadVelocity = -1 Then
                    ' Trace: the first -1 clears DesperateFix and reruns the whole dispatch from
                    ' EnterFunction. If the second read is also -1, a message box names the axis
                    ' and the result becomes 0.
                    If DesperateFix Then
                        DesperateFix = False
                        GoTo EnterFunction
                    Else
                        MsgBox("FOUND -1 VELOCITY ON " & AXIS_NAME(Motor))
                        YasReadVelocity = 0
                    End If
                End If
                'end of fix

            Case Else

                YasReadVelocity = 0

        End Select

        Exit Function

ErrHandler:

        ' The "null" retry uses bRetried and the -1 retry uses DesperateFix. Either can happen
        ' once in the same call.
        If Err.Description.Contains("null") AndAlso Not bRetried Then
            bRetried = True
            Resume EnterFunction
        Else
            SafelyDisplayYasError(Err.Description, Motor)
            Exit Function
            Resume
        End If

    End Function

    ''' <summary>
    ''' Sends the conveyor-move enable. mConveyor goes to the Sigma 7 or the first controller by
    ''' bIsSigma7, and mConveyorUL goes to YasControlSigma7. Any other Motor is sent to
    ''' YasControlSigma7 with False, whatever State holds. There is no Motor -1 check. After an
    ''' error the result is left at its default of False.
    ''' </summary>
    Public Function YasEnableConveyorMove(Motor As Long, State As Boolean) As Boolean
        On Error GoTo ErrHandler
        If Motor = mConveyor Then
            If bIsSigma7 Then
                YasEnableConveyorMove = YasControlSigma7.xWriteMotionEnableConveyorMove(mConveyor, State)
            Else
                YasEnableConveyorMove = YasControl1.xWriteMotionEnableConveyorMove(mConveyor, State)
            End If
        ElseIf Motor = mConveyorUL Then
            YasEnableConveyorMove = YasControlSigma7.xWriteMotionEnableConveyorMove(mConveyorUL, State)
        Else
            YasEnableConveyorMove = YasControlSigma7.xWriteMotionEnableConveyorMove(Motor, False)
        End If
        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Writes the direction-inversion flag for Motor and returns the controller's result. Motor -1
    ''' and axes in neither list return False.
    ''' </summary>
    Function YasInvertDirection(ByVal Motor As Long, ByVal State As Boolean) As Boolean

        On Error GoTo ErrHandler

        YasInvertDirection = False

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then

            ' Unlike the reads, the shared front drill case does not remap here. mFX and mFY
            ' return False without writing, so the back drill's setting is not changed through
            ' them.
            If bHasSharedFrontDrill AndAlso (Motor = mFX OrElse Motor = mFY) Then Exit Function

            Select Case Motor

                ' Both Sigma 7 lists call the same method. Together they act only as the set of
                ' accepted axes, which adds mBackX, mBackZ, mBackY, DRILL_BACK and mStroke2.
                Case mPusher, mTZ, mFX, mBZ, mBackX, DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK, mConveyor, mStroke, mStroke2, mMiter, mGripper, mConveyorUL

                    YasInvertDirection = YasControlSigma7.xWriteMotionInvertDirection(Motor, State)

                Case mTX, mTY, mFZ, mFY, mBX, mBY, mBackZ, mBackY, SAW_MOTOR, SAW_MOTOR2

                    YasInvertDirection = YasControlSigma7.xWriteMotionInvertDirection(Motor, State)

                Case Else

                    YasInvertDirection = False

            End Select

            Exit Function

        End If

        ' The Sigma 5 lists take mStroke2 but not mGripper, mConveyorUL or SAW_MOTOR2.
        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mStroke2, mMiter

                YasInvertDirection = YasControl1.xWriteMotionInvertDirection(Motor, State)

            Case mTX, mTY, mFZ, mFY, mBX, mBY, SAW_MOTOR

                YasInvertDirection = YasControl2.xWriteMotionInvertDirection(Motor, State)

            Case Else

                YasInvertDirection = False

        End Select

        Exit Function

ErrHandler:

        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' Writes one scale-denominator value per call. The matching numerator is written separately by
    ''' YasWriteScaleNumerator.
    ''' </summary>
    Function YasWriteScaleDenominator(ByVal Motor As Long, ByVal denominator As Long) As Boolean

        On Error GoTo ErrHandler

        YasWriteScaleDenominator = False

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso (Motor = mFX OrElse Motor = mFY) Then Exit Function
            ' On Sigma 7 any Motor other than -1 is passed to the controller with no list check.
            ' The only exception is mFX or mFY with a shared front drill.
            YasWriteScaleDenominator = YasControlSigma7.xWriteMotionScaleDenominator(Motor, denominator)
            Exit Function
        End If

        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mStroke2, mMiter

                YasWriteScaleDenominator = YasControl1.xWriteMotionScaleDenominator(Motor, denominator)

            ' The saw motors are not in either Sigma 5 list here, so they return False.
            Case mTX, mTY, mFZ, mFY, mBX, mBY

                YasWriteScaleDenominator = YasControl2.xWriteMotionScaleDenominator(Motor, denominator)

            Case Else

                YasWriteScaleDenominator = False

        End Select

        Exit Function

ErrHandler:

        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' Writes the scale numerator for Motor. It routes exactly like YasWriteScaleDenominator,
    ''' including the shared front drill skip and the Sigma 7 pass-through.
    ''' </summary>
    Function YasWriteScaleNumerator(ByVal Motor As Long, ByVal numerator As Long) As Boolean

        On Error GoTo ErrHandler

        YasWriteScaleNumerator = False

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso (Motor = mFX OrElse Motor = mFY) Then Exit Function
            YasWriteScaleNumerator = YasControlSigma7.xWriteMotionScaleNumerator(Motor, numerator)
            Exit Function
        End If

        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mStroke2, mMiter

                YasWriteScaleNumerator = YasControl1.xWriteMotionScaleNumerator(Motor, numerator)

            Case mTX, mTY, mFZ, mFY, mBX, mBY

                YasWriteScaleNumerator = YasControl2.xWriteMotionScaleNumerator(Motor, numerator)

            Case Else

                YasWriteScaleNumerator = False

        End Select

        Exit Function

ErrHandler:

        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' Passes State to the drive's servo-on write and returns the controller's result. As with the
    ''' other writes, mFX and mFY with a shared front drill return False without a write.
    ''' </summary>
    Function YasServoON(ByVal Motor As Long, ByVal State As Boolean) As Boolean

        On Error GoTo ErrHandler

        YasServoON = False

        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso (Motor = mFX OrElse Motor = mFY) Then Exit Function
            YasServoON = YasControlSigma7.xWriteMotionServoOn(Motor, State)
            Exit Function
        End If

        Select Case Motor

            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter

                YasServoON = YasControl1.xWriteMotionServoOn(Motor, State)

            ' This list includes SAW_MOTOR2, which the Sigma 5 write lists for direction and scale
            ' do not.
            Case mTX, mTY, mFZ, mFY, mBX, mBY, SAW_MOTOR, SAW_MOTOR2

                YasServoON = YasControl2.xWriteMotionServoOn(Motor, State)

            Case Else

                YasServoON = False

        End Select

        Exit Function

ErrHandler:

        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function


    ''' <summary>
    ''' Reads the axis position from the drive that owns it, in user units; 0 in demo mode or for
    ''' Motor -1. ReadPusherMotorPos is taken for the callers' form; every axis, the pusher
    ''' included, is read from its drive.
    ''' </summary>
    Function YasReadPosition(ByVal Motor As Long, Optional ByVal ReadPusherMotorPos As Boolean = False) As Single

        On Error GoTo ErrHandler

        YasReadPosition = 0

        If Demo Then Exit Function
        If Motor = -1 Then Exit Function

        If bIsSigma7 Then
            ' Each branch creates its missing controller object before reading, as YasReadStatus
            ' does.
            If YasControlSigma7 Is Nothing Then InitializeYaskawa()
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            YasReadPosition = YasControlSigma7.xReadMotionPosition(Motor)
            Exit Function
        End If

        ' There is no Case Else, so an axis in neither list keeps the initial 0.
        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter, mGripper, mConveyorUL
                If YasControl1 Is Nothing Then InitializeYaskawa()
                YasReadPosition = YasControl1.xReadMotionPosition(Motor)
            Case mTX, mTY, mFZ, mFY, mBX, mBY, SAW_MOTOR, SAW_MOTOR2
                If YasControl2 Is Nothing Then InitializeYaskawa()
                YasReadPosition = YasControl2.xReadMotionPosition(Motor)
        End Select

        Exit Function

ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' Sets the drive's torque limit (percent) for Motor.
    ''' </summary>
    Public Function YasSetTorqueLimit(ByVal Motor As Long, ByVal TorqueLimit As Single) As Boolean
        ' Motor -1 leaves the result at its default of False.
        On Error GoTo ErrHandler
        If (Motor = -1) Then Exit Function
        If bIsSigma7 = True Then
            ' Unlike the other writes, a shared front drill remaps here instead of skipping, so a
            ' limit for mFX lands on mBX.
            If bHasSharedFrontDrill = True Then
                If Motor = mFX Then Motor = mBX
                If Motor = mFY Then Motor = mBY
            End If
            YasSetTorqueLimit = YasControlSigma7.xWriteMotionSetTorqueLimit(Motor, TorqueLimit)
            Exit Function
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasSetTorqueLimit = YasControl1.xWriteMotionSetTorqueLimit(Motor, TorqueLimit)
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasSetTorqueLimit = YasControl2.xWriteMotionSetTorqueLimit(Motor, TorqueLimit)
            Case Else
                YasSetTorqueLimit = False
        End Select

        Exit Function
ErrHandler:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' True when the controllers answer: the Sigma7 controller, or on Sigma5 the first controller
    ''' and, with drills, the drill controller too.
    ''' </summary>
    Public Function YasReadConnected() As Boolean
        On Error GoTo ErrHandler
        ' Demo mode reports not connected.
        If Demo Then Return False
        If bIsSigma7 Then
            If YasControlSigma7 Is Nothing Then Return False
            Return YasControlSigma7.xBaseReadConnected
        End If
        ' Example: on Sigma 5 with bHasDrills False, YasControl2 is never consulted. With
        ' bHasDrills True, both controllers must answer for True.
        If YasControl1 Is Nothing OrElse Not YasControl1.xBaseReadConnected Then Return False
        If bHasDrills Then
            If YasControl2 Is Nothing OrElse Not YasControl2.xBaseReadConnected Then Return False
        End If
        Return True
ErrHandler:
        ' A failure is reported with axis -1 and counts as not connected.
        SafelyDisplayYasError(Err.Description, -1)
        Return False
    End Function

    ''' <summary>
    ''' Raw count of the plunger probe, read on the pusher drive's auxiliary encoder input (Sigma 7;
    ''' the Sigma 5 controller class has no such read, so there it is 0). Callers scale the
    ''' difference of two readings by 0.00098 to inches.
    ''' </summary>
    Public Function YasReadPlunger() As Single
        On Error GoTo ErrHandler
        ' The result is 0 in Demo mode and on Sigma 5.
        If Demo Or Not bIsSigma7 Then Return 0
        Return YasControlSigma7.xReadMotionAuxEncoder(mPusher)
ErrHandler:
        SafelyDisplayYasError(Err.Description, mPusher)
        Return 0
    End Function
End Class
