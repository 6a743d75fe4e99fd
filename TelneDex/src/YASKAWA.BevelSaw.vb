' Runs one bevel-saw cut through the YASKAWA motion calls and reads the two fab photo-eyes.
' RunBevelSaw prepares the outputs, brings the bevel drive up to speed, feeds the stroke axis into
' the cut, may swing the bevel axis away on cuts near its travel ends, and then retracts. The
' shared SystemHalt flag sends control back to Restart, while Stop_Button aborts the cut with
' False. Any runtime error jumps to ErrHand, which shuts off dust and oil and shows the drive
' error. FabEyeIn and FabEyeOUT refresh Input_Array through Read_Inputs before reading their eye.
Imports System.Threading
Imports C1.C1Excel
Imports System.ComponentModel
Imports System.Math
Imports Google.Apis.Sheets.v4.Data

Partial Public Class YASKAWA




    ''' <summary>
    ''' Returns True after a finished cut or at once in Demo mode, and False on stop, refused
    ''' timeout retry or error. The RetractPosition argument is always overwritten, and
    ''' StrokePosition is replaced when the part height is known.
    ''' </summary>
    Public Function RunBevelSaw(Optional TorqueLimit As Double = 300,
                                Optional StrokePosition As Double = 20,
                                Optional RPM As Double = 3000,
                                Optional RetractPosition As Single = 0.65,
                                Optional BevelFeed As Single = 0.75,
                                Optional Oil As Boolean = True,
                                Optional Angle As Double = 45,
                                Optional isTrim As Boolean = False) As Boolean
        On Error GoTo ErrHand
        ' Declared above Restart, so the count carries across restarts and is zeroed only when the
        ' drive is started from rest.
        Dim FailsafeCount As Integer

' Every SystemHalt check after a motion jumps back here, so the whole setup runs again.
Restart:
        If Demo = True Then
            Return True
        End If
        If bTurnOffDrillsWhenCutting = True Then
            AllDrillsOff()
        End If
        If Stop_Button(0) = True Then
            Return False
        End If
        If SystemHalt = True Then
            ' On a halt, clamps are reset and the bevel angle is re-applied before the stroke
            ' moves again.
            ResetClamps()
            SystemHalt = False
            SMBevelAngleMove(Angle)
        End If
        YasTriggerJog(SAW_MOTOR, False)
        ' Parks the stroke axis just past its minimum (MinDim + 0.125) before the saw spins up.
        SMMove(MinDim(mStroke) + 0.125, mStroke)
        If Stop_Button(0) = True Then Return False
        If SystemHalt = True Then GoTo Restart

        If Oil = True Then TurnOnOutput(OIL_Bevel)
        If bIs3_0 = False Then YasSetTorque(mBevelDrive, TorqueLimit)

        My.Application.DoEvents()
        'turn on motor
        If Abs(YasReadVelocity(mBevelDrive)) < 0.05 And TestSettings.bTestRun = False Then
            YasServoON(mBevelDrive, True)
            Wait(0.125)
            SMJog(mBevelDrive, 0)
            Wait(0.25)
            If bIs3_0 = True Then
                SMJog(mBevelDrive, Bevel_Hertz)
            Else
                SMJog(mBevelDrive, RPM / 60)
            End If
            FailsafeCount = 0
        End If

        ' A feed of 0 becomes 0.75 here, so the later clamp to 1 only catches negative or over-3
        ' values.
        If BevelFeed = 0 Then BevelFeed = 0.75
        'turn on dust
        If dDustSawTime > 0 Or DUST_MITER <> -1 Then TurnOnOutput(DUST_MITER)
        TurnOnOutput(DUST)
        TurnOnOutput(DUST_BEVEL)
        TurnOnOutput(YELLOW_LIGHT)

        If Oil = True Then TurnOnOutput(OIL_Bevel)
        'moving stroke
        RetractPosition = MaxDim(mBevelStroke) - 0.1


        'MASTER_POSITION(0) = position of Pullback(what we need to minimize
        If FabRun.PartDepth < 1 Then
            PreBevelPosition = ToolIndex(mBevelStroke) - (BevelDia / 2) - 10 - PreSawOffset
        Else
            PreBevelPosition = ToolIndex(mBevelStroke) - (BevelDia / 2) - (FabRun.PartDepth) - PreSawOffset - 0.25
        End If
        ' Replaces the MaxDim-based value, so the final retract also returns to this pre-cut
        ' position.
        RetractPosition = PreBevelPosition 'Option
        SMMove(RetractPosition, mBevelStroke, , , , , , )


        If Stop_Button(0) = True Then Return False
        If SystemHalt = True Then GoTo Restart

        If bIs3_0 = True Then
            ' Polls every 0.25 s until velocity is within 1 of target. After 21 waits (about 5.25
            ' s) the operator is asked: yes restarts, no disposes the message form and returns
            ' False.
            Do While (Abs(Yas1.YasReadVelocity(mBevelDrive) - Bevel_Hertz) > 1)
                If FailsafeCount > 20 Then
                    If EstopRetry("BEVEL SAW DRIVE TIME OUT, WOULD YOU LIKE TO TRY AGAIN?") = True Then GoTo Restart
                    If frmOPTMSG IsNot Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    Return False
                Else
                    Wait(0.25)
                    FailsafeCount += 1
                End If
            Loop
        Else
            Do While (Abs(YasReadVelocity(mBevelDrive) - (RPM / 60)) > 1)
                If FailsafeCount > 20 Then
                    If EstopRetry("BEVEL SAW DRIVE TIME OUT, WOULD YOU LIKE TO TRY AGAIN?") = True Then GoTo Restart
                    If frmOPTMSG IsNot Nothing Then
                        frmOPTMSG.Dispose()
                        frmOPTMSG = Nothing
                    End If
                    Return False
                Else
                    Wait(0.25)
                    FailsafeCount += 1
                End If
            Loop
        End If

        ' Out-of-range feeds (zero or less, or above 3) fall back to 1.
        If BevelFeed <= 0 Or BevelFeed > 3 Then BevelFeed = 1
        If FabRun.PartHeight > 0.1 Then
            ' Stroke depth comes from the current bevel position and the part height.
            StrokePosition = GetBevelStrokePos(SMPosition(mBevel), FabRun.PartHeight)
        End If
        If StrokePosition > ToolIndex(mBevelStroke) Then StrokePosition = ToolIndex(mBevelStroke)

        ' A target more than 6 below ToolIndex is set to ToolIndex, not to ToolIndex - 6. For
        ' example, with ToolIndex 30, a target of 22 becomes 30.
        If StrokePosition < ToolIndex(mBevelStroke) - 6 Then StrokePosition = ToolIndex(mBevelStroke)

        SMMove(StrokePosition, mBevelStroke, , , BevelFeed, , , )

        If Stop_Button(0) = True Then Return False
        If SystemHalt = True Then GoTo Restart

        'backing off from cut
        Dim backup As Double = 10.9
        Dim StartPos As Double = YasReadPosition(mBevel)
        ' A lead trim over 4 cancels the trim back-off. On the Fab6FabJob screen the value comes
        ' from the first row of Patterns.
        If isTrim = True Then
            If CurScreen = ShowScreenTypes.Fab6FabJob Then
                Dim loTable As DataView = GetDataView("SELECT * FROM Patterns", DataDB)
                If NullCheckNum(loTable(0).Item("LeadTrim"), 0) > 4 Then
                    isTrim = False
                End If
            Else
                If FabRun.LeadTrim > 4 Then
                    isTrim = False
                End If
            End If
        End If
        If bIs3_0 = False Then
            ' Feed direction picks which end of bevel travel needs clearing. An axis near the high
            ' end is turned to 295, or 5 below StartPos (290 becomes 285). Near the low end it
            ' goes to 65, or 5 above StartPos.
            If FEED_LEFT_TO_RIGHT = True Then
                If isTrim = True AndAlso YasReadPosition(mBevel) > 180 And YasReadPosition(mBevel) > 295 Then
                    SMMove(backup, mBevelStroke, , , , , , )
                    ' Exit Function here returns the default False without switching off dust, oil
                    ' or the light.
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                    SMMove(295, mBevel, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                ElseIf isTrim = True AndAlso YasReadPosition(mBevel) > 275 And YasReadPosition(mBevel) <= 295 Then
                    SMMove(backup, mBevelStroke, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                    SMMove(StartPos - 5, mBevel, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                End If
            Else
                If isTrim = True AndAlso YasReadPosition(mBevel) < 65 Then
                    SMMove(backup, mBevelStroke, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                    SMMove(65, mBevel, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                ElseIf isTrim = True AndAlso YasReadPosition(mBevel) >= 65 And YasReadPosition(mBevel) < 85 Then
                    SMMove(backup, mBevelStroke, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                    SMMove(StartPos + 5, mBevel, , , , , , )
                    If Stop_Button(0) = True Then Exit Function
                    If SystemHalt = True Then GoTo Restart
                End If
            End If
        End If
        ' On the Manual and Fab6FabJob screens, with MASTER_POSITION(0) under 3, the same high-end
        ' back-off runs whatever isTrim or the feed direction is.
        If MASTER_POSITION(0) < 3 And (CurScreen = ShowScreenTypes.Manual Or CurScreen = ShowScreenTypes.Fab6FabJob) Then
            If StartPos > 295 Then
                SMMove(backup, mBevelStroke, , , , , , )
                If Stop_Button(0) = True Then Exit Function
                If SystemHalt = True Then GoTo Restart
                SMMove(295, mBevel, , , , , , )
                If Stop_Button(0) = True Then Exit Function
                If SystemHalt = True Then GoTo Restart
            ElseIf StartPos <= 295 And StartPos > 275 Then
                SMMove(backup, mBevelStroke, , , , , , )
                If Stop_Button(0) = True Then Exit Function
                If SystemHalt = True Then GoTo Restart
                SMMove(StartPos - 5, mBevel, , , , , , )
                If Stop_Button(0) = True Then Exit Function
                If SystemHalt = True Then GoTo Restart
            End If
        End If
        ' Retracts faster than the axis defaults, with velocity +5 and acceleration +20.
        SMMove(RetractPosition, mBevelStroke, , , Vel(mBevelStroke) + 5, , , accel(mBevelStroke) + 20)


        If Stop_Button(0) = True Then Return False
        ' A halt during the retract only resets clamps, because the cut is already done.
        If SystemHalt = True Then
            ResetClamps()
            SystemHalt = False
        End If

        ' With a dust run-on time, the miter and bevel dust stay on. swDustSaw is restarted so
        ' their run-on is timed from the end of this cut.
        If dDustSawTime = 0 Then
            TurnOffOutput(DUST_MITER)
            TurnOffOutput(DUST_BEVEL)
        End If
        TurnOffOutput(OIL_Bevel)
        TurnOffOutput(YELLOW_LIGHT)

        swDustSaw.Restart()
        Return True
' Error path: turns off dust and oil and reports the error against the bevel axis.
ErrHand:
        TurnOffOutput(DUST)
        TurnOffOutput(DUST_MITER)
        TurnOffOutput(DUST_BEVEL)
        TurnOffOutput(OIL_SAW)
        StopAllOilers()
        SafelyDisplayYasError(Err.Description, mBevel)
        Return False

    End Function

    ''' <summary>
    ''' Machines without drills use the saw eye instead of the fab eye.
    ''' </summary>
    Function FabEyeIn() As Boolean
        If bHasDrills = False Then
            Return SawEyeIN()
        End If
        FabEyeIn = False
        Read_Inputs()
        FabEyeIn = Input_Array(EYE_FAB_IN)
    End Function
    ''' <summary>
    ''' Refreshes the inputs so the read is current, not a stale Input_Array value.
    ''' </summary>
    Function FabEyeOUT() As Boolean
        FabEyeOUT = False
        Read_Inputs()
        FabEyeOUT = Input_Array(EYE_FAB_OUT)
    End Function
End Class
