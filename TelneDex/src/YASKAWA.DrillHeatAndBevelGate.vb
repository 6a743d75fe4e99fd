' Helpers for a YASKAWA-controlled machine: they lower and verify the bevel gate, release stopped
' roller clamps, park axes, read drill temperatures and drill-lock inputs, read the low-fluid
' sensor, and switch the heat-exchanger output. Most input checks call Read_Inputs first and then
' read the shared Input_Array, so a value is only as fresh as the last refresh. Demo mode, and for
' some methods the test-run setting, skip the hardware and return a fixed result. Motion routines
' watch Stop_Button(0) and the shared SystemHalt flag, and they clear that flag before retrying.
' Errors go to SafelyDisplayError or SafelyDisplayYasError rather than to the caller.
Imports TelneDex.modFenveTra
Imports TelneDex.modScreens
Imports TelneDex.CALTENIX
Imports TelneDex.modDbsUtils


Partial Public Class YASKAWA

    ''' <summary>
    ''' NONE marks an axis, output or input this machine does not have (-1); ZERO is 0.
    ''' </summary>
    Private Const NONE As Integer = -1
    ''' <summary>
    ''' ZERO serves as the "no reading" result of CheckDrillHeatSensor and as the default home
    ''' Position, which selects the MinDim-based park point.
    ''' </summary>
    Private Const ZERO As Integer = 0

    ''' <summary>
    ''' Returns True at once if the gate output, mBevel or mBevelDrive is NONE. Otherwise it
    ''' switches the gate output off and verifies the gate only for bevel motors or ForceCheck. With
    ''' the default motor of NONE, the check still runs when mBevelStroke is NONE, because the two
    ''' values compare equal.
    ''' </summary>
    Public Function MoveBevelGateDown(Optional ByVal motor As Integer = NONE, Optional ByVal ForceCheck As Boolean = False) As Boolean

        Dim STC As Integer

        On Error GoTo LocalError

        If Demo Then
            MoveBevelGateDown = True
            Exit Function
        End If

        If BEVEL_GATE = NONE Then MoveBevelGateDown = True : Exit Function
        If mBevel = NONE Then MoveBevelGateDown = True : Exit Function
        If mBevelDrive = NONE Then MoveBevelGateDown = True : Exit Function

        TurnOffOutput(BEVEL_GATE)

        Wait(0.1)

        If motor = mBevel Or _
             motor = mBevelDrive Or _
             motor = mBevelStroke Or _
             ForceCheck Then

            Call Read_Inputs()
            ' The gate counts as down when BEVEL_GATE_OPEN is on. After the first 1.5 s wait, the
            ' loop re-sends the output and polls every 0.2 s. STC reaches 10 on the tenth failed
            ' pass, so the dialog appears after nine 0.2 s polls, and RETRY resets STC for another
            ' round.
            If Not Input_Array(BEVEL_GATE_OPEN) Then
                TurnOffOutput(BEVEL_GATE)
                Wait(1.5)
                Call Read_Inputs()
                Do While Not Input_Array(BEVEL_GATE_OPEN)
                    STC = STC + 1
                    If STC > 9 Then
                        Using frm As New frmOPTMSG()
                            With frm
                                .lblMessageLabel.Text = "THE BEVEL GATE IS NOT DOWN"
                                .btnAffirmative.Visible = True
                                .bWatchForContinueButton = False
                                .btnAffirmative.Text = "RETRY"
                                .btnNegative.Visible = True
                                .btnNegative.Text = "EXIT"
                                .ShowDialog()
                            End With
                        End Using
                        ' Only the EXIT answer ends the wait, returning False; any other answer
                        ' keeps polling.
                        If ReturnKeyStr = "NO" Then
                            MoveBevelGateDown = False
                            Exit Function
                        End If
                        STC = 0
                    Else
                        Wait(0.2)
                        TurnOffOutput(BEVEL_GATE)
                        Call Read_Inputs()
                    End If
                Loop
            End If
        End If

        MoveBevelGateDown = True

        Exit Function

' Errors leave the function result unset, so the caller receives False.
LocalError:

        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume

    End Function


    ''' <summary>
    ''' Switches off the roller-door clamp on any roller that has stopped, meaning its speed is
    ''' under 0.1, and sits past its tool index while a part is still in the machine. Door-machine
    ''' versions with DoorRollerType 0 are skipped.
    ''' </summary>
    Public Sub CheckRollerClamps()

        On Error GoTo LocalError

        ' We only check this if the system includes the door machine.

        If bHasDoorMachineCabinet = False Then Exit Sub
        If RhinoVersion = RV.vDoorMachine Then
            If DoorRollerType = 0 Then
                Exit Sub
            End If
        End If

        ' Is this part longer than the tool layout from the bottom?
        ' This should mean that the part is still being fed into the beam. 
        ' We want to check that the rollers are are not clamped.

        If FabRun.PartDepth > 0 Then

            ' Outside a torque move the limit is ToolIndex - PartDepth - 0.25; during a torque
            ' move it is ToolIndex - 0.25. With ToolIndex 40 and PartDepth 10, a stopped roller is
            ' released above 29.75, or only above 39.75 while torque-moving.
            If mRoller1 > NONE AndAlso InRollerTorqueMove(mRoller1) = False AndAlso System.Math.Abs(ReadVelocity(mRoller1)) < 0.1 AndAlso SMPosition(mRoller1, False) > ToolIndex(mRoller1) - FabRun.PartDepth - 0.25 Then
                Call TurnOffRollerDoor(mRoller1, False, False)
            ElseIf mRoller1 > NONE AndAlso (System.Math.Abs(ReadVelocity(mRoller1)) < 0.1) AndAlso SMPosition(mRoller1, False) > ToolIndex(mRoller1) - 0.25 Then
                Call TurnOffRollerDoor(mRoller1, False, False)
            End If

            If mRoller2 > NONE AndAlso InRollerTorqueMove(mRoller2) = False AndAlso System.Math.Abs(ReadVelocity(mRoller2)) < 0.1 AndAlso SMPosition(mRoller2, False) > ToolIndex(mRoller2) - FabRun.PartDepth - 0.25 Then
                Call TurnOffRollerDoor(mRoller2, False, False)
            ElseIf mRoller2 > NONE AndAlso (System.Math.Abs(ReadVelocity(mRoller2)) < 0.1) AndAlso SMPosition(mRoller2, False) > ToolIndex(mRoller2) - 0.25 Then
                Call TurnOffRollerDoor(mRoller2, False, False)
            End If

            If mRoller3 > NONE AndAlso InRollerTorqueMove(mRoller3) = False AndAlso System.Math.Abs(ReadVelocity(mRoller3)) < 0.1 AndAlso SMPosition(mRoller3, False) > ToolIndex(mRoller3) - FabRun.PartDepth - 0.25 Then
                Call TurnOffRollerDoor(mRoller3, False, False)
            ElseIf mRoller3 > NONE AndAlso (System.Math.Abs(ReadVelocity(mRoller3)) < 0.1) AndAlso SMPosition(mRoller3, False) > ToolIndex(mRoller3) - 0.25 Then
                Call TurnOffRollerDoor(mRoller3, False, False)
            End If

            If mRoller4 > NONE AndAlso InRollerTorqueMove(mRoller4) = False AndAlso System.Math.Abs(ReadVelocity(mRoller4)) < 0.1 AndAlso SMPosition(mRoller4, False) > ToolIndex(mRoller4) - FabRun.PartDepth - 0.25 Then
                Call TurnOffRollerDoor(mRoller4, False, False)
            ElseIf mRoller4 > NONE AndAlso (System.Math.Abs(ReadVelocity(mRoller4)) < 0.1) AndAlso SMPosition(mRoller4, False) > ToolIndex(mRoller4) - 0.25 Then
                Call TurnOffRollerDoor(mRoller4, False, False)
            End If

        End If

        Exit Sub

