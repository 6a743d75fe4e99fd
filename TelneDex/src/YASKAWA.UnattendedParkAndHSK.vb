' Extends the YASKAWA partial class with routines that park drill axes in safe positions, read
' single status bits from the motion controllers, trigger HSK spindle eject and retract, and write
' per-axis setup values such as origin and e-stop backup positions. Parking picks axes by a
' location string and sends each to its minimum travel plus 0.125, except on shared-front-drill
' machines, where bottom Z is parked first and front or bottom X then goes to a fixed 12. Where an
' axis index is checked, -1 means the axis is absent and it is skipped. Most routines report
' errors through SafelyDisplayError or SafelyDisplayYasError and return a default value instead of
' raising them.
Option Strict Off

Imports WinForms = System.Windows.Forms
Imports YaskawaControls
Imports ToggleSwitch

Partial Public Class YASKAWA

#Region "*** Variable & Object Declaration ***  "


#End Region

#Region "*** Yaskawa Functions ***  "

    ''' <summary>
    ''' Does nothing unless bHasDrills is set. Location is matched without regard to case, so "top"
    ''' and "TOP" behave the same.
    ''' </summary>
    Public Sub ParkDrillsUnattended(Optional Location As String = "")

        'USED FOR FINAL RUN TO UNLOAD THE WALL PANEL AFTER IT IS MILLED (ALL SECONDARY PROCESSING STOPS FOR UNLOADING)
        'MOVES ALL DRILLS INTO A SAFE POSITION FOR LOADING WITHOUT ACTIVATING SECONDARY PROCESSING

        On Error GoTo ERR_HANDLER
        Do Until 1 = 2
            If SystemHalt Then SystemHalt = False
            If bHasDrills Then
                Select Case Location.ToUpper
                    Case "TOP"
                        ' Z moves before X, so the drill is withdrawn before it travels sideways.
                        ' If MinDim(mTZ) is 2.0, the target is 2.125.
                        Y_UnattendedMove(mTZ, MinDim(mTZ) + 0.125, 0, False)
                        Y_UnattendedMove(mTX, MinDim(mTX) + 0.125, 0, False)
                    Case "FRONT"
                        ' On a shared front drill, bottom Z is parked and a pause given before
                        ' front X moves to the fixed 12, not to its minimum plus 0.125.
                        If bHasSharedFrontDrill Then
                            Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                            Wait(50 / 1000)
                            Y_UnattendedMove(mFX, 12, 0, False)
                        Else
                            Y_UnattendedMove(mFX, MinDim(mFX) + 0.125, 0, False)
                        End If
                        Y_UnattendedMove(mFZ, MinDim(mFZ) + 0.125, 0, False)
                    Case "BOTTOM"
                        Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                        If bHasSharedFrontDrill Then
                            Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                            Wait(50 / 1000)
                            ' With a shared front drill, bottom X goes to the fixed 12, matching
                            ' the front-X position used for that setup.
                            Y_UnattendedMove(mBX, 12, 0, False)
                        Else
                            Y_UnattendedMove(mBX, MinDim(mBX) + 0.125, 0, False)
                        End If
                    Case "BACK"
                        ' Only mBackX is tested here; mBackZ is moved whenever the back X axis
                        ' exists.
                        If mBackX <> -1 Then
                            Y_UnattendedMove(mBackX, MinDim(mBackX) + 0.125, 0, False)
                            Y_UnattendedMove(mBackZ, MinDim(mBackZ) + 0.125, 0, False)
                        End If
                    Case "TOPANDBOTTOM"
                        ' Each dual call moves two axes together: the Z pair first, then the X
                        ' pair.
                        Y_DualUnattendedMove(mTZ, MinDim(mTZ) + 0.125, mBZ, MinDim(mBZ) + 0.125, 0, 1)
                        If bHasSharedFrontDrill Then
                            Y_DualUnattendedMove(mTX, MinDim(mTX) + 0.125, mBX, 12, 0, 1)
                        Else
                            Y_DualUnattendedMove(mTX, MinDim(mTX) + 0.125, mBX, MinDim(mBX) + 0.125, 0, 1)
                        End If
                    Case "FRONTANDBACK"
                        ' If both front and back exist, paired moves are used. If only front
                        ' exists, it parks alone. If only back exists, nothing moves in this case.
                        If mBackX <> -1 And mFX <> -1 Then
                            If bHasSharedFrontDrill Then
                                Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                                Wait(50 / 1000)
                                Y_DualUnattendedMove(mFX, 12, mBackX, MinDim(mBackX) + 0.125, 0, 1)
                            Else
                                Y_DualUnattendedMove(mFX, MinDim(mFX) + 0.125, mBackX, MinDim(mBackX) + 0.125, 0, 1)
                            End If
                            Y_DualUnattendedMove(mFZ, MinDim(mFZ) + 0.125, mBackZ, MinDim(mBackZ) + 0.125, 0, 1)
                        ElseIf mFX <> -1 Then
                            If bHasSharedFrontDrill Then
                                Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                                Wait(50 / 1000)
                                Y_UnattendedMove(mFX, 12, 0, False)
                            Else
                                Y_UnattendedMove(mFX, MinDim(mFX) + 0.125, 0, False)
                            End If
                            Y_UnattendedMove(mFZ, MinDim(mFZ) + 0.125, 0, False)
                        End If
                    ' Parks front X, then whichever top and bottom Z axes exist, then back Z and
                    ' front Z. When both top Z and bottom Z exist, only those two move; the X axes
                    ' are moved only when just one of the two Z axes exists.
                    Case ""
                        If mFX <> -1 Then
                            If bHasSharedFrontDrill Then
                                Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                                Wait(50 / 1000)
                                Y_UnattendedMove(mFX, 12, 0, False)
                            Else
                                Y_UnattendedMove(mFX, MinDim(mFX) + 0.125, 0, False)
                            End If
                        End If
                        ' Between steps, a pressed Stop_Button(0) abandons the park, while a
                        ' system halt restarts the sequence from front X.
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt Then Continue Do
                        If mBZ <> -1 And mTZ <> -1 Then
                            Y_DualUnattendedMove(mTZ, MinDim(mTZ) + 0.125, mBZ, MinDim(mBZ) + 0.125, 0, 1)
                        ElseIf mBZ = -1 And mTZ <> -1 Then
                            Y_UnattendedMove(mTZ, MinDim(mTZ) + 0.125, 0, False)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then Continue Do
                            Y_UnattendedMove(mTX, MinDim(mTX) + 0.125, 0, False)
                        ElseIf mBZ <> -1 And mTZ = -1 Then
                            Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then Continue Do
                            If bHasSharedFrontDrill Then
                                Y_UnattendedMove(mBZ, MinDim(mBZ) + 0.125, 0, False)
                                Wait(50 / 1000)
                                Y_UnattendedMove(mBX, 12, 0, False)
                            Else
                                Y_UnattendedMove(mBX, MinDim(mBX) + 0.125, 0, False)
                            End If
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then Continue Do
                        End If
                        If mBackZ <> -1 Then
                            Y_UnattendedMove(mBackZ, MinDim(mBackZ) + 0.125, 0, False)
                            If Stop_Button(0) = True Then Exit Sub
                            If SystemHalt Then Continue Do
                        End If
                        If mFZ <> -1 Then Y_UnattendedMove(mFZ, MinDim(mFZ) + 0.125, 0, False)
                        If Stop_Button(0) = True Then Exit Sub
                        If SystemHalt Then Continue Do
                    ' An unrecognised location leaves without moving any axis.
                    Case Else
                        Exit Do
                End Select
            End If
            Exit Do
        Loop

