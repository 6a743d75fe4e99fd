' Connects the application to the motion controller at the configured IP address and picks either
' the Sigma 5 or the Sigma 7 control objects. If the controller cannot be reached or any error is
' raised, it falls back to Demo mode. After a connection it applies the axis mapping for the
' machine version, coil use and the robot configuration. It then runs motor discovery and sets up
' the part counter once, guarded by bMotorsFound. Errors are reported through
' SafelyDisplayYasError, which adds the axis name and, on Sigma 7, the drive error code before
' calling SafelyDisplayError.
#Region "Imports"

Imports System.ComponentModel
Imports System.Threading
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports ToggleSwitch


Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Sheets.v4
Imports Google.Apis.Sheets.v4.Data
Imports Google.Apis.Services

#End Region

Partial Public Class YASKAWA

#Region "Yaskawa"
    Private ErCode As Short


    '' IO variables

    Private curr_vel2 As Single

    Public gripperhome As Single

    'Yaskawa Controls


    Public Sub InitializeYaskawa()


        ' Any runtime error during setup jumps to NoRobot, which sets Demo and reports the error
        ' with no axis.
        On Error GoTo NoRobot

        Dim RobotIPAddress As String = My.Settings.ControllerIPAddress
        If bIsDeveloperComputer _
                    OrElse My.Computer.Name.ToUpper = "DEVPC-01" OrElse My.Computer.Name.ToUpper = "DEVPC-02" OrElse
                    My.Computer.Name.ToUpper = "DEVPC-03" OrElse My.Computer.Name.ToUpper = "DEVPC-04" OrElse
                    My.Computer.Name.ToUpper = "DEVPC-05" OrElse My.Computer.Name.ToUpper = "DEVPC-06" Then
            ' On a developer machine with no network or no ping reply, the control objects are
            ' still created so later calls have objects to use. No connection is tried, and Demo
            ' is set.
            If My.Computer.Network.IsAvailable = False OrElse My.Computer.Network.Ping(RobotIPAddress) = False Then
                If bIsSigma7 Then
                    YasControlSigma7 = New ObleVia.YaskawaControlsClass
                Else
                    YasControl1 = New MSIYaskawaControls.YaskawaControlsClass
                    YasControl2 = New MSIYaskawaControlsInterpolated.YaskawaControlsClass
                End If
                Demo = True
                Exit Sub
            End If
        End If

        'yascontrol is used to send instructions to the robot
        If Not bIsSigma7 Then
            'Sigma 5 Control

            YasControlSigma7 = New ObleVia.YaskawaControlsClass
            YasControl1 = New MSIYaskawaControls.YaskawaControlsClass
            YasControl1.xWriteSetIPAddress(RobotIPAddress)

            ' Coils are turned off only once per process, because bCoilsReset is set after a
            ' successful connection and later calls skip this step.
            If bUseCoils And Not bCoilsReset Then
                YasControl1.xWriteTurnAllCoilsOff()
            End If

            ' A failed connection check returns with Demo set. It leaves bCoilsReset and
            ' bMotorsFound unchanged, so the next call tries everything again.
            completed = YasControl1.xBaseReadConnected

            If Not completed Then
                Demo = True
                Exit Sub
            End If

            Wait(1)

            ' The second, interpolated control object is created only for machines with drills,
            ' and its connection must also succeed.
            If bHasDrills Then
                YasControl2 = New MSIYaskawaControlsInterpolated.YaskawaControlsClass
                YasControl2.xWriteSetIPAddress(RobotIPAddress)

                If bUseCoils And Not bCoilsReset Then
                    YasControl2.xWriteTurnAllCoilsOff()
                End If

                completed = YasControl2.xBaseReadConnected
                If completed = False Then
                    Demo = True
                    Exit Sub
                End If

                'Now Connected.
                Wait(1)

            End If

            bCoilsReset = True

        Else

            'Sigma 7 Control
            YasControlSigma7 = New ObleVia.YaskawaControlsClass

            YasControlSigma7.xWriteSetIPAddress(RobotIPAddress)

            If bUseCoils And Not bCoilsReset Then
                YasControlSigma7.xWriteTurnAllCoilsOff()
            End If

            completed = YasControlSigma7.xBaseReadConnected

            If Not completed Then
                Demo = True
                Exit Sub
            End If

            Wait(1)

            bCoilsReset = True


        End If

        If RhinoVersion = RV.v1100 Then
            completed = YasBaseUpdateAxisMapping(16, 3)
            completed = YasBaseUpdateAxisMapping(17, 4)
        End If

        If RhinoVersion = RV.v900_2_5 Then
            YasSetMachineVersion(True)
        End If

        If bUseCoils Then
            YasBaseUseCoils()
        End If

        ' The robot configuration is one of four values taken from two flags. With a door cabinet,
        ' feed right-to-left gives 1 and left-to-right gives 2; without one they give 3 and 4. For
        ' example, no cabinet with left-to-right feed writes 4. This uses the Sigma 7 object,
        ' which is created in both branches.
        If bRobot Then
            If bHasDoorMachineCabinet AndAlso FEED_LEFT_TO_RIGHT = False Then
                YasControlSigma7.xWriteRobotConfigEnumeration(1)
            ElseIf bHasDoorMachineCabinet AndAlso FEED_LEFT_TO_RIGHT = True Then
                YasControlSigma7.xWriteRobotConfigEnumeration(2)
            ElseIf bHasDoorMachineCabinet = False AndAlso FEED_LEFT_TO_RIGHT = False Then
                YasControlSigma7.xWriteRobotConfigEnumeration(3)
            ElseIf bHasDoorMachineCabinet = False AndAlso FEED_LEFT_TO_RIGHT = True Then
                YasControlSigma7.xWriteRobotConfigEnumeration(4)
            End If

        End If

        ' Motor discovery and counter setup run only on the first fully connected call; later
        ' reconnects stop here.
        If bMotorsFound Then Exit Sub

        If bIsSigma7 Then
            FindYasMotors(True)
            If mConveyor <> -1 Then
                ' The conveyor program is started only when this runs on the main thread.
                If Thread.CurrentThread.ManagedThreadId = MainThreadID Then
                    ConveyorProgramRUN(mConveyor, -1, False)
                End If
            End If


        Else
            FindYasMotorsSigma5(True)
        End If

        ' PART_LOADED of -1 means there is no such input, so the counter is left alone.
        If PART_LOADED <> -1 Then
            YasWriteIOCountInputSelector(PART_LOADED)
            YasWriteIOCountResetCount()
        End If

        bMotorsFound = True

        Exit Sub

