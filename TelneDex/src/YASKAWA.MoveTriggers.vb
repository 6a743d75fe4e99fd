' Routes single-axis motion commands (stop, absolute and relative triggers, home, jog and conveyor
' continue) to the matching Yaskawa controller object and returns whether the call succeeded. With
' bIsSigma7 set, every command goes to the one YasControlSigma7 object. Otherwise the axes are
' split between YasControl1 and YasControl2 by fixed lists, and an axis in neither list yields
' False. Each method treats a Motor of -1 as no axis, and any runtime error is passed to
' SafelyDisplayYasError with False returned. Only YasTriggerAbsolute retries a failed write.
Imports TelneDex.TelneDexMath
Imports System.Data.OleDb
Imports System.Math
Imports System.Threading
Imports MSIYaskawaControls
Imports ObleVia
Imports MSIYaskawaControlsInterpolated
Imports MSI.LAPMaster
Imports C1.Win.C1FlexGrid

Partial Public Class YASKAWA


#Region "   TRIGGERS"

    ''' <summary>
    ''' A Motor of -1 returns False before any controller is contacted; every method in this region
    ''' opens with the same check.
    ''' </summary>
    Public Function YasMotorStop(ByVal Motor As Long) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            ' With a shared front drill, front X and Y are renumbered to back X and Y before the
            ' call, so the controller only ever receives the back axis numbers for that pair.
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            ' Both lists go to the same Sigma7 call. An axis in neither list is also sent to that
            ' call.
            Select Case Motor
                Case mPusher, mPusher2, mTZ, mFX, mBZ, mBackX, DRILL_TOP, DRILL_FNT, DRILL_BTM, DRILL_BACK, mConveyor, mStroke, mStroke2, mMiter, mGripper, mConveyorUL
                    Return YasControlSigma7.xWriteMotionStop(Motor)
                Case mTX, mTY, mFZ, mFY, mBX, mBY, mBackZ, mBackY
                    Return YasControlSigma7.xWriteMotionStop(Motor)
            End Select
            Return YasControlSigma7.xWriteMotionStop(Motor)
        Else
            ' Without Sigma7 the first list goes to YasControl1 and the second to YasControl2. Any
            ' other axis, such as mBackX or mGripper, returns False and no stop is sent.
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                    Return YasControl1.xWriteMotionStop(Motor)
                Case mTX, mTY, mFZ, mFY, mBX, mBY
                    Return YasControl2.xWriteMotionStop(Motor)
                Case Else
                    Return False
            End Select
        End If

        Exit Function
' A runtime error is shown with the axis number, and the function returns False because no return
' value was set before the failure.
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasTriggerAbsolute(ByVal Motor As Long) As Boolean
        On Error GoTo errhand
        ' The retry count allows four writes in all: failures at retry 0, 1 and 2 each sleep 50
        ' ms, and the fourth failure (retry 3) exits, so about 150 ms passes before False is
        ' returned.
        Dim retry As Integer = 0
        If Motor = -1 Then Exit Function
        Do
            If bIsSigma7 Then
                ' These lines run again on each pass, but after the first pass Motor already holds
                ' the back axis number, so they change nothing more.
                If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
                If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
                YasTriggerAbsolute = YasControlSigma7.xWriteMotionTriggerAbsolute(Motor)
            Else
                Select Case Motor
                    Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                        YasTriggerAbsolute = YasControl1.xWriteMotionTriggerAbsolute(Motor)
                    Case mTX, mTY, mFZ, mFY, mBX, mBY
                        YasTriggerAbsolute = YasControl2.xWriteMotionTriggerAbsolute(Motor)
                    ' An axis neither controller takes also fails every time, so it goes through
                    ' all four attempts and the sleeps before False is returned.
                    Case Else
                        YasTriggerAbsolute = False
                End Select
            End If
            ' A successful write skips the sleep, and the Loop Until test ends the loop with True.
            If Not YasTriggerAbsolute Then
                If retry > 2 Then Exit Function
                Thread.Sleep(50)
                retry += 1
            End If
        Loop Until YasTriggerAbsolute
        Exit Function
