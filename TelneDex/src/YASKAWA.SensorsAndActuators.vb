' Wraps the machine's digital inputs and outputs, plus a few motor helpers. Sensor checks call
' Read_Inputs to refresh the shared Input_Array before indexing it. Actuator routines switch
' outputs with TurnOnOutput or TurnOffOutput and then Wait so the hardware can settle, and most of
' them return at once when Demo is True. The input or output chosen depends on shared settings
' such as RhinoVersion and bHasDrills. SaveOutputs must run before ResetClamps, because
' ResetClamps restores outputs from the OutputBack snapshot that SaveOutputs fills.
Partial Public Class YASKAWA

#Region " Sensors or Inputs "
    ''' <summary>
    ''' This Function will perform a check if a cut bar has already been made / loaded into the machine.
    ''' Default Condition = false
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Function EyeFABIN_MADE() As Boolean
        ' With neither eye configured (both indices -1), the check returns True at once without
        ' reading inputs, so callers never wait on a sensor that does not exist.
        If EYE_FAB_IN = -1 And EYE_SAW_IN = -1 Then Return True
        'Read the input for cut bar already made
        Dim bTemp As Boolean = False
        Read_Inputs()
        ' Machines without drills report from the saw infeed eye; machines with drills report from
        ' the fabrication infeed eye.
        If bHasDrills = False Then
            bTemp = Input_Array(EYE_SAW_IN)
        Else
            bTemp = Input_Array(EYE_FAB_IN)
        End If

        If bTemp = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' This Function will perform a check if the saw offload eye has been activated because a new bar has been made and put 
    ''' onto the output conveyor.
    ''' Default Condition = false
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Function EyeOUT_MADE() As Boolean
        Dim bTemp As Boolean = False
        'Read the input for cut bar already made        
        Read_Inputs()
        bTemp = Input_Array(EYE_SAW_OUT)
        If bTemp = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub RollerInON()
        If Demo = True Then Exit Sub
        ' The listed versions drive the saw-side infeed roller, v1400 drives its tension roller
        ' and any other version drives ROLL_F_IN; the half-second wait lets the roller engage
        ' before the caller continues.
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v100 Or RhinoVersion = RV.v145 Or RhinoVersion = RV.v145_Sigma7 Or RhinoVersion = RV.v145_Sigma7Brivatia Or RhinoVersion = RV.v100_Sigma5 Or RhinoVersion = RV.v214 Then
            TurnOnOutput(ROLL_S_IN)
        Else
            If RhinoVersion = RV.v1400 Then
                TurnOnOutput(TENSION_ROLLER_IN)
            Else
                TurnOnOutput(ROLL_F_IN)
            End If
        End If
        Wait(0.5)
    End Sub

    Public Sub RollerInOFF()
        If Demo = True Then Exit Sub
        ' Here the choice is keyed on bHasDrills first, and RhinoVersion is consulted only for
        ' machines with drills.
        If bHasDrills = False Then
            TurnOffOutput(ROLL_S_IN)
        Else
            If RhinoVersion = RV.v1400 Then
                TurnOffOutput(TENSION_ROLLER_IN)
            Else
                TurnOffOutput(ROLL_F_IN)
            End If
        End If
        Wait(0.25)
    End Sub


    Public Sub RollerOutON()
        If Demo = True Then Exit Sub
        TurnOnOutput(ROLL_S_OUT)
        Wait(0.5)
    End Sub

    Public Sub RollerOutOFF()
        If Demo = True Then Exit Sub
        TurnOffOutput(ROLL_S_OUT)
        Wait(0.25)
    End Sub
#End Region

#Region "Outputs / Actuators"
    ''' <summary>
    ''' All three saw clamp outputs are energised whatever the RhinoVersion.
    ''' </summary>
    Public Sub ClampSawON()
        If Demo = True Then Exit Sub
        TurnOnOutput(CLAMP_SAW_IN)
        TurnOnOutput(CLAMP_SAW_OUT)
        TurnOnOutput(CLAMP_SAW)
        Wait(0.5)
    End Sub

    Public Sub SaveOutputs()
        Dim x As Integer = 0
        ' The loop bound is inclusive, so OutputBack and Output_Array need at least Max_Outputs +
        ' 1 entries.
        For x = 0 To Max_Outputs
            OutputBack(x) = Output_Array(x)
        Next
    End Sub

    Public Sub ResetClamps()
        SystemHalt = False
        ' Only outputs that were on in the snapshot are switched on again; outputs that are on now
        ' but were off in the snapshot stay as they are, and no Demo check applies.
        For x = 0 To OutputBack.Count - 1
            If OutputBack(x) = True Then
                TurnOnOutput(x)
            End If
        Next
        Wait(0.5)
    End Sub

    Public Sub FindEyeOut()
        If Stop_Button(0) = True Or SystemHalt = True Or Demo = True Then Exit Sub
        ' The pusher is halted before jogging with -2 and polled until SawEyeOut reports the bar;
        ' a stop button or a True from SMStop halts it and leaves early.
        SMHalt(mPusher, True)
        SMJog(mPusher, -2, 0)
        While Not SawEyeOut()
            If Stop_Button(0) = True Or SMStop(mPusher, False) = True Then
                SMHalt(mPusher, True)
                Exit Sub
            End If
        End While
        SMHalt(mPusher, True)
    End Sub

    Public Sub ClearAllClamps()
        If Demo = True Then Exit Sub
        ' Every clamp and roller output is cleared for all versions, including outputs a given
        ' machine may not use.
        TurnOffOutput(CLAMP_F_IN)
        TurnOffOutput(CLAMP_F_OUT)
        TurnOffOutput(CLAMP_SAW)
        TurnOffOutput(CLAMP_SAW_IN)
        TurnOffOutput(CLAMP_SAW_OUT)
        TurnOffOutput(ROLL_F_IN)
        TurnOffOutput(ROLL_F_OUT)
        TurnOffOutput(ROLL_S_IN)
        TurnOffOutput(ROLL_S_OUT)
        TurnOffOutput(TENSION_ROLLER_IN)
        TurnOffOutput(TENSION_ROLLER_OUT)
    End Sub

    Public Sub ClampsON()
        If Demo = True Then Exit Sub
        ' v545 closes only the saw in/out clamps; every other version closes the F in/out clamps
        ' and the saw clamp, then waits 0.75 s.
        If RhinoVersion = RV.v545 Then
            TurnOnOutput(CLAMP_SAW_IN)
            TurnOnOutput(CLAMP_SAW_OUT)
        Else
            TurnOnOutput(CLAMP_F_IN)
            TurnOnOutput(CLAMP_F_OUT)
            TurnOnOutput(CLAMP_SAW)
        End If
        Wait(0.75)
    End Sub

    Public Sub ClampSawOff()
        ' No Demo guard and no wait here; the v145 variants also release both saw rollers.
        Select Case RhinoVersion
            Case RV.v1400
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
            Case RV.v545
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
            Case RV.v145, RV.v145_Sigma7, RV.v145_Sigma7Brivatia
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
                TurnOffOutput(ROLL_S_IN)
                TurnOffOutput(ROLL_S_OUT)
            Case Else
                TurnOffOutput(CLAMP_SAW)
                TurnOffOutput(CLAMP_SAW_IN)
                TurnOffOutput(CLAMP_SAW_OUT)
        End Select
    End Sub

    Public Function SAW_MOTOR_IS_ON() As Boolean
        Select Case RhinoVersion
            ' These versions have a discrete motor-on input.
            Case RV.v545, RV.v100, RV.v214
                Read_Inputs()
                Return Input_Array(MOTOR_ON)
            Case RV.v145
                ' These versions read no saw feedback: the operator turns the saw on, so it counts as on.
                Return True
            Case Else
                ' A reading below Saw_Hertz - 1 is checked again after 0.1 s, so a single dip is
                ' not reported as off. Example: with Saw_Hertz 60 the threshold is 59, and
                ' readings of 58.5 then 59.2 return True.
                If YasReadVelocity(SAW_MOTOR) < Saw_Hertz - 1 Then
                    Wait(0.1)
                    If YasReadVelocity(SAW_MOTOR) < Saw_Hertz - 1 Then Return False
                End If
                Return True
        End Select
    End Function

    Public Function SAW_MOTOR2_IS_ON() As Boolean
        ' Uses the same two-sample velocity test on the second saw motor, with no version switch.
        If YasReadVelocity(SAW_MOTOR2) < Saw_Hertz - 1 Then
            Wait(0.1)
            If YasReadVelocity(SAW_MOTOR2) < Saw_Hertz - 1 Then Return False
        End If
        Return True
    End Function

    Public Sub ParkOppositeDrill(ByVal motor As Integer)
        ' The loop body runs once because of the final Exit While. The body clears SystemHalt and
        ' then calls SMMove with 0.125 on the opposite motor of the pair (mTZ with mBZ, mFX with
        ' mBackX). A motor outside these four moves nothing.
        While True
            If SystemHalt = True Then SystemHalt = False
            Select Case motor
                Case mTZ
                    SMMove(0.125, mBZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) = True Then Exit While
                    If SystemHalt = True Then Exit While
                Case mFX
                    SMMove(0.125, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) = True Then Exit While
                    If SystemHalt = True Then Exit While
                Case mBZ
                    SMMove(0.125, mTZ, False, False, 0, False, False, 0)
                    If Stop_Button(0) = True Then Exit While
                    If SystemHalt = True Then Exit While
                Case mBackX
                    SMMove(0.125, mFX, False, False, 0, False, False, 0)
                    If Stop_Button(0) = True Then Exit While
                    If SystemHalt = True Then Exit While
            End Select
            Exit While
        End While
    End Sub

#End Region

End Class