Exit Sub
ERR_HANDLER:
        ' The error is shown, not rethrown, so callers cannot tell whether the drills were parked.
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Select Case takes the first matching group. If Motor is -1 and several axis indexes are also
    ''' -1, the earliest group wins, for example "TOP". If no group matches, the function returns
    ''' Nothing.
    ''' </summary>
    Public Function GetDrillLocation(Motor As Integer) As String

        On Error GoTo ERR_HANDLER

        ' RETURNS THE DRILL LOCATION NAME (TOP, FRONT, BOTTOM)

        Select Case Motor
            Case mTX, mTY, mTZ
                GetDrillLocation = "TOP"
            Case mFX, mFY, mFZ
                GetDrillLocation = "FRONT"
            Case mBX, mBY, mBZ
                GetDrillLocation = "BOTTOM"
            Case mBackX, mBackY, mBackZ
                GetDrillLocation = "BACK"
        End Select
        Exit Function

ERR_HANDLER:

        SafelyDisplayYasError(Err.Description, -1)
    End Function

    Public Function YAS_CONTINUE(Motor As Integer) As Integer
        ' Masks bit value 4 of the I/O word and divides by 4 to give 0 or 1. For a word of 13
        ' (binary 1101), 13 And 4 = 4, which gives 1. The next two functions do the same with bit
        ' values 8 and 32.
        YAS_CONTINUE = CInt((YasControl1.xReadIOBlock(Motor) And 4) / 4)
    End Function
    Public Function YAS_CONVEY_CONTINUE(Motor As Integer) As Integer
        YAS_CONVEY_CONTINUE = CInt((YasControl1.xReadIOBlock(Motor) And 8) / 8)
    End Function
    Public Function YAS_CONVEY_ROLLER(Motor As Integer) As Integer
        YAS_CONVEY_ROLLER = CInt((YasControl1.xReadIOBlock(Motor) And 32) / 32)
    End Function

    Public Sub EjectHSKSpindle(StationEnumeration As Integer)
        ' Eject and retract write the same trigger, true and false respectively, so the trigger
        ' stays in whichever state was written last.
        YasControlSigma7.xWriteHSKEjectTriggerEnum(StationEnumeration, True)
    End Sub

    Public Sub RetractHSKSpindle(StationEnumeration As Integer)
        YasControlSigma7.xWriteHSKEjectTriggerEnum(StationEnumeration, False)
    End Sub

    Public Function HSKReadytoRun(DrillAxisEnum As Integer) As Boolean
        ' Each HSK reader masks one bit of the station status word: 262144 is 2^18, 131072 is
        ' 2^17, 32768 is 2^15 and 65536 is 2^16. The quotient of 0 or 1 becomes a Boolean through
        ' the implicit conversion that Option Strict Off allows.
        HSKReadytoRun = (YasControlSigma7.xReadStationHSKStatus(DrillAxisEnum) And 262144) / 262144
    End Function

    Public Function HSKSpinning(DrillAxisEnum As Integer) As Boolean
        HSKSpinning = (YasControlSigma7.xReadStationHSKStatus(DrillAxisEnum) And 131072) / 131072
    End Function

    Public Function HSKEjected(DrillAxisEnum As Integer) As Boolean
        HSKEjected = (YasControlSigma7.xReadStationHSKStatus(DrillAxisEnum) And 32768) / 32768
    End Function

    Public Function HSKClamped(DrillAxis As Integer) As Boolean

        HSKClamped = (YasControlSigma7.xReadStationHSKStatus(DrillAxis) And 65536) / 65536

    End Function
    Public Sub SleepThreads()


    End Sub

    Public Sub PathQueueLog()
        Dim datestring As String = Now.ToString
        datestring = datestring.Replace("/", "-")
        datestring = datestring.Replace(":", "꞉")
    End Sub

    Public Sub DrillVelocityLog()

    End Sub

    Public Sub PauseLog()

    End Sub
    ''' <summary>
    ''' Only Sigma7 controllers are queried; any other controller gets an empty string.
    ''' </summary>
    Public Function GetOnboardVersion() As String

        Dim mVer As Integer
        On Error GoTo ERR_HANDLER

        If bIsSigma7 Then
            mVer = YasControlSigma7.xModbusReadInteger(120, 1)
        Else
            Return ""
        End If
        ' Treats the first digit as the major version and the remaining digits as the minor
        ' version, so 215 becomes "v2.15". A single-digit value such as 7 gives "v7.".
        Dim rstring As String = String.Concat("v", mVer.ToString.Chars(0), ".", mVer.ToString.Substring(1))
        Return rstring

