' Drives the machine's digital I/O and a few drive commands for the saw, clamps, oilers, dust
' outputs, photo eyes and grippers. Most members either switch outputs through
' TurnOnOutput/TurnOffOutput or call Read_Inputs for a fresh snapshot and then index the shared
' Input_Array. An I/O or axis constant of -1 marks absent hardware, and it is skipped wherever the
' code checks for it. RhinoVersion, bIs3_0, bIsSigma7 and Demo decide which machines run each
' routine, and the Sigma7 members read and write I/O bits through YasControlSigma7 directly. Saw
' routines jog the drive at Saw_Hertz (set by SetSawHertz) and poll SAW_MOTOR_IS_ON before
' cutting, while long steps poll Stop_Button(0) and SystemHalt so an operator stop ends them.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets

Partial Public Class YASKAWA


    ''' <summary>
    ''' Calls Read_Inputs first, so the returned eye state is current rather than a stale entry in
    ''' Input_Array.
    ''' </summary>
    Public Function SawEyeIN() As Boolean
        Dim ReadOK As Boolean = False

        Read_Inputs()
        SawEyeIN = Input_Array(EYE_SAW_IN)

    End Function
    ''' <summary>
    ''' Uses the same fresh-read pattern as SawEyeIN, here for EYE_SAW_OUT.
    ''' </summary>
    Public Function SawEyeOut() As Boolean
        Dim ReadOK As Boolean = False

        Read_Inputs()
        SawEyeOut = Input_Array(EYE_SAW_OUT)

    End Function
    ''' <summary>
    ''' Switches off one oiler output by its index; on the v545 RhinoVersion the call does nothing.
    ''' </summary>
    Public Sub OilPulseOff(ByVal Oiler As Integer)
        If RhinoVersion = RV.v545 = True Then Exit Sub
        TurnOffOutput(Oiler)
    End Sub

    ''' <summary>
    ''' The whole routine is skipped on v545, v214 and v645. OIL_BACK is -1 where there is no back
    ''' oiler, so only that output is guarded.
    ''' </summary>
    Public Sub StopAllOilers()
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v214 _
        Or RhinoVersion = RV.v645 Then Exit Sub

        TurnOffOutput(OIL_TOP)
        TurnOffOutput(OIL_FNT)
        TurnOffOutput(OIL_BTM)
        If OIL_BACK <> -1 Then TurnOffOutput(OIL_BACK)

    End Sub

    ''' <summary>
    ''' Each pulse holds its output on for 0.125 s and then drops it, and it does nothing while
    ''' bPulseOil is False. Top and bottom pulses are skipped on v545, v214 and v645, while front
    ''' and back pulses are skipped only on v545.
    ''' </summary>
    Public Sub PulseTopOil()
        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v214 _
        Or RhinoVersion = RV.v645 Then Exit Sub

        If bPulseOil = False Then Exit Sub
        TurnOnOutput(OIL_TOP)
        Wait(0.125)
        TurnOffOutput(OIL_TOP)
    End Sub

    Public Sub PulseFrontOil()
        If RhinoVersion = RV.v545 Then Exit Sub

        If bPulseOil = False Then Exit Sub
        TurnOnOutput(OIL_FNT)
        Wait(0.125)
        TurnOffOutput(OIL_FNT)
    End Sub

    Public Sub PulseBottomOil()

        If RhinoVersion = RV.v545 Or RhinoVersion = RV.v214 _
       Or RhinoVersion = RV.v645 Then Exit Sub

        If bPulseOil = False Then Exit Sub
        TurnOnOutput(OIL_BTM)
        Wait(0.125)
        TurnOffOutput(OIL_BTM)
    End Sub

    Public Sub PulseBackOil()

        If RhinoVersion = RV.v545 Then Exit Sub

        If bPulseOil = False Then Exit Sub
        TurnOnOutput(OIL_BACK)
        Wait(0.125)
        TurnOffOutput(OIL_BACK)

    End Sub

    ''' <summary>
    ''' On v214 and v645, both stroke axes (mStroke, mStroke2) are first driven to 0.125 through
    ''' Yas1.SMDualMove before any clamp output drops, and Yas1.SAW_OFF runs at the end. Other
    ''' versions only drop the outputs.
    ''' </summary>
    Public Sub AllClampsOff()
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then Yas1.SMDualMove(mStroke, 0.125, mStroke2, 0.125, False, 0, 0, False)
        TurnOffOutput(ROLL_S_OUT)
        TurnOffOutput(ROLL_S_IN)
        TurnOffOutput(ROLL_F_OUT)
        TurnOffOutput(ROLL_F_IN)

        TurnOffOutput(CLAMP_F_IN)
        TurnOffOutput(CLAMP_F_OUT)
        TurnOffOutput(CLAMP_SAW)

        TurnOffOutput(CLAMP_SAW_IN)
        TurnOffOutput(CLAMP_SAW_OUT)

        TurnOffOutput(TENSION_ROLLER_IN)
        TurnOffOutput(TENSION_ROLLER_OUT)

        TurnOffOutput(CLAMP_F_IN_S)
        TurnOffOutput(CLAMP_F_OUT_S)
        If RhinoVersion = RV.v214 Or RhinoVersion = RV.v645 Then Yas1.SAW_OFF()
    End Sub

    ''' <summary>
    ''' Drops the tension roller and roll outputs together. HorizontalClampsOn energizes the same
    ''' six outputs, and unlike the vertical pair neither of them waits afterwards.
    ''' </summary>
    Public Sub HorizontalClampsOff()

        TurnOffOutput(TENSION_ROLLER_IN)
        TurnOffOutput(ROLL_S_OUT)
        TurnOffOutput(ROLL_S_IN)
        TurnOffOutput(ROLL_F_OUT)
        TurnOffOutput(ROLL_F_IN)
        TurnOffOutput(TENSION_ROLLER_OUT)

    End Sub
    Public Sub HorizontalClampsOn()

        TurnOnOutput(TENSION_ROLLER_IN)
        TurnOnOutput(ROLL_S_OUT)
        TurnOnOutput(ROLL_S_IN)
        TurnOnOutput(ROLL_F_OUT)
        TurnOnOutput(ROLL_F_IN)
        TurnOnOutput(TENSION_ROLLER_OUT)

    End Sub
    ''' <summary>
    ''' Energizes the five vertical clamp outputs, then waits 0.25 s so the clamps can close before
    ''' the caller moves on.
    ''' </summary>
    Public Sub VerticalClampsOn()

        TurnOnOutput(CLAMP_SAW_IN)
        TurnOnOutput(CLAMP_SAW_OUT)
        TurnOnOutput(CLAMP_F_OUT)
        TurnOnOutput(CLAMP_F_IN)
        TurnOnOutput(CLAMP_SAW)
        Wait(0.25)

    End Sub

    ''' <summary>
    ''' Also drops CLAMP_F_IN_S and CLAMP_F_OUT_S, which VerticalClampsOn never sets, then waits
    ''' 0.25 s.
    ''' </summary>
    Public Sub VerticalClampsOff()

        TurnOffOutput(CLAMP_SAW_IN)
        TurnOffOutput(CLAMP_SAW_OUT)
        TurnOffOutput(CLAMP_F_OUT)
        TurnOffOutput(CLAMP_F_IN)
        TurnOffOutput(CLAMP_SAW)

        TurnOffOutput(CLAMP_F_IN_S)
        TurnOffOutput(CLAMP_F_OUT_S)
        Wait(0.25)

    End Sub
    Public Sub ConveyorOff()

        TurnOffOutput(CONV_LIFT)

    End Sub
    ''' <summary>
    ''' Raises the conveyor lift and holds for 1 s before returning.
    ''' </summary>
    Public Sub ConveyorOn()

        TurnOnOutput(CONV_LIFT)
        Wait(1.0)

    End Sub


    ''' <summary>
    ''' Returns the SAW_DOWN input from a fresh read; unlike the three height checks below, it does
    ''' not call SMStop.
    ''' </summary>
    Public Function SAW_IS_DOWN() As Boolean
        Dim ScreenOK As Boolean = False

        Read_Inputs()
        SAW_IS_DOWN = Input_Array(SAW_DOWN)

    End Function

    ''' <summary>
    ''' After reading SAW_UP, this calls SMStop(0, False) and discards its result, so every call
    ''' also runs that check; SAW_IS_MID and SAW_IS_LOW do the same.
    ''' </summary>
    Public Function SAW_IS_HIGH() As Boolean

        Dim ReadOK As Boolean = False
        Read_Inputs()
        SAW_IS_HIGH = Input_Array(SAW_UP)
        SMStop(0, False)

    End Function

    Public Function SAW_IS_MID() As Boolean

        Dim ReadOK As Boolean = False
        Read_Inputs()
        SAW_IS_MID = Input_Array(SAW_MID)
        SMStop(0, False)

    End Function

    Public Function SAW_IS_LOW() As Boolean

        Dim ReadOK As Boolean = False
        Read_Inputs()
        SAW_IS_LOW = Input_Array(SAW_LOW)
        SMStop(0, False)

    End Function

    ''' <summary>
    ''' Stops every spindle. WarmUp is passed True by the warm-up routine; the spindles stop the
    ''' same way either way.
    ''' </summary>
    Public Sub AllDrillsOff(Optional ByVal WarmUp As Boolean = False)

        ' Demo skips the drill outputs. Drills 1 to 3 are always stopped, and drill 4 only when
        ' mBackX is not -1.
        If Demo = True Then Exit Sub
        Drill_OFF(1)
        Drill_OFF(2)
        Drill_OFF(3)
        If mBackX <> -1 Then Drill_OFF(4)

    End Sub

    ''' <summary>
    ''' Returns the raw OIL_LOW input after a fresh read; True means that input is set.
    ''' </summary>
    Public Function check_oil() As Boolean
        Dim Oilok As Boolean = False

        Read_Inputs()

        check_oil = Input_Array(OIL_LOW)

    End Function

    ''' <summary>
    ''' Demo leaves the four dust outputs alone, and DustOff mirrors this.
    ''' </summary>
    Public Sub DustOn()
        If Demo = True Then Exit Sub
        TurnOnOutput(DUST)
        TurnOnOutput(DUST_FAB)
        TurnOnOutput(DUST_MITER)
        TurnOnOutput(DUST_BEVEL)

    End Sub
    Public Sub DustOff()
        If Demo = True Then Exit Sub
        TurnOffOutput(DUST)
        TurnOffOutput(DUST_FAB)
        TurnOffOutput(DUST_MITER)
        TurnOffOutput(DUST_BEVEL)

    End Sub

    ''' <summary>
    ''' A Sigma7 setup uses one controller, YasControlSigma7; otherwise both YasControl1 and
    ''' YasControl2 are told to drop every coil. Demo skips the write.
    ''' </summary>
    Public Sub YasWriteTurnAllCoilsOff()
        If Demo = True Then Exit Sub
        If bIsSigma7 Then
            YasControlSigma7.xWriteTurnAllCoilsOff()
        Else
            YasControl1.xWriteTurnAllCoilsOff()
            YasControl2.xWriteTurnAllCoilsOff()
        End If
    End Sub

    ''' <summary>
    ''' Selects base coils on whichever controllers are in use, with the same Sigma7 split as above;
    ''' there is no Demo check here.
    ''' </summary>
    Public Sub YasBaseUseCoils()
        If bIsSigma7 Then
            YasControlSigma7.xBaseUseCoils(True)
        Else
            YasControl1.xBaseUseCoils(True)
            YasControl2.xBaseUseCoils(True)
        End If
    End Sub
    ''' <summary>
    ''' Only bIs3_0 machines read this input; others get False without any read. An exception is
    ''' reported through SafelyDisplayYasError, and the function then returns its default, False.
    ''' </summary>
    Public Function YasIsPressureEstop() As Boolean
        Try
            If Not bIs3_0 Then
                YasIsPressureEstop = False
                Exit Function
            End If
            Dim lBlock As Integer
            Dim lData As Integer
            Dim lBit As Integer
            Dim bPressed As Boolean
            ' Bit 133 gives block Floor(133/32) = 4 and offset 133 Mod 32 = 5. lBlock first holds
            ' the block index and is then overwritten with that block's 32-bit word.
            lData = 133
            lBlock = Math.Floor(lData / 32)
            lBit = lData Mod 32
            lBlock = YasControlSigma7.xReadIOBlock(lBlock)
            ' Masking with 2^5 keeps only that bit, and dividing by 2^5 turns it into 1 or 0, so
            ' bPressed is True exactly when the bit is set.
            bPressed = ((lBlock And CLng(2 ^ lBit)) / (2 ^ lBit)) = 1
            YasIsPressureEstop = bPressed
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
    End Function
    ''' <summary>
    ''' Uses the same bit read as YasIsPressureEstop, but inverted: bit 131 (block 4, offset 3)
    ''' counts as tripped when it is clear. Non-3.0 machines and exceptions give False.
    ''' </summary>
    Public Function YasIsConveyorCurtainTripped() As Boolean
        Try
            If Not bIs3_0 Then
                YasIsConveyorCurtainTripped = False
                Exit Function
            End If
            Dim lBlock As Integer
            Dim lData As Integer
            Dim lBit As Integer
            Dim bTripped As Boolean
            lData = 131
            lBlock = Math.Floor(lData / 32)
            lBit = lData Mod 32
            lBlock = YasControlSigma7.xReadIOBlock(lBlock)
            bTripped = Not (((lBlock And CLng(2 ^ lBit)) / (2 ^ lBit)) = 1)
            YasIsConveyorCurtainTripped = bTripped
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
    End Function
    ''' <summary>
    ''' Bit 143 is block 4, offset 15. Unlike the two checks above, it reads YasControlSigma7 with
    ''' no bIs3_0 gate; a set bit returns True, and an exception returns False after the error is
    ''' shown.
    ''' </summary>
    Public Function YasIs3_0() As Boolean
        Try
            Dim lBlock As Integer
            Dim lData As Integer
            Dim lBit As Integer
            Dim bTripped As Boolean
            lData = 143
            lBlock = Math.Floor(lData / 32)
            lBit = lData Mod 32
            lBlock = YasControlSigma7.xReadIOBlock(lBlock)
            bTripped = ((lBlock And CLng(2 ^ lBit)) / (2 ^ lBit)) = 1
            YasIs3_0 = bTripped
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
    End Function

    ''' <summary>
    ''' Writes the requested state straight to bit 68 at address 0 via xWriteIOeIP; a failure is
    ''' only displayed, never returned.
    ''' </summary>
    Public Sub YasSetUpcutSaw(state As Boolean)
        Try
            YasControlSigma7.xWriteIOeIP(0, 68, state)
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
    End Sub
    ''' <summary>
    ''' Encodes a timer choice in two output bits, 64 as the low bit and 65 as the high bit. Both
    ''' 0-3 and the codes 7, 9, 11 and 13 from YasReadEstopTimerValue are accepted, so a read value
    ''' can be written back unchanged; for example, 9 (or 1) sets 64 on and 65 off. Any other value
    ''' writes nothing.
    ''' </summary>
    Public Sub YasSetEStopTimer(value As Integer)
        Try
            Select Case value
                Case 0, 7
                    YasControlSigma7.xWriteIOeIP(0, 64, False)
                    YasControlSigma7.xWriteIOeIP(0, 65, False)
                Case 1, 9
                    YasControlSigma7.xWriteIOeIP(0, 64, True)
                    YasControlSigma7.xWriteIOeIP(0, 65, False)
                Case 2, 11
                    YasControlSigma7.xWriteIOeIP(0, 64, False)
                    YasControlSigma7.xWriteIOeIP(0, 65, True)
                Case 3, 13
                    YasControlSigma7.xWriteIOeIP(0, 64, True)
                    YasControlSigma7.xWriteIOeIP(0, 65, True)
            End Select
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
        End Try
    End Sub
    ''' <summary>
    ''' Reads bits 129 and 130 from one block: 129 is block 4, offset 1, and offset 2 is tested as
    ''' the second status. The pair maps to 7, 9, 11 or 13, the second code of each case in
    ''' YasSetEStopTimer; for example, offset 1 set and offset 2 clear returns 9. Returns -1 when
    ''' bIs3_0 is False or on an exception.
    ''' </summary>
    Public Function YasReadEstopTimerValue() As Integer
        Try
            If Not bIs3_0 Then
                Return -1
            End If
            Dim lBlock1 As Integer
            Dim lData1 As Integer
            Dim lBit1 As Integer
            Dim status1 As Boolean
            Dim status2 As Boolean
            lData1 = 129
            lBlock1 = Math.Floor(lData1 / 32)
            lBit1 = lData1 Mod 32
            lBlock1 = YasControlSigma7.xReadIOBlock(lBlock1)
            status1 = ((lBlock1 And CLng(2 ^ lBit1)) / (2 ^ lBit1)) = 1
            status2 = ((lBlock1 And CLng(2 ^ (lBit1 + 1))) / (2 ^ (lBit1 + 1))) = 1
            If status1 = False And status2 = False Then
                Return 7
            ElseIf status1 = True And status2 = False Then
                Return 9
            ElseIf status1 = False And status2 = True Then
                Return 11
            ElseIf status1 = True And status2 = True Then
                Return 13
            End If
            Return -1
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayYasError("Line: " & line & " - " & ex.Message, -1)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' The listed linear axes go to 1/8 with SMMove, mMiter goes to 90 (180/2), and mPusher,
    ''' mBevelDrive and mBevel stay where they are. Any other axis goes to 1/8 through
    ''' Y_UnattendedMove. Because the cases are variables, the first matching case wins.
    ''' </summary>
    Public Sub ParkMotor(ByVal Motor As Integer)

        Select Case Motor
            'these motors move at true inches rather than index values
            Case mTZ, mBZ, mFX, mBackX, mStroke, mStroke2, mBevelStroke, _
                mRoller1, mRoller2, mRoller3, mRoller4
                SMMove(1 / 8, Motor, False, False, 0, False, False, 0)

            Case mMiter
                SMMove(180 / 2, Motor, False, False, 0, False, False, 0)

            Case mPusher, mBevelDrive, mBevel
                Exit Sub

            Case Else
                Y_UnattendedMove(Motor, 1 / 8, 0)

        End Select
    End Sub

    ''' <summary>
    ''' Only the listed RhinoVersion values and 3.0 machines restart the drive here; on any other
    ''' machine it returns True without touching it. A caught exception is shown, and the function
    ''' returns its default, False.
    ''' </summary>
    Public Function TurnOnVSaw(Optional ByVal bCheckVelocity As Boolean = True) As Boolean
        Try
            If RhinoVersion = RV.v1350 Or _
            RhinoVersion = RV.v1650 Or _
            RhinoVersion = RV.v545_2 Or _
            RhinoVersion = RV.v145_Sigma7 Or _
            bIs3_0 = True Then
                ' Each pass cycles the servo off and on, clears the jog trigger, commands zero,
                ' waits 0.25 s and then jogs at Saw_Hertz.
                Do
                    YasServoON(SAW_MOTOR, False)
                    Wait(0.125)
                    YasServoON(SAW_MOTOR, True)
                    YasTriggerJog(SAW_MOTOR, False)
                    SMJog(SAW_MOTOR, 0, 0)
                    Wait(0.25)
                    SMJog(SAW_MOTOR, Saw_Hertz, 0)
                    ' Attempt is declared inside the loop, so a retry counts from 0 again. Polling
                    ' every 0.25 s, the 22nd check times out, after 21 waits or about 5.25 s.
                    Dim Attempt As Integer = 0
                    ' Passing False skips the speed wait, so a True result then means only that
                    ' the start commands were sent.
                    If bCheckVelocity Then
                        While Not SAW_MOTOR_IS_ON()
                            If Attempt > 20 Then
                                ' A yes jumps to the next Do pass and reruns the whole start
                                ' sequence. A no closes any open frmOPTMSG and returns False.
                                If EstopRetry("VERTICAL SAW DRIVE TIME OUT, WOULD YOU LIKE TO TRY AGAIN?") Then Continue Do
                                If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing

                                Return False
                            End If
                            Wait(0.25)
                            Attempt += 1
                        End While
                    End If

                    Exit Do
                Loop
            End If

            Return True
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Function


    ''' <summary>
    ''' The saw jog trigger is cleared only on 3.0 machines, machines with mBevel configured, or
    ''' v145_Sigma7. With mBevel configured, the bevel drive also stops, mBevelStroke is brought
    ''' down to 1/8 if it stands above that, and mBevel moves to 180.
    ''' </summary>
    Public Sub TurnOffSaw()

        If bIs3_0 = True Or mBevel <> -1 Or RhinoVersion = RV.v145_Sigma7 Then YasTriggerJog(SAW_MOTOR, False)
        If mBevel <> -1 Then
            YasTriggerJog(mBevelDrive, False)
            SMJog(mBevelDrive, 0, 0)
            If SMPosition(mBevelStroke, False) > 1 / 8 Then SMMove(1 / 8, mBevelStroke, False, False, 0, False, False, 0)
            Y_UnattendedMove(mBevel, 180, 0) ' move to last position
        End If

    End Sub
    ''' <summary>
    ''' DropData holds, in order, the drop length, material, grade, waste-drop amount and the axis
    ''' index to move. CDbl and CInt parse them, so a non-numeric entry throws and is reported by
    ''' the Catch.
    ''' </summary>
    Public Function ManageDropMultiThread(DropData As List(Of String))
        Try
            Dim dLength As Double = CDbl(DropData(0))
            Dim sMaterial = DropData(1)
            Dim sGrade = DropData(2)
            Dim WasteDrop = CDbl(DropData(3))
            Dim DropAxis = CInt(DropData(4))


