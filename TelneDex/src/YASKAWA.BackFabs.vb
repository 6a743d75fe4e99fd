' Cuts the back-face features listed in a DataView with the back spindle, using tool(4), chuck(4)
' and the mBackX, mBackY and mBackZ axes, one row at a time. Each row's Width, Height, C-Diameter,
' depth and step count become X, Y and Z positions. A first shape dispatch picks the start point,
' the face may be probed, and a second dispatch with matching tests runs the drill, slot, pocket,
' rectangle or circle moves, stepping deeper by Rout_Depth. Stop_Button(0) ends the run and
' SystemHalt restarts the current row at DrillStep1. Failed rows are flagged locally, and on two
' screens the pass repeats while unflagged rows stay incomplete.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Math
Imports System.IO.Ports
Imports System.ComponentModel
Imports Yaskawa.Sigma7Api
Imports C1.Win.C1Input
Imports YaskawaControlsInterpolated


Partial Public Class YASKAWA

    ''' <summary>
    ''' dvBackFabs supplies one row per back feature and may gain the SRaC, Clockwise, Tap, 2ndPass,
    ''' Pocket and Steps columns on its table, so callers see those columns afterwards. Rows whose
    ''' IsComplete reads true are skipped, which lets a repeat pass from AfterRows pass over rows
    ''' already done. Every Exit Sub inside the row loop leaves without going through AfterRows or
    ''' errhandler, so AIR_KNIFE_2 and bBackRunning keep the state they were given at the start of
    ''' the run.
    ''' </summary>
    Public Sub RunBackFabs(ByVal dvBackFabs As DataView)

        ' Any runtime error jumps to errhandler, which reports it, switches AIR_KNIFE_2 off,
        ' clears bBackRunning, turns the back drill off as after AfterRows when drills are turned
        ' off between sets, and returns. Nothing after AfterRows runs on that path.
        On Error GoTo errhandler

        ' Cleared at the end only on the Fab6FabJob and FabTestNew screens, and by errhandler.
        bBackRunning = True
        BackFabStatus = "BACK FAB STARTED"
        ' BackY_Pos keeps this 0.0 for every row when mBackY is -1, because it is refreshed only
        ' when that axis exists.
        Dim BackY_Pos As Single = 0.0
        ' TapY_Pos holds the X face position from the latest probe or from TapIndex, and carries
        ' over from row to row within this call.
        Dim TapY_Pos As Single = 0.0
        Dim TapsCol As Integer
        Dim bIsSRaC As Boolean
        Dim bIsRoutCircle As Boolean
        Dim bIsCornerRout As Boolean
        Dim dTapPos As Single
        ' Keyed by the nominal X start RoutX0, a Single compared exactly, so rows whose tool
        ' index, tool length, offsets and XPosition give the same value share one probe when
        ' bTapOncePerFaceHeight is set. It is declared before DrillPass1, so it survives repeat
        ' passes but not the call.
        Dim TapIndex As New Dictionary(Of Single, Single)   'TapHeight, TapIndexValue
        Dim iSteps As Integer
        ' One flag per row, indexed like dvBackFabs; an empty view gives an empty array and the
        ' row loop does not run. A flag is set when a row's data is invalid or a move or cut
        ' fails, every flag is cleared on a SystemHalt restart, and AfterRows reads them to decide
        ' whether to repeat. With Option Strict Off the integers 0 and 1 assigned below convert to
        ' False and True.
        Dim bDrillNotCompleted(dvBackFabs.Count - 1) As Boolean
        Dim Back_ZPos As Single
        Dim PocketType As String
        Dim Back_Height As Single
        Dim Back_Width As Single
        Dim Back_Diameter As Single
        Dim RoutY0 As Single
        Dim RoutZ0 As Single


        Dim Rout_Depth As Single
        Dim RoutX0 As Single
        Dim DrillDepth As Single
        Dim back_X_D As Single
        Dim Tap_Pos As Single
        Dim back_X As Single
        ' Taken once, before the loop, from ToolIndex(mBackY) alone with no row's YShift. It is
        ' the Y target for SRaC rectangles when FEED_LEFT_TO_RIGHT and ClockwiseBack differ, both
        ' between steps and before the recut.
        Dim dZBackYShift As Single = modFenveTra.ToolIndex(mBackY)

        ' The Sigma7 controller object is initialized here only when that controller is in use and
        ' the object is still Nothing.
        If bIsSigma7 AndAlso YasControlSigma7 Is Nothing Then InitializeYaskawa()

        If Not dvBackFabs.Table.Columns.Contains("SRaC") Then
            AddDataViewColumns(dvBackFabs, "SRaC", "B", "", "")
        End If

        If Not dvBackFabs.Table.Columns.Contains("Clockwise") Then
            AddDataViewColumns(dvBackFabs, "Clockwise", "B", "", "")
        End If

        If Not dvBackFabs.Table.Columns.Contains("Tap") Then
            AddDataViewColumns(dvBackFabs, "Tap", "B", "", "")
        End If

        If Not dvBackFabs.Table.Columns.Contains("2ndPass") Then
            AddDataViewColumns(dvBackFabs, "2ndPass", "B", "", "")
        End If

        If Not dvBackFabs.Table.Columns.Contains("Pocket") Then
            AddDataViewColumns(dvBackFabs, "Pocket", "S", "", "")
        End If

        If Not dvBackFabs.Table.Columns.Contains("Steps") Then
            AddDataViewColumns(dvBackFabs, "Steps", "I", "", "")
        End If

        ' The air knife stays on for the whole run and is switched off at AfterRows.
        TurnOnOutput(AIR_KNIFE_2)

