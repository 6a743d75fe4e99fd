Option Strict Off
Option Explicit On

''' <summary>
''' The part unloader of machines with OffloaderSystem: the gripper axis (mGripper) takes each cut
''' part at the saw and carries it onto the unloading conveyors (CalibrateConveyorUL, positions
''' measured from the saw) or to the scrap place (GripperScrapPos), the steps the unloader
''' calibration screen runs by hand.
''' </summary>
Module modUnloader

    ''' <summary>
    ''' From the saw-measured place of a conveyor to the gripper axis: that place plus
    ''' SawtoConveyorULOffset plus this offset. The calibration screen also takes it as how far the
    ''' gripper may stand past a stored place before it is pulled back.
    ''' </summary>
    Public Const GripperCenterOffset As Single = 5

    ''' <summary>
    ''' One nudge of the gripper on the calibration screen.
    ''' </summary>
    Public GripperSensitivity As Single = 0.1

    ''' <summary>
    ''' Gives each piece of pattern PatternNo (the rows of dvPatternDetails, shortest first) its
    ''' drop-off place, PatternDetails.GripperDropoff, and stores the method in
    ''' Patterns.UnloaderOptimizer. PATTERN: the whole pattern, each piece followed by its
    ''' TrailingGap, fits side by side from the start of the first conveyor to the end of the last.
    ''' ZONE: it does not, but every piece fits one conveyor; the pieces take the conveyors in turn.
    ''' STANDARD: otherwise; every piece goes to the start of the first conveyor.
    ''' </summary>
    Public Sub UnloaderOptimizer(ByVal dvPatternDetails As DataView, ByVal PatternNo As Integer)
        On Error GoTo ErrHandler
        Dim dvConveyors As DataView = GetDataView("SELECT * FROM CalibrateConveyorUL ORDER BY ConveyorNumber", DataDB, "", True)
        Dim sMethod As String = "STANDARD"
        Dim dStart As Single, dEnd As Single, dTotal As Single, dPlace As Single
        Dim bEachFits As Boolean = True
        Dim i As Integer, j As Integer
        Dim Places(dvPatternDetails.Count) As Single

        If dvConveyors.Count > 0 Then
            dStart = NullCheckSingle(dvConveyors(0)("SawToConveyorStart"), 0)
            dEnd = NullCheckSingle(dvConveyors(dvConveyors.Count - 1)("SawToConveyorEnd"), 0)
        End If
        For i = 0 To dvPatternDetails.Count - 1
            dTotal += NullCheckSingle(dvPatternDetails(i)("CutLength"), 0) + NullCheckSingle(dvPatternDetails(i)("TrailingGap"), 0)
            bEachFits = False
            For j = 0 To dvConveyors.Count - 1
                If NullCheckSingle(dvConveyors(j)("SawToConveyorEnd"), 0) - NullCheckSingle(dvConveyors(j)("SawToConveyorStart"), 0) >= NullCheckSingle(dvPatternDetails(i)("CutLength"), 0) Then bEachFits = True
            Next
            If Not bEachFits Then Exit For
        Next

        dPlace = dStart
        For i = 0 To dvPatternDetails.Count - 1
            Places(i) = dStart
        Next
        If dvConveyors.Count > 0 AndAlso dTotal <= dEnd - dStart Then
            sMethod = "PATTERN"
            For i = 0 To dvPatternDetails.Count - 1
                Places(i) = dPlace
                dPlace += NullCheckSingle(dvPatternDetails(i)("CutLength"), 0) + NullCheckSingle(dvPatternDetails(i)("TrailingGap"), 0)
            Next
        ElseIf dvConveyors.Count > 0 AndAlso bEachFits Then
            sMethod = "ZONE"
            j = 0
            For i = 0 To dvPatternDetails.Count - 1
                ' The next conveyor long enough for the piece, from where the last one left off.
                Do Until NullCheckSingle(dvConveyors(j Mod dvConveyors.Count)("SawToConveyorEnd"), 0) - NullCheckSingle(dvConveyors(j Mod dvConveyors.Count)("SawToConveyorStart"), 0) >= NullCheckSingle(dvPatternDetails(i)("CutLength"), 0)
                    j += 1
                Loop
                Places(i) = NullCheckSingle(dvConveyors(j Mod dvConveyors.Count)("SawToConveyorStart"), 0)
                j += 1
            Next
        End If

        SyncLock SyncObjectExecuteSQL
            For i = 0 To dvPatternDetails.Count - 1
                Using cmd As New SqlClient.SqlCommand("UPDATE PatternDetails SET GripperDropoff = @GripperDropoff WHERE PKey = @PKey", DataDB)
                    cmd.Parameters.AddWithValue("@GripperDropoff", Places(i))
                    cmd.Parameters.AddWithValue("@PKey", NullCheckLong(dvPatternDetails(i)("PKey")))
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Using cmd As New SqlClient.SqlCommand("UPDATE Patterns SET UnloaderOptimizer = @UnloaderOptimizer WHERE PatternNumber = @PatternNumber", DataDB)
                cmd.Parameters.AddWithValue("@UnloaderOptimizer", sMethod)
                cmd.Parameters.AddWithValue("@PatternNumber", PatternNo)
                cmd.ExecuteNonQuery()
            End Using
        End SyncLock
        dvConveyors.Dispose()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Unloads the piece of PatternDetails row PieceKey, just cut from pattern Pattern: the gripper
    ''' takes it to the piece's GripperDropoff place, then the conveyor makes room as the
    ''' pattern's method asks.
    ''' </summary>
    Public Sub Unloader(ByVal PieceKey As Integer, ByVal Pattern As String)
        On Error GoTo ErrHandler
        Dim dvPiece As DataView = GetDataView("SELECT * FROM PatternDetails", DataDB, "", True)
        Dim dvPattern As DataView = GetDataView("SELECT * FROM Patterns", DataDB, "", True)
        Dim sMethod As String = "STANDARD"

        dvPiece.RowFilter = "PKey = " & PieceKey
        If dvPiece.Count = 0 Then Exit Sub
        dvPattern.RowFilter = "PatternNumber = " & Val(Pattern)
        If dvPattern.Count > 0 AndAlso NullCheckStr(dvPattern(0)("UnloaderOptimizer")) <> "" Then sMethod = NullCheckStr(dvPattern(0)("UnloaderOptimizer"))

        With dvPiece(0)
            GripperDropoff(NullCheckSingle(.Item("GripperDropoff"), 0), NullCheckSingle(.Item("CutLength"), 0), AngleCutAdd(NullCheckSingle(.Item("TrailAngle"), 0), NullCheckSingle(.Item("PartDepth"), 0)), AngleCutAdd(NullCheckSingle(.Item("LeadAngle"), 0), NullCheckSingle(.Item("PartDepth"), 0)), 0.125)
            If Stop_Button(0) Then Exit Sub
            StackingParts(NullCheckSingle(.Item("CutLength"), 0), sMethod)
        End With
        dvPiece.Dispose()
        dvPattern.Dispose()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Takes the part standing at the saw with the gripper (GripOffset from the saw) and lays it
    ''' on the conveyors at DropOffPlace, measured from the saw like the conveyors; 0 or less means
    ''' the start of the first conveyor. PartLength and the two angle adds give the part's full
    ''' length, which must lie on the conveyors: a part reaching past the last conveyor's end is
    ''' laid further back.
    ''' </summary>
    Public Sub GripperDropoff(ByVal DropOffPlace As Single, ByVal PartLength As Single, ByVal TrailAdd As Single, ByVal LeadAdd As Single, ByVal GripOffset As Single)
        On Error GoTo ErrHandler
        Dim dvConveyors As DataView = GetDataView("SELECT * FROM CalibrateConveyorUL ORDER BY ConveyorNumber", DataDB, "", True)
        Dim dLastEnd As Single

        If dvConveyors.Count > 0 Then
            If DropOffPlace <= 0 Then DropOffPlace = NullCheckSingle(dvConveyors(0)("SawToConveyorStart"), 0)
            dLastEnd = NullCheckSingle(dvConveyors(dvConveyors.Count - 1)("SawToConveyorEnd"), 0)
            If dLastEnd > 0 AndAlso DropOffPlace + PartLength + TrailAdd + LeadAdd > dLastEnd Then DropOffPlace = dLastEnd - (PartLength + TrailAdd + LeadAdd)
        End If
        dvConveyors.Dispose()

        If Not GripPart(GripOffset) Then Exit Sub
        LayDownPart(DropOffPlace + SawtoConveyorULOffset + GripperCenterOffset)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' After a part was laid down: in STANDARD the unloading conveyor advances at once, so the next
    ''' part finds the first conveyor's start free. PATTERN and ZONE parts lie in their own places
    ''' and the conveyor advances with the outfeed program, as at the end of a run.
    ''' </summary>
    Public Sub StackingParts(ByVal PartLength As Single, ByVal Method As String)
        On Error GoTo ErrHandler
        If Method.ToUpper <> "PATTERN" AndAlso Method.ToUpper <> "ZONE" Then
            Yas1.ConveyorOutfeedProgramRUN(mConveyorUL, AdvanceOutfeedPortAddress, ConveyorFullPortAddress, -1, False)
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Clears the leftover piece at the saw: with bUseDropOff to DropOffPlace (a usable-drop place
    ''' on the conveyors, measured from the saw), else a piece shorter than MaxUnloaderScrapSize
    ''' to the scrap place, and a longer one to the start of the first conveyor.
    ''' </summary>
    Public Sub GripperDropScrap(ByVal PartLength As Single, ByVal GripOffset As Single, ByVal bUseDropOff As Boolean, ByVal DropOffPlace As Single)
        On Error GoTo ErrHandler
        If bUseDropOff OrElse PartLength >= MaxUnloaderScrapSize Then
            If Not bUseDropOff Then DropOffPlace = 0
            GripperDropoff(DropOffPlace, PartLength, 0, 0, GripOffset)
        Else
            If Not GripPart(GripOffset) Then Exit Sub
            LayDownPart(GripperScrapPos)
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' The calibration screen's hand-over: the gripper closes vertically, moves to GripOffset (2
    ''' more on door-cabinet machines), closes horizontally, and only then do the saw clamps open.
    ''' False when stop was pressed.
    ''' </summary>
    Private Function GripPart(ByVal GripOffset As Single) As Boolean
        Yas1.Turn_On_GripperVClamp()
        If bHasMiter Then
            Yas1.TurnOffOutput(BACKFENCE_STOPPER)
            Wait(0.125)
        End If
        If bHasDoorMachineCabinet Then GripOffset += 2
        Yas1.SMMove(GripOffset, mGripper, False, False, 0, False, False, 0)
        If Stop_Button(0) Then Return False
        Yas1.Turn_On_GripperHClamp(False)
        Wait(0.125)
        If bHasMiter Then
            Yas1.TurnOffOutput(CLAMP_SAW_OUT)
            Yas1.TurnOffOutput(CLAMP_SAW_IN)
        Else
            Yas1.TurnOffOutput(CLAMP_SAW)
        End If
        Wait(0.25)
        Return Not Stop_Button(0)
    End Function

    ''' <summary>
    ''' The calibration screen's lay-down: with the conveyor lift up, the gripper carries the part
    ''' to GripperPosition, lets go and goes back outside before the lift comes down.
    ''' </summary>
    Private Sub LayDownPart(ByVal GripperPosition As Single)
        Yas1.TurnOnOutput(CONVEYOR_LIFT_UL)
        Yas1.SMMove(GripperPosition, mGripper, False, False, 0, False, False, 0)
        Yas1.Turn_Off_AllGripperClamps()
        Yas1.SMMove(GripperOutsidePos, mGripper, False, False, 0, False, False, 0)
        Yas1.TurnOffOutput(CONVEYOR_LIFT_UL)
    End Sub

End Module