' A halt after storing restarts from here, so clamps are released again and the store and eject
' decisions are remade.
Drop:
            AllClampsOff()
            ' A SystemHalt raised during the usable-drop check is cleared so the sequence carries
            ' on.
            Dim bStoreDrop As Boolean = CheckForUsableDropNewRacks(dLength, 1, sMaterial, sGrade)
            If SystemHalt Then SystemHalt = False
            Dim bEjectDrop As Boolean
            ' A test run with bSkipEjectDrop clears the shared bAskToEjectDrop flag, which stays
            ' False for later calls.
            If TestSettings.bTestRun AndAlso TestSettings.bSkipEjectDrop Then
                bAskToEjectDrop = False
                bEjectDrop = False
            End If
            ' With no question to ask, the drop is ejected. Otherwise a real run ejects only on a
            ' yes from OptYesNo, and a test run keeps the drop.
            If bAskToEjectDrop = False Then
                bEjectDrop = True
            Else
                bEjectDrop = False
                If dLength > Backup Or bAskToEjectDrop Then
                    If Not TestSettings.bTestRun Then
                        If OptYesNo("EJECT " & sMaterial & " DROP?", False) Then
                            bEjectDrop = True
                        End If
                    End If
                ElseIf bHasMiter AndAlso dLength < 7 Then
                    bEjectDrop = False
                Else
                    bEjectDrop = True
                End If
            End If
            ' A usable drop is recorded in the racks whether or not it is ejected.
            If bStoreDrop Then
                StoreDropNewRacks(dLength, 1, sMaterial, sGrade)
            End If