DrillPass1:

        ' GoTo DrillStep1 re-enters this loop body with the same iFubBack, so a halted row is
        ' redone without moving on. Continue For drops the row and also skips everything from
        ' LogRowEnd on, including the end-time log, dust handling and retract.
        For iFubBack As Integer = 0 To dvBackFabs.Count - 1

            'Check if drill is already complete
            If NCBool(dvBackFabs(iFubBack).Item("IsComplete")) Then Continue For

            ' On these three models ParkBottomOn1250 runs before every row, not once per run.
            If RhinoVersion = RV.v1250 Or RhinoVersion = RV.v1650 Or
                RhinoVersion = RV.v1450 Then
                ParkBottomOn1250()
            End If

            ' Width is used along back Y and Height along back Z in all positions and sizes below.
            Back_Width = NCSingle(dvBackFabs(iFubBack).Item("Width"), 0)
            Back_Height = NCSingle(dvBackFabs(iFubBack).Item("Height"), 0)
            ' C-Diameter is stored in Back_Diameter and compared with the tool diameter below.
            Back_Diameter = NCSingle(dvBackFabs(iFubBack).Item("C-Diameter"), 0)
            bIsSRaC = NCBool(dvBackFabs(iFubBack).Item("SRaC"))
            ' ClockwiseBack, SkipBackTap1 and SecondPassRoutBACK1 are not declared in this method,
            ' so they are shared state overwritten for each row, and anything called later for
            ' this row reads this row's values.
            ClockwiseBack = NCBool(dvBackFabs(iFubBack).Item("Clockwise"))
            ' SkipBackTap1 is the inverse of the Tap column, so a row with Tap true takes the
            ' probing branch before the cut.
            SkipBackTap1 = Not NCBool(dvBackFabs(iFubBack).Item("Tap"))
            SecondPassRoutBACK1 = NCBool(dvBackFabs(iFubBack).Item("2ndPass"))

            PocketType = NCStr(dvBackFabs(iFubBack).Item("Pocket"))

            ' The Steps value goes into an Integer; 0 is lifted to 1 below, so splitting the depth
            ' never divides by zero.
            iSteps = NCLong(dvBackFabs(iFubBack).Item("Steps"))

            ' Any pocket name other than blank or N/A forces the SRaC rules, so such rows take
            ' their start point from the SRaC branch of the first dispatch whatever their SRaC
            ' column holds.
            If PocketType <> "" And PocketType <> "N/A" Then bIsSRaC = True

            bIsCornerRout = False

            ' Both tests use And, so both sides are evaluated, but neither reads through
            ' CurctlFab6FabJob, so a Nothing control is harmless here.
            If CurctlFab6FabJob IsNot Nothing And CurScreen = ShowScreenTypes.Fab6FabJob Then
                ' Start time of this row; the end time is written at LogRowEnd.
                UpdateFabLog(NCLong(dvBackFabs(iFubBack).Item("FabID")), Now.ToString("MM/dd/yyyy HH:mm:ss"), "")
            End If

            ' XPosition is added into RoutX0 below and taken back out again for back_X.
            back_X_D = NCSingle(dvBackFabs.Item(iFubBack).Item("XPosition"), 0)

            If mBackY <> -1 Then
                ' Example: YShift 1.5 with ToolIndex(mBackY) 10 gives BackY_Pos 11.5, the row's Y
                ' reference for every start and end point.
                BackY_Pos = NCSingle(dvBackFabs(iFubBack).Item("YShift"), 0) + ToolIndex(mBackY)
            End If

            ' Example: ZPosition 2 with ToolIndex(mBackZ) 4 gives Back_ZPos 6, the Z reference
            ' that slot and pocket ends are measured from.
            Back_ZPos = NCSingle(dvBackFabs(iFubBack).Item("ZPosition"), 0) + ToolIndex(mBackZ)

            ' For countersinks the row's DrillDepth value is used like a diameter: its excess over
            ' the drill diameter, halved and divided by the tangent of half of CSAngle (degrees
            ' turned to radians), gives the cone depth added to StepLen. Example: CSAngle 90,
            ' DrillDia 0.25, value 0.5, StepLen 0.1 gives 0.125 / tan 45° = 0.125, so DrillDepth
            ' 0.225. A CSAngle of 0 falls back to the plain depth.
            If NCStr(dvBackFabs(iFubBack).Item("Type")).ToUpper.Trim = "CTSK" And tool(4).CSAngle > 0 Then
                DrillDepth = tool(4).StepLen + (NCSingle(dvBackFabs(iFubBack).Item("DrillDepth"), 0) - tool(4).DrillDia) / 2 / Tan(tool(4).CSAngle / 2 * (3.14159 / 180))
            Else
                DrillDepth = NCSingle(dvBackFabs(iFubBack).Item("DrillDepth"), 0)
            End If

            ' A zero Height becomes the drill diameter, so a row giving only a width becomes a
            ' plain hole or a Y slot; Width gets no such default, and a zero Width fails every
            ' shape test below.
            If Back_Height = 0 Then Back_Height = tool(4).DrillDia
            If iSteps = 0 Then iSteps = 1
            ' Example: DrillDepth 0.6 over 3 steps gives Rout_Depth 0.2, the amount each later
            ' step adds to Tap_Pos.
            Rout_Depth = DrillDepth / iSteps
            bIsRoutCircle = False

            ' Example: ToolIndex(mBackX) 20, DrillLen 5, PreDrillOffset 0.5, chuck Dim2 1 and
            ' XPosition 2 give RoutX0 15.5. RoutX0 + PreDrillOffset, here 16, is the nominal face
            ' that the plunge depths are counted from.
            RoutX0 = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - chuck(4).Dim2 + back_X_D
            ' And binds tighter than Or, so every BRIVATIA row qualifies, while TORROLIO
            ' rows qualify only for part names containing 6231 or 6242. back_X leaves out
            ' XPosition, and on qualifying rows it sits a further 1.5 back. Example: RoutX0 10
            ' with XPosition 2 gives back_X 6.5 when qualifying and 8 otherwise.
            If Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") And (FabRun.PartName.Contains("6231") Or FabRun.PartName.Contains("6242")) Then
                back_X = RoutX0 - 1.5 - back_X_D
            Else
                back_X = RoutX0 - back_X_D
            End If

            ' RoutX0 already has PreDrillOffset taken off, so adding it back plus one step aims
            ' one step past the nominal face. Example: RoutX0 15.5, offset 0.5, Rout_Depth 0.2
            ' gives 16.2; with one step the full DrillDepth is used instead.
            If iSteps > 1 Then
                Tap_Pos = RoutX0 + Rout_Depth + PreDrillOffset
            Else
                Tap_Pos = RoutX0 + DrillDepth + PreDrillOffset
            End If


            'If a system Halt occurs then reset everything and restart
