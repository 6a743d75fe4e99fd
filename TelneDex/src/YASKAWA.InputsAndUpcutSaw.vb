' Refreshes the shared input image Input_Array from whichever I/O path is active, and runs the
' upcut saw through one cut cycle. With Moxa I/O, inputs and outputs are read through the MX
' routines. Otherwise the Yaskawa controller is read in one of two ways: on 3.0 hardware it reads
' whole blocks and maps them through the dvGlobalInputs table, and on other hardware it reads one
' input at a time through Yas_ReadInput. Each stored input is XORed with its INPUT_DIR entry, so a
' nonzero entry inverts the raw level. RunUpcutSaw drives the saw outputs and polls the SAW_IS_*
' and motor checks, aborting or restarting on the shared Stop_Button(0) and SystemHalt flags.
Imports System.Collections.Generic
Imports C1.Win.C1FlexGrid

Partial Public Class YASKAWA

    Public Sub Read_Inputs()
        On Error GoTo ErrHandler
        ' In demo mode Input_Array is left unchanged.
        If Demo Then Exit Sub
        If MoxaIO Then
            Call MXReadInputs()
            Call Wait(0.05!)
            Call MXReadOutputs()
        Else
            ' The Sigma7 controller is created on first use. If the older controller is missing,
            ' the read is skipped and Input_Array keeps its previous values.
            If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then Call InitializeYaskawa()
            If Not bIsSigma7 AndAlso YasControl1 Is Nothing Then Exit Sub

            Dim i As Integer
            Dim group As Integer
            Dim bit As Integer
            If bIs3_0 Then
                ' Each configured block is read once per call and keyed by its block number. A
                ' duplicate block number makes Add raise an error, and looking up a group that is
                ' not in InputBlocks also raises one; both land in ErrHandler.
                Dim InputList As New Dictionary(Of Integer, Integer)
                For i = 0 To InputBlocks.Count - 1
                    InputList.Add(InputBlocks(i), YasControlSigma7.xReadIOBlock(InputBlocks(i)))
                Next

                ' Each row maps a 1-based logical InputNumber, stored at index InputNumber-1, to a
                ' physical Rev3Number. The range of Rev3Number chooses the source.
                For i = 0 To dvGlobalInputs.Count - 1
                    'use a default InputItem.SENSEIN of zero to indicate that this is a fixed/empty or unknown input
                    'this item will then be returned as unblocked or false 
                    If dvGlobalInputs(i)("Rev3Number") < 16 Then

                        ''Using (madrev3)high_speed
                        group = 0
                        ' Rev3Number below 16 always reads block 0. The bit is normally
                        ' InputNumber-1, but for DrillType 2 rows flagged HighSpeedSpindleIO the
                        ' bit is Rev3Number-1.
                        If DrillType = 2 AndAlso NCBool(dvGlobalInputs(i)("HighSpeedSpindleIO")) Then
                            bit = dvGlobalInputs(i)("Rev3Number") - 1
                        Else
                            bit = dvGlobalInputs(i)("InputNumber") - 1
                        End If

                        ' Masking with 2^bit and dividing by it isolates one bit. For example,
                        ' with a block value of 13 (binary 1101) and bit 3: 13 And 8 = 8, and 8/8
                        ' = 1, so the input reads True.
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = (((CType((InputList.Item(group)), Integer)) And (2 ^ bit)) / (2 ^ bit) = 1)
                        ' A nonzero INPUT_DIR entry inverts the raw reading before it is stored.
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = Input_Array(dvGlobalInputs(i)("InputNumber") - 1) Xor (INPUT_DIR(dvGlobalInputs(i)("InputNumber") - 1) <> 0)

                    ElseIf OffloaderSystem And dvGlobalInputs(i)("Rev3Number") > 64 And dvGlobalInputs(i)("Rev3Number") < 96 Then
                        'must be off-loader DeviceNet
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = YasControlSigma7.xReadModbusIO_DI((dvGlobalInputs(i)("Rev3Number") - 64) + 1000)
                        ' Offloader rows with Rev3Number 65 to 95 are read from the Modbus address
                        ' Rev3Number-64+1000, so 70 reads 1006. The direction flag is then applied
                        ' as for block inputs.
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = Input_Array(dvGlobalInputs(i)("InputNumber") - 1) Xor (INPUT_DIR(dvGlobalInputs(i)("InputNumber") - 1) <> 0)

                    ElseIf dvGlobalInputs(i)("Rev3Number") > 999 Then
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = YasControlSigma7.xReadModbusIO_DI(dvGlobalInputs(i)("Rev3Number") - 64)
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = Input_Array(dvGlobalInputs(i)("InputNumber") - 1) Xor (INPUT_DIR(dvGlobalInputs(i)("InputNumber") - 1) <> 0)
                    Else
                        ' Any other Rev3Number is treated as a linear bit position across 32-bit
                        ' blocks. For example, 70 gives group Floor(70/32) = 2 and bit 70 Mod 32 =
                        ' 6.
                        group = Math.Floor(dvGlobalInputs(i)("Rev3Number") / 32)
                        bit = dvGlobalInputs(i)("Rev3Number") Mod 32
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = (((CType((InputList.Item(group)), Integer)) And (2 ^ bit)) / (2 ^ bit) = 1)
                        Input_Array(dvGlobalInputs(i)("InputNumber") - 1) = Input_Array(dvGlobalInputs(i)("InputNumber") - 1) Xor (INPUT_DIR(dvGlobalInputs(i)("InputNumber") - 1) <> 0)
                    End If
                Next

            Else
                ' Without 3.0 hardware, every index from 0 to Max_Inputs is read individually.
                For i = 0 To Max_Inputs
                    Input_Array(i) = Yas_ReadInput(i) Xor (INPUT_DIR(i) <> 0)
                Next i
            End If
        End If
        Exit Sub