190:        SystemHalt = False
            ' An operator stop ends the routine here; a halt clears the flag and redoes everything
            ' from Drop.
            If Stop_Button(0) Then Exit Function
            If SystemHalt Then SystemHalt = False : GoTo Drop
            If bEjectDrop = True Then
                ' Ejecting moves the drop axis to 0.25 past its minimum at its homing speed. A
                ' halt during the move returns to label 190, which clears SystemHalt and rechecks
                ' the stop before moving again.
                SMMove(MinDim(DropAxis) + 0.25, DropAxis, False, False, Home_Velocity(DropAxis), False, False, 0)
                If Stop_Button(0) Then Exit Function
                If SystemHalt Then SystemHalt = False : GoTo 190
            End If
            Dim dNewPos As Double = Backup
            ' The backup target is WasteDrop added to Backup. For example, with Backup 10 and
            ' WasteDrop 2, an axis at 4 moves to 12 at dBackupVelocity, while an axis at or past
            ' 10 stays put.
            dNewPos = WasteDrop + Backup
            If SMPosition(DropAxis, False) < Backup Then Y_UnattendedMove(DropAxis, CSng(dNewPos), dBackupVelocity)
            If Stop_Button(0) Then Return False
            ' A halt here also returns to 190, repeating the eject move (when one was chosen) and
            ' then the backup.
            If SystemHalt Then SystemHalt = False : GoTo 190
        Catch ex As Exception
            Dim st As New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Function

    ''' <summary>
    ''' Names positions in a motion status word read back from a drive, numbered consecutively from
    ''' 0.
    ''' </summary>
    Private Enum eeReadMotionStatusFeedback As Integer
        vob_AxisEnabled = 0
        vob_Moving = 1
        vob_HomeRequired = 2
        vob_HomingBusy = 3
        vob_AbsoluteEncoderResetRequired = 4
        vob_AbsoluteEncoderResetComplete = 5
        vob_Estopped = 6
        vob_AxisError = 7
        vob_HomingComplete = 8
        vob_Movecompleted = 9
        vob_InterpolatedMoveComplete = 10
        vob_DirectionBitWriteComplete = 11
        vob_DirectionBitWriteError = 12
    End Enum

    ''' <summary>
    ''' Names positions in the command word written to a drive; vib_GAP20 fills position 20 so the
    ''' members after it keep 21 to 23.
    ''' </summary>
    Private Enum eeWriteBitsOffset As Integer
        vib_EnableAxis = 0
        vib_TriggerMoveAbsolute = 1
        vib_TriggerMoveRelative = 2
        vib_TriggerHome = 3
        vib_TriggerSetOrigin = 4
        vib_TriggerStop = 5
        vib_TriggerResetAbsEncoder = 6
        vib_InvertDirection = 7
        vib_ClearPathQueue = 8
        vib_AddPathLine = 9
        vib_AddPathArc = 10
        vib_TriggerPathQueue = 11
        vib_TriggerJog = 12
        vib_TriggerQueueLoad = 13
        vib_TriggerTorqueMode = 14
        vib_TriggerWriteDriveParameters = 15
        vib_ConveyorEnable = 16
        vib_ConveyorContinueButton = 17
        vib_ConveyorIgnoreRoller = 18
        vib_TriggerFindOtherEnd = 19
        vib_GAP20 = 20
        vib_SetPusherOpenLoop = 21
        vib_SetPusherHomeToIndex = 22
        vib_PauseBetweenInterpolatedMoves = 23
    End Enum


    ''' <summary>
    ''' Stops the saw: a saw started by its TURN_ON_SAW output (RunUpcutSaw) has the output
    ''' dropped, and a drive saw is stopped by TurnOffSaw.
    ''' </summary>
    Public Sub SAW_OFF()
        If TURN_ON_SAW <> -1 Then TurnOffOutput(TURN_ON_SAW)
        ' TurnOffSaw runs in every case, and its own machine checks decide what, if anything, it
        ' stops.
        TurnOffSaw()
    End Sub

    ''' <summary>
    ''' Sets the saw and bevel drive frequencies from their RPM settings (two-pole motors:
    ''' 60 RPM per hertz, so 3000 RPM gives 50 Hz).
    ''' </summary>
    Public Sub SetSawHertz()
        Saw_Hertz = SawRPM / 60
        Bevel_Hertz = BevelRPM / 60
    End Sub

    ''' <summary>
    ''' Checks the saw is at speed before a cut pass, waiting up to about 5 s. Returns "OK", or
    ''' after the operator's answer "RETRY" or "EXIT".
    ''' </summary>
    Public Function CheckSawRPM() As String
        Dim Attempt As Integer = 0
        ' Demo and test runs skip the speed check entirely.
        If Demo Or TestSettings.bTestRun Then Return "OK"
        Do While Not SAW_MOTOR_IS_ON()
            ' Each poll checks SMStop and the stop button first, so an operator stop ends the wait
            ' with EXIT at once.
            If SMStop(0, False) Or Stop_Button(0) Then Return "EXIT"
            ' Uses the same count as TurnOnVSaw, so the 22nd check times out; only the EXIT path
            ' closes frmOPTMSG here.
            If Attempt > 20 Then
                If EstopRetry("SAW DRIVE TIME OUT, WOULD YOU LIKE TO TRY AGAIN?") Then Return "RETRY"
                If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
                Return "EXIT"
            End If
            Wait(0.25)
            Attempt += 1
        Loop
        Return "OK"
    End Function

    ''' <summary>
    ''' Before the pusher or gripper homes, every photo eye must be clear of material. While one is
    ''' blocked the operator is asked to clear it; declining raises a stop.
    ''' </summary>
    Public Sub CheckAllEyes()
        ' Demo runs skip the eye check.
        If Demo Then Exit Sub
        Do
            Read_Inputs()
            ' An eye set to -1 is absent and never counts as blocked; the loop ends as soon as no
            ' configured eye reads blocked.
            If Not ((EYE_FAB_IN <> -1 AndAlso Input_Array(EYE_FAB_IN)) OrElse (EYE_FAB_OUT <> -1 AndAlso Input_Array(EYE_FAB_OUT)) OrElse _
                    (EYE_SAW_IN <> -1 AndAlso Input_Array(EYE_SAW_IN)) OrElse (EYE_SAW_OUT <> -1 AndAlso Input_Array(EYE_SAW_OUT))) Then Exit Do
            If Not EstopRetry("MATERIAL IS BLOCKING A PHOTO EYE. REMOVE IT AND TRY AGAIN?") Then
                ' Setting Stop_Button(0) raises the stop that other routines poll; frmOPTMSG is
                ' closed after the loop on both exits.
                Stop_Button(0) = True
                Exit Do
            End If
        Loop
        If Not frmOPTMSG Is Nothing Then frmOPTMSG.Dispose() : frmOPTMSG = Nothing
    End Sub

    ''' <summary>
    ''' Forgets the last photo eye readings, so the next part is judged on fresh reads.
    ''' </summary>
    Public Sub ClearAllEyes()
        ' Only the cached entries change; the next Read_Inputs replaces them with live values. The
        ' -1 checks keep absent eyes from indexing Input_Array at -1.
        If EYE_FAB_IN <> -1 Then Input_Array(EYE_FAB_IN) = False
        If EYE_FAB_OUT <> -1 Then Input_Array(EYE_FAB_OUT) = False
        If EYE_SAW_IN <> -1 Then Input_Array(EYE_SAW_IN) = False
        If EYE_SAW_OUT <> -1 Then Input_Array(EYE_SAW_OUT) = False
    End Sub

    ''' <summary>
    ''' Cuts with the dual saws: SawSelect 1 saw 1 (mStroke, SAW_MOTOR), 2 saw 2 (mStroke2,
    ''' SAW_MOTOR2), 3 both together. Each stroke feeds to 0.06 inside its maximum and returns to
    ''' RetractHeight. -1 takes the miter saw's defaults: retract 0.65, feed StrokeSpeed(0).
    ''' </summary>
    Public Function RunDualSaw(ByVal SawSelect As Integer, Optional ByVal RetractHeight As Single = -1, Optional ByVal StrokeFeed As Single = -1) As Boolean
        ' Errors jump to ErrorHandler, which drops the dust and saw oil outputs so neither is left
        ' on after a failure.
        On Error GoTo ErrorHandler
        Dim StrokeA As Integer = -1
        Dim StrokeB As Integer = -1
        If Demo Then Return True
        If RetractHeight = -1 Then RetractHeight = 0.65
        If StrokeFeed = -1 Then StrokeFeed = StrokeSpeed(0)
        ' SawSelect 1 leaves StrokeB at -1, 2 leaves StrokeA at -1, and 3 or any other value keeps
        ' both. Each active stroke's saw drive is jogged at Saw_Hertz before the speed check.
        If SawSelect <> 2 Then StrokeA = mStroke
        If SawSelect <> 1 Then StrokeB = mStroke2
        If StrokeA <> -1 AndAlso SAW_MOTOR <> -1 Then SMJog(SAW_MOTOR, Saw_Hertz, 0)
        If StrokeB <> -1 AndAlso SAW_MOTOR2 <> -1 Then SMJog(SAW_MOTOR2, Saw_Hertz, 0)
        If Not TestSettings.bTestRun AndAlso CheckSawRPM() <> "OK" Then Return False
        TurnOnOutput(DUST)
        If FabRun.Oil Then TurnOnOutput(OIL_SAW)
        ' For example, a MaxDim of 8 gives a feed target of 7.94. The first target always comes
        ' from MaxDim(mStroke), and the second is 0 when StrokeB is unused. A failed feed turns
        ' off dust and oil and returns False without retracting.
        If Not SMDualMove(StrokeA, MaxDim(mStroke) - 0.06, StrokeB, If(StrokeB = -1, 0, MaxDim(StrokeB) - 0.06), False, StrokeFeed, StrokeFeed) Then
            TurnOffOutput(DUST)
            TurnOffOutput(OIL_SAW)
            Return False
        End If
        ' The retract result is not checked. Oil and dust go off afterwards, and a stop or halt
        ' raised during the cut still makes the result False.
        SMDualMove(StrokeA, RetractHeight, StrokeB, RetractHeight)
        TurnOffOutput(OIL_SAW)
        TurnOffOutput(DUST)
        If Stop_Button(0) Or SystemHalt Then Return False
        Return True
