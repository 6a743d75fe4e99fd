' Checks whether the drill axes sit at fixed offsets from their travel limits, and drives those
' axes to park offsets. IsInLoadPosition only reads positions through SMPosition and compares them
' with MinDim or MaxDim plus or minus 1/8. ParkDrills issues moves through SMMove, SMDualMove,
' SMMoveAxisToHomePosition and Y_UnattendedMove. Both rely on shared motor index fields, where the
' code treats -1 as an axis that is not fitted, and on bHasSharedFrontDrill, under which an X axis
' is checked against or driven to 3 instead of a limit offset. ParkDrills polls Stop_Button(0) and
' SystemHalt between moves: a stop ends the sub, and a halt restarts its sequence.
Imports C1.C1Excel
Imports TelneDex.modFenveTra
Imports System.Linq.Enumerable
Partial Public Class YASKAWA

#Region "Moves"

    ''' <summary>
    ''' Checks the coordinates of the specified motor against its load position
    ''' </summary>
    ''' <param name="Motor">Can take any defined Motor. If nothing is specified, it checks all motors defined in Motor.Ini</param>
    ''' <returns>Boolean</returns>
    ''' <remarks>No movement. Just reading motor coordinates.</remarks>
    Public Function IsInLoadPosition(Optional ByVal Motor As String = "") As Boolean
        ' "BACK" and any name not listed here reach End Function without a Return, so the function
        ' yields False, the Boolean default.
        Select Case Motor
            Case "TOP" 'Only Checks TOP Drill X and Z axis, and Y axis at .75 when there is one
                ' Positions are compared with exact equality, and 1/8 is floating division, so
                ' with MinDim 0 the Z target is 0.125 and with MaxDim 24 the X target is 23.875.
                ' AndAlso stops at the first failing axis, so later axes are not read.
                If SMPosition(mTZ, False) = MinDim(mTZ) + 1 / 8 _
                    AndAlso SMPosition(mTX, False) = MaxDim(mTX) - 1 / 8 Then
                    ' Y is checked only when the top drill has a Y axis, and it must read exactly
                    ' 0.75, whatever its limits are.
                    If Not mTY = -1 Then
                        If SMPosition(mTY, False) = 3 / 4 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Case "FRONT" 'Only Checks FRONT Drill X and Z axis, and Y axis when there is one
                ' With a shared front drill, front X only needs to be within 0.1 of 3, so any
                ' reading strictly between 2.9 and 3.1 passes: for example, 3.05 passes and 3.1
                ' fails.
                If bHasSharedFrontDrill Then
                    If SMPosition(mFZ, False) = MinDim(mFZ) + 1 / 8 _
                       AndAlso Math.Abs(SMPosition(mFX, False) - 3) < 0.1 Then
                        If Not mFY = -1 Then
                            If SMPosition(mFY, False) = MinDim(mFY) + 1 / 8 Then
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            Return True
                        End If
                    Else
                        Return False
                    End If
                Else
                    ' Without a shared drill, front X and front Y must each read exactly 1/8 above
                    ' their minimum.
                    If SMPosition(mFZ, False) = MinDim(mFZ) + 1 / 8 _
                        AndAlso SMPosition(mFX, False) = MinDim(mFX) + 1 / 8 Then
                        If Not mFY = -1 Then
                            If SMPosition(mFY, False) = MinDim(mFY) + 1 / 8 Then
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            Return True
                        End If
                    Else
                        Return False
                    End If
                End If

            ' The bottom drill mirrors the top: every checked axis must read 1/8 below its
            ' maximum, so MaxDim 10 gives 9.875.
            Case "BOTTOM" 'Only Checks Bottom Drill X and Z axis -.125, and Y axis when there is one
                If SMPosition(mBX, False) = MaxDim(mBX) - 1 / 8 _
                    AndAlso SMPosition(mBZ, False) = MaxDim(mBZ) - 1 / 8 Then
                    If Not mBY = -1 Then
                        If SMPosition(mBY, False) = MaxDim(mBY) - 1 / 8 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Case "BACK"
            Case ""
                'checks all drills, with the Y axes when the top drill has one
                If Not mTY = -1 Then
                    If SMPosition(mTZ, False) = MinDim(mTZ) + 1 / 8 _
                        AndAlso SMPosition(mTY, False) = 3 / 4 _
                        AndAlso SMPosition(mTX, False) = MaxDim(mTX) - 1 / 8 _
                        AndAlso SMPosition(mFZ, False) = MinDim(mFZ) + 1 / 8 _
                        AndAlso If(bHasSharedFrontDrill, Math.Abs(SMPosition(mFX, False) - 3) < 0.1, SMPosition(mFX, False) = MinDim(mFX) + 1 / 8) _
                        AndAlso SMPosition(mFY, False) = MinDim(mFY) + 1 / 8 _
                        AndAlso SMPosition(mBX, False) = MaxDim(mBX) - 1 / 8 _
                        AndAlso SMPosition(mBY, False) = MaxDim(mBY) - 1 / 8 _
                        AndAlso SMPosition(mBZ, False) = MaxDim(mBZ) - 1 / 8 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If SMPosition(mTZ, False) = MinDim(mTZ) + 1 / 8 _
                        AndAlso SMPosition(mTX, False) = MaxDim(mTX) - 1 / 8 _
                        AndAlso SMPosition(mFZ, False) = MinDim(mFZ) + 1 / 8 _
                        AndAlso If(bHasSharedFrontDrill, Math.Abs(SMPosition(mFX, False) - 3) < 0.1, SMPosition(mFX, False) = MinDim(mFX) + 1 / 8) _
                        AndAlso SMPosition(mBX, False) = MaxDim(mBX) - 1 / 8 _
                        AndAlso SMPosition(mBZ, False) = MaxDim(mBZ) - 1 / 8 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Moves the drill axes (TOP, FRONT, BOTTOM, BACK) to their park positions
    ''' </summary>
    ''' <remarks>Robot movement.</remarks>
    Public Sub ParkDrills(Optional ByVal Location As String = "")
        ' Any runtime error during the moves jumps to errHandler, which reports Err.Description
        ' instead of passing the error to the caller.
        On Error GoTo errHandler
        ' Motors are located before any move when the flag asks for it, except in Demo mode.
        If bNeedToFindMotors And Not Demo Then
            FindYasMotors()
        End If