errhand:
        ' An error inside the loop leaves the result at its last value, which can only be False
        ' because the loop runs only while the write has not succeeded.
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Uses the same routing as YasTriggerAbsolute but passes Trigger_State to the controller. It
    ''' makes a single attempt with no retry.
    ''' </summary>
    Public Function YasTriggerAbsoluteState(ByVal Motor As Long, ByVal Trigger_State As Boolean) As Boolean
        On Error GoTo errhand
        Dim MotorIndex As Integer

        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            If Motor = mRoller1 AndAlso Trigger_State Then MotorIndex = 0
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            Return YasControlSigma7.xWriteMotionTriggerAbsolute(Motor, Trigger_State)
        Else
            Select Case Motor
                Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                    YasTriggerAbsoluteState = YasControl1.xWriteMotionTriggerAbsolute(Motor, Trigger_State)
                Case mTX, mTY, mFZ, mFY, mBX, mBY
                    YasTriggerAbsoluteState = YasControl2.xWriteMotionTriggerAbsolute(Motor, Trigger_State)
                Case Else
                    YasTriggerAbsoluteState = False
            End Select
        End If
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasTriggerConveyorContinue(ByVal Motor As Long) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            ' Motor is passed to the Sigma7 call as given, because this method does not apply the
            ' shared-front-drill renumbering used by the other triggers.
            Return YasControlSigma7.xWriteMotionTriggerConveyorContinue(Motor)
        End If

        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasTriggerConveyorContinue = YasControl1.xWriteMotionTriggerConveyorContinue(Motor)
            ' Axes on the second controller exit here with False and no command is sent, so
            ' without Sigma7 only YasControl1 axes can continue the conveyor.
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                Exit Function
            Case Else
                YasTriggerConveyorContinue = False
        End Select
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasTriggerHome(ByVal Motor As Long) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            Return YasControlSigma7.xWriteMotionTriggerHome(Motor)
        End If
        Select Case Motor
            ' This list has no drill axes. Without Sigma7, DRILL_TOP, DRILL_FNT and DRILL_BTM
            ' reach Case Else and return False, while on Sigma7 they are sent to the controller.
            Case mPusher, mTZ, mFX, mBZ, mConveyor, mStroke, mMiter
                YasTriggerHome = YasControl1.xWriteMotionTriggerHome(Motor)
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasTriggerHome = YasControl2.xWriteMotionTriggerHome(Motor)
            Case Else
                YasTriggerHome = False
        End Select
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    Public Function YasTriggerJog(ByVal Motor As Long, ByVal State As Boolean) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        ' Demo mode returns False before any routing, so no jog command reaches any controller.
        If Demo = True Then Exit Function ' Do not execute jog if in demo mode
        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            ' State is passed to the controller unchanged in every branch.
            Return YasControlSigma7.xWriteMotionTriggerJog(Motor, State)
        End If
        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, mConveyor, DRILL_TOP, DRILL_FNT, DRILL_BTM, mStroke, mMiter
                YasTriggerJog = YasControl1.xWriteMotionTriggerJog(Motor, State)
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasTriggerJog = YasControl2.xWriteMotionTriggerJog(Motor, State)
            Case Else
                YasTriggerJog = False
        End Select
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Uses the same routing as YasTriggerAbsolute but makes one attempt, so a failed write returns
    ''' False straight away.
    ''' </summary>
    Public Function YasTriggerRelative(ByVal Motor As Long) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            Return YasControlSigma7.xWriteMotionTriggerRelative(Motor)
        End If
        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasTriggerRelative = YasControl1.xWriteMotionTriggerRelative(Motor)
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasTriggerRelative = YasControl2.xWriteMotionTriggerRelative(Motor)
            Case Else
                YasTriggerRelative = False
        End Select
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Does the same as YasTriggerRelative but also passes Trigger_State to whichever controller
    ''' takes the axis.
    ''' </summary>
    Public Function YasTriggerRelativeState(ByVal Motor As Long, ByVal Trigger_State As Boolean) As Boolean
        On Error GoTo errhand
        If Motor = -1 Then Exit Function
        If bIsSigma7 Then
            If bHasSharedFrontDrill AndAlso Motor = mFX Then Motor = mBX
            If bHasSharedFrontDrill AndAlso Motor = mFY Then Motor = mBY
            Return YasControlSigma7.xWriteMotionTriggerRelative(Motor, Trigger_State)
        End If
        Select Case Motor
            Case mPusher, mTZ, mFX, mBZ, DRILL_TOP, DRILL_FNT, DRILL_BTM, mConveyor, mStroke, mMiter
                YasTriggerRelativeState = YasControl1.xWriteMotionTriggerRelative(Motor, Trigger_State)
            Case mTX, mTY, mFZ, mFY, mBX, mBY
                YasTriggerRelativeState = YasControl2.xWriteMotionTriggerRelative(Motor, Trigger_State)
            Case Else
                YasTriggerRelativeState = False
        End Select
        Exit Function
errhand:
        SafelyDisplayYasError(Err.Description, Motor)
        Exit Function
        Resume
    End Function
#End Region

End Class