ErrHandler:
        ' The error is reported and the sub returns, so entries already written in this pass keep
        ' their new values.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Public Sub Read_Inputs_All() 'currently unused - was used for Miter Saw 100 sigma5, but it seems simpler to use Read_Inputs() instead for all machines.

        On Error GoTo ErrHandler
        If Demo Then Exit Sub

        Dim i As Integer
        Dim bInputs(300) As Boolean
        Dim group As Integer
        Dim bit As Integer

        If MoxaIO Then
            Call MXReadInputs()
            Call Wait(0.05!)
            Call MXReadOutputs()
        Else
            If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then Call InitializeYaskawa()
            If Not bIsSigma7 AndAlso YasControl1 Is Nothing Then Exit Sub

            ' The 3.0 branch decodes blocks into the local bInputs array rather than into
            ' Input_Array.
            If bIs3_0 Then
                Dim InputList As New Dictionary(Of Integer, Integer)
                For i = 0 To InputBlocks.Count - 1
                    InputList.Add(InputBlocks(i), YasControlSigma7.xReadIOBlock(InputBlocks(i)))
                Next

                For i = 100 To 287
                    'Use a default InputItem.SENSEIN of zero to indicate that this is a fixed/empty or unknown input
                    'the default InputItem.SENSEIN of zero to indicate that this is a fixed/empty or unknown input
                    ' this item will then be returned as unblocked or false 
                    If i < 16 Then
                        group = 0
                        If DrillType = 2 AndAlso NCBool(dvGlobalInputs(i)("HighSpeedSpindleIO")) Then
                            bit = dvGlobalInputs(i)("Rev3Number") - 1
                        Else
                            bit = dvGlobalInputs(i)("InputNumber") - 1
                        End If
                    Else
                        ' The loop index is used directly as a bit position. For example, 100
                        ' gives group 3 and bit 4.
                        group = Math.Floor(i / 32)
                        bit = i Mod 32
                    End If

                    bInputs(i) = (((CType((InputList.Item(group)), Integer)) And (2 ^ bit)) / (2 ^ bit) = 1)
                Next
            Else
                ' This fallback is the same per-input read that Read_Inputs uses and writes to
                ' Input_Array.
                For i = 0 To Max_Inputs
                    Input_Array(i) = Yas_ReadInput(i) Xor (INPUT_DIR(i) <> 0)
                Next i
            End If
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Reads every input individually, even on 3.0 hardware, and reports errors through
    ''' SafelyDisplayYasError with -1 instead of SafelyDisplayError.
    ''' </summary>
    Public Sub Read_InputsOld()
        On Error GoTo ErrHandler
        If Demo Then Exit Sub
        Dim i As Integer
        If MoxaIO Then
            Call MXReadInputs()
            Call Wait(0.05!)
            Call MXReadOutputs()
        Else
            If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then Call InitializeYaskawa()
            If Not bIsSigma7 AndAlso YasControl1 Is Nothing Then Exit Sub
            For i = 0 To Max_Inputs
                Input_Array(i) = Yas_ReadInput(i) Xor (INPUT_DIR(i) <> 0)
            Next i
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayYasError(Err.Description, -1)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True when the cut finishes, is stopped, or is bypassed by stop, halt, demo or test
    ''' run. It returns False when the operator declines a motor prompt, after a stop or halt during
    ''' the pusher move, or after an error.
    ''' </summary>
    Public Function RunUpcutSaw(ByVal saw_ht As Integer) As Boolean
        Dim iMotorWait As Integer
        Dim iRetryWait As Integer
        Dim iMotor2Wait As Integer
        Dim iExtend As Integer

        ' These checks run before the error handler is installed.
        If Stop_Button(0) Or SystemHalt Or Demo Then Return True
        On Error GoTo ErrHandler
        If TestSettings.bTestRun Then Return True

' StartCut is re-entered after each motor wait and whenever SystemHalt appears mid-stroke. A
' pending halt is cleared and SAW_EXTEND is dropped before the cut restarts.
StartCut:
        If SystemHalt Then
            SystemHalt = False
            Call TurnOffOutput(SAW_EXTEND)
        End If
        If bIs3_0 Then
            Call TurnOnOutput(AIR_KNIFE)
            Call TurnOnOutput(CLAMP_SAW)
        End If
        ' Version v245 always cuts at full height.
        If RhinoVersion = RV.v245 Then saw_ht = 3
        ' A TURN_ON_SAW value of -1 means no start output is configured; on 3.0 hardware the saw
        ' is then started with TurnOnVSaw.
        If bIs3_0 AndAlso TURN_ON_SAW = -1 Then Call TurnOnVSaw(True)
        If TURN_ON_SAW <> -1 Then Call TurnOnOutput(TURN_ON_SAW)
        If bTurnOffDrillsWhenCutting Then Call AllDrillsOff(False)

        If Not SAW_MOTOR_IS_ON() And Not TestSettings.bTestRun Then
            If bIs3_0 Then
                Call TurnOnVSaw(True)
            ElseIf Not bIs3_0 AndAlso TURN_ON_SAW <> -1 Then
                ' Polls for up to 30 × 0.25 s, about 7.5 s, then jumps back to StartCut whether or
                ' not the motor came on. This repeats until the motor runs or a stop or halt ends
                ' the call.
                Do While Not SAW_MOTOR_IS_ON()
                    If SMStop(0, False) Then Return True
                    If Stop_Button(0) Or SystemHalt Then Return True
                    Call Wait(0.25!)
                    iMotorWait = iMotorWait + 1
                    If iMotorWait = 30 Then Exit Do
                Loop
                ' Any open frmOPTMSG is disposed and cleared so the next pass starts without it.
                If My.Forms.frmOPTMSG IsNot Nothing Then
                    My.Forms.frmOPTMSG.Dispose()
                    My.Forms.frmOPTMSG = Nothing
                End If
                GoTo StartCut
            ElseIf EstopRetry("TURN ON SAW MOTOR!") Then
                Do While Not SAW_MOTOR_IS_ON()
                    If SMStop(0, False) Then Return True
                    If Stop_Button(0) Or SystemHalt Then Return True
                    Call Wait(0.25!)
                    iRetryWait = iRetryWait + 1
                    If iRetryWait = 30 Then Exit Do
                Loop
                If My.Forms.frmOPTMSG IsNot Nothing Then
                    My.Forms.frmOPTMSG.Dispose()
                    My.Forms.frmOPTMSG = Nothing
                End If
                GoTo StartCut
            Else
                If My.Forms.frmOPTMSG IsNot Nothing Then
                    My.Forms.frmOPTMSG.Dispose()
                    My.Forms.frmOPTMSG = Nothing
                End If
                Return False
            End If
        ElseIf bIs3_0 Then
            ' On 3.0 hardware with the motor already running, a short settle precedes the cut.
            Call Wait(0.125!)
        End If

        ' The second motor is checked only when configured (not -1). It has no branch that waits
        ' without prompting.
        If SAW_MOTOR2 <> -1 Then
            If Not SAW_MOTOR2_IS_ON() And Not TestSettings.bTestRun Then
                If bIs3_0 Then
                    Call TurnOnVSaw(True)
                ElseIf EstopRetry("TURN ON SAW MOTOR!") Then
                    Do While Not SAW_MOTOR2_IS_ON()
                        If SMStop(0, False) Then Return True
                        If Stop_Button(0) Or SystemHalt Then Return True
                        Call Wait(0.25!)
                        iMotor2Wait = iMotor2Wait + 1
                        If iMotor2Wait = 30 Then Exit Do
                    Loop
                    If My.Forms.frmOPTMSG IsNot Nothing Then
                        My.Forms.frmOPTMSG.Dispose()
                        My.Forms.frmOPTMSG = Nothing
                    End If
                    GoTo StartCut
                Else
                    If My.Forms.frmOPTMSG IsNot Nothing Then
                        My.Forms.frmOPTMSG.Dispose()
                        My.Forms.frmOPTMSG = Nothing
                    End If
                    Return False
                End If
            ElseIf bIs3_0 Then
                Call Wait(0.125!)
            End If
        End If

        ' Missing height sensors push the target upward. For example, saw_ht 1 with SAW_LOW and
        ' SAW_MID both -1 becomes 2 and then 3. Values outside 1 to 3 also become 3.
        If SAW_LOW = -1 AndAlso saw_ht = 1 Then saw_ht = 2
        If SAW_MID = -1 AndAlso saw_ht = 2 Then saw_ht = 3
        If saw_ht < 1 Or saw_ht > 3 Then saw_ht = 3

        ' A pusher within SawToHSawIn+1 is moved to SawToHSawIn+2 first. For example, with
        ' SawToHSawIn 10, a pusher at 11 moves to 12.
        If SMPosition(mPusher, False) <= SawToHSawIn + 1 Then
            Call SMMove(SawToHSawIn + 2, mPusher, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then
                SystemHalt = False
                Exit Function
            End If
            Call Wait(0.5!)
        End If

        ' This wait polls without any delay and exits only when the saw reports down or the stop
        ' button is pressed.
        Do While Not SAW_IS_DOWN()
            If Stop_Button(0) Then GoTo RetractSaw
        Loop

        Call ClampSawON()
        Call Wait(0.125!)
        If FabRun.Oil Then Call TurnOnOutput(OIL_SAW)
        Call TurnOnOutput(SAW_EXTEND)
        iExtend = 0
        ' While the saw still reads down after extending, the extend output is pulsed off for 0.05
        ' s and back on each time iExtend passes 8, about every 1.1 s. This loop has no stop
        ' check.
        Do While SAW_IS_DOWN()
            If iExtend > 8 Then
                Call TurnOffOutput(SAW_EXTEND)
                Call Wait(0.05!)
                Call TurnOnOutput(SAW_EXTEND)
                iExtend = 0
            End If
            Call Wait(0.125!)
            iExtend = iExtend + 1
        Loop

        ' Version v100_Sigma5 always rises to the high sensor, whatever saw_ht says.
        If RhinoVersion = RV.v100_Sigma5 Then
            Do While Not SAW_IS_HIGH()
                If Stop_Button(0) Then GoTo RetractSaw
                If SystemHalt Then GoTo StartCut
            Loop
        Else
            Select Case saw_ht
                Case 1
                    Do While Not SAW_IS_LOW()
                        ' A higher sensor also ends the wait, so a stroke that overshoots the
                        ' target still completes.
                        If SAW_IS_MID() Or SAW_IS_HIGH() Then Exit Do
                        If Stop_Button(0) Then GoTo RetractSaw
                        If SystemHalt Then GoTo StartCut
                    Loop
                Case 2
                    Do While Not SAW_IS_MID()
                        If SAW_IS_HIGH() Then Exit Do
                        If Stop_Button(0) Then GoTo RetractSaw
                        If SystemHalt Then GoTo StartCut
                    Loop
                Case 3
                    Do While Not SAW_IS_HIGH()
                        If Stop_Button(0) Then GoTo RetractSaw
                        If SystemHalt Then GoTo StartCut
                    Loop
            End Select
        End If

' Reached after the stroke or on a stop. Extend and the air, oil and miter-dust outputs are
' switched off here.
RetractSaw:
        If RhinoVersion = RV.v245 Then Call TurnOnOutput(DUST)
        Call TurnOffOutput(SAW_EXTEND)
        Call TurnOffOutput(AIR_KNIFE)
        Call TurnOffOutput(OIL_SAW)
        Call TurnOffOutput(DUST_MITER)
        ' Waits for the saw to return down. A stop during this wait stops the oilers and returns
        ' True with the clamp still on.
        Do While Not SAW_IS_DOWN()
            If Stop_Button(0) Then
                Call StopAllOilers()
                Return True
            End If
        Loop
        ' The saw clamp stays on only when OffloaderSystem, bUseUnloader and FabRun.UseUnloader
        ' are all true.
        If Not OffloaderSystem Or Not bUseUnloader Or Not FabRun.UseUnloader Then Call ClampSawOff()
        If RhinoVersion = RV.v245 Then Call TurnOffOutput(DUST)
        Return True

ErrHandler:
        ' An error sets the stop flag, and the function returns its default value, False.
        Stop_Button(0) = True
    End Function

End Class
