' Runs every bottom-spindle fab row in a DataView. For each row it works out a start X/Y, moves
' the bottom axes there and sets the approach Z, either probed or computed. It then plunges
' tool(2) and cuts a round hole, a Y slot, an X slot, a rectangle, a pocket or a circle. The shape
' is chosen from the row's Width, Height and C-Diameter compared with tool(2).DrillDia. Depth can
' be split into several strokes, each NextStrokeY further along Z. After every motion call,
' Stop_Button(0) ends the method and SystemHalt jumps back to RunBottomFabs2, which retracts Z and
' redoes the current row. A failed move parks the drills, flags the row in bRowFailed and skips
' it. On the two job screens the row list is rerun until every row is complete or flagged.
Partial Public Class YASKAWA
    ''' <summary>
    ''' Reads and writes class state as it goes: bBottomRunning, BottomFabStatus, bPlunged,
    ''' PlungerAdjustment and the per-row flags ClockwiseBottom, SkipBottomTap1 and
    ''' SecondPassRoutBOTTOM1. It also adds missing columns to the view's table. Rows whose
    ''' IsComplete is True are skipped. In the code shown, rows are marked complete only on the
    ''' FabTestNew screen.
    ''' </summary>
    Public Sub RunBottomFabs(ByVal dvBottomFabs As DataView)
        ' Any runtime error from here on goes to ErrHandler, which shows the message and ends the
        ' whole run. It does not move on to the next row.
        On Error GoTo ErrHandler
        ' The flag stays True through every Exit Sub taken on Stop_Button(0), and through the end
        ' of a run on screens other than Fab6FabJob and FabTestNew.
        bBottomRunning = True
        BottomFabStatus = "BOTTOM FAB STARTED"
        Dim bIsCornerRout As Boolean
        ' Z surface position found by SMFindPartNew when the row is probed (Tap column True). When
        ' bTapOncePerFaceHeight is set, the value is also reused from ClockHoleDictionary for
        ' later rows with the same approach Z.
        Dim CLockCheck As Single = 0
        ' Maps an approach Z (zpostap) to the probed surface Z. It lives only for this call, so
        ' every call probes afresh. Keys are Single values, so two rows share an entry only when
        ' their computed zpostap values are exactly equal.
        Dim ClockHoleDictionary As New Dictionary(Of Single, Single)
        ' One failure flag per row, indexed like the view. For an empty view, Count - 1 is -1,
        ' which gives a zero-length array. Neither loop then runs.
        Dim bRowFailed(dvBottomFabs.Count - 1) As Boolean
        Dim cZPos As Single
        Dim Depth As Single
        ' Alternative retract height, set only when FabRun.dBottomRetract > 0. It is not reset
        ' between rows. Left at its declared 0, it sends RunBottomFabs3 down the normal retract
        ' branch.
        Dim DOUBLEYRETRACT As Single
        Dim bIsNarrowRect As Boolean
        Dim StartX As Single
        Dim bIsSRaC As Boolean
        Dim StartY As Single
        Dim CDiameter As Single
        Dim j As Integer
        Dim k As Integer
        ' Z distance of one stroke: the row depth divided by the stroke count.
        Dim NextStrokeY As Single
        Dim Overwidth As Single
        Dim Overheight As Single
        Dim Pocket As String
        Dim SteperStrokes As Integer
        ' Z target of the current plunge. It starts at one stroke (or the full depth) past the
        ' surface and grows by NextStrokeY before each later stroke.
        Dim TapDepth As Single
        Dim X_Position As Single
        Dim Y_Move1 As Single
        Dim ZPosition As Single
        ' Approach Z for the row. When the row is probed, it is replaced by the position actually
        ' reached just above the surface.
        Dim zpostap As Single
        ' The Sigma7 controller object must exist before the first SMMove below.
        If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then
            Call InitializeYaskawa()
        End If
        ' On 3.0 machines that have an mBackX axis (-1 means no axis), except the listed
        ' RhinoVersion values, the back X axis is pulled in to 6.5 when it sits beyond that. An
        ' axis already at or below 6.5 is left where it is.
        If bIs3_0 AndAlso mBackX <> -1 AndAlso RhinoVersion <> RV.vDoorMachine AndAlso RhinoVersion <> RV.vDoorMachineFS AndAlso RhinoVersion <> RV.v9600 AndAlso
           RhinoVersion <> RV.v9700 AndAlso RhinoVersion <> RV.v9600FS AndAlso RhinoVersion <> RV.v9700FS Then

            If SMPosition(mBackX) > 6.5 Then
                SMMove(6.5, mBackX)
            End If
        End If
        ' Tables built without these optional columns get them added here, before the loop. The
        ' per-row Item lookups for SRaC, Clockwise, Tap, 2ndPass, Pocket and Steps then always
        ' find a column, and NC* conversion turns empty cells into defaults.
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("SRaC")) Then
            AddDataViewColumns(dvBottomFabs, "SRaC", "B", "", "")
        End If
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("Clockwise")) Then
            AddDataViewColumns(dvBottomFabs, "Clockwise", "B", "", "") '3.0.9 Clockwise Routing
        End If
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("Tap")) Then
            AddDataViewColumns(dvBottomFabs, "Tap", "B", "", "")
        End If
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("2ndPass")) Then
            AddDataViewColumns(dvBottomFabs, "2ndPass", "B", "", "")
        End If
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("Pocket")) Then
            AddDataViewColumns(dvBottomFabs, "Pocket", "S", "", "")
        End If
        If Not NCBool(dvBottomFabs.Table.Columns.Contains("Steps")) Then
            AddDataViewColumns(dvBottomFabs, "Steps", "I", "", "")
        End If

' Target of the restart jump at the end of the run. Re-entering here re-reads every row but skips
' completed ones. bRowFailed, ClockHoleDictionary and bPlunged keep their values.
RunBottomFabs1:
        ' l1 indexes both the view and bRowFailed, so the two must stay the same length during the
        ' run.
        For l1 As Integer = 0 To dvBottomFabs.Count - 1
            ' Makes a restart pass cheap: only rows not yet marked complete are visited again.
            If dvBottomFabs(l1).Item("IsComplete") = True Then Continue For

            ' For these three RhinoVersion values, mBackX is sent to 0.125 before every row,
            ' whatever the row's shape.
            If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or RhinoVersion = RV.v1450 Then
                'changed 2.0J to use new halfinch drill attachment for 1250
                SMMove(0.125, mBackX)
            End If

            ' Width runs along Y and Height along X in the position formulas below. Both are
            ' compared with tool(2).DrillDia to choose the shape.
            Overwidth = NCSingle(dvBottomFabs(l1).Item("Width"))
            Overheight = NCSingle(dvBottomFabs(l1).Item("Height"))
            CDiameter = NCSingle(dvBottomFabs(l1).Item("C-Diameter"))
            bIsSRaC = NCBool(dvBottomFabs(l1).Item("SRaC"))
            ' These three are class fields, overwritten for every row. Code called later for this
            ' row, such as the rectangle routines, may read them.
            ClockwiseBottom = NCBool(dvBottomFabs(l1).Item("Clockwise")) '3.0.9 Clockwise Routing
            ' Stored inverted: a row with Tap True gets SkipBottomTap1 False and is probed for its
            ' surface Z before drilling.
            SkipBottomTap1 = Not (NCBool(dvBottomFabs(l1).Item("Tap")))
            SecondPassRoutBOTTOM1 = NCBool(dvBottomFabs(l1).Item("2ndPass"))
            Pocket = NCStr(dvBottomFabs(l1).Item("Pocket"))
            ' Steps is read as a Long and stored in an Integer. Zero is turned into one stroke
            ' below.
            SteperStrokes = NCLong(dvBottomFabs(l1).Item("Steps")) '2.0J

            ' A pocket is always cut as a rout-around, whatever the SRaC column says. This is why
            ' the pocket branch below always finds bIsSRaC True.
            If Pocket <> "" And Pocket <> "N/A" Then bIsSRaC = True

            ' Reset per row because only the non-rout-around rectangle branch sets it.
            bIsCornerRout = False

            ' Records the row's start time in the fab log, only while the Fab6FabJob screen is
            ' showing.
            If Not (CurctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob Then  '2.0H Add
                UpdateFabLog(NCLong(dvBottomFabs(l1).Item("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"), "")
            End If
            ' Clamps and probes once. When the pusher and plunger are ready here, the probe
            ' happens before X_Position is built, so the adjustment is folded in directly.
            ' Otherwise the later bPlunged check probes and corrects X afterwards.
            If bPusherInPosition And bUsePlunger Then
                If Not bPlunged Then '2.0D prevent Rhino from plunging when debugging is on
                    FabClampsOn()
                    ' The probed distance is added to every X position from now on.
                    PlungerAdjustment = GetProbDistance()
                    bPlunged = True
                End If
            End If
            bIsNarrowRect = False
            ' Row XPosition plus the tool offset for axis mBX plus the probe correction. Example:
            ' XPosition 10, ToolIndex 2.5, PlungerAdjustment 0.1 gives 12.6.
            X_Position = (NCSingle(dvBottomFabs(l1).Item("XPosition")) + ToolIndex(mBX) + PlungerAdjustment)
            ' When there is no mBY axis (-1), Y_Move1 is not updated and keeps the value from the
            ' previous row, or 0 for the first row.
            If mBY <> -1 Then Y_Move1 = NCSingle(dvBottomFabs(l1).Item("YShift")) + ToolIndex(mBY)
            ZPosition = NCSingle(dvBottomFabs(l1).Item("ZPosition"))
            Depth = NCSingle(dvBottomFabs(l1).Item("DrillDepth"))

            ' For a CTSK row with a countersink angle, DrillDepth is treated as a diameter and
            ' turned into an axial depth. Half the extra diameter is divided by tan(half angle),
            ' after a degrees-to-radians conversion, and StepLen is added. Example: DrillDepth
            ' 0.5, DrillDia 0.25, CSAngle 90, StepLen 1 gives 0.125 / tan(45°) + 1 = 1.125.
            If NCStr(dvBottomFabs(l1).Item("Type")).ToUpper.Trim = "CTSK" And tool(2).CSAngle > 0 Then
                Depth = tool(2).StepLen + (Depth - tool(2).DrillDia) / 2 / Math.Tan(tool(2).CSAngle / 2 * 0.017453277777777776)  'angle of CSK
            End If

            ' A zero Height becomes the drill diameter. A row with only a width is then a round
            ' hole or a Y slot.
            If Overheight = 0 Then Overheight = tool(2).DrillDia
            ' At least one stroke, which also keeps the next division from dividing by zero.
            ' Example: Depth 0.75 with 3 strokes gives NextStrokeY 0.25.
            If SteperStrokes = 0 Then SteperStrokes = 1
            NextStrokeY = Depth / SteperStrokes '2.0K Set up for multiple strokes
' Resume point after a SystemHalt. Execution re-enters the current row here, recomputes the start
' and repeats every move. Any depth already cut is cut again.
RunBottomFabs2:
            ' Clearing every bRowFailed flag makes earlier failed rows eligible again for the
            ' end-of-run restart. Z is then retracted to ToolIndex(mBZ) - DrillLen -
            ' PreDrillOffset - chuck(2).Dim2. This retract height is used throughout the method.
            If SystemHalt Then
                For j = 0 To bRowFailed.Count - 1
                    bRowFailed(j) = False
                Next
                SystemHalt = False
                ' Only the second assignment remains visible once the block finishes.
                BottomFabStatus = "SYSTEM HALT"
                BottomFabStatus = "BOTTOM FAB RESUMED"
                SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
                If Stop_Button(0) Then Exit Sub
                ' A halt raised during the retract repeats this recovery block before the row goes
                ' on.
                If SystemHalt Then GoTo RunBottomFabs2
                If CurScreen <> ShowScreenTypes.FabTestNew Then
                    CheckPusherPosition()
                End If
            End If
            ' This pair recurs after every motion call. A stop leaves the method at once, with no
            ' retract or dust shut-off. A halt sends the row back to RunBottomFabs2.
            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo RunBottomFabs2
            '1.9.8A fix rout both sides
            If NCStr(dvBottomFabs(l1).Item("FabCode")).ToUpper.Trim = "PA" Then
                'For PA's use X and first Y shift
                StartX = X_Position
                StartY = Y_Move1
            Else
                ' Select Case True runs the first case whose test is True. Sizes count as equal to
                ' the drill when within 0.001. Order: round hole, Y slot, X slot, rectangle, CL
                ' circle, otherwise invalid. The second Select after the plunge uses the same
                ' tests, so the cut matches the start chosen here.
                Select Case True
                    Case Math.Abs(Overheight - tool(2).DrillDia) < 0.001 And Math.Abs(Overwidth - tool(2).DrillDia) < 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        StartX = X_Position
                        StartY = Y_Move1
                    ' Y slot: starts at the far Y end. Example: Width 1, DrillDia 0.25, Y_Move1 2
                    ' gives StartY 2.75. The slot is then routed back to Y_Move1.
                    Case Math.Abs(Overheight - tool(2).DrillDia) < 0.001 And Overwidth - tool(2).DrillDia > 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        StartX = X_Position
                        StartY = Overwidth + Y_Move1 - tool(2).DrillDia
                    ' X slot: X_Position is the slot's X centre, and the cut starts half a cut
                    ' span above it. Example: Height 1, DrillDia 0.25 gives X_Position + 0.375.
                    ' The slot is routed to X_Position - 0.375.
                    Case Overheight - tool(2).DrillDia > 0.001 And Math.Abs(Overwidth - tool(2).DrillDia) < 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        StartX = X_Position + Overheight / 2 - tool(2).DrillDia / 2
                        StartY = Y_Move1
                    ' Unlike the three cases above, this test ignores CDiameter, so any corner
                    ' diameter still makes a rectangle.
                    Case Overheight - tool(2).DrillDia > 0.001 And Overwidth - tool(2).DrillDia > 0.001
                        If bIsSRaC = True Then 'Rout around
                            bIsCornerRout = False
                            ' And binds tighter than Or in VB, so this reads (FEED_LEFT_TO_RIGHT
                            ' And ClockwiseBottom) Or (Not FEED_LEFT_TO_RIGHT And Not
                            ' ClockwiseBottom). It is True when the two flags agree, and then the
                            ' rout-around starts at the far Y edge.
                            If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                If SecondPassRoutBOTTOM1 Then
                                    ' With a second pass, the first rout is inset by
                                    ' FirstPassDeduction on each side, so the start moves
                                    ' 2×FirstPassDeduction inward on both axes. Example: Height 2,
                                    ' DrillDia 0.25, FirstPassDeduction 0.05 gives X_Position +
                                    ' 0.875 - 0.1 = X_Position + 0.775.
                                    StartX = X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) - (FirstPassDeduction * 2)
                                    StartY = Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2) + Y_Move1
                                Else
                                    ' The rout-around starts at a corner of the cut path. X is at
                                    ' the top of the X span, and Y is at the far edge, Width -
                                    ' DrillDia past Y_Move1.
                                    StartX = X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) '2.0J tool clearance machines need 1/2inch
                                    StartY = (Overwidth - tool(2).DrillDia) + Y_Move1
                                End If
                            Else
                                ' When the flags disagree, the rout-around starts on the Y_Move1
                                ' edge instead. The second-pass inset moves it inward by
                                ' 2×FirstPassDeduction.
                                If SecondPassRoutBOTTOM1 Then
                                    StartX = X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) - (FirstPassDeduction * 2)
                                    StartY = Y_Move1 + (FirstPassDeduction * 2)
                                Else
                                    StartX = X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) '2.0J tool clearance machines need 1/2inch
                                    StartY = Y_Move1
                                End If
                            End If
                        Else
                            ' bIsCornerRout marks a corner radius different from the drill. The radius CDiameter/2 is
                            ' then passed to the rectangle routines.
                            If Math.Abs(CDiameter - tool(2).DrillDia) > 0.001 Then bIsCornerRout = True '3.0.9z7
                            ' bIsNarrowRect marks a rectangle narrower than two drill diameters. These are cut
                            ' with the centre routine, starting mid-width.
                            If Overwidth < (tool(2).DrillDia * 2) Then bIsNarrowRect = True
                            ' Non-rout-around rectangles start at the X centre. Only Y depends on
                            ' the narrow flag and the direction.
                            StartX = X_Position
                            If bIsNarrowRect = True Then
                                ' Narrow rectangles start halfway across the cut span. Example:
                                ' Width 0.4, DrillDia 0.25 gives Y_Move1 + 0.075.
                                StartY = Y_Move1 + ((Overwidth - tool(2).DrillDia) / 2)
                            Else
                                ' Same agreement test as the rout-around case. When the flags
                                ' agree, the start is half a drill in from Y_Move1; otherwise it
                                ' is one and a half drills in from the far side.
                                If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                    If SecondPassRoutBOTTOM1 Then
                                        StartY = Y_Move1 + (FirstPassDeduction * 2) + (tool(2).DrillDia / 2)
                                    Else
                                        StartY = Y_Move1 + (tool(2).DrillDia / 2)
                                    End If
                                Else
                                    If SecondPassRoutBOTTOM1 Then
                                        StartY = Overwidth + Y_Move1 - (tool(2).DrillDia * 1.5) - (FirstPassDeduction * 2)
                                    Else
                                        StartY = Overwidth + Y_Move1 - (tool(2).DrillDia * 1.5)
                                    End If
                                End If
                            End If
                        End If
                    ' CL circle: the start Y is CDiameter - DrillDia past Y_Move1. The second pass
                    ' uses the same point again before its full-size circle.
                    Case CDiameter > tool(2).DrillDia And NCStr(dvBottomFabs(l1).Item("FabCode")).ToUpper.Trim = "CL"
                        StartX = X_Position
                        StartY = CDiameter + Y_Move1 - tool(2).DrillDia

                    Case Else
                        ' Dimensions that match none of the shapes show this message, and the
                        ' row is flagged and skipped.
                        Dim StrErrMsg As String = "INVALID FAB DATA, CHECK HEIGHT/WIDTH/DIAMETER OF A BOTTOM " & NCStr(dvBottomFabs(l1).Item("Type"))
                        Call OPTMSG(StrErrMsg, False)
                        bRowFailed(l1) = True
                        Continue For

                End Select
            End If
            ' A failed move parks the drills, flags the row in bRowFailed and goes on to the next row. The
            ' row is left incomplete.
            If Not SMDualMove(mBX, StartX, mBY, StartY) Then  '3.0.2
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs2
                Call ParkDrills("BOTTOM")
                bRowFailed(l1) = True
                Continue For
            End If
            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo RunBottomFabs2
            ' With multithreading on the Fab6FabJob screen, the run waits here for the first fab
            ' thread to finish before drilling.
            If Not (CurctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob AndAlso CurctlFab6FabJob.FabThreads.Count > 0 And bMultiThreading Then
                If CurScreen = ShowScreenTypes.Fab6FabJob AndAlso CurctlFab6FabJob.FabThreads(0).IsAlive Then CurctlFab6FabJob.FabThreads(0).Join() '2.0D/2.0F multi-zone/threading
            End If
            ' Pusher position is checked here only when fabs are not threaded, or run in order,
            ' and not on the FABTest screen.
            If (Not bMultiThreading Or FabRun.bOrderedFabs) And CurScreen <> ShowScreenTypes.FABTest Then
                '2.0D if threading is on do not check pusherposition here
                CheckPusherPosition()
            End If
            'just incase sensor not triggering?
            FabClampsOn()
            If bHasDoorMachineCabinet Then '3.0.9Z3
                Wait(1)
            End If
            ' When no probe happened earlier, the probe is taken now. X_Position and StartX shift
            ' by the correction, but the XY move already made used the old StartX. The position
            ' check after the spindle test then sees the gap (if over 0.003) and moves again.
            If Not bPlunged Then '2.0D prevent Rhino from plunging when debugging is on
                PlungerAdjustment = GetProbDistance()
                bPlunged = True
                X_Position = X_Position + PlungerAdjustment
                StartX = StartX + PlungerAdjustment
            End If
            ' Approach Z is the retract height plus the row's ZPosition offset.
            zpostap = (ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 + ZPosition)

            ' The alternative retract is dBottomRetract short of the retract height. If that is
            ' below the axis minimum MinDim(mBZ), 0.125 is used instead.
            If FabRun.dBottomRetract > 0 Then
                DOUBLEYRETRACT = (ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 - FabRun.dBottomRetract)
                If (DOUBLEYRETRACT < MinDim(mBZ)) Then DOUBLEYRETRACT = 0.125
            End If

            '1.6.3 Use a dictionary to store information about clock holes on fabs where same Z-position and clock hole
            '1.7.7A Add option to perform the first tap for every group of fabs with tbe same clock hole position and Z.
            If Not SkipBottomTap1 Then
                ' With bTapOncePerFaceHeight, only the first row at a given approach Z is probed.
                ' Later rows at the same zpostap reuse its surface Z and skip the spindle stop and
                ' probe.
                If bTapOncePerFaceHeight AndAlso ClockHoleDictionary.ContainsKey(zpostap) Then
                    CLockCheck = ClockHoleDictionary.Item(zpostap)
                Else
                    ' The spindle is stopped and allowed time to stop before probing. The probe
                    ' starts from the approach Z, and its result is what the code below treats as
                    ' the surface Z in CLockCheck.
                    Drill_OFF(2)
                    Wait(1)
                    CheckDrillVelocity(2)
                    Wait(4) '2.0K- Increasing spindle down time.
                    SMMove(zpostap, mBZ)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                    SMFindPartNew(mBZ, 1 / 2, CLockCheck)
                    ' The ContainsKey guard keeps Add from throwing on a duplicate key. The first
                    ' probed value for a zpostap is kept.
                    If bTapOncePerFaceHeight AndAlso Not ClockHoleDictionary.ContainsKey(zpostap) Then ClockHoleDictionary.Add(zpostap, CLockCheck)
                End If
                ' Z stops PreDrillOffset short of the surface. zpostap is then replaced by the
                ' real position, so the approach moves and stroke retracts below return here.
                SMMove(CLockCheck - PreDrillOffset, mBZ)
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs2
                zpostap = SMPosition(mBZ)
                If Not TestSettings.bTestRun Then
                    ' The spindle runs only outside test runs. If it cannot start, the row is
                    ' parked and flagged like a failed move.
                    If Not Drill_ON(2, tool(2).DrillRPM, True) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        ParkDrills("BOTTOM")
                        bRowFailed(l1) = True
                        Continue For
                    End If
                End If
                ' First plunge target: one stroke past the probed surface. Example: surface 5,
                ' Depth 0.75, 3 strokes gives 5.25. Later strokes add 0.25 each, reaching 5.75.
                TapDepth = CLockCheck + NextStrokeY
            Else '1.4.7
                ' Without probing, zpostap includes -PreDrillOffset, and adding PreDrillOffset
                ' back cancels it. Example: retract height 4, ZPosition 1, Depth 0.6 in one stroke
                ' gives TapDepth 5.6.
                zpostap = (ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2 + ZPosition)
                If SteperStrokes > 1 Then
                    TapDepth = zpostap + NextStrokeY + PreDrillOffset
                Else
                    TapDepth = zpostap + Depth + PreDrillOffset
                End If
            End If
            ' A spindle that cannot reach DrillRPM ends the whole run through Stop_Button(0). The
            ' current row is not flagged.
            If Not TestSettings.bTestRun Then
                If Not CheckDrillVelocity(2, tool(2).DrillRPM) Then
                    Dim StrErrMsg As String = "BOTTOM SPINDLE UNABLE TO GET TO SPEED."
                    CALTENIX.OPTMSG(StrErrMsg, False)
                    Stop_Button(0) = True
                    Exit Sub
                End If
            End If
            ' Moves again if either axis is more than 0.003 from the start, for example after the
            ' late plunger correction above. Only done when an mBY axis exists.
            If mBY <> -1 Then
                If Math.Abs(SMPosition(mBY) - StartY) > 0.003 Or Math.Abs(SMPosition(mBX) - StartX) > 0.003 Then
                    If Not SMDualMove(mBX, StartX, mBY, StartY) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        Call ParkDrills("BOTTOM")
                        bRowFailed(l1) = True
                        Continue For
                    End If
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                End If
            End If
            If (NCStr(dvBottomFabs(l1).Item("FabCode")).ToUpper.Trim) = "PA" Then
                ' Pattern fabs hand the whole cut to RunPattern, with StartX and StartY holding
                ' the X and first Y shift.
                RunPattern(dvBottomFabs(l1), zpostap, TapDepth, StartX, StartY, SteperStrokes, NextStrokeY)
            Else
                ' Both this call and the SMMove after it target the approach Z on axis mBZ, and
                ' either one failing parks and flags the row.
                If Not Y_Move(zpostap, mBZ) Then  '1.8F to enable bottom lift option  '2.0F Just still lifts the bottom, they don't both go.
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                    Call ParkDrills("BOTTOM")
                    bRowFailed(l1) = True
                    Continue For
                End If
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs2
                If Not SMMove(zpostap, mBZ) Then
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                    Call ParkDrills("BOTTOM")
                    bRowFailed(l1) = True
                    Continue For
                End If
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs2
                ' A STEP row deeper than StepLen is drilled in two parts. The first goes to
                ' StepLen past the surface at the drill feed and RPM. The second goes on to
                ' TapDepth at the step feed and RPM. TapDepth is still only the first stroke when
                ' there are several.
                If NCStr(dvBottomFabs(l1).Item("Type")).ToUpper.Trim = "STEP" And Depth > tool(2).StepLen Then
                    'input step at rpm
                    If Not SMDrillMove(mBZ, zpostap + PreDrillOffset + tool(2).StepLen, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        Call ParkDrills("BOTTOM")
                        bRowFailed(l1) = True
                        Continue For
                    End If
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                    If Not SMDrillMove(mBZ, TapDepth, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        Call ParkDrills("BOTTOM")
                        bRowFailed(l1) = True
                        Continue For
                    End If
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                Else
                    ' Every other row gets one plunge to the first-stroke TapDepth. Shape routing
                    ' and any further strokes follow in the Select below.
                    If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        Call ParkDrills("BOTTOM")
                        bRowFailed(l1) = True
                        Continue For
                    End If
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs2
                End If
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs2
                Select Case True
                    ' Round hole: with several strokes, each pass retracts to the approach Z and,
                    ' except on the last, plunges one stroke further. Example with 3 strokes:
                    ' plunges reach TapDepth, +1 and +2 strokes, and the last pass only retracts.
                    ' With one stroke, nothing happens here.
                    Case Math.Abs(Overheight - tool(2).DrillDia) < 0.001 And Math.Abs(Overwidth - tool(2).DrillDia) < 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        'tapping on the bottom
                        If SteperStrokes > 1 Then
                            For k = 1 To SteperStrokes
                                If Not SMMove(zpostap, mBZ) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    ' Exit For leaves only the stroke loop. The row, now flagged,
                                    ' still goes through the RunBottomFabs3 retract, dust and
                                    ' logging.
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                If Stop_Button(0) Then Exit Sub
                                If SteperStrokes > 1 And k < SteperStrokes Then
                                    TapDepth = TapDepth + NextStrokeY
                                    If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        Call ParkDrills("BOTTOM")
                                        bRowFailed(l1) = True
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    If Stop_Button(0) Then Exit Sub
                                End If
                            Next
                        End If
                        'tapping on the side
                    Case Math.Abs(Overheight - tool(2).DrillDia) < 0.001 And Overwidth - tool(2).DrillDia > 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        ' The first rout takes the Y slot from its far end back to Y_Move1 at the
                        ' first-stroke depth.
                        If Not RoutSlot(mBY, Y_Move1, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then '1.9.6  a
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo RunBottomFabs2
                            Call ParkDrills("BOTTOM")
                            bRowFailed(l1) = True
                            Continue For
                        End If
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        If Stop_Button(0) Then Exit Sub
                        ' Strokes alternate ends. On odd strokes, the slot is routed back to
                        ' Y_Move1 and X_Position; on even strokes, nothing is routed. Before every
                        ' stroke but the last, Z goes one stroke deeper and Y is drilled back to
                        ' the far end. With 3 strokes, each depth level is cut once in each
                        ' direction.
                        For j = 1 To SteperStrokes
                            If j Mod 2 > 0 Then 'only do the 1st and every other stroke.  2.0K
                                If Not RoutSlot(mBY, Y_Move1, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then  '16677
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                If Not RoutSlot(mBX, X_Position, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then  '16677
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                            End If
                            If SteperStrokes > 1 And j < SteperStrokes Then
                                TapDepth = TapDepth + NextStrokeY
                                If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                If Not SMDrillMove(mBY, Overwidth + Y_Move1 - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                            End If
                        Next
                    ' The first rout takes the X slot from its upper end down to X_Position -
                    ' Height/2 + DrillDia/2 at the first-stroke depth.
                    Case Overheight - tool(2).DrillDia > 0.001 And Math.Abs(Overwidth - tool(2).DrillDia) < 0.001 And Math.Abs(CDiameter - tool(2).DrillDia) < 0.001
                        If Not RoutSlot(mBX, X_Position - (Overheight / 2) + (tool(2).DrillDia / 2), tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then '1.9.6 a
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo RunBottomFabs2
                            Call ParkDrills("BOTTOM")
                            bRowFailed(l1) = True
                            Continue For
                        End If
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo RunBottomFabs2
                        ' Same alternating pattern as the Y slot. Odd strokes route back to the
                        ' lower X end, and each non-final stroke plunges deeper and drills to the
                        ' upper end, X_Position + Height/2 - DrillDia/2.
                        For j = 1 To SteperStrokes
                            If j Mod 2 > 0 Then 'only do the 1st and every other stroke.  2.0K
                                If Not RoutSlot(mBX, X_Position - (Overheight / 2) + (tool(2).DrillDia / 2), tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then  '1.9.6  a
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                            End If

                            If SteperStrokes > 1 And j < SteperStrokes Then
                                TapDepth = TapDepth + NextStrokeY
                                If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                If Not SMDrillMove(mBX, X_Position + (Overheight / 2) - (tool(2).DrillDia / 2), tool(2).StepFeed, tool(2).StepRPM, DRILL_BTM) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    Call ParkDrills("BOTTOM")
                                    bRowFailed(l1) = True
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                            End If
                        Next
                    Case Overheight - tool(2).DrillDia > 0.001 And Overwidth - tool(2).DrillDia > 0.001
                        ' Pockets always have bIsSRaC True, set when the row was read. Each stroke
                        ' runs RoutRectanglePocket on the path size (Width and Height less one
                        ' drill). Between strokes the head returns to StartX/StartY and plunges
                        ' one stroke deeper.
                        If Pocket <> "" And Pocket <> "N/A" Then
                            If bIsSRaC = True Then
                                For j = 1 To SteperStrokes
                                    If Not RoutRectanglePocket("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, Pocket, tool(2).StepFeed, tool(2).StepRPM) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        Call ParkDrills("BOTTOM")
                                        bRowFailed(l1) = True
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    If SteperStrokes > 1 And j < SteperStrokes Then
                                        If Not SMDualMove(mBX, StartX, mBY, StartY) Then  '3.0.2
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        TapDepth = TapDepth + NextStrokeY
                                        If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    End If
                                Next
                            End If
                        Else
                            ' The second-pass layout first runs all strokes on the path inset by
                            ' FirstPassDeduction on each side. It then returns to the full-size
                            ' start and makes one finishing pass at full size at the final depth.
                            If SecondPassRoutBOTTOM1 Then
                                For j = 1 To SteperStrokes
                                    If bIsSRaC = True Then
                                        If Not RoutRectangle("BOTTOM", Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2), Overheight - tool(2).DrillDia - (FirstPassDeduction * 2), tool(2).StepFeed, tool(2).StepRPM) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    Else
                                        ' Corner rectangles pass CDiameter/2 as the corner radius.
                                        ' Narrow ones use the centre routine and wide ones
                                        ' RoutRectangleNew. The same four-way choice repeats for
                                        ' the finishing pass and for the single-pass layout.
                                        If bIsCornerRout Then
                                            If bIsNarrowRect Then
                                                If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2), Overheight - tool(2).DrillDia - (FirstPassDeduction * 2), tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2), Overheight - tool(2).DrillDia - (FirstPassDeduction * 2), tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            End If
                                        Else
                                            If bIsNarrowRect Then
                                                If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2), Overheight - tool(2).DrillDia - (FirstPassDeduction * 2), tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2), Overheight - tool(2).DrillDia - (FirstPassDeduction * 2), tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            End If
                                        End If
                                    End If
                                    ' Between inset strokes the head goes back to the inset start
                                    ' for the current flags. These positions equal the
                                    ' StartX/StartY worked out earlier for a second pass. Then it
                                    ' plunges one stroke deeper.
                                    If SteperStrokes > 1 And j < SteperStrokes Then
                                        If bIsSRaC = True Then
                                            If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                                If Not SMDualMove(mBX, X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) - (FirstPassDeduction * 2), mBY, Overwidth - tool(2).DrillDia - (FirstPassDeduction * 2) + Y_Move1) Then  '3.0.2
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If Not SMDualMove(mBX, X_Position + (Overheight / 2) - (tool(2).DrillDia / 2) - (FirstPassDeduction * 2), mBY, Y_Move1 + (FirstPassDeduction * 2)) Then  '3.0.2
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            End If
                                        Else
                                            If bIsNarrowRect Then
                                                If Not SMDualMove(mBX, X_Position, mBY, Y_Move1 + ((Overwidth - tool(2).DrillDia) / 2)) Then  '3.0.2
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                                    If Not SMDualMove(mBX, X_Position, mBY, Y_Move1 + (FirstPassDeduction * 2) + tool(2).DrillDia / 2) Then  '3.0.2
                                                        If Stop_Button(0) Then Exit Sub
                                                        If SystemHalt Then GoTo RunBottomFabs2
                                                        Call ParkDrills("BOTTOM")
                                                        bRowFailed(l1) = True
                                                        Exit For
                                                    End If
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                Else
                                                    If Not SMDualMove(mBX, X_Position, mBY, Overwidth + Y_Move1 - (tool(2).DrillDia * 1.5) - (FirstPassDeduction * 2)) Then  '3.0.2
                                                        If Stop_Button(0) Then Exit Sub
                                                        If SystemHalt Then GoTo RunBottomFabs2
                                                        Call ParkDrills("BOTTOM")
                                                        bRowFailed(l1) = True
                                                        Exit For
                                                    End If
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                End If
                                            End If
                                        End If
                                        ' Depth grows only here, after the return move, so each
                                        ' stroke starts at its corner before going deeper.
                                        TapDepth = TapDepth + NextStrokeY
                                        If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    End If
                                Next
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                ' These are the full-size starts, the same formulas as the
                                ' non-second-pass starts chosen earlier. Moving here sets up the
                                ' finishing pass without any change in Z.
                                If bIsSRaC = True Then
                                    If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                        If Not SMDualMove(mBX, X_Position + (Overheight / 2) - (tool(2).DrillDia / 2), mBY, Overwidth - tool(2).DrillDia + Y_Move1) Then  '3.0.2
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Continue For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    Else
                                        If Not SMDualMove(mBX, X_Position + (Overheight / 2) - (tool(2).DrillDia / 2), mBY, Y_Move1) Then  '3.0.2
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Continue For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    End If
                                Else
                                    If bIsNarrowRect Then
                                        If Not SMDualMove(mBX, X_Position, mBY, Y_Move1 + ((Overwidth - tool(2).DrillDia) / 2)) Then    '3.0.2
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Continue For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    Else
                                        If FEED_LEFT_TO_RIGHT And ClockwiseBottom Or Not FEED_LEFT_TO_RIGHT And Not ClockwiseBottom Then
                                            If Not SMDualMove(mBX, X_Position, mBY, Y_Move1 + (tool(2).DrillDia / 2)) Then  '3.0.2
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        Else
                                            If Not SMDualMove(mBX, X_Position, mBY, Overwidth + Y_Move1 - (tool(2).DrillDia * 1.5)) Then  '3.0.2
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        End If
                                    End If
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                ' Finishing pass at full size. The bIsCornerRout and bIsNarrowRect choices match those
                                ' used for the inset pass.
                                If bIsSRaC = True Then
                                    ' Finishing pass at full path size. A failure here skips
                                    ' straight to the next row.
                                    If Not RoutRectangle("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        Call ParkDrills("BOTTOM")
                                        bRowFailed(l1) = True
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                Else
                                    If bIsCornerRout Then
                                        If bIsNarrowRect Then
                                            If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        Else
                                            If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        End If
                                    Else
                                        If bIsNarrowRect Then
                                            If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        Else
                                            If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                                Call ParkDrills("BOTTOM")
                                                bRowFailed(l1) = True
                                                Continue For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                        End If
                                    End If
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                            Else
                                ' Single-pass layout: every stroke runs the full-size path.
                                ' Between strokes the head returns to StartX/StartY and plunges
                                ' one stroke deeper.
                                For j = 1 To SteperStrokes
                                    If bIsSRaC = True Then
                                        If Not RoutRectangle("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then '1.7.7C
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    Else
                                        If bIsCornerRout Then
                                            If bIsNarrowRect Then
                                                If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, True, (CDiameter / 2)) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            End If
                                        Else
                                            If bIsNarrowRect Then
                                                If Not RoutRectangleCenter("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            Else
                                                If Not RoutRectangleNew("BOTTOM", Overwidth - tool(2).DrillDia, Overheight - tool(2).DrillDia, tool(2).StepFeed, tool(2).StepRPM, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo RunBottomFabs2
                                                    Call ParkDrills("BOTTOM")
                                                    bRowFailed(l1) = True
                                                    Exit For
                                                End If
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo RunBottomFabs2
                                            End If
                                        End If
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    ' The last stroke is left where its path ends. RunBottomFabs3
                                    ' then retracts from there.
                                    If SteperStrokes > 1 And j < SteperStrokes Then
                                        If Not SMDualMove(mBX, StartX, mBY, StartY) Then  '3.0.2
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        TapDepth = TapDepth + NextStrokeY
                                        If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo RunBottomFabs2
                                            Call ParkDrills("BOTTOM")
                                            bRowFailed(l1) = True
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                    End If
                                Next
                            End If
                        End If
                    Case CDiameter - tool(2).DrillDia > 0.001 And NCStr(dvBottomFabs(l1).Item("FabCode")).ToUpper.Trim = "CL"
                        ' The inset circle radius uses one FirstPassDeduction on the diameter, not
                        ' two as for rectangles. Example: CDiameter 2, DrillDia 0.25,
                        ' FirstPassDeduction 0.05 gives an inset radius of 0.85 against a full
                        ' radius of 0.875.
                        If SecondPassRoutBOTTOM1 Then
                            For j = 1 To SteperStrokes '2.0K Adding 2nd pass Steps
                                ' RoutCircle is called with a -360 sweep for each stroke. Its
                                ' result is not checked, so only stop and halt can end this loop
                                ' early.
                                RoutCircle(mBX, ((CDiameter - FirstPassDeduction) / 2) - (tool(2).DrillDia / 2), tool(2).StepFeed, -360)
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                If SteperStrokes > 1 And j < SteperStrokes Then
                                    TapDepth = TapDepth + NextStrokeY
                                    If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        Call ParkDrills("BOTTOM")
                                        bRowFailed(l1) = True
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                End If
                            Next
                            ' Back to the full-size start. Then one full-radius circle is cut at
                            ' the final depth.
                            If Not SMDualMove(mBX, X_Position, mBY, CDiameter + Y_Move1 - tool(2).DrillDia) Then  '3.0.2
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo RunBottomFabs2
                                Call ParkDrills("BOTTOM")
                                bRowFailed(l1) = True
                                Continue For
                            End If
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo RunBottomFabs2
                            RoutCircle(mBX, (CDiameter / 2) - (tool(2).DrillDia / 2), tool(2).StepFeed, -360)
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo RunBottomFabs2
                        Else
                            ' Without a second pass, each stroke is one full-radius circle,
                            ' plunging one stroke deeper between circles.
                            For j = 1 To SteperStrokes
                                RoutCircle(mBX, (CDiameter / 2) - (tool(2).DrillDia / 2), tool(2).StepFeed, -360)
                                If Stop_Button(0) Then Exit Sub
                                If SteperStrokes > 1 And j < SteperStrokes Then
                                    TapDepth = TapDepth + NextStrokeY
                                    If Not SMDrillMove(mBZ, TapDepth, tool(2).DrillFeed, tool(2).DrillRPM, DRILL_BTM) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo RunBottomFabs2
                                        Call ParkDrills("BOTTOM")
                                        bRowFailed(l1) = True
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo RunBottomFabs2
                                End If
                            Next
                        End If
                    Case Else
                        Stop
                End Select
            End If
' Post-row work: log the end time, mark the test fab done, run dust and retract. A halt during the
' retract comes back here, not to RunBottomFabs2, so the row is not cut again.
RunBottomFabs3:
            ' Records the row's end time on the Fab6FabJob screen.
            If Not (CurctlFab6FabJob Is Nothing) And CurScreen = ShowScreenTypes.Fab6FabJob AndAlso cZPos <> -1 Then
                UpdateFabLog(NCLong(dvBottomFabs(l1).Item("FabID")), "", Now.ToString("MM/dd/yyyy HH:mm:ss")) '2.0H Add
            End If

            ' On the FabTestNew screen the row is marked complete. That sets what the restart
            ' check reads later.
            If Not (CurctlFabTestNew Is Nothing) And CurScreen = ShowScreenTypes.FabTestNew Then '2.0K
                MarkFabTestFabComplete(dvBottomFabs(l1))
            End If

            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo RunBottomFabs2
            ' DUST always comes on. DUST_FAB comes on when a dust time is set or a DUST_FAB output
            ' exists.
            TurnOnOutput(DUST)
            If dDustFabTime > 0.0 Then TurnOnOutput(DUST_FAB)
            If DUST_FAB <> -1 Then TurnOnOutput(DUST_FAB)
            ' With the alternative retract set, Z goes to DOUBLEYRETRACT. Otherwise Z goes to the
            ' normal retract height from either side of it.
            If DOUBLEYRETRACT > 0 Then
                SMMove(DOUBLEYRETRACT, mBZ)
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo RunBottomFabs3
            Else
                ZPosition = SMPosition(mBZ)
                If ZPosition < (ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2) Then
                    SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs3
                Else
                    SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo RunBottomFabs3
                End If
                ' A non-zero ExtraRetract moves Z further by its absolute value, but never below
                ' MinDim(mBZ). Example: at 3 with MinDim 0, ExtraRetract 1.5 gives 1.5, and
                ' ExtraRetract 4 gives 0.
                If NCSingle(dvBottomFabs(l1).Item("ExtraRetract"), 0) <> 0.00 Then
                    If SMPosition(mBZ) - Math.Abs(NCSingle(dvBottomFabs(l1).Item("ExtraRetract"), 0)) > MinDim(mBZ) Then
                        SMMove(SMPosition(mBZ) - Math.Abs(NCSingle(dvBottomFabs(l1).Item("ExtraRetract"), 0)), mBZ)
                    Else
                        SMMove(MinDim(mBZ), mBZ)
                    End If
                End If
            End If
            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo RunBottomFabs3
            ' Oil pulsing for the bottom drill stops after every row.
            OilPulseOff(OIL_BTM)
            ' A halt that arrives after the retract is cleared here and Z is retracted again. The
            ' loop then carries on with the next row.
            If SystemHalt Then
                SystemHalt = False
                If DOUBLEYRETRACT > 0 Then
                    SMMove(DOUBLEYRETRACT, mBZ)
                Else
                    SMMove(ToolIndex(mBZ) - tool(2).DrillLen - PreDrillOffset - chuck(2).Dim2, mBZ)
                End If
            End If
            ' On a stop, both dust outputs are turned off before leaving.
            If Stop_Button(0) Then
                TurnOffOutput(DUST)
                TurnOffOutput(DUST_FAB)
                Exit Sub
                'We don't need this in the bottoms. This should be a safe place to add the wait. 2.0D
            ElseIf Mfg.ToUpper.Contains("BRIVATIA") And RhinoVersion <> RV.v1250 Then
                'Do nothing for this manufacturer
            Else
                'No need to wait if 2nd Drill is Off - 3.0.6 001270 - Wait is too long, moving on.
                If DUST_FAB <> -1 Then TurnOnOutput(DUST_FAB) 'dust for next fab to start running
                TurnOffOutput(DUST)
            End If

            ' DUST is off after every row. DUST_FAB stays on when a dust time is set, so dust
            ' carries over to the next row.
            TurnOffOutput(DUST)
            If DUST_FAB <> -1 And dDustFabTime = 0.0 Then TurnOffOutput(DUST_FAB)

            ' The timer restarts after every finished row, so swDustFab measures time since the
            ' last row's dust.
            swDustFab.Restart() '1.8H need this incase the two fabs run back to back and we don't know when dust on was last done.

        Next
        ' The restart check runs only on these two screens, and bBottomRunning is cleared here
        ' and in ErrHandler.
        If CurScreen = ShowScreenTypes.Fab6FabJob Or CurScreen = ShowScreenTypes.FabTestNew Then
            ' Any row that is neither complete nor flagged sends the run back to RunBottomFabs1. A
            ' row counts as complete only once IsComplete is set, here only on FabTestNew. The
            ' loop repeats until every row is complete or flagged.
            For Z1 As Integer = 0 To dvBottomFabs.Count - 1
                If NCBool(dvBottomFabs(Z1).Item("IsComplete")) <> True Then
                    ' Jumps back to the top of the job list while any row is neither complete nor
                    ' flagged in bRowFailed. bRowFailed is not cleared on this jump, so rows that failed are not
                    ' retried.
                    If bRowFailed(Z1) = False Then GoTo RunBottomFabs1
                End If
            Next
            bBottomRunning = False
        End If

        ' The bottom drill is dropped after the set only when bTurnOffDrillsBetweenSets is on.
        If bTurnOffDrillsBetweenSets Then Drill_OFF(2) '2.0F Add option to drop the bottom drill after each set

        Exit Sub

' Also reached from inside the row loop. The remaining rows are left unrun, and the status text is
' not changed.
ErrHandler:
        ' Any runtime error in the run lands here. The message is shown, bBottomRunning is
        ' cleared, the bottom drill is dropped as after the set and the whole method exits.
        SafelyDisplayYasError(Err.Description)
        ' Cleared here whatever screen is showing, unlike on the normal path.
        bBottomRunning = False
        If bTurnOffDrillsBetweenSets Then Drill_OFF(2)
        Exit Sub
        Resume
        Resume Next
    End Sub

End Class