ERR_HANDLER:
        SafelyDisplayYasError(Err.Description, -1)
        Return ""
    End Function
    Public Sub KillDLLs()

        ' Resume Next lets the loop carry on when one process cannot be killed, and it also hides
        ' any failure of SAW_OFF.
        On Error Resume Next
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then SAW_OFF()

        'Here we get all running instances of dllhost
        Dim dlls() As Process = System.Diagnostics.Process.GetProcessesByName("dllhost")
        ' Kills every process named dllhost that is visible to this program, not only ones it
        ' started.
        If dlls.Count > 0 Then
            For i = 0 To dlls.Count - 1
                dlls(i).Kill()
            Next i
        End If

    End Sub

    Public Function YasSetOrigin(Motor As Long, OriginSetPoint As Double) As Boolean

        On Error GoTo ERR_HANDLER

        ' An absent axis (-1), and front X or Y on a shared-front-drill machine, leave the
        ' function returning False without writing anything.
        If Motor = -1 Then Exit Function
        If bHasSharedFrontDrill Then
            If Motor = mFX Or Motor = mFY Then Exit Function
        End If
        completed = YasControlSigma7.xWriteMotionSetOrigin(Motor, OriginSetPoint)
        ' The trigger is pulsed: raised, held for Wait(500 / 1000), then lowered. The value
        ' returned reflects only the final write.
        completed = YasControlSigma7.xWriteMotionTriggerSetOrigin(Motor, True)
        Wait(500 / 1000)
        completed = YasControlSigma7.xWriteMotionTriggerSetOrigin(Motor, False)

        YasSetOrigin = completed

        Exit Function