LocalError:

        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub
    ''' <summary>
    ''' Parks an axis at MinDim + 0.125, or at Position when Position is positive. A SystemHalt
    ''' clears the flag and restarts from HomeAxis, reissuing every move, while a pressed stop
    ''' button abandons the homing.
    ''' </summary>
    Sub SMMoveAxisToHomePosition(ByVal motor As Integer, Optional ByVal Position As Single = ZERO)

        On Error GoTo LocalError

        If motor = NONE Then Exit Sub

HomeAxis:

        ' On a shared front drill, the front and back X axes go to 12 only after mBZ is parked,
        ' and Position is ignored on that path.
        If bHasSharedFrontDrill AndAlso (motor = mFX OrElse motor = mBX) Then  ' Go to safe B Z position BEFORE moving the front axis.

            If mBZ > NONE Then
                Call SMMove(MinDim(mBZ) + 0.125, mBZ, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then
                    SystemHalt = False
                    GoTo HomeAxis
                End If
            End If
            Call SMMove(12, motor, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then
                SystemHalt = False
                GoTo HomeAxis
            End If
        Else
            If Position > 0 Then
                Call SMMove(Position, motor, False, False, 0, False, False, 0)
            Else
                Call SMMove(MinDim(motor) + 0.125, motor, False, False, 0, False, False, 0)
            End If
            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then
                SystemHalt = False
                GoTo HomeAxis
            End If
        End If

        Exit Sub

LocalError:

        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Returns False unless bIs3_0. Otherwise it reads one bit from the controller IO blocks
    ''' directly instead of Input_Array. Address 133 maps to block Floor(133/32) = 4 and bit 133 Mod
    ''' 32 = 5, so the test is (block And 32) / 32 = 1.
    ''' </summary>
    Function YasIsFLUID_LOW_SENSOR() As Boolean

        Try
            If Not bIs3_0 Then Return False
            Dim address As Integer = 133
            Dim _blockIndex As Integer = Math.Floor(address / 32)
            Dim _bitIndex As Integer = address Mod 32
            Dim _blockVal As Integer = YasControlSigma7.xReadIOBlock(_blockIndex)
            Dim bRet As Boolean = ((_blockVal And (2 ^ _bitIndex)) / (2 ^ _bitIndex)) = 1

            Return bRet
        Catch ex As Exception
            ' Frame 0 is where the exception was thrown. Its file line number is 0 when no debug
            ' symbols are present, and the function then returns False.
            Dim st = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try

    End Function
    ''' <summary>
    ''' Returns -1 in demo, in a test run or for an axis below 1, and 0 when that drill's Z motor is
    ''' absent or the axis matches no case. Axes 1 to 4 and the DRILL_* constants select temperature
    ''' stations 1 to 4, but DRILL_TEMPS is indexed by the value passed in.
    ''' </summary>
    Public Function CheckDrillHeatSensor(ByVal Fabaxis As Integer) As Single

        'CheckDrillHeatSensor
        'This function makes a check of the drills temperature and returns the value.


        Dim temp As Single, STC As Integer, holdtemp As Single, temptool As Integer, bFirstTime As Boolean

        On Error GoTo LocalError

        If Demo Then
            CheckDrillHeatSensor = NONE
            Exit Function
        End If

        If TestSettings.bTestRun Then
            CheckDrillHeatSensor = NONE
            Exit Function
        End If

        bFirstTime = True

        If Fabaxis < 1 Then
            CheckDrillHeatSensor = NONE
            Exit Function
        End If

        Do

            Select Case Fabaxis
                Case 1, DRILL_TOP
                    If mTZ = NONE Then
                        CheckDrillHeatSensor = ZERO
                        Exit Function
                    End If
                    temptool = 1

                Case 2, DRILL_BTM
                    If mBZ = NONE Then
                        CheckDrillHeatSensor = ZERO
                        Exit Function
                    End If
                    temptool = 2

                Case 3, DRILL_FNT
                    If mFZ = NONE Then
                        CheckDrillHeatSensor = ZERO
                        Exit Function
                    End If
                    temptool = 3

                Case 4, DRILL_BACK
                    If mBackZ = NONE Then
                        CheckDrillHeatSensor = ZERO
                        Exit Function
                    End If
                    temptool = 4

            End Select

            If temptool < 1 Then
                CheckDrillHeatSensor = ZERO
                Exit Function
            End If

            temp = YasControlSigma7.xReadTemperatureStation(temptool)
            ' Format yields a string that converts back to Single, which rounds the reading to
            ' UoMformat.
            temp = Format(temp, UoMformat)
            DRILL_TEMPS(Fabaxis) = temp

            CheckDrillHeatSensor = temp
            If bFirstTime Then
                holdtemp = temp
                bFirstTime = False
            End If

            ' A reading above 10 is returned. A reading below 10 switches the drill off and
            ' rereads, up to five times, before returning 0. Exactly 10 falls to the ratio test:
            ' on the first pass temp equals holdtemp, so the ratio is 1 and the result is -1.
            If temp > 10 Then Exit Function

            If temp < 10 Then
                STC = STC + 1
                Call Drill_OFF(Fabaxis)
                If STC < 5 Then Continue Do
                GoTo ExitTheFunction

            ElseIf (holdtemp <> 0) AndAlso (temp / holdtemp <= 1.01) AndAlso (temp / holdtemp >= 0.99) Then

                CheckDrillHeatSensor = NONE
                Exit Function

            Else
                STC = STC + 1
                If STC < 5 Then Continue Do
                GoTo ExitTheFunction

            End If

        Loop
ExitTheFunction:
        CheckDrillHeatSensor = ZERO

        Exit Function

LocalError:


        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume

    End Function
    ''' <summary>
    ''' Switches the HEAT_PUMP output on and returns True on every path that returns. Exceptions
    ''' from TurnOnOutput reach the caller because the function has no On Error statement.
    ''' </summary>
    Public Function TURN_HEAT_EXCHANGER_ON() As Boolean

        If TestSettings.bTestRun OrElse Demo Then
            Return (True)
        End If

        TurnOnOutput(HEAT_PUMP)

        Return (True)

LocalError:

        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume

    End Function
    ''' <summary>
    ''' Axes 1 and 2 read their lock inputs directly, while 3 and 4 read theirs only when
    ''' configured. Any other axis, an unconfigured input or an error leaves the result False, and
    ''' demo mode reports locked (True).
    ''' </summary>
    Public Function CHECK_FOR_DRILL_LOCK(ByVal FABAXIS As Integer) As Boolean

        On Error GoTo LocalError

        If Demo Then
            Return (True)
        End If

        Call Read_Inputs()
        CHECK_FOR_DRILL_LOCK = False
        Select Case FABAXIS
            Case 1 : CHECK_FOR_DRILL_LOCK = Input_Array(DRILL_TOP_LOCK_INPUT)
            Case 2 : CHECK_FOR_DRILL_LOCK = Input_Array(DRILL_BOTTOM_LOCK_INPUT)
            Case 3 : If DRILL_FRONT_LOCK_INPUT <> NONE Then CHECK_FOR_DRILL_LOCK = Input_Array(DRILL_FRONT_LOCK_INPUT)
            Case 4 : If DRILL_BACK_LOCK_INPUT <> NONE Then CHECK_FOR_DRILL_LOCK = Input_Array(DRILL_BACK_LOCK_INPUT)
        End Select

        Exit Function

LocalError:

        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume

    End Function
    ''' <summary>
    ''' Unlike YasIsFLUID_LOW_SENSOR, this reads the FLUID_LOW_SENSOR entry of the refreshed
    ''' Input_Array, and in demo mode it reports fluid as not low.
    ''' </summary>
    Public Function LOW_FLUID_SENSOR() As Boolean

        If Demo Then
            Return (False)
        End If

        LOW_FLUID_SENSOR = False

        Call Read_Inputs()
        LOW_FLUID_SENSOR = Input_Array(FLUID_LOW_SENSOR)

    End Function
    ''' <summary>
    ''' Switches HEAT_PUMP off and reports True. Demo mode skips the output, but a test run does
    ''' not, unlike TURN_HEAT_EXCHANGER_ON.
    ''' </summary>
    Public Function TURN_HEAT_EXCHANGER_OFF() As Boolean

        If Demo Then
            Return (True)
        End If

        Call TurnOffOutput(HEAT_PUMP)


        TURN_HEAT_EXCHANGER_OFF = True

        Exit Function

LocalError:

        SafelyDisplayYasError(Err.Description, -1)
        Exit Function
        Resume
    End Function

End Class