DrillStep1:

            ' The halt path clears every row's failure flag, so rows that failed earlier count
            ' again when AfterRows checks for a repeat. It moves back X to 0.125, clears
            ' SystemHalt and rechecks the pusher, then the row is positioned again with the values
            ' worked out above DrillStep1.
            If SystemHalt Then
                For iB As Integer = 0 To bDrillNotCompleted.Count - 1
                    bDrillNotCompleted(iB) = 0
                Next

                SMMove(0.125, mBackX, False, False, 0, False, False, 0)
                BackFabStatus = "SYSTEM HALT"

                BackFabStatus = "BACK FAB RESUMED"
                SystemHalt = 0

                CheckPusherPosition()

            End If

            ' On BRIVATIA machines other than v1250 back X goes straight to back_X before Y and Z
            ' move. Other machines move X here only when IPlane(4) is set and the test below
            ' holds.
            If Mfg.ToUpper.Contains("BRIVATIA") And RhinoVersion <> RV.v1250 Then
                SMMove(back_X, mBackX, False, False, 0, False, False, 0) '?? << no pre-drill offset?
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1
            Else
                If IPlane(4) > 0 Then
                    ' dTapPos is RoutX0 with XPosition left out and the current X reading taken
                    ' off, so the test below holds whenever the current X position is greater than
                    ' IPlane(4) minus XPosition. Example: IPlane 1 and XPosition 2 give -1, so any
                    ' position above -1 moves X.
                    dTapPos = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - SMPosition(mBackX, False) - chuck(4).Dim2
                    If dTapPos < (RoutX0 - IPlane(4)) Then
                        ' The target is RoutX0 without XPosition, raised to at least MinDim +
                        ' 0.125. Example: with the figures above the base is 13.5, which stands
                        ' when MinDim is 0; a base of 0.05 would become 0.125.
                        dTapPos = RoutX0 - back_X_D
                        If dTapPos < MinDim(mBackX) + 0.125 Then dTapPos = MinDim(mBackX) + 0.125
                        SMMove(dTapPos, mBackX, False, False, 0, False, False, 0)
                    End If
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1
                End If

            End If

            ' This first dispatch sets only the Y and Z start point; the second dispatch further
            ' down repeats the shape tests in the same order to run the cut, so a change to one
            ' test needs the same change in the other. Tests compare with tool(4).DrillDia within
            ' 0.001, and Select Case True takes the first case that holds.
            Select Case NCStr(dvBackFabs(iFubBack).Item("FabCode")).ToUpper.Trim
                Case "PA"       'Not to yet be confused with RoutPattern
                    ' Pattern rows start at the row's own Y and Z and are cut by RunPattern
                    ' instead of by the second dispatch.
                    RoutY0 = BackY_Pos
                    RoutZ0 = Back_ZPos
                Case Else
                    Select Case True
                        Case Math.Abs(Back_Height - tool(4).DrillDia) < 0.001 And Math.Abs(Back_Width - tool(4).DrillDia) < 0.001 And
                                Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001
                            'Drill at Y
                            'drill hole
                            RoutY0 = BackY_Pos
                            RoutZ0 = Back_ZPos
                        Case Math.Abs(Back_Height - tool(4).DrillDia) < 0.001 And Back_Width > tool(4).DrillDia And
                                Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001
                            'Rout at Y
                            'rout slot X dim (back_width)
                            RoutY0 = Back_Width + BackY_Pos - tool(4).DrillDia
                            RoutZ0 = Back_ZPos
                        Case Back_Height - tool(4).DrillDia > 0.001 And Math.Abs(Back_Width - tool(4).DrillDia) < 0.001 And
                                Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001
                            'Rout at Z
                            'rout slot Z dim (back_height)
                            RoutY0 = BackY_Pos
                            RoutZ0 = Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2
                        Case Back_Height - tool(4).DrillDia > 0.001 And Back_Width - tool(4).DrillDia > 0.001
                            'Rout Rect Pocket
                            If bIsSRaC = True Then
                                bIsCornerRout = False
                                ' The two-term test is true when FEED_LEFT_TO_RIGHT and
                                ' ClockwiseBack are both True or both False; it picks the far-Y
                                ' start, and otherwise the start is taken from the tool index.
                                If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                        ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                    If SecondPassRoutBACK1 = True Then
                                        ' With a second pass the start moves in by twice
                                        ' FirstPassDeduction on each axis. Example: Width 2,
                                        ' DrillDia 0.25, deduction 0.01, BackY_Pos 3 gives RoutY0
                                        ' 4.73 instead of 4.75.
                                        RoutY0 = Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2) + BackY_Pos
                                        RoutZ0 = Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2 -
                                        FirstPassDeduction * 2
                                    Else
                                        RoutY0 = Back_Width - tool(4).DrillDia + BackY_Pos
                                        RoutZ0 = Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2
                                    End If
                                Else
                                    If SecondPassRoutBACK1 = True Then
                                        ' When the two flags differ the Y start is
                                        ' ToolIndex(mBackY) with no YShift, the same value held in
                                        ' dZBackYShift.
                                        RoutY0 = ToolIndex(mBackY) + FirstPassDeduction * 2
                                        RoutZ0 = Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2 -
                                        FirstPassDeduction * 2
                                    Else
                                        RoutY0 = ToolIndex(mBackY)
                                        RoutZ0 = Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2
                                    End If
                                End If

                            Else
                                ' A C-Diameter that differs from the tool diameter marks rounded
                                ' corners. Back_Diameter / 2 is passed to the rectangle calls later.
                                If Math.Abs(Back_Diameter - tool(4).DrillDia) > 0.001 Then bIsCornerRout = True
                                ' bIsRoutCircle is cleared for every row and set only here, when
                                ' the pocket is narrower than two tool diameters; the start is
                                ' then centred in Y. Example: Width 0.4, DrillDia 0.25, BackY_Pos
                                ' 3 gives RoutY0 3.075 at Back_ZPos.
                                If Back_Width < tool(4).DrillDia * 2 Then bIsRoutCircle = True
                                If bIsRoutCircle Then
                                    RoutY0 = BackY_Pos + (Back_Width - tool(4).DrillDia) / 2
                                    RoutZ0 = Back_ZPos
                                Else
                                    If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                            ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                        If SecondPassRoutBACK1 = True Then
                                            ' Non-SRaC pockets start at Back_ZPos, a diameter and
                                            ' a half in from the far Y edge or half a diameter in
                                            ' from BackY_Pos. Example: Width 2, DrillDia 0.25,
                                            ' BackY_Pos 3 gives 4.625 or 3.125, each moved in by
                                            ' twice FirstPassDeduction on a second pass.
                                            RoutY0 = Back_Width + BackY_Pos - tool(4).DrillDia * 1.5 - FirstPassDeduction * 2
                                            RoutZ0 = Back_ZPos
                                        Else
                                            RoutY0 = Back_Width + BackY_Pos - tool(4).DrillDia * 1.5
                                            RoutZ0 = Back_ZPos
                                        End If
                                    Else
                                        If SecondPassRoutBACK1 = True Then
                                            RoutY0 = BackY_Pos + FirstPassDeduction * 2 + tool(4).DrillDia / 2
                                            RoutZ0 = Back_ZPos
                                        Else
                                            RoutY0 = BackY_Pos + tool(4).DrillDia / 2
                                            RoutZ0 = Back_ZPos
                                        End If
                                    End If
                                End If

                            End If

                        ' Circle rows start C-Diameter minus one tool diameter past BackY_Pos.
                        ' Example: C-Diameter 2, DrillDia 0.25, BackY_Pos 3 gives 4.75. Because
                        ' the pocket case is tested first, a CL row whose Width and Height both
                        ' exceed the tool is cut as a pocket.
                        Case (Back_Diameter > tool(4).DrillDia) And (NCStr(dvBackFabs(iFubBack).Item("FabCode")).ToUpper.Trim = "CL")

                            RoutY0 = Back_Diameter + BackY_Pos - tool(4).DrillDia
                            RoutZ0 = Back_ZPos

                        Case Else
                            ' Rows matching no case are flagged and skipped without parking the
                            ' drill or logging an end time, and the repeat check at AfterRows then
                            ' passes over them.
                            OPTMSG("INVALID FAB DATA, CHECK HEIGHT/WIDTH/DIAMETER OF A BACK " & NCStr(dvBackFabs(iFubBack).Item("Type")).ToUpper.Trim, False)
                            bDrillNotCompleted(iFubBack) = 1
                            Continue For
                    End Select

            End Select

            'AjumpMove
            If Not SMDualMove(mBackY, RoutY0, mBackZ, RoutZ0, False, 0, 0, False, False) Then
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1
                ParkDrills("BACK")
                bDrillNotCompleted(iFubBack) = 1
                Continue For
            End If


            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo DrillStep1

            ' AndAlso keeps FabThreads from being read when the first group is false. With
            ' multithreading on this screen, the back run blocks here until the first fab thread
            ' has ended, before the pusher check and clamping.
            If (CurctlFab6FabJob IsNot Nothing And CurScreen = ShowScreenTypes.Fab6FabJob) AndAlso CurctlFab6FabJob.FabThreads.Count > 0 And bMultiThreading Then
                If CurScreen = ShowScreenTypes.Fab6FabJob AndAlso CurctlFab6FabJob.FabThreads(0).IsAlive Then
                    CurctlFab6FabJob.FabThreads(0).Join()
                End If
            End If

            ' The pusher is checked when threads are off or fabs are ordered, on any screen but
            ' FABTest.
            If (Not bMultiThreading Or FabRun.bOrderedFabs) And CurScreen <> ShowScreenTypes.FABTest Then
                CheckPusherPosition()
            End If

            ' Clamping is followed by Wait(0.3), plus Wait(0.75) on machines with a door cabinet,
            ' before the spindle speed check.
            FabClampsOn()
            Wait(0.3)
            If bHasDoorMachineCabinet Then
                Wait(0.75)
            End If

            ' Outside test runs, a spindle that cannot reach tool(4).DrillRPM sets Stop_Button(0)
            ' itself and leaves at once, without parking the drill; in test runs the speed check
            ' is skipped.
            If Not TestSettings.bTestRun Then
                If Not CheckDrillVelocity(4, tool(4).DrillRPM) Then
                    OPTMSG("BACK SPINDLE UNABLE TO GET TO SPEED.", False)
                    Stop_Button(0) = True
                    Exit Sub
                End If
            End If

            ' The start move is repeated only when Y, if that axis exists, or Z reads more than
            ' 0.003 from the start point. Example: Z read at 6.005 against RoutZ0 6.0 triggers a
            ' second move.
            If (mBackY <> -1 AndAlso Math.Abs(SMPosition(mBackY, False) - RoutY0) > 0.003) Or Math.Abs(SMPosition(mBackZ, False) - RoutZ0) > 0.003 Then
                If Not SMDualMove(mBackY, RoutY0, mBackZ, RoutZ0, False, 0, 0, False, False) Then
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1
                    ParkDrills("BACK")
                    bDrillNotCompleted(iFubBack) = 1
                    Continue For
                End If
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1
            End If

            ' RoutX0 is rebuilt here because the probe branch below replaces it with a measured
            ' position, and a halt after that returns to DrillStep1; without this line the retried
            ' row would start from the earlier measurement.
            RoutX0 = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - chuck(4).Dim2 + back_X_D

            If Not SkipBackTap1 Then
                ' With bTapOncePerFaceHeight set and this RoutX0 already probed, the stored face
                ' is reused and the spindle is not stopped for a new probe.
                If bTapOncePerFaceHeight AndAlso TapIndex.ContainsKey(RoutX0) Then
                    TapY_Pos = TapIndex(RoutX0)
                Else
                    ' Before probing the spindle is switched off, CheckDrillVelocity is asked for
                    ' 0 (its result is not checked), and there are pauses of 1 and 4 before X
                    ' moves to the nominal start.
                    Drill_OFF(4)
                    Wait(1)
                    CheckDrillVelocity(4, 0)

                    Wait(4)
                    SMMove(RoutX0, mBackX, False, False, 0, False, False, 0)
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1

                    ' SMFindPartNew runs on back X with 0.5; whatever TapY_Pos holds after the
                    ' call is stored under RoutX0 and used as the face position below.
                    SMFindPartNew(mBackX, 0.5, TapY_Pos, -1, False, 0)
                    If bTapOncePerFaceHeight AndAlso Not TapIndex.ContainsKey(RoutX0) Then
                        TapIndex.Add(RoutX0, TapY_Pos)
                    End If

                End If

                ' X stops PreDrillOffset short of the face, and RoutX0 is then replaced by the
                ' actual X reading, so the peck retracts and the final retract work from this
                ' probed start. Example: face 10.2 with offset 0.5 gives a start of 9.7.
                SMMove(TapY_Pos - PreDrillOffset, mBackX, False, False, 0, False, False, 0)
                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1

                RoutX0 = SMPosition(mBackX, False)

                If Not TestSettings.bTestRun Then
                    ' Drill_ON runs on both the probed and the stored-face path; in test runs the
                    ' spindle is not started here.
                    If Not Drill_ON(4, tool(4).DrillRPM, True, False) Then
                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo DrillStep1
                        ParkDrills("BACK")
                        bDrillNotCompleted(iFubBack) = 1
                        Continue For
                    End If
                End If

                ' Depth is counted from the found surface, one step deep. Example: found at 10.2
                ' with DrillDepth 0.5 in one step gives 10.7.
                Tap_Pos = TapY_Pos + Rout_Depth
            Else
                RoutX0 = ToolIndex(mBackX) - tool(4).DrillLen - PreDrillOffset - chuck(4).Dim2 + back_X_D
                ' Without probing, RoutX0 + PreDrillOffset stands in for the found face, so both
                ' branches aim one step past a face. Example: RoutX0 15.5, offset 0.5, 3 steps of
                ' 0.2 gives Tap_Pos 16.2.
                If iSteps > 1 Then
                    Tap_Pos = RoutX0 + Rout_Depth + PreDrillOffset
                Else
                    Tap_Pos = RoutX0 + DrillDepth + PreDrillOffset
                End If

            End If

            'RoutPattern section. used e.g. for vents
            If NCStr(dvBackFabs(iFubBack).Item("FabCode")).ToUpper.Trim = "PA" Then
                ' RunPattern gets the start point, first-step depth, step count and step depth and
                ' does the whole cut; its result is not checked, and the row goes straight on to
                ' LogRowEnd.
                RunPattern(dvBackFabs(iFubBack), RoutX0, Tap_Pos, RoutZ0, RoutY0, iSteps, Rout_Depth)
            Else
                ' Back X is sent to RoutX0 first by Y_Move and then by SMMove, and both must
                ' succeed before the first plunge.
                If Not Y_Move(RoutX0, mBackX, False, 0, False, 0, 0) Then
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1
                    ParkDrills("BACK")
                    bDrillNotCompleted(iFubBack) = 1
                    Continue For
                End If

                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1

                If Not SMMove(RoutX0, mBackX, False, False, 0, False, False, 0) Then
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1
                    ParkDrills("BACK")
                    bDrillNotCompleted(iFubBack) = 1
                    Continue For

                End If

                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1

                ' This first plunge goes to Tap_Pos at the drill feed and speed. In the stepped
                ' loops below, each step but the last adds Rout_Depth before plunging again.
                ' Example: Tap_Pos 16.2 with 3 steps of 0.2 reaches 16.4 and then 16.6.
                If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                           tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                    If Stop_Button(0) Then Exit Sub
                    If SystemHalt Then GoTo DrillStep1
                    ParkDrills("BACK")
                    bDrillNotCompleted(iFubBack) = 1
                    Continue For

                End If

                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1


                If Stop_Button(0) Then Exit Sub
                If SystemHalt Then GoTo DrillStep1

                ' Same tests in the same order as the first dispatch, now running the cut from the
                ' start point chosen there.
                Select Case True

                    Case Math.Abs(Back_Height - tool(4).DrillDia) < 0.001 And Math.Abs(Back_Width - tool(4).DrillDia) < 0.001 And Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001

                        ' Each of the iSteps passes retracts back X to RoutX0, and every pass but
                        ' the last then plunges one Rout_Depth deeper. Example: 3 steps give
                        ' plunges at T, T+0.2 and T+0.4 with a retract after each; one step does
                        ' nothing here.
                        If iSteps > 1 Then 'If multiple Steps, drill additional holes
                            For i As Integer = 1 To iSteps
                                SMMove(RoutX0, mBackX, False, False, 0, False, False, 0)
                                If Stop_Button(0) Then Exit Sub
                                If iSteps > 1 And i < iSteps Then  'add inc steps before next drill move
                                    Tap_Pos = Tap_Pos + Rout_Depth
                                    If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                           tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        ' Exit For leaves only the step loop; unlike Continue For,
                                        ' control still reaches LogRowEnd, so the flagged row has
                                        ' its end time logged, is marked on FabTestNew and is
                                        ' retracted.
                                        Exit For

                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If

                            Next
                        End If

                    Case Math.Abs(Back_Height - tool(4).DrillDia) < 0.001 And Back_Width - tool(4).DrillDia > 0.001 And Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001
                        'Rout at Y
                        'rout slot X dim (back_width)
                        If Not RoutSlot(mBackY, BackY_Pos, tool(4).StepFeed,
                            tool(4).StepRPM, DRILL_BACK, 0, 0, 0, 0, 0, False) Then
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1
                            ParkDrills("BACK")
                            bDrillNotCompleted(iFubBack) = 1
                            ' The drill is parked and the row is skipped, so the next row starts.
                            Continue For
                        End If

                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo DrillStep1

                        ' On odd steps the Y slot and a Z slot to Back_ZPos run again; on each
                        ' step but the last the spindle plunges one Rout_Depth deeper and then
                        ' feeds Y back to the far end. Example with 3 steps: step 1 slots and
                        ' deepens, step 2 only deepens, step 3 slots.
                        For i As Integer = 1 To iSteps
                            If i Mod 2 > 0 Then

                                If Not RoutSlot(mBackY, BackY_Pos, tool(4).StepFeed, tool(4).StepRPM,
                                DRILL_BACK, 0, 0, 0, 0, 0, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    Exit For
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1

                                If Not RoutSlot(mBackZ, Back_ZPos, tool(4).StepFeed, tool(4).StepRPM,
                                DRILL_BACK, 0, 0, 0, 0, 0, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    ' Exit For ends the step loop once the Z slot fails.
                                    Exit For
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            End If

                            If iSteps > 1 And i < iSteps Then  'add inc steps before next drill move
                                Tap_Pos = Tap_Pos + Rout_Depth
                                If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                       tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    bDrillNotCompleted(iFubBack) = 1
                                    Exit For
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1

                                ' The Y target here is the start point of the slot, so the next
                                ' odd step cuts the slot again from the same end.
                                If Not SMDrillMove(mBackY, Back_Width + BackY_Pos - tool(4).DrillDia, tool(4).StepFeed, tool(4).StepRPM,
                                       DRILL_BACK, False, -1, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                Else
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If

                            End If
                        Next
                    Case Back_Height - tool(4).DrillDia > 0.001 And Math.Abs(Back_Width - tool(4).DrillDia) < 0.001 And Math.Abs(Back_Diameter - tool(4).DrillDia) < 0.001
                        'Rout at Z
                        'rout slot Z dim (backHeight)
                        If Not RoutSlot(mBackZ, Back_ZPos - Back_Height / 2 + tool(4).DrillDia / 2, tool(4).StepFeed, tool(4).StepRPM, DRILL_BACK, 0, 0, 0, 0, 0, False) Then

                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1
                            ParkDrills("BACK")
                            bDrillNotCompleted(iFubBack) = 1
                            Continue For
                        End If

                        If Stop_Button(0) Then Exit Sub
                        If SystemHalt Then GoTo DrillStep1

                        ' As with the Y slot, the slot is recut only on odd steps, while every
                        ' step but the last goes back to a start position and plunges one
                        ' Rout_Depth deeper.
                        For i As Integer = 1 To iSteps
                            If i Mod 2 > 0 Then
                                If Not RoutSlot(mBackZ, Back_ZPos - Back_Height / 2 + tool(4).DrillDia / 2, tool(4).StepFeed, tool(4).StepRPM, DRILL_BACK, 0, 0, 0, 0, 0, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            End If
                            If iSteps > 1 And i < iSteps Then  'add inc steps before next drill move
                                If bIsRoutCircle Then
                                    If Not SMDualMove(mBackY, BackY_Pos + (Back_Width - tool(4).DrillDia) / 2, mBackZ, Back_ZPos, False, 0, 0, False, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                            ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then

                                        If Not SMDualMove(mBackZ, Back_ZPos, mBackY, Back_Width + BackY_Pos - tool(4).DrillDia * 1.5 - FirstPassDeduction * 2, False, 0, 0, False, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                    Else
                                        If Not SMDualMove(mBackZ, Back_ZPos, mBackY, BackY_Pos + FirstPassDeduction * 2 + tool(4).DrillDia / 2, False, 0, 0, False, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                    End If
                                End If
                                Tap_Pos = Tap_Pos + Rout_Depth
                                If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                       tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    Exit For
                                End If
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            End If
                        Next
                    Case Back_Height - tool(4).DrillDia > 0.001 And Back_Width - tool(4).DrillDia > 0.001
                        'Rout Rect Pocket
                        If PocketType <> "" And PocketType <> "N/A" Then
                            If bIsSRaC = True Then
                                For i As Integer = 1 To iSteps
                                    ' The sizes passed are the tool-centre path, the pocket's
                                    ' Width and Height less one tool diameter. Example: a 2 by 1
                                    ' pocket with a 0.25 tool gives 1.75 by 0.75.
                                    If Not RoutRectanglePocket("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), PocketType, tool(4).StepFeed, tool(4).StepRPM) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1

                                    'move back to the start point of the pocket
                                    If iSteps > 1 And i < iSteps Then
                                        ' Between steps the tool returns to RoutY0, RoutZ0 from
                                        ' the first dispatch before plunging one Rout_Depth
                                        ' deeper.
                                        If Not SMDualMove(mBackZ, RoutZ0, mBackY, RoutY0, False, 0, 0, False, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        'inc step
                                        Tap_Pos = Tap_Pos + Rout_Depth
                                        If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                               tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If

                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                    End If

                                Next

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            End If
                        ElseIf SecondPassRoutBACK1 = True Then  'Rout Rectangle and recut
                            ' With a second pass, the outline is first cut undersize by
                            ' FirstPassDeduction on each side over the steps; the tool then
                            ' returns to the full-size start and cuts the full outline once, at
                            ' the depth the loop ended on. Example: 2 by 1 pocket, 0.25 tool,
                            ' deduction 0.01: 1.73 by 0.73, then 1.75 by 0.75.
                            For i As Integer = 1 To iSteps
                                ' SRaC rows use RoutRectangle. Other rows use RoutRectangleCenter
                                ' in circle mode and RoutRectangleNew otherwise; with a corner
                                ' radius these get True and Back_Diameter / 2 (C-Diameter 0.5
                                ' gives 0.25), without one they get False and 0.
                                If bIsSRaC Then
                                    If Not RoutRectangle("BACK", (Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2)), (Back_Height - tool(4).DrillDia - (FirstPassDeduction * 2)), tool(4).StepFeed, tool(4).StepRPM,
                                        False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If bIsCornerRout = True Then
                                        If bIsRoutCircle Then
                                            If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2)), (Back_Height - tool(4).DrillDia - (FirstPassDeduction * 2)), tool(4).StepFeed, tool(4).StepRPM, True, (Back_Diameter / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2)), (Back_Height - tool(4).DrillDia - (FirstPassDeduction * 2)), tool(4).StepFeed, tool(4).StepRPM, True, ((Back_Diameter) / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If
                                    Else
                                        If bIsRoutCircle Then
                                            If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2)), (Back_Height - tool(4).DrillDia - (FirstPassDeduction * 2)), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2)), (Back_Height - tool(4).DrillDia - (FirstPassDeduction * 2)), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If
                                    End If
                                End If

                                ' Between steps the tool goes back to a start position for its
                                ' mode before the next pass; the SRaC positions keep the undersize
                                ' Z and, when the flags match, the undersize Y.
                                If iSteps > 1 And i < iSteps Then
                                    If bIsSRaC Then
                                        If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                                ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                            If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2 - (FirstPassDeduction * 2),
                                                              mBackY, Back_Width - tool(4).DrillDia - (FirstPassDeduction * 2) + BackY_Pos, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2, mBackY, dZBackYShift, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If
                                    Else
                                        If bIsRoutCircle Then
                                            If Not SMDualMove(mBackY, BackY_Pos + (Back_Width - tool(4).DrillDia) / 2, mBackZ,
                                            Back_ZPos, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                            ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                                If Not SMDualMove(mBackZ, Back_ZPos, mBackY, Back_Width + BackY_Pos - tool(4).DrillDia * 1.5 - (FirstPassDeduction * 2), False, 0, 0, False, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo DrillStep1
                                                    ParkDrills("BACK")
                                                    bDrillNotCompleted(iFubBack) = 1
                                                    Exit For
                                                End If

                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                            Else
                                                If Not SMDualMove(mBackZ, Back_ZPos, mBackY, BackY_Pos + (FirstPassDeduction * 2) + tool(4).DrillDia / 2, False, 0, 0, False, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo DrillStep1
                                                    ParkDrills("BACK")
                                                    bDrillNotCompleted(iFubBack) = 1
                                                    Exit For
                                                End If

                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                            End If
                                        End If
                                        'inc step
                                        Tap_Pos = Tap_Pos + Rout_Depth
                                        If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                           tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If

                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                    End If
                                End If
                            Next

                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1

                            'recut rect
                            If bIsSRaC Then
                                If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                    If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2, mBackY, Back_Width - tool(4).DrillDia + BackY_Pos, False, 0, 0, False, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2, mBackY, dZBackYShift, False, 0, 0, False, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If

                            ElseIf bIsRoutCircle Then

                                If Not SMDualMove(mBackY, BackY_Pos + (Back_Width - tool(4).DrillDia) / 2, mBackZ,
                                                  Back_ZPos, False, 0, 0, False, False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    Continue For
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            Else
                                If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                    If Not SMDualMove(mBackZ, Back_ZPos, mBackY, Back_Width + BackY_Pos - tool(4).DrillDia * 1.5, False, 0, 0, False, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If Not SMDualMove(mBackZ, Back_ZPos, mBackY, BackY_Pos + tool(4).DrillDia / 2, False, 0, 0, False, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If
                            End If

                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1

                            ' The full-size outline is cut only once, after all undersize steps,
                            ' with the same routine choice as in the loop.
                            If bIsSRaC Then
                                If Not RoutRectangle("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM,
                                                     False) Then
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                    ParkDrills("BACK")
                                    bDrillNotCompleted(iFubBack) = 1
                                    Continue For
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                            ElseIf bIsCornerRout = True Then
                                If bIsRoutCircle Then
                                    If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, True, (Back_Diameter / 2)) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, True, ((Back_Diameter) / 2)) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If
                            Else
                                If bIsRoutCircle Then
                                    If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                Else
                                    If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Continue For
                                    End If
                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If
                            End If
                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1


                        Else
                            ' Without a second pass the full-size outline is cut iSteps times,
                            ' returning to the full-size start for its mode between steps.
                            For i As Integer = 1 To iSteps
                                If bIsSRaC Then
                                    If Not RoutRectangle("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM,
                                                         False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1

                                Else
                                    If bIsCornerRout = True Then
                                        If bIsRoutCircle Then
                                            If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, True, (Back_Diameter / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, True, ((Back_Diameter) / 2)) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If

                                    Else
                                        If bIsRoutCircle Then
                                            If Not RoutRectangleCenter("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not RoutRectangleNew("BACK", (Back_Width - tool(4).DrillDia), (Back_Height - tool(4).DrillDia), tool(4).StepFeed, tool(4).StepRPM, False, 0) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If
                                    End If
                                End If

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1

                                If iSteps > 1 And i < iSteps Then
                                    If bIsSRaC Then
                                        If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                                ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                            If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2, mBackY, Back_Width - tool(4).DrillDia + BackY_Pos, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        Else
                                            If Not SMDualMove(mBackZ, Back_ZPos + Back_Height / 2 - tool(4).DrillDia / 2, mBackY, dZBackYShift, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If

                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                        End If
                                    Else
                                        If bIsRoutCircle Then
                                            If Not SMDualMove(mBackY, BackY_Pos + (Back_Width - tool(4).DrillDia) / 2, mBackZ,
                                                              Back_ZPos, False, 0, 0, False, False) Then
                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                                ParkDrills("BACK")
                                                bDrillNotCompleted(iFubBack) = 1
                                                Exit For
                                            End If
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1


                                        Else
                                            If (FEED_LEFT_TO_RIGHT And ClockwiseBack) Or
                                            ((Not FEED_LEFT_TO_RIGHT) And (Not ClockwiseBack)) Then
                                                If Not SMDualMove(mBackZ, Back_ZPos, mBackY, Back_Width + BackY_Pos - tool(4).DrillDia * 1.5, False, 0, 0, False, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo DrillStep1
                                                    ParkDrills("BACK")
                                                    bDrillNotCompleted(iFubBack) = 1
                                                    Exit For
                                                End If

                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                            Else
                                                If Not SMDualMove(mBackZ, Back_ZPos, mBackY, BackY_Pos + tool(4).DrillDia / 2, False, 0, 0, False, False) Then
                                                    If Stop_Button(0) Then Exit Sub
                                                    If SystemHalt Then GoTo DrillStep1
                                                    ParkDrills("BACK")
                                                    bDrillNotCompleted(iFubBack) = 1
                                                    Exit For
                                                End If

                                                If Stop_Button(0) Then Exit Sub
                                                If SystemHalt Then GoTo DrillStep1
                                            End If
                                        End If
                                        'inc step
                                        Tap_Pos = Tap_Pos + Rout_Depth
                                        If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                           tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                            If Stop_Button(0) Then Exit Sub
                                            If SystemHalt Then GoTo DrillStep1
                                            ParkDrills("BACK")
                                            bDrillNotCompleted(iFubBack) = 1
                                            Exit For
                                        End If

                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                    End If

                                End If

                            Next
                        End If


                    Case (Back_Diameter > tool(4).DrillDia) And (NCStr(dvBackFabs(iFubBack).Item("FabCode")).ToUpper.Trim = "CL")
                        If SecondPassRoutBACK1 = True Then
                            For i As Integer = 1 To iSteps
                                ' Each undersize pass is a full turn (-360) of radius half of
                                ' C-Diameter less FirstPassDeduction, less the tool radius.
                                ' Example: C-Diameter 2, deduction 0.02, DrillDia 0.25 gives 0.865
                                ' against the full 0.875. RoutCircle's result is not checked.
                                RoutCircle(mBackZ, ((Back_Diameter - FirstPassDeduction) / 2) - tool(4).DrillDia / 2, tool(4).StepFeed, -360)

                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1

                                If iSteps > 1 And i < iSteps Then  'add inc steps before next drill move
                                    Tap_Pos = Tap_Pos + Rout_Depth
                                    If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                       tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1
                                End If
                            Next
                            ' A failed return move after the step loop parks the drill and skips
                            ' to the next row.
                            If Not SMDualMove(mBackZ, Back_ZPos, mBackY, Back_Diameter + BackY_Pos - tool(4).DrillDia, False, 0, 0, False, False) Then
                                If Stop_Button(0) Then Exit Sub
                                If SystemHalt Then GoTo DrillStep1
                                ParkDrills("BACK")
                                bDrillNotCompleted(iFubBack) = 1
                                Continue For
                            End If

                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1

                            ' The final full-size circle runs once at the depth the step loop
                            ' ended on.
                            RoutCircle(mBackZ, ((Back_Diameter) / 2) - tool(4).DrillDia / 2, tool(4).StepFeed, -360)

                            If Stop_Button(0) Then Exit Sub
                            If SystemHalt Then GoTo DrillStep1
                        Else
                            For i As Integer = 1 To iSteps
                                ' Without a second pass, every step cuts the full-size circle and
                                ' all but the last then plunge one Rout_Depth deeper; only
                                ' Stop_Button is checked straight after each circle.
                                RoutCircle(mBackZ, ((Back_Diameter) / 2) - tool(4).DrillDia / 2, tool(4).StepFeed, -360)

                                If Stop_Button(0) Then Exit Sub

                                If iSteps > 1 And i < iSteps Then  'add inc steps before next drill move
                                    Tap_Pos = Tap_Pos + Rout_Depth
                                    If Not SMDrillMove(mBackX, Tap_Pos, tool(4).DrillFeed,
                                       tool(4).DrillRPM, DRILL_BACK, False, -1, False) Then
                                        If Stop_Button(0) Then Exit Sub
                                        If SystemHalt Then GoTo DrillStep1
                                        ParkDrills("BACK")
                                        bDrillNotCompleted(iFubBack) = 1
                                        Exit For
                                    End If

                                    If Stop_Button(0) Then Exit Sub
                                    If SystemHalt Then GoTo DrillStep1

                                End If
                            Next
                        End If

                    Case Else
                        ' Reached only when no shape test holds; control then goes on to LogRowEnd
                        ' with nothing cut past the first plunge.
                        Debugger.Break()
                End Select
            End If

' Reached after the cut, after an Exit For from a step loop, and by GoTo from the halt checks
' further down; the end time written here pairs with the start time logged before the cut.
LogRowEnd:
            If (CurctlFab6FabJob IsNot Nothing And CurScreen = ShowScreenTypes.Fab6FabJob) AndAlso TapsCol <> -1 Then
                Dim dt2 As String = Now.ToString("MM/dd/yyyy HH:mm:ss")
                UpdateFabLog(NCLong(dvBackFabs(iFubBack).Item("FabID")), "", dt2)
            End If

            ' Rows that reach this point are marked, including rows flagged by a failed step.
            If CurctlFabTestNew IsNot Nothing And CurScreen = ShowScreenTypes.FabTestNew Then
                MarkFabTestFabComplete(dvBackFabs(iFubBack))
            End If

            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo DrillStep1

            ' DUST_FAB can be switched on by both tests; the second needs only that the output
            ' exists.
            TurnOnOutput(DUST)
            If dDustFabTime > 0 Then TurnOnOutput(DUST_FAB)
            If DUST_FAB <> -1 Then TurnOnOutput(DUST_FAB)

            ' Unlike the test at the start of the row, this one ignores the part name, so every
            ' TORROLIO row retracts to back_X.
            If Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") Then
                SMMove(back_X, mBackX, False, False, 0, False, False, 0)
            Else
                ' Other machines retract to RoutX0 less IPlane(4), kept at least 0.125 above
                ' MinDim; with no IPlane the retract is to RoutX0 itself. Example: RoutX0 15.5 and
                ' IPlane 2 give 13.5; RoutX0 1, IPlane 2 and MinDim 0 give 0.125.
                Dim dRoutX0 As Single = RoutX0 - IPlane(4)
                If IPlane(4) > 0 Then
                    dRoutX0 = RoutX0 - IPlane(4)
                Else
                    dRoutX0 = RoutX0
                End If


                If dRoutX0 < MinDim(mBackX) + 0.125 Then dRoutX0 = MinDim(mBackX) + 0.125

                If IPlane(4) > 0 Then
                    SMMove(dRoutX0, mBackX, False, False, 0, False, False, 0)
                Else
                    SMMove(RoutX0, mBackX, False, False, 0, False, False, 0)
                End If
            End If

            If Stop_Button(0) Then Exit Sub
            ' SystemHalt is still set when this jumps to LogRowEnd, so after the end time is logged again
            ' the halt check there sends the row back to DrillStep1 and the whole cut is repeated.
            If SystemHalt Then GoTo LogRowEnd

            ' An ExtraRetract pulls back X further from where it now is, floored at MinDim.
            ' Example: position 5 and ExtraRetract 2 give 3; position 1 and ExtraRetract 2 with
            ' MinDim 0 give 0.
            If NCSingle(dvBackFabs(iFubBack).Item("ExtraRetract"), 0) <> 0 Then
                If SMPosition(mBackX, False) - NCSingle(dvBackFabs(iFubBack).Item("ExtraRetract"), 0) > MinDim(mBackX) Then
                    SMMove(SMPosition(mBackX, False) - NCSingle(dvBackFabs(iFubBack).Item("ExtraRetract"), 0),
                        mBackX, False, False, 0, False, False, 0)
                Else
                    SMMove(MinDim(mBackX), mBackX, False, False, 0, False, False, 0)
                End If
            End If


            If Stop_Button(0) Then Exit Sub
            If SystemHalt Then GoTo LogRowEnd

            ' The back oil pulse is stopped after each row.
            OilPulseOff(OIL_BACK)

            ' A halt raised after the checks above is cleared here, and X steps 1 back from
            ' RoutX0; the loop then goes on to the next row instead of repeating this one.
            If SystemHalt Then
                SystemHalt = 0
                SMMove(RoutX0 - 1, mBackX, False, False, 0, False, False, 0)
            End If

            ' On a stop request the dust outputs are switched off before leaving, unlike the other
            ' exits inside the loop.
            If Stop_Button(0) Then
                TurnOffOutput(DUST)
                TurnOffOutput(DUST_FAB)
                Exit Sub

            End If

            TurnOffOutput(DUST)
            ' On v1350 and v1650 DUST_FAB is switched off only when it exists and dDustFabTime is
            ' not 0, and swDustFab restarts timing from here; other models switch it off without
            ' those tests.
            If RhinoVersion = RV.v1350 Or RhinoVersion = RV.v1650 Then
                If DUST_FAB <> -1 And dDustFabTime <> 0 Then TurnOffOutput(DUST_FAB)
                swDustFab.Restart()
            Else
                TurnOffOutput(DUST_FAB)
            End If

        Next

AfterRows:
        ' Reached when the row loop ends.
        TurnOffOutput(AIR_KNIFE_2)

        ' While any row on these screens still reads not complete and is not flagged in
        ' bDrillNotCompleted, the whole pass repeats. This method never writes IsComplete
        ' directly, so the repeat ends only when the rows are marked elsewhere or flagged.
        ' On other screens bBackRunning is left True.
        If CurScreen = ShowScreenTypes.Fab6FabJob Or CurScreen = ShowScreenTypes.FabTestNew Then
            For j As Integer = 0 To dvBackFabs.Count - 1
                If NCBool(dvBackFabs(j).Item("IsComplete")) = False AndAlso Not bDrillNotCompleted(j) Then
                    GoTo DrillPass1
                End If
            Next
            bBackRunning = False
        End If

        'Backs are turned on temporarly in RunBackDrill function. here turn off drill when tapping ends
        If bTurnOffDrillsBetweenSets Then
            Drill_OFF(4)
        End If

        ' Normal completion leaves here so that it never falls into errhandler.
        Exit Sub

errhandler:
        ' Err.Description carries the message of the runtime error that On Error sent here; the
        ' row loop is abandoned, so rows after the failing one are not cut in this call and no end
        ' time is logged for the failing row.
        SafelyDisplayYasError(Err.Description, -1)
        bBackRunning = False
        TurnOffOutput(AIR_KNIFE_2)
        If bTurnOffDrillsBetweenSets Then Drill_OFF(4)
        Exit Sub
        Resume
        Resume Next

    End Sub

End Class