' Each "GoTo Start" after a halt lands here. It clears SystemHalt and then reruns the selected
' sequence from its first move, so axes that are already parked are commanded again.
Start:
        If SystemHalt Then
            SystemHalt = False
        End If
        ' On a machine without drills, the sub returns before any move.
        If Not bHasDrills Then
            Exit Sub
        End If
        ' On these three Rhino versions, the requested Location is discarded and the full park of
        ' the "" case always runs.
        If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1450 Or RhinoVersion = RV.v1650 Then
            Location = ""
        End If
        ' ToUpper makes the location match ignore case, so "top" selects TOP. A name that matches
        ' no case moves nothing and the sub simply exits.
        Select Case Location.ToUpper
            Case "TOP"
                ' The Z axis goes to its park offset before X moves.
                SMMove(MinDim(mTZ) + 1 / 8, mTZ)
                ' When Stop_Button(0) is True, the park ends at once and later axes stay where
                ' they are. This check follows every single move in this case.
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
                SMMove(MinDim(mTX) + 1 / 8, mTX)
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
            Case "FRONT"
                ' The bottom X motor is checked through CheckMotorIsEnabled first. Front X then
                ' goes to its home position instead of a MinDim offset.
                CheckMotorIsEnabled(mBX)
                SMMoveAxisToHomePosition(mFX, 0)
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
                SMMove(MinDim(mFZ) + 1 / 8, mFZ)
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
            Case "BOTTOM"
                SMMove(MinDim(mBZ) + 1 / 8, mBZ)
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
                SMMoveAxisToHomePosition(mBX, 0)
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
            Case "BACK"
                ' When there is no back X axis, the back drill is skipped entirely, and back Z is
                ' not moved either.
                If Not mBackX = -1 Then
                    SMMove(MinDim(mBackX) + 1 / 8, mBackX)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    SMMove(MinDim(mBackZ) + 1 / 8, mBackZ)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                End If
            Case "TOPANDBOTTOM"
                ' Top and bottom Z move together as one SMDualMove pair, and the two X axes follow
                ' as a second pair.
                SMDualMove(mTZ, MinDim(mTZ) + 1 / 8, mBZ, MinDim(mBZ) + 1 / 8)
                ' With a shared front drill, bottom X stops at 3 instead of 1/8 above its minimum.
                If bHasSharedFrontDrill Then
                    SMDualMove(mTX, MinDim(mTX) + 1 / 8, mBX, 3)
                Else
                    SMDualMove(mTX, MinDim(mTX) + 1 / 8, mBX, MinDim(mBX) + 1 / 8)
                End If
            Case "FRONTANDBACK"
                ' With a back drill, front and back axes move in pairs. Without one, this case
                ' repeats the steps of the FRONT case.
                If Not mBackX = -1 Then
                    If bHasSharedFrontDrill Then
                        ' In the shared layout, bottom Z moves alone first. Bottom X then goes to
                        ' 3 alongside back X, and front Z moves alongside back Z.
                        SMMove(MinDim(mBZ) + 1 / 8, mBZ)
                        SMDualMove(mBX, 3, mBackX, MinDim(mBackX) + 1 / 8)
                        SMDualMove(mFZ, MinDim(mFZ) + 1 / 8, mBackZ, MinDim(mBackZ) + 1 / 8)
                    Else
                        SMDualMove(mFX, MinDim(mFX) + 1 / 8, mBackX, MinDim(mBackX) + 1 / 8)
                        SMDualMove(mFZ, MinDim(mFZ) + 1 / 8, mBackZ, MinDim(mBackZ) + 1 / 8)
                    End If
                Else
                    CheckMotorIsEnabled(mBX)
                    SMMoveAxisToHomePosition(mFX, 0)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    SMMove(MinDim(mFZ) + 1 / 8, mFZ)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                End If
            Case ""
                ' The full park starts with the X axes of the back and front drills, paired when
                ' both exist. With a shared front drill, bottom X at 3 takes the place of front X
                ' in the pair.
                If Not mBackX = -1 And Not mFX = -1 Then
                    If bHasSharedFrontDrill Then
                        SMDualMove(mBackX, MinDim(mBackX) + 1 / 8, mBX, 3)
                    Else
                        SMDualMove(mBackX, MinDim(mBackX) + 1 / 8, mFX, MinDim(mFX) + 1 / 8)
                    End If
                Else
                    ' If only one of back X or front X exists, it moves alone. If neither exists,
                    ' nothing moves at this step.
                    If mFX = -1 And Not mBackX = -1 Then
                        SMMove(MinDim(mBackX) + 1 / 8, mBackX)
                    ElseIf Not mFX = -1 Then
                        SMMoveAxisToHomePosition(mFX, 0)
                    End If
                End If
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
                ' Next the top and bottom Z axes are parked, followed by bottom X. Which branch
                ' runs depends on which Z axes exist, and if neither exists this step is skipped.
                If Not mBZ = -1 And Not mTZ = -1 Then

                    SMDualMove(mTZ, MinDim(mTZ) + 1 / 8, mBZ, MinDim(mBZ) + 1 / 8)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    If Not mBX = -1 Then
                        If bHasSharedFrontDrill Then
                            ' With a shared front drill, bottom X parks at 3 instead of at a
                            ' MinDim offset.
                            Y_UnattendedMove(mBX, 3)
                        Else
                            Y_UnattendedMove(mBX, MinDim(mBX) + 1 / 8)
                        End If

                        If Stop_Button(0) Then
                            Exit Sub
                        End If
                        If SystemHalt Then GoTo Start
                    End If
                ElseIf mBZ = -1 And Not mTZ = -1 Then
                    ' When only the top Z axis exists, top Z and top X park one after the other,
                    ' each through its own move.
                    SMMove(MinDim(mTZ) + 1 / 8, mTZ)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    Y_UnattendedMove(mTX, MinDim(mTX) + 1 / 8)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    If Not mBX = -1 Then
                        If bHasSharedFrontDrill Then
                            If Not mBZ = -1 Then
                                Y_UnattendedMove(mBZ, MinDim(mBZ) + 1 / 8)
                            End If
                            If Stop_Button(0) Then
                                Exit Sub
                            End If
                            If SystemHalt Then GoTo Start
                            Y_UnattendedMove(mBX, 3)
                        Else
                            Y_UnattendedMove(mBX, MinDim(mBX) + 1 / 8)
                        End If
                        If Stop_Button(0) Then
                            Exit Sub
                        End If
                        If SystemHalt Then GoTo Start
                    End If
                ElseIf Not mBZ = -1 And mTZ = -1 Then
                    ' When only the bottom Z axis exists, bottom Z parks first. Bottom X then goes
                    ' to 3 with a shared front drill, or to 1/8 above its minimum without one.
                    SMMove(MinDim(mBZ) + 1 / 8, mBZ)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                    If Not mBX = -1 Then
                        If bHasSharedFrontDrill Then
                            Y_UnattendedMove(mBZ, MinDim(mBZ) + 1 / 8)
                            If Stop_Button(0) Then
                                Exit Sub
                            End If
                            If SystemHalt Then GoTo Start
                            Y_UnattendedMove(mBX, 3)
                        Else
                            Y_UnattendedMove(mBX, MinDim(mBX) + 1 / 8)
                        End If
                        If Stop_Button(0) Then
                            Exit Sub
                        End If
                        If SystemHalt Then GoTo Start
                    End If
                End If
                ' The back and front Z axes are parked last, after all X axes, each one only when
                ' that axis exists.
                If Not mBackZ = -1 Then
                    Y_UnattendedMove(mBackZ, MinDim(mBackZ) + 1 / 8)
                    If Stop_Button(0) Then
                        Exit Sub
                    End If
                    If SystemHalt Then GoTo Start
                End If
                If Not mFZ = -1 Then
                    Y_UnattendedMove(mFZ, MinDim(mFZ) + 1 / 8)
                End If
                If Stop_Button(0) Then
                    Exit Sub
                End If
                If SystemHalt Then GoTo Start
        End Select
        ' Normal completion leaves here, so the handler below runs only when an error was raised.
        Exit Sub
errHandler:
        SafelyDisplayYasError(Err.Description)
    End Sub

#End Region

End Class