ErrorHandler:
        TurnOffOutput(DUST)
        TurnOffOutput(OIL_SAW)
        ' The error is shown against mStroke whichever saw was selected.
        SafelyDisplayYasError(Err.Description, mStroke)
        Return False
    End Function

    Public Sub Turn_On_GripperVClamp()
        TurnOnOutput(GRIPPER_V_CLAMP)
    End Sub

    Public Sub Turn_Off_GripperHClamp()
        TurnOffOutput(GRIPPER_H_CLAMP)
    End Sub

    Public Sub Turn_Off_GripperVClamp()
        TurnOffOutput(GRIPPER_V_CLAMP)
    End Sub

    ''' <summary>
    ''' Clamps the part with the horizontal gripper clamp. With WaitForClamp it waits up to 2 s
    ''' for GRIPPER_H_EXTENDED to drop (the clamp closed on the part).
    ''' </summary>
    Public Sub Turn_On_GripperHClamp(Optional ByVal WaitForClamp As Boolean = False)
        TurnOnOutput(GRIPPER_H_CLAMP)
        If Not WaitForClamp Or Demo Or GRIPPER_H_EXTENDED = -1 Then Exit Sub
        ' Polls every 0.05 s. The loop also ends on a stop, a halt or after 2 s, and the caller is
        ' not told which one ended it.
        Dim swWait As Stopwatch = Stopwatch.StartNew
        Do
            Read_Inputs()
            If Not Input_Array(GRIPPER_H_EXTENDED) Then Exit Do
            If Stop_Button(0) Or SystemHalt Or swWait.Elapsed.TotalSeconds > 2 Then Exit Do
            Wait(0.05)
        Loop
    End Sub

    ''' <summary>
    ''' The horizontal gripper clamp holds while the gripper homes.
    ''' </summary>
    Public Sub Turn_On_GripperHClampHoming()
        ' Sets the same output as Turn_On_GripperHClamp but never waits on GRIPPER_H_EXTENDED.
        TurnOnOutput(GRIPPER_H_CLAMP)
    End Sub

    Public Sub Turn_Off_AllGripperClamps()
        TurnOffOutput(GRIPPER_V_CLAMP)
        TurnOffOutput(GRIPPER_H_CLAMP)
    End Sub

    ''' <summary>
    ''' On the 1250-type machines the bottom drill is parked clear (ParkDrills "BOTTOM") before the
    ''' back drill works, unless it already stands in its load position.
    ''' </summary>
    Public Sub ParkBottomOn1250()
        ' An mBZ of -1 ends the call before any position check.
        If mBZ = -1 Then Exit Sub
        If Not IsInLoadPosition("BOTTOM") Then ParkDrills("BOTTOM")
    End Sub
End Class