ERR_HANDLER:

        SafelyDisplayYasError(Err.Description, Motor)

    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object. On error it shows the message and returns
    ''' Nothing.
    ''' </summary>
    Public Function YasReadOnBoardVersion()
        On Error GoTo ERR_HANDLER
        Dim rstring As String
        rstring = YasControlSigma7.xReadMotionOnboardVersion
        YasReadOnBoardVersion = rstring
Exit Function
ERR_HANDLER:
    SafelyDisplayYasError(Err.Description, -1)

    End Function

    ''' <summary>
    ''' Writes State directly instead of pulsing, so the caller must raise and then lower the
    ''' trigger. Skipped front axes on a shared-front-drill machine return Nothing.
    ''' </summary>
    Public Function YasResetAbsEncoder(Motor As Long, State As Boolean)

        On Error GoTo ERR_HANDLER
        If bHasSharedFrontDrill Then
            If Motor = mFX Or Motor = mFY Then Exit Function
        End If
        completed = YasControlSigma7.xWriteMotionTriggerResetAbsEncoder(Motor, State)
        YasResetAbsEncoder = completed
        Exit Function

ERR_HANDLER:

        SafelyDisplayYasError(Err.Description, Motor)

    End Function
    Public Function YasWriteEstopBackupPosition(Motor As Long, Position As Double)
        On Error GoTo ERR_HANDLER

        If bHasSharedFrontDrill Then
            ' Unlike the origin and encoder routines, the skipped front axes here report True.
            If Motor = mFX Or Motor = mFY Then Return True
        End If
        completed = YasControlSigma7.xWriteMotionSetEstopMoveBackPosition(Motor, Position)
        YasWriteEstopBackupPosition = completed

        Exit Function

ERR_HANDLER:

        SafelyDisplayYasError(Err.Description, Motor)


    End Function

    ''' <summary>
    ''' Sets the e-stop move-back target to the minimum plus 0.03125 for each axis that exists; for
    ''' MinDim 2.0 this is 2.03125. The write results are stored in mTempbool but never checked.
    ''' </summary>
    Public Sub ResetBackupDistances()
        On Error GoTo ERR_HANDLER
        Dim mTempbool As Boolean
        If mFX <> -1 Then mTempbool = YasWriteEstopBackupPosition(mFX, MinDim(mFX) + 0.03125)
        If mBackX <> -1 Then mTempbool = YasWriteEstopBackupPosition(mBackX, MinDim(mBackX) + 0.03125)
        If mTZ <> -1 Then mTempbool = YasWriteEstopBackupPosition(mTZ, MinDim(mTZ) + 0.03125)
        If mBZ <> -1 Then mTempbool = YasWriteEstopBackupPosition(mBZ, MinDim(mBZ) + 0.03125)

        Exit Sub
ERR_HANDLER:
        SafelyDisplayError(Err.Description, "")
    End Sub


#End Region


End Class