NoRobot:     'Yaskawa Robot not available. So running in ""Demo Mode"

        Demo = True
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume

    End Sub


    ''' <summary>
    ''' Holds one flag per index from 0 to 30.
    ''' </summary>
    Public InTorqueMove(30) As Boolean 'should only be one thread in TorqueMove at a time

    '' Added Synclock - DT 2746
    Private SyncObjectWriteOutput As Object = New Object()
    Private SyncObjectRollerDoor As Object = New Object()
    Private SyncObjectTurnOffRollerDoor As Object = New Object()



#End Region


    ''' <summary>
    ''' Reports a controller error like SafelyDisplayError, naming the axis and, on Sigma 7, the
    ''' drive's error code when a motor is given (-1: none).
    ''' </summary>
    Public Sub SafelyDisplayYasError(ByVal ErrDesc As String, Optional ByVal Motor As Integer = -1)
        ' Building the message is wrapped in Try so that a failure while reading the drive code
        ' still lets the error be shown.
        Try
            ' Motor values outside the bounds of AXIS_NAME, including the default -1, leave the
            ' message without an axis name or drive code.
            If Motor >= 0 AndAlso Motor <= UBound(AXIS_NAME) Then
                ErrDesc = AXIS_NAME(Motor) & ": " & ErrDesc
                If Not Demo AndAlso bIsSigma7 AndAlso YasControlSigma7 IsNot Nothing Then
                    ErrDesc = ErrDesc & " (DRIVE ERROR CODE " & YasControlSigma7.xReadMotionErrorCode(Motor) & ")"
                End If
            End If
        Catch ex As Exception
        End Try
        SafelyDisplayError(ErrDesc, "YASKAWA")
    End Sub
End Class
