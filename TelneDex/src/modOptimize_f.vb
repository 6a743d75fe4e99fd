' Lays out one measured stick. Working from the load end toward the origin, it places each part's
' lead trim or lead cut, its trailing cut and its fab operations as rows in a working DataView,
' then condenses them with GroupFabs. Each part is positioned from the previous part's trailing
' cut. Its lead is checked for clearance against that cut's edges and against any fabs of the
' previous part that reach past it. When the remnant after the last cut falls in an awkward range,
' the lead trim is raised and layout restarts at MainEntry; some bevel-lead arrangements also
' relabel a trail as BEVEL and restart. The drop and lead trim are written to the Patterns table
' unless the current thread is named "PLD", and the grouped view is returned.
#Region "Imports"

Imports Microsoft.VisualBasic.FileIO
Imports TelneDex.modFenveTra
Imports System.Math
Imports System.Data.OleDb
Imports TelneDex.CALTENIX
Imports TelneDex.modUtility
Imports TelneDex.modDbsUtils
Imports System.Threading
Imports VB = Microsoft.VisualBasic

#End Region

Partial Module modOptimize

#Region "Public Functions"

    ''' <summary>
    ''' MeasuredLength is the stick's measured length, dvPatternDetails lists its parts in cut
    ''' order, and PartName selects the Extrusion row. The declaration has no As clause, so the
    ''' result is typed Object: the grouped DataView, or Nothing. dvPatternDetails rows are edited
    ''' in place (angles, angle types) and its sort is changed, so the caller sees those changes
    ''' afterward.
    ''' </summary>
    Public Function CalculateFabRunCC(ByVal dvPatternDetails As DataView, _
                                        ByVal MeasuredLength As Single, _
                                        ByVal PartName As String)

        ' Any runtime error jumps to ErrHandler, which shows the message and returns Nothing.
        On Error GoTo ErrHandler

        Dim alFabLocationsMade As New ArrayList
        Dim FabRunLengthLessCurrentFab As Single
        Dim alCutsNotDone As New ArrayList
        Dim blAddLeadTrim As Boolean = False

        ' ExtDepth starts as the run's part depth and is replaced by the extrusion's DEPTH when
        ' the part is found. It sizes miter edge offsets, while bevel edge offsets use
        ' FabRun.PartHeight instead.
        Dim ExtDepth As Single = FabRun.PartDepth

        Dim dvPusherPositions As DataView
        Dim dvExt As DataView
        Dim KerfMod As Single

        ' These fields hold the previous part's trailing cut: its angle and its edge positions.
        ' The trailing step writes them and the next part's lead-cut clearance checks read them.
        ' They are declared before MainEntry and so are not reset when the layout restarts.
        Dim LeadAngleTemp As Single
        Dim TopLocationTemp As Single
        Dim BottomLocationTemp As Single
        Dim MinBevelLocationTemp As Single
        Dim MinMiterLocationTemp As Single
        Dim CurrentFenceSide As Single
        Dim CurrentNoneFenceSide As Single
        ' MaxFabLocation is how far the previous part's fabs reach past its trailing cut, plus
        ' kerf. It is filled while that part's fabs are read and consumed by the next part's lead
        ' cut.
        Dim MaxFabLocation As Single

        Dim aTempAdjust As Single
        Dim MipAdjust As Single
        Dim SingleBevAdd As Single
        Dim loopCtr As Integer
        Dim Loop1 As Integer
        Dim Loop2 As Integer
        Dim Loop3 As Integer
        Dim LeadWidth As Single
        Dim TrailWidth As Single
        ' TrialsCtr is set once, before MainEntry, so it counts lead-trim retries across every
        ' restart; jumping back to MainEntry does not clear it.
        Dim TrialsCtr As Integer = 0
        Dim aDistanceToMiter As Single

        Dim BackupPartLength As Single
        Dim FenceSide As Single
        Dim NoneFenceSide As Single
        Dim Bevel As Single
        Dim aPtAdj As Single
        Dim LeadPt As Single
        Dim TrailPt As Single
        Dim TrailAngle As Single
        Dim TrailLocation As Single
        Dim CutLength As Single

        Dim LeadTipPosition As Single
        Dim LeadTipPosition2 As Single
        Dim TopPosition As Single
        Dim BottomPosition As Single
        Dim TopPosition2 As Single
        Dim MaxCutLocation As Single
        Dim MaxMiterCutLocation As Single
        Dim SkipLeadAdd As Single
        Dim SpecialAdd As Single

        Dim dv As DataView
        Dim dr As DataRowView
        Dim PostLoadFab As DataRowView
        Dim dvFabPattern As DataView
        Dim dvFabRun As DataView

        Dim CutPos As Single
        Dim FabOnlyCutPos As Single
        Dim CutType As String
        Dim FabOnlyCutType As String
        Dim FabLocation As Integer
        Dim TempID As Guid
        Dim FabRecount As Boolean = False

        Dim LeadFoot As String = ""
        Dim TrailFoot As String = ""

        Dim DropLength As Single
        Dim LastTrailAngle As Single
        Dim s As String

        dvPusherPositions = CreateDataView("Location,PusherPosition,DistanceToMiter,SortOrder", "S,SINGLE,SINGLE,I")

        ' Single quotes in PartName are doubled so the name stays one SQL string literal. When no
        ' Extrusion row matches, ExtDepth keeps the run's part depth and KerfMod stays 0.
        dvExt = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", DataDB, "", True)
        If dvExt.Count > 0 Then
            ExtDepth = NullCheckNum(dvExt.Item(0).Item("DEPTH"), 0)
            ' KerfAdd is read only when the table has that column, and a null gives 0.
            If dvExt.Table.Columns.Contains("KerfAdd") Then KerfMod = NullCheckNum(dvExt.Item(0).Item("KerfAdd"), 0)
        Else
            ExtDepth = FabRun.PartDepth
        End If

        ' KerfMod keeps its value only for the RV.v214 and RV.v645 Rhino versions and is zeroed
        ' for all others.
        If Not (RhinoVersion = RV.v214 Or RhinoVersion = RV.v645) Then
            KerfMod = 0
        End If

        ' TempLeadTrim is not local to this function and is cleared only here, before MainEntry. A
        ' drop retry sets it and jumps back, so the retry value carries into the next pass.
        TempLeadTrim = 0
MainEntry:  'Optimize starts over from here when the lead trim changes or a bevel is found at the end of a part
        ' Each row of dv is one operation at distance Length from the stick origin. Fab strings
        ' take the form "CUT,angle,foot" or "TRIM,angle,foot", with fab rows adding a code. The
        ' view is rebuilt from empty on every pass.
        dv = CreateDataView("LENGTH,FAB,YShift,CenterOffset,StickEnd,CutlistID,FabDataID,TempID,Width,TopPosition,BottomPosition,LeadTipPosition", "SINGLE,S,SINGLE,SINGLE,S,I,I,S,SINGLE,SINGLE,SINGLE,SINGLE")
        dr = dv.AddNew
        ' The LOAD row sits at the measured length plus Backup. Every later position is lower than
        ' it, counting down toward the origin.
        dr.Item("Length") = MeasuredLength + Backup
        dr.Item("fab") = "LOAD"
        dr.EndEdit()

        ' blAddLeadTrim is reset on each pass; only the load step sets it, when a retry trim falls
        ' in the two-cut range.
        blAddLeadTrim = False

        ' When mBevel is not -1, every detail row is first normalised: missing actual angles are
        ' filled in, and bevels at exactly 90 are tipped to one side of 90.
        If mBevel <> -1 Then
            For loopCtr = 0 To dvPatternDetails.Count - 1
                ' "Not x <> 0" holds when the actual angle is 0 or null, and the actual angle is
                ' then derived from the nominal one. A bevel over 90 gets 180 added, so LeadAngle
                ' 95 gives ActualLAngle 275; every other angle is copied unchanged.
                If Not NullCheckNum(dvPatternDetails(loopCtr)("ActualLAngle"), 0) <> 0 Then
                    If NullCheckStr(dvPatternDetails(loopCtr)("LeadAngleType")) = "BEVEL" And dvPatternDetails(loopCtr)("LeadAngle") > 90 Then
                        dvPatternDetails(loopCtr)("ActualLAngle") = dvPatternDetails(loopCtr)("LeadAngle") + 180
                    Else
                        dvPatternDetails(loopCtr)("ActualLAngle") = dvPatternDetails(loopCtr)("LeadAngle")
                    End If
                End If

                If Not NullCheckNum(dvPatternDetails(loopCtr)("ActualTAngle"), 0) <> 0 Then
                    If NullCheckStr(dvPatternDetails(loopCtr)("TrailAngleType")) = "BEVEL" And dvPatternDetails(loopCtr)("TrailAngle") > 90 Then
                        dvPatternDetails(loopCtr)("ActualTAngle") = dvPatternDetails(loopCtr)("TrailAngle") + 180
                    Else
                        dvPatternDetails(loopCtr)("ActualTAngle") = dvPatternDetails(loopCtr)("TrailAngle")
                    End If
                End If

                ' A bevel lead of exactly 90 becomes 90.0001 (actual 270.0001) or 89.9999 so the
                ' bevel has a definite side. The first part follows feed direction. A later part
                ' follows the side of the previous part's bevel trail, or, after a non-bevel
                ' trail, the feed-direction side opposite to the one the first part takes.
                If NullCheckStr(dvPatternDetails(loopCtr)("LeadAngleType")) = "BEVEL" And dvPatternDetails(loopCtr)("LeadAngle") = 90 Then
                    If loopCtr = 0 Then
                        If FEED_LEFT_TO_RIGHT Then
                            dvPatternDetails(loopCtr)("LeadAngle") = 90.0001
                            dvPatternDetails(loopCtr)("ActualLAngle") = 270.0001
                            LeadPt = 90.0001
                        Else
                            dvPatternDetails(loopCtr)("LeadAngle") = 89.9999
                            dvPatternDetails(loopCtr)("ActualLAngle") = 89.9999
                            LeadPt = 89.9999
                        End If
                    Else
                        ' Rows are walked forward, so a previous trail bevel of exactly 90 was
                        ' already tipped in its own iteration and compares here as above or below
                        ' 90.
                        If dvPatternDetails(loopCtr - 1)("TrailAngleType") = "BEVEL" Then
                            If dvPatternDetails(loopCtr - 1)("TrailAngle") > 90 Then
                                dvPatternDetails(loopCtr)("LeadAngle") = 90.0001
                                dvPatternDetails(loopCtr)("ActualLAngle") = 270.0001
                            ElseIf dvPatternDetails(loopCtr - 1)("TrailAngle") < 90 Then
                                dvPatternDetails(loopCtr)("LeadAngle") = 89.9999
                                dvPatternDetails(loopCtr)("ActualLAngle") = 89.9999
                            Else
                                If FEED_LEFT_TO_RIGHT Then
                                    dvPatternDetails(loopCtr)("LeadAngle") = 89.9999
                                    dvPatternDetails(loopCtr)("ActualLAngle") = 89.9999
                                Else
                                    dvPatternDetails(loopCtr)("LeadAngle") = 90.0001
                                    dvPatternDetails(loopCtr)("ActualLAngle") = 270.0001
                                End If
                            End If
                        Else
                            If FEED_LEFT_TO_RIGHT Then
                                dvPatternDetails(loopCtr)("LeadAngle") = 89.9999
                                dvPatternDetails(loopCtr)("ActualLAngle") = 89.9999
                            Else
                                dvPatternDetails(loopCtr)("LeadAngle") = 90.0001
                                dvPatternDetails(loopCtr)("ActualLAngle") = 270.0001
                            End If

                        End If
                    End If
                End If

                ' A bevel trail of exactly 90 is tipped the same way: by feed direction on the
                ' last part, otherwise by the side of the next part's bevel lead. That next lead
                ' may still read exactly 90 because its row has not been reached yet, and feed
                ' direction then decides.
                If NullCheckStr(dvPatternDetails(loopCtr)("TrailAngleType")) = "BEVEL" AndAlso dvPatternDetails(loopCtr)("TrailAngle") = 90 Then
                    If loopCtr = dvPatternDetails.Count - 1 Then
                        If FEED_LEFT_TO_RIGHT Then
                            dvPatternDetails(loopCtr)("TrailAngle") = 90.0001
                            dvPatternDetails(loopCtr)("ActualTAngle") = 270.0001
                        Else
                            dvPatternDetails(loopCtr)("TrailAngle") = 89.9999
                            dvPatternDetails(loopCtr)("ActualTAngle") = 89.9999
                        End If
                    Else
                        If dvPatternDetails(loopCtr + 1)("LeadAngleType") = "BEVEL" Then
                            If dvPatternDetails(loopCtr + 1)("LeadAngle") > 90 Then
                                dvPatternDetails(loopCtr)("ActualTAngle") = 270.0001
                                dvPatternDetails(loopCtr)("TrailAngle") = 90.0001
                            ElseIf dvPatternDetails(loopCtr + 1)("LeadAngle") < 90 Then
                                dvPatternDetails(loopCtr)("TrailAngle") = 89.9999
                                dvPatternDetails(loopCtr)("ActualTAngle") = 89.9999
                            Else
                                If FEED_LEFT_TO_RIGHT Then
                                    dvPatternDetails(loopCtr)("TrailAngle") = 90.0001
                                    dvPatternDetails(loopCtr)("ActualTAngle") = 270.0001
                                Else
                                    dvPatternDetails(loopCtr)("TrailAngle") = 89.9999
                                    dvPatternDetails(loopCtr)("ActualTAngle") = 89.9999
                                End If
                            End If
                        Else
                            If FEED_LEFT_TO_RIGHT Then
                                dvPatternDetails(loopCtr)("TrailAngle") = 89.9999
                                dvPatternDetails(loopCtr)("ActualTAngle") = 89.9999
                            Else
                                dvPatternDetails(loopCtr)("TrailAngle") = 90.0001
                                dvPatternDetails(loopCtr)("ActualTAngle") = 270.0001
                            End If
                        End If
                    End If
                End If

                ' EndEdit commits the angle edits to the underlying row before the next row is
                ' read.
                dvPatternDetails(loopCtr).EndEdit()
            Next
        End If

        ' Each detail row is one part, laid out lead end first: lead trim or cut, trailing cut,
        ' then its fabs. BackupPartLength, LeadAngleTemp and the trail edge fields link each part
        ' to the one before.
        For Loop1 = 0 To dvPatternDetails.Count - 1

            LeadTipPosition = 0
            ' When mBevel is -1 and either bHasMiter is set or mStroke is not -1, bevel ends are
            ' planned as 90-degree miters and the row is changed to match.
            If mBevel = -1 And (bHasMiter Or Not mStroke = -1) Then
                If NullCheckStr(dvPatternDetails(Loop1)("LeadAngleType")) = "BEVEL" Then
                    dvPatternDetails(Loop1)("LeadAngleType") = "MITER"
                    dvPatternDetails(Loop1)("LeadAngle") = 90
                End If
                If NullCheckStr(dvPatternDetails(Loop1)("TrailAngleType")) = "BEVEL" Then
                    dvPatternDetails(Loop1)("TrailAngleType") = "MITER"
                    dvPatternDetails(Loop1)("TrailAngle") = 90
                End If
            End If

            ' Bevel stays 0 on every path here and is only passed on to GetCutFabPos.
            Bevel = 0
            aPtAdj = 0

            LeadPt = NullCheckNum(dvPatternDetails(Loop1)("LeadAngle"), 0)
            TrailAngle = NullCheckNum(dvPatternDetails(Loop1)("TrailAngle"), 0)
            CutLength = NullCheckNum(dvPatternDetails(Loop1)("CutLength"), 0)

            ' Angle types are trimmed and upper-cased once, so the comparisons below match "BEVEL"
            ' and "MITER" exactly.
            LeadFoot = NullCheckStr(dvPatternDetails(Loop1)("LeadAngleType")).Trim.ToUpper
            TrailFoot = NullCheckStr(dvPatternDetails(Loop1)("TrailAngleType")).Trim.ToUpper
            ' Full cut layout runs unless FabOnly is set; in that case only fab positions measured
            ' from the stick's end are produced.
            If Not FabOnly Then

                If Loop1 = 0 Then
                    '===================================================================================
                    'LOADING
                    ' You have the backup values which ends up being zero if you're loading at the cut
                    ' and when you're not loading on the cut, you'll still have the value to figure out how
                    ' much the cut is off of the load.  Then assign that to the load point otherwise fabRun
                    ' won't know how long the part is.
                    '===================================================================================

                    BackupPartLength = MeasuredLength

                    ' The bevel load path needs mBevel other than -1 and a BEVEL lead. Anything
                    ' else goes to the miter load path below.
                    If mBevel = -1 OrElse LeadFoot <> "BEVEL" Then GoTo DoNotDoLeadBevel

                    ' The lead trim is FabRun.LeadTrim on a first pass, or TempLeadTrim after a
                    ' drop retry. A retry trim from 1.75 to 5.25 sets blAddLeadTrim so the trim is
                    ' taken in two cuts. Example: MeasuredLength 200 with TempLeadTrim 3 gives
                    ' LeadWidth 197 before angle adjustment.
                    If TempLeadTrim = 0 Then
                        LeadWidth = BackupPartLength - FabRun.LeadTrim
                    ElseIf TempLeadTrim >= 1.75 And TempLeadTrim <= 5.25 Then
                        blAddLeadTrim = True
                        LeadWidth = BackupPartLength - TempLeadTrim
                    Else
                        LeadWidth = BackupPartLength - TempLeadTrim
                    End If
                    'remember the leadwidth to adjust if using parallel stops
                    FabRunLengthLessCurrentFab = LeadWidth
                    SkipLeadAdd = 0

                    ' The bevel angle adjustment and the stroke offset move the lead from the
                    ' trimmed width to the blade position.
                    LeadWidth = FabRunLengthLessCurrentFab + BevelAdjust2(LeadPt, True) + YOffset(mBevelStroke)

                    ' LeadTipPosition is the part tip measured from the origin. LeadTipPosition2
                    ' is the tip's distance behind the cut line, which the trailing step subtracts
                    ' from LeadWidth. A positive BevelLeftSideAdjust shifts both.
                    If BevelLeftSideAdjust > 0 Then
                        LeadTipPosition = LeadWidth - BevelParams.TipAdd + BevelLeftSideAdjust
                        LeadTipPosition2 = BevelParams.TipAdd + YOffset(mBevelStroke) + BevelLeftSideAdjust
                    Else
                        LeadTipPosition = LeadWidth - BevelParams.TipAdd
                        LeadTipPosition2 = BevelParams.TipAdd + YOffset(mBevelStroke)
                    End If

                    GoTo BevelAdjusted

DoNotDoLeadBevel:
                    ' The miter path accepts a retry trim up to 5.50 for two cuts. Without
                    ' bHasMiter, the run's own lead trim is always used and TempLeadTrim is
                    ' ignored.
                    If bHasMiter Then
                        If TempLeadTrim = 0 Then
                            LeadWidth = BackupPartLength - FabRun.LeadTrim
                        ElseIf TempLeadTrim >= 1.75 And TempLeadTrim <= 5.50 Then
                            blAddLeadTrim = True
                            LeadWidth = BackupPartLength - TempLeadTrim
                        Else
                            LeadWidth = BackupPartLength - TempLeadTrim
                        End If
                    Else
                        LeadWidth = BackupPartLength - FabRun.LeadTrim
                    End If

                    'remember the leadwidth to adjust if using parallel stops
                    FabRunLengthLessCurrentFab = LeadWidth


                    ' MiterAdjust2 at the lead angle places the blade, and the tip lies
                    ' MiterParams.TipAdd behind that cut.
                    LeadWidth += MiterAdjust2(LeadPt, True)
                    LeadTipPosition = LeadWidth - MiterParams.TipAdd
                    LeadTipPosition2 = MiterParams.TipAdd

BevelAdjusted:
                    ' On the Fab6FabJob screen with back-cutting, a lead over 90 first gets a trim
                    ' at the angle less 90, so 135 gives "TRIM,45,...". blAddLeadTrim is cleared
                    ' so only one more trim row follows.
                    If CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut And LeadPt > 90 Then

                        blAddLeadTrim = False
                        dr = dv.AddNew
                        dr.Item("Length") = LeadWidth
                        dr.Item("fab") = "TRIM," & (LeadPt - 90) & "," & LeadFoot
                        dr.Item("StickEnd") = "LEAD"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.EndEdit()

                    End If


                    If blAddLeadTrim Then

                        ' SpecialAdd is the material the trim removes, and the first cut takes
                        ' half of it. Example: a 200 stick with LeadWidth 197 and no angle
                        ' adjustment gives SpecialAdd 3, so the trims fall at 198.5 and then 197.
                        SpecialAdd = BackupPartLength - LeadWidth

                        dr = dv.AddNew
                        dr.Item("Length") = LeadWidth + (SpecialAdd / 2)
                        dr.Item("fab") = "TRIM," & LeadPt.ToString & "," & LeadFoot
                        dr.Item("StickEnd") = "LEAD"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.EndEdit()

                        dr = dv.AddNew
                        dr.Item("Length") = LeadWidth
                        dr.Item("fab") = "TRIM," & LeadPt.ToString & "," & LeadFoot
                        dr.Item("StickEnd") = "LEAD"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.EndEdit()


                    Else


                        dr = dv.AddNew
                        dr.Item("Length") = LeadWidth
                        dr.Item("fab") = "TRIM," & LeadPt.ToString & "," & LeadFoot
                        dr.Item("StickEnd") = "LEAD"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.Item("TopPosition") = 0      'in the loading process there will be
                        dr.Item("BottomPosition") = 0   'no miter cut necessary for positioning
                        dr.Item("LeadTipPosition") = LeadTipPosition

                        dr.EndEdit()
                    End If
                Else
                    '===================================================================================
                    'CUTS WHICH HAVE A FAB
                    '===================================================================================

                    '   Bevel Cut or Bevel-Miter Cut
                    If bHasMiter Then
                        ' For a later part when bHasMiter is set, a bevel lead with mBevel not -1
                        ' is handled here; every other lead falls to the miter section.
                        If mBevel <> -1 AndAlso LeadFoot = "BEVEL" Then

                            'this is the starting point for a bevel lead angle
                            SkipLeadAdd = 0

                            ' A separate lead cut is made only when this lead's angle differs from
                            ' the previous trail angle by more than 0.005, or the foot type
                            ' differs. Otherwise the previous trailing cut already forms this
                            ' lead.
                            If Abs(LeadAngleTemp - LeadPt) > 0.005 Or Not LeadFoot = NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper Then

                                '***************************************************************************
                                '   Leadwidth is based on the lengthed fab record (previous part width)
                                '***************************************************************************

                                LeadWidth = BackupPartLength + BevelAdjust2(LeadPt, True) + YOffset(mBevelStroke)

                                ' The adjusted lead may not lie above the previous part's trailing
                                ' cut position.
                                If LeadWidth > BackupPartLength Then LeadWidth = BackupPartLength

                                LeadTipPosition2 = BevelParams.TipAdd + YOffset(mBevelStroke)
                                ' The tip edge sits at LeadWidth less the tip offset. The other
                                ' edge is lower by the angle's run across the part height, and
                                ' MaxCutLocation keeps the higher of the two.
                                If BevelParams.TipLocation = TipLocation.Bottom Then
                                    BottomPosition = (LeadWidth - LeadTipPosition2)
                                    TopPosition = (BottomPosition - AngleCutAdd(LeadPt, FabRun.PartHeight, True))
                                Else
                                    TopPosition = (LeadWidth - LeadTipPosition2)
                                    BottomPosition = (TopPosition - AngleCutAdd(LeadPt, FabRun.PartHeight, True))
                                End If

                                If BottomPosition > TopPosition Then
                                    MaxCutLocation = BottomPosition
                                Else
                                    MaxCutLocation = TopPosition
                                End If

                                '***************************************************************************
                                '   Set the leadtip position to the maxcutlocation
                                '***************************************************************************
                                LeadTipPosition = MaxCutLocation
                                If BevelLeftSideAdjust > 0 Then
                                    LeadTipPosition = LeadTipPosition + BevelLeftSideAdjust
                                    LeadTipPosition2 = LeadTipPosition2 + BevelLeftSideAdjust
                                End If
                                MipAdjust = 0
                                SingleBevAdd = 0

                                If (NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper = "BEVEL") Then

                                    ' The clearance from a previous bevel trail is the kerf at
                                    ' both angles plus 1/32. Each edge that would pass the
                                    ' matching edge of that trail sets a shift, and the larger
                                    ' shift wins. Example: TopPosition 100, clearance 0.25 and a
                                    ' previous top of 100.1 give a shift of 0.15.
                                    aTempAdjust = (AngleKerf(LeadAngleTemp, BevelKerf) + (AngleKerf(LeadPt, BevelKerf) + (1 / 32)))

                                    If TopPosition + aTempAdjust > TopLocationTemp Then
                                        MipAdjust = Abs((TopPosition + aTempAdjust) - TopLocationTemp)
                                    End If

                                    If BottomPosition + aTempAdjust > BottomLocationTemp Then
                                        SingleBevAdd = Abs((BottomPosition + aTempAdjust) - BottomLocationTemp)
                                    End If

                                    If MipAdjust < SingleBevAdd Then MipAdjust = SingleBevAdd

                                ElseIf (NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper = "MITER") Then

                                    ' Against a previous miter trail, only this bevel's highest
                                    ' edge is checked, and it is compared with that miter's lower
                                    ' edge.
                                    aTempAdjust = (AngleKerf(LeadAngleTemp, Saw_Kerf) + (AngleKerf(LeadPt, BevelKerf) + (1 / 32)))
                                    If MaxCutLocation + aTempAdjust > MinMiterLocationTemp Then
                                        MipAdjust = Abs(MaxCutLocation + aTempAdjust - MinMiterLocationTemp)
                                    End If
                                End If

                                ' One unit is always added, so a separate bevel lead moves by at
                                ' least 1 even with no clearance conflict. The 0.15 example above
                                ' therefore lowers every position by 1.15.
                                MipAdjust = MipAdjust + 1

                                'reset the lead width and cut positions based on the adjustment
                                If MipAdjust > 0 Then
                                    LeadTipPosition = LeadTipPosition - MipAdjust
                                    LeadWidth = LeadWidth - MipAdjust
                                    TopPosition = TopPosition - MipAdjust
                                    BottomPosition = BottomPosition - MipAdjust

                                End If

                                'move the cut back past fabs of the previous part that reach beyond its trailing cut
                                If MaxFabLocation > 0 AndAlso LeadWidth > (BackupPartLength - MaxFabLocation) Then
                                    ' Example: previous fabs reaching 1.5 past their cut, with
                                    ' LeadWidth and BackupPartLength both 150, move this lead to
                                    ' 148.5.
                                    LeadTipPosition = LeadTipPosition - MaxFabLocation
                                    LeadWidth = LeadWidth - MaxFabLocation
                                    TopPosition = TopPosition - MaxFabLocation
                                    BottomPosition = BottomPosition - MaxFabLocation
                                End If

                                '***************************************************************************
                                '   Make the lead cut based on the leadwidth
                                '***************************************************************************
                                dr = dv.AddNew
                                dr.Item("Length") = LeadWidth
                                dr.Item("fab") = "CUT," & LeadPt.ToString & "," & LeadFoot
                                dr.Item("StickEnd") = "LEAD"
                                dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                                dr.Item("TopPosition") = TopPosition
                                dr.Item("BottomPosition") = BottomPosition
                                dr.Item("LeadTipPosition") = LeadTipPosition

                                dr.EndEdit()

                            Else

                                '***************************************************************************
                                '   Leadwidth is based on the lengthed fab record (previous part width)
                                '***************************************************************************
                                LeadWidth = BackupPartLength
                                ' A bevel lead at the previous trail's angle adds no cut; its tip
                                ' is measured from that trail position by BevelAdjust2.
                                LeadTipPosition = LeadWidth - BevelAdjust2(LeadPt, True)

                                '***************************************************************************
                                '   If fabs of the previous part reach past its trailing cut then make the lead cut for this fab
                                '***************************************************************************
                                If MaxFabLocation > 0 AndAlso LeadWidth > (BackupPartLength - MaxFabLocation) Then
                                    LeadWidth = LeadWidth - MaxFabLocation
                                    LeadTipPosition = LeadTipPosition - MaxFabLocation

                                    dr = dv.AddNew
                                    dr.Item("Length") = LeadWidth
                                    dr.Item("fab") = "CUT," & LeadPt.ToString & "," & NullCheckStr(dvPatternDetails(Loop1)("LeadAngleType"))
                                    dr.Item("StickEnd") = "LEAD"
                                    dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")

                                    dr.EndEdit()
                                End If

                                LeadTipPosition2 = BevelParams.TipAdd + YOffset(mBevelStroke)

                            End If

                        Else    ' This next section is for Miter Cuts
                            If Abs(LeadAngleTemp - LeadPt) > 0.005 Or Not LeadFoot = NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper Then
                                '   If lead angle of the current part is different from the lead angle of the previous part then
                                '   the part will be cut different from the previous part.

                                If (Not FEED_LEFT_TO_RIGHT And NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper = "BEVEL" And NullCheckSingle(dvPatternDetails(Loop1 - 1)("TrailAngle"), 0) < 90 And dvPatternDetails(Loop1 - 1)("TrailAngle") > 80) Or _
                                   (FEED_LEFT_TO_RIGHT And NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")) = "BEVEL" And dvPatternDetails(Loop1 - 1)("TrailAngle") > 90) Then
                                    ' After a previous bevel trail between 80 and 90 when feeding
                                    ' right to left, or over 90 when feeding left to right, the
                                    ' miter lead sits exactly at the previous trail position with
                                    ' no clearance shift. TrailPt still holds that position here.
                                    LeadWidth = TrailPt
                                    LeadTipPosition = LeadWidth + MiterAdjust2(LeadPt, True)
                                    LeadTipPosition2 = MiterParams.TipAdd
                                Else
                                    '***************************************************************************
                                    '   set the length of the fab to the lead-width (plus) MiterAdjust2
                                    '   Use the previous trailing position as length of part, leadwidth is not more than
                                    '   the length of the part.
                                    '***************************************************************************
                                    LeadWidth = BackupPartLength + MiterAdjust2(LeadPt, True)

                                    If LeadWidth > BackupPartLength Then LeadWidth = BackupPartLength

                                    LeadTipPosition2 = MiterParams.TipAdd

                                    ' Fence and non-fence edges come from the tip offset and the
                                    ' angle's run across ExtDepth. MaxMiterCutLocation keeps the
                                    ' higher edge, and the tip is set there.
                                    If MiterParams.TipLocation = TipLocationMiter.FenceSide Then
                                        FenceSide = LeadWidth - LeadTipPosition2
                                        NoneFenceSide = FenceSide - AngleCutAdd(LeadPt, ExtDepth, False)
                                    Else
                                        NoneFenceSide = LeadWidth - LeadTipPosition2
                                        FenceSide = NoneFenceSide - AngleCutAdd(LeadPt, ExtDepth, False)
                                    End If

                                    If FenceSide > NoneFenceSide Then MaxMiterCutLocation = FenceSide Else MaxMiterCutLocation = NoneFenceSide
                                    LeadTipPosition = MaxMiterCutLocation

                                    MipAdjust = 0
                                    SingleBevAdd = 0

                                    'take the higher of the two most extreme values and adjust by that amount...

                                    If (NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper = "BEVEL") Then
                                        ' Against a previous bevel trail, this miter's highest
                                        ' edge is checked against that bevel's lowest edge, with a
                                        ' clearance of both kerfs plus 1/32.
                                        aTempAdjust = (AngleKerf(LeadAngleTemp, BevelKerf) + (AngleKerf(LeadPt, Saw_Kerf) + (1 / 32)))

                                        If MaxMiterCutLocation + aTempAdjust > MinBevelLocationTemp Then
                                            MipAdjust = MaxMiterCutLocation + aTempAdjust - MinBevelLocationTemp
                                        End If
                                    ElseIf (NullCheckStr(dvPatternDetails(Loop1 - 1)("TrailAngleType")).Trim.ToUpper = "MITER") Then
                                        ' Against a previous miter trail, each side is checked
                                        ' against the same side of that cut and the larger overrun
                                        ' wins. Unlike the bevel lead, no extra unit is added, so
                                        ' a clear lead does not move.
                                        aTempAdjust = (AngleKerf(LeadAngleTemp, Saw_Kerf) + (AngleKerf(LeadPt, Saw_Kerf) + (1 / 32)))

                                        If FenceSide + aTempAdjust > CurrentFenceSide Then
                                            MipAdjust = Abs(FenceSide + aTempAdjust - CurrentFenceSide)
                                        End If

                                        If NoneFenceSide + aTempAdjust > CurrentNoneFenceSide Then
                                            SingleBevAdd = Abs(NoneFenceSide + aTempAdjust - CurrentNoneFenceSide)
                                        End If

                                        If MipAdjust < SingleBevAdd Then
                                            MipAdjust = SingleBevAdd
                                        End If
                                    End If

                                    If MipAdjust > 0.00 Then
                                        LeadTipPosition = LeadTipPosition - MipAdjust
                                        LeadWidth = LeadWidth - MipAdjust
                                        FenceSide = FenceSide - MipAdjust
                                        NoneFenceSide = NoneFenceSide - MipAdjust
                                    End If
                                End If

                                'move the cut back past fabs of the previous part that reach beyond its trailing cut
                                If MaxFabLocation > 0 AndAlso LeadWidth > (BackupPartLength - MaxFabLocation) Then
                                    LeadWidth = LeadWidth - MaxFabLocation
                                    LeadTipPosition = LeadTipPosition - MaxFabLocation
                                    FenceSide = FenceSide - MaxFabLocation
                                    NoneFenceSide = NoneFenceSide - MaxFabLocation
                                End If


                                dr = dv.AddNew
                                dr.Item("Length") = LeadWidth
                                dr.Item("fab") = "CUT," & LeadPt.ToString & "," & LeadFoot
                                dr.Item("StickEnd") = "LEAD"
                                dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                                dr.Item("TopPosition") = FenceSide
                                dr.Item("BottomPosition") = NoneFenceSide
                                dr.Item("LeadTipPosition") = LeadTipPosition

                                dr.EndEdit()
                            Else

                                '***************************************************************************
                                '   Same angle as the previous trailing cut
                                '***************************************************************************
                                If LeadPt > 90 Then
                                    LeadTipPosition = BackupPartLength - MiterParams.FenceSideAdd - AngleKerf(LeadPt, Saw_Kerf - ((Saw_Kerf - MiterBladeThickness) / 2))
                                Else
                                    LeadTipPosition = BackupPartLength - MiterParams.NonFenceSideAdd - AngleKerf(LeadPt, Saw_Kerf - ((Saw_Kerf - MiterBladeThickness) / 2))
                                End If

                                ' The lead shares the previous trailing cut, so LeadWidth is that
                                ' cut's position. A lead row is added only when the previous
                                ' part's fabs reach past that cut.
                                LeadWidth = BackupPartLength
                                MiterAdjust2(LeadPt, True)
                                LeadTipPosition = LeadWidth - MiterParams.TipAdd

                                '***************************************************************************
                                '   If fabs of the previous part reach past its trailing cut, then we make a lead cut
                                '***************************************************************************
                                If MaxFabLocation > 0 AndAlso LeadWidth > (BackupPartLength - MaxFabLocation) Then
                                    LeadWidth = LeadWidth - MaxFabLocation
                                    LeadTipPosition = LeadTipPosition - MaxFabLocation
                                    dr = dv.AddNew
                                    dr.Item("Length") = LeadWidth
                                    dr.Item("fab") = "CUT," & LeadPt.ToString & "," & LeadFoot
                                    dr.Item("StickEnd") = "LEAD"
                                    dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                                    dr.Item("LeadTipPosition") = LeadTipPosition
                                    dr.EndEdit()
                                End If

                                LeadTipPosition2 = MiterParams.TipAdd

                            End If
                        End If
                    Else
                        '***************************************************************************
                        '   Leadwidth = the previous trailing position
                        '***************************************************************************
                        LeadWidth = BackupPartLength
                        ' Without bHasMiter, every later lead shares the previous trailing cut. A
                        ' lead row is written only to clear fabs that overhang it.
                        LeadTipPosition = LeadWidth - BevelAdjust2(LeadPt, True)

                        '***************************************************************************
                        '   If fabs of the previous part reach past its trailing cut, then we make a lead cut
                        '***************************************************************************
                        If MaxFabLocation > 0 AndAlso LeadWidth > (BackupPartLength - MaxFabLocation) Then
                            LeadWidth = LeadWidth - MaxFabLocation
                            LeadTipPosition = LeadTipPosition - MaxFabLocation
                            dr = dv.AddNew
                            dr.Item("Length") = LeadWidth
                            dr.Item("fab") = "CUT," & LeadPt.ToString & "," & LeadFoot
                            dr.Item("StickEnd") = "LEAD"
                            dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                            dr.Item("LeadTipPosition") = LeadTipPosition

                            dr.EndEdit()
                        End If

                    End If
                    '===================================================================================
                    'TRAILING
                    '===================================================================================
                End If  'Loop1 = 0
                ' The trailing cut line is the lead cut line (LeadWidth less LeadTipPosition2)
                ' less CutLength. Example: LeadWidth 197, LeadTipPosition2 0.5 and CutLength 40
                ' give 156.5. TrailPt adds the trail-angle adjustment and stroke offset to place
                ' the blade. TrailLocation gets the stroke offset only after a miter lead.
                If mBevel <> -1 AndAlso TrailFoot = "BEVEL" Then

                    TrailWidth = 0

                    TrailPt = LeadWidth - LeadTipPosition2

                    If LeadFoot = "MITER" Then
                        TrailLocation = TrailPt - CutLength + YOffset(mBevelStroke)
                        TrailPt = LeadWidth - LeadTipPosition2 + BevelAdjust2(TrailAngle, False) - CutLength + YOffset(mBevelStroke)
                    Else
                        TrailLocation = TrailPt - CutLength
                        TrailPt = LeadWidth - LeadTipPosition2 + BevelAdjust2(TrailAngle, False) - CutLength + YOffset(mBevelStroke)
                    End If


                    ' This trail's edge positions are saved for the next part's bevel or miter
                    ' lead clearance, and MinBevelLocationTemp is the lower edge.
                    If BevelParams.TipLocation = TipLocation.Bottom Then
                        BottomLocationTemp = TrailLocation
                        TopLocationTemp = BottomLocationTemp + AngleCutAdd(TrailAngle, FabRun.PartHeight, True)
                    Else
                        TopLocationTemp = TrailLocation
                        BottomLocationTemp = TopLocationTemp + AngleCutAdd(TrailAngle, FabRun.PartHeight, True)
                    End If

                    If BottomLocationTemp >= TopLocationTemp Then
                        MinBevelLocationTemp = TopLocationTemp
                    Else
                        MinBevelLocationTemp = BottomLocationTemp
                    End If
                Else
                    TrailWidth = 0

                    ' A miter trail is placed the same way using MiterAdjust2. Its fence and
                    ' non-fence edges come from ExtDepth, and the lower edge is stored in
                    ' MinMiterLocationTemp and also becomes TrailLocation.
                    TrailPt = LeadWidth - LeadTipPosition2
                    TrailLocation = TrailPt - CutLength
                    TrailPt = LeadWidth - LeadTipPosition2 + MiterAdjust2(TrailAngle, False) - CutLength

                    If MiterParams.TipLocation = TipLocationMiter.FenceSide Then
                        CurrentFenceSide = TrailLocation
                        CurrentNoneFenceSide = CurrentFenceSide + AngleCutAdd(TrailAngle, ExtDepth, False)
                    Else
                        CurrentNoneFenceSide = TrailLocation
                        CurrentFenceSide = CurrentNoneFenceSide + AngleCutAdd(TrailAngle, ExtDepth, False)
                    End If

                    If CurrentFenceSide > CurrentNoneFenceSide Then
                        MinMiterLocationTemp = CurrentNoneFenceSide
                    Else
                        MinMiterLocationTemp = CurrentFenceSide
                    End If

                    TrailLocation = MinMiterLocationTemp
                End If
                '****************************************************************************
                'Trailing value
                '****************************************************************************

                If Loop1 = dvPatternDetails.Count - 1 Then
                    ' On the Fab6FabJob screen with back-cutting, a last part whose trail is not
                    ' 90 gets an extra cut at TrailAngle plus 90, stamped TRAIL. The regular
                    ' trailing cut that follows is then stamped LEAD.
                    If CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut And Not NullCheckSingle(dvPatternDetails(Loop1)("TrailAngle"), 0).ToString = 90 Then
                        dr = dv.AddNew
                        dr.Item("Length") = TrailPt
                        dr.Item("fab") = "CUT," & (TrailAngle + 90).ToString & "," & TrailFoot
                        dr.Item("StickEnd") = "TRAIL"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.Item("LeadTipPosition") = LeadTipPosition
                        dr.EndEdit()
                    End If

                    dr = dv.AddNew
                    dr.Item("Length") = TrailPt
                    dr.Item("fab") = "CUT," & TrailAngle.ToString & "," & TrailFoot
                    If CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut And Not NullCheckSingle(dvPatternDetails(Loop1)("TrailAngle"), 0).ToString = 90 Then dr.Item("StickEnd") = "LEAD" Else dr.Item("StickEnd") = "TRAIL"
                    dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                    dr.Item("LeadTipPosition") = LeadTipPosition

                    dr.EndEdit()

                Else
                    dr = dv.AddNew
                    dr.Item("Length") = TrailPt
                    dr.Item("fab") = "CUT," & NullCheckNum(TrailAngle, 5).ToString & "," & TrailFoot
                    dr.Item("StickEnd") = "TRAIL"
                    dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                    dr.Item("LeadTipPosition") = LeadTipPosition

                    dr.EndEdit()

                End If

                ' The trailing cut becomes the reference for the next part, whose lead width and
                ' same-angle test read BackupPartLength and LeadAngleTemp.
                BackupPartLength = TrailPt
                LeadAngleTemp = TrailAngle

                '***************************************************************************
                '   Get the fabs for the current cutlist id (cut)
                '***************************************************************************
                dvFabPattern = GetDataView("SELECT * FROM FabData WHERE (CutlistID = " & NullCheckNum(dvPatternDetails(Loop1)("CutlistID"), 0) & ")", DataDB, "", True)

                ' MaxFabLocation is reset only after this part's lead cut has used the previous
                ' part's value. It is then rebuilt from this part's fabs.
                MaxFabLocation = 0
                For Loop2 = 0 To dvFabPattern.Count - 1
                    ' With bHasDrills false, no fab rows are added for any part and MaxFabLocation
                    ' stays 0.
                    If Not bHasDrills Then Continue For

                    If FabsToSkip.Contains(CInt(dvFabPattern(Loop2)("PKey"))) Then Continue For

                    If NullCheckBool(dvFabPattern(Loop2)("Skip")) Then Continue For

                    ' Each of mTZ, mBZ, mFX and mBackX that is -1 sets its side's skip flag. This
                    ' function only ever sets these flags to True, so once set they also hold for
                    ' later parts, restarts and the FabOnly branch.
                    If mTZ = -1 Then SkipTopFab1 = True
                    If mBZ = -1 Then SkipBottomFab1 = True
                    If mFX = -1 Then SkipFrontFab1 = True
                    If mBackX = -1 Then SkipBackFab1 = True
                    ' FabLocation codes are TOP 1, BOTTOM 2, FRONT 3 and BACK 4. Any other
                    ' location keeps the code from the previous fab.
                    If NullCheckStr(dvFabPattern(Loop2)("FabLocation")) = "TOP" Then
                        FabLocation = 1
                        If SkipTopFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop2)("FabLocation")) = "BOTTOM" Then
                        FabLocation = 2
                        If SkipBottomFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop2)("FabLocation")) = "FRONT" Then
                        FabLocation = 3
                        If SkipFrontFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop2)("FabLocation")) = "BACK" Then
                        FabLocation = 4
                        If SkipBackFab1 Then Continue For
                    End If

                    TempID = Guid.NewGuid

                    ' A blank lead type is saved to the detail row as MITER and used as such from
                    ' here on.
                    If LeadFoot = "" Then dvPatternDetails(Loop1)("LeadAngleType") = "MITER" : LeadFoot = "MITER"

                    ' CUT fabs are positioned by GetCutFabPos from this part's angles, LeadWidth
                    ' and the fab's YLocation. The fab string carries the Diameter value where
                    ' other CUT rows carry an angle. CutType becomes MITER unless the location is
                    ' BEVEL, in which case it keeps its earlier value.
                    If dvFabPattern(Loop2)("ActionDescriptor") = "CUT" Then

                        CutPos = GetCutFabPos(dvPatternDetails(Loop1)("LeadAngle"), LeadFoot, LeadWidth, Bevel, SkipLeadAdd, NullCheckNum(dvPatternDetails(Loop1)("ActualLAngle"), 0), NullCheckNum(dvPatternDetails(Loop1)("ActualTAngle"), 0), dvFabPattern(Loop2)("YLocation"), dvFabPattern(Loop2)("Diameter"), dvFabPattern(Loop2)("FabLocation").ToString.ToUpper)

                        dr = dv.AddNew

                        dr.Item("Length") = CutPos

                        If Not dvFabPattern(Loop2)("FabLocation").ToString.ToUpper = "BEVEL" Then CutType = "MITER"
                        dr.Item("FabDataID") = dvFabPattern(Loop2)("PKey")
                        dr.Item("fab") = "CUT," & dvFabPattern(Loop2)("Diameter").ToString & "," & CutType

                        dr.Item("StickEnd") = "LEAD"

                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.Item("Width") = 0
                        dr.Item("LeadTipPosition") = LeadTipPosition
                        dr.EndEdit()
                    Else
                        If FabRecount Then
                            TopPosition2 = TopPosition2 + SkipLeadAdd
                            FabRecount = False
                        End If

                        '***************************************************************************
                        '   Use the location and offset of the fab and add it to the current fab run
                        '***************************************************************************
                        PostLoadFab = GetFabPositions(dvFabPattern(Loop2), _
                                                      FabLocation, _
                                                      LeadWidth, _
                                                      TopPosition2, _
                                                      LeadPt, LeadFoot, MeasuredLength, LeadTipPosition)

                        ' GetFabPositions returns a row positioned from LeadWidth and the tip.
                        ' FabCode is appended to its fab string, and each fab row gets a new
                        ' TempID.
                        dr = dv.AddNew
                        dr.Item("Length") = PostLoadFab.Item("Length")
                        dr.Item("Fab") = PostLoadFab.Item("Fab") & "," & dvFabPattern(Loop2)("FabCode")
                        dr.Item("CenterOffset") = PostLoadFab.Item("CenterOffset")
                        dr.Item("CutlistID") = PostLoadFab.Item("CutlistID")
                        dr.Item("FabDataID") = PostLoadFab.Item("FabDataID")
                        dr.Item("TempID") = TempID.ToString
                        dr.Item("YShift") = PostLoadFab.Item("YShift")
                        dr.Item("Width") = NullCheckSingle(PostLoadFab.Item("Width"), 0)

                        dr.Item("LeadTipPosition") = LeadTipPosition
                        dr.EndEdit()
                    End If

                    ' When a fab's far edge (YLocation plus half its width) passes the part's
                    ' CutLength, the overhang plus the kerf at the lead angle becomes a candidate
                    ' for MaxFabLocation. Bevel leads use BevelKerf and all others Saw_Kerf.
                    ' Example: YLocation 39, width 4 and CutLength 40 give 1 plus kerf.
                    If NullCheckSingle(dvFabPattern(Loop2)("YLocation"), 0) + (NullCheckSingle(dvFabPattern(Loop2)("Width"), 0) / 2) > CutLength Then
                        aDistanceToMiter = NullCheckSingle(dvFabPattern(Loop2)("YLocation"), 0) + (NullCheckSingle(dvFabPattern(Loop2)("Width"), 0) / 2) - CutLength
                        If LeadFoot = "BEVEL" Then
                            If aDistanceToMiter + AngleKerf(LeadPt, BevelKerf) > MaxFabLocation Then MaxFabLocation = aDistanceToMiter + AngleKerf(LeadPt, BevelKerf)
                        Else
                            If aDistanceToMiter + AngleKerf(LeadPt, Saw_Kerf) > MaxFabLocation Then MaxFabLocation = aDistanceToMiter + AngleKerf(LeadPt, Saw_Kerf)
                        End If
                    End If

                Next
            Else
                '********************************************************************************************************************
                '        THIS IS MOVED TO HERE FOR FABS ONLY
                '********************************************************************************************************************

                '***************************************************************************
                '   Get the fabs for the current cutlist id (cut)
                '***************************************************************************
                dvFabPattern = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvPatternDetails(Loop1)("CutlistID"), DataDB, "", True)

                ' In fab-only mode each part is treated as a 90 miter lead at the measured length.
                ' The tip offset is subtracted unless FabRun.UseEyeToMeasure is set and the part
                ' is not a door part.
                LeadWidth = MeasuredLength
                LeadPt = 90
                Bevel = 0

                LeadWidth = LeadWidth + MiterAdjust2(LeadPt, True)


                If FabRun.IsDoorPart OrElse Not FabRun.UseEyeToMeasure Then
                    LeadTipPosition = LeadWidth - MiterParams.TipAdd
                Else
                    LeadTipPosition = LeadWidth
                End If

                LeadTipPosition2 = MiterParams.TipAdd

                For Loop3 = 0 To dvFabPattern.Count - 1

                    ' The same skips apply as above, except that bHasDrills and the -1 side checks
                    ' are not tested here; skip flags already set still take effect.
                    If FabsToSkip.Contains(CInt(dvFabPattern(Loop3)("PKey"))) Then Continue For

                    If NullCheckBool(dvFabPattern(Loop3)("Skip")) = True Then Continue For

                    If NullCheckStr(dvFabPattern(Loop3)("FabLocation")) = "TOP" Then
                        FabLocation = 1
                        If SkipTopFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop3)("FabLocation")) = "BOTTOM" Then
                        FabLocation = 2
                        If SkipBottomFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop3)("FabLocation")) = "FRONT" Then
                        FabLocation = 3
                        If SkipFrontFab1 Then Continue For
                    End If
                    If NullCheckStr(dvFabPattern(Loop3)("FabLocation")) = "BACK" Then
                        FabLocation = 4
                        If SkipBackFab1 Then Continue For
                    End If

                    TempID = Guid.NewGuid


                    If dvFabPattern(Loop3)("ActionDescriptor") = "CUT" Then
                        FabOnlyCutPos = GetCutFabPos(dvPatternDetails(Loop1)("LeadAngle"), LeadFoot, LeadWidth, Bevel, SkipLeadAdd, NullCheckNum(dvPatternDetails(Loop1)("ActualLAngle"), 0), NullCheckNum(dvPatternDetails(Loop1)("ActualTAngle"), 0), dvFabPattern(Loop3)("YLocation"), NullCheckNum(dvFabPattern(Loop3)("Diameter"), 0), dvFabPattern(Loop3)("FabLocation").ToString.ToUpper)
                        dr = dv.AddNew
                        dr.Item("Length") = FabOnlyCutPos
                        If Not dvFabPattern(Loop3)("FabLocation").ToString.ToUpper = "BEVEL" Then FabOnlyCutType = "MITER"
                        dr.Item("FabDataID") = dvFabPattern(Loop3)("PKey")
                        dr.Item("fab") = "CUT," & dvFabPattern(Loop3)("Diameter").ToString & "," & FabOnlyCutType
                        dr.Item("StickEnd") = "LEAD"
                        dr.Item("CutListID") = dvPatternDetails(Loop1)("CutlistID")
                        dr.Item("Width") = 0
                        dr.EndEdit()

                    Else
                        PostLoadFab = GetFabPositions(dvFabPattern(Loop3), _
                                                          FabLocation, _
                                                          LeadWidth, _
                                                          TopPosition2, _
                                                          LeadPt, LeadFoot, MeasuredLength, LeadTipPosition)

                        dr = dv.AddNew
                        dr.Item("Length") = PostLoadFab.Item("Length")
                        dr.Item("Fab") = PostLoadFab.Item("Fab") & "," & dvFabPattern(Loop3)("FabCode")
                        dr.Item("CenterOffset") = PostLoadFab.Item("CenterOffset")
                        dr.Item("CutlistID") = PostLoadFab.Item("CutlistID")
                        dr.Item("FabDataID") = PostLoadFab.Item("FabDataID")

                        dr.Item("TempID") = TempID.ToString
                        dr.Item("YShift") = PostLoadFab.Item("YShift")
                        dr.Item("Width") = NullCheckSingle(PostLoadFab.Item("Width"), 0)

                        dr.EndEdit()
                    End If


                Next
            End If
        Next

        ' A run with no current part length takes the measured length.
        If FabRun.CurrentPartLength = 0 Then FabRun.CurrentPartLength = MeasuredLength


        ' GroupFabs builds the returned view from dv. dv is then sorted by Length descending, so
        ' its last row is the operation nearest the origin, and its position is the drop.
        dvFabRun = GroupFabs(dv)

        dv.Sort = "LENGTH DESC"

        DropLength = dv.Item(dv.Count - 1).Item("Length")

        ' When the last trail is more than 0.01 off 90 and on the side set by feed direction (over
        ' 90 right to left, under 90 left to right), the drop is reduced by the angle's run plus
        ' AngleKerf with -1. The run is across the height for a bevel and across the depth for a
        ' miter; a miter reduction also needs mMiter other than -1.
        If Not FabOnly And bHasMiter Then

            LastTrailAngle = NullCheckSingle(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), 0)
            If Abs(LastTrailAngle - 90) > 0.01 Then
                If Not FEED_LEFT_TO_RIGHT And LastTrailAngle > 90 Then
                    If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                        DropLength -= AngleCutAdd(LastTrailAngle, FabRun.PartHeight, False) + AngleKerf(LastTrailAngle, -1)
                    Else
                        If Not mMiter = -1 Then DropLength -= AngleCutAdd(LastTrailAngle, FabRun.PartDepth, False) + AngleKerf(LastTrailAngle, -1)
                    End If
                ElseIf FEED_LEFT_TO_RIGHT And LastTrailAngle < 90 Then
                    If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                        DropLength -= AngleCutAdd(LastTrailAngle, FabRun.PartHeight, False) + AngleKerf(LastTrailAngle, -1)
                    Else
                        If Not mMiter = -1 Then DropLength -= AngleCutAdd(LastTrailAngle, FabRun.PartDepth, False) + AngleKerf(LastTrailAngle, -1)
                    End If

                End If
            End If

            If CurScreen = ShowScreenTypes.Fab4LoadTools Or CurScreen = ShowScreenTypes.Fab3SelectPart Or CurScreen = ShowScreenTypes.Fab5PullList Or CurScreen = ShowScreenTypes.Fab6FabJob Then
                ' A thread named "PLD" never writes the drop; the other threads store it only on
                ' the four listed screens.
                If Not Thread.CurrentThread.Name Is Nothing AndAlso Thread.CurrentThread.Name = "PLD" Then
                Else
                    ' The drop is rounded to 3 places and stored on the pattern of the last detail
                    ' row; details of no stored pattern (a trial run) store it nowhere.
                    ExecuteSQL("UPDATE Patterns SET [Drop] = " & Math.Round(DropLength, 3) & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
                End If
            End If
        End If

        ' When bHasMiter is set and the drop lies strictly between 2.75 and 5.25, the lead trim is
        ' raised by how far the last grouped row sits past the trail trim, or past 1 when
        ' TrailTrim is at most 1. The layout then restarts. Example: LeadTrim 1, a last grouped
        ' Length of 4 and TrailTrim 2 give TempLeadTrim 3.
        If bHasMiter AndAlso DropLength > 2.75 AndAlso DropLength < 5.25 Then

            ' At most five retries are made, since TrialsCtr survives restarts. A drop exactly
            ' equal to TrailTrim, or a further attempt, only shows the warning and carries on.
            If Not DropLength = FabRun.TrailTrim And TrialsCtr < 5 Then
                If FabRun.TrailTrim > 1 Then
                    TempLeadTrim = FabRun.LeadTrim + (dvFabRun.Item(dvFabRun.Count - 1).Item("Length") - FabRun.TrailTrim)
                Else
                    TempLeadTrim = FabRun.LeadTrim + (dvFabRun.Item(dvFabRun.Count - 1).Item("Length") - 1)
                End If
                ' Both views are disposed because MainEntry builds fresh ones.
                dv.Dispose()
                dv = Nothing
                dvFabRun.Dispose()
                dvFabRun = Nothing
                TrialsCtr += 1
                GoTo MainEntry
            Else
                s = "WARNING: THERE ARE OCCASIONALLY JAMMING ISSUES WHEN THE LEAD OR TRAIL TRIM ON A LARGE PART IS BETWEEN 2.75in AN 5.25in. PROCEED AT YOUR OWN RISK"
                OPTMSG(s, False)
            End If

        End If

        Dim bevwasused As Boolean = False
        Dim BevRecord As Integer = -1

        If Not mBevel = -1 Then

            ' Only rows with a StickEnd value take part. The loop stops two rows short so that I +
            ' 2 stays in range, and fewer than three rows means no checks.
            dvFabRun.RowFilter = "StickEnd <> ''"
            For I As Integer = 0 To dvFabRun.Count - 3
                If dvFabRun(I)("FAB").ToString.Contains("BEVEL") And dvFabRun(I)("StickEnd") = "LEAD" Then
                    ' A bevel lead followed by another lead and then a miter marks that part's
                    ' trail as BEVEL, and the whole stick is worked out again. A trail already
                    ' BEVEL is not marked again and asks for no further pass.
                    If dvFabRun(I + 1)("StickEnd") = "LEAD" And dvFabRun(I + 2)("FAB").ToString.Contains("MITER") Then
                        'fabs have shifted so you can't return back to this spot.
                        dvPatternDetails.Sort = "CutlistID"
                        ' Sorting by CutlistID lets Find locate the detail row of the bevel lead's
                        ' part.
                        BevRecord = dvPatternDetails.Find(dvFabRun(I)("CutlistID"))

                        If NullCheckStr(dvPatternDetails(BevRecord)("TrailAngleType")) <> "BEVEL" Then
                            dvPatternDetails(BevRecord)("TrailAngleType") = "BEVEL"

                            bevwasused = True
                        End If

                    End If
                End If
            Next

            ' The details are left sorted by Length, which is the order the main loop walks them
            ' when bevwasused sends control back to MainEntry.
            dvPatternDetails.Sort = "Length"

            If bevwasused Then GoTo MainEntry

        End If

        ' The filter is cleared so the caller receives every grouped row.
        dvFabRun.RowFilter = ""
        ' The retried lead trim is saved on this bar's pattern when one was used, otherwise the
        ' run's own lead trim. The "PLD" thread, or details of no stored pattern, do not save it.
        If Not TempLeadTrim = 0 Then
            If Not Thread.CurrentThread.Name Is Nothing AndAlso System.Threading.Thread.CurrentThread.Name = "PLD" Then
            Else
                If dvPatternDetails.Count > 0 AndAlso dvPatternDetails.Table.Columns.Contains("PatternID") Then ExecuteSQL("UPDATE Patterns SET LeadTrim = " & TempLeadTrim & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
            End If
        Else
            If Not Thread.CurrentThread.Name Is Nothing AndAlso System.Threading.Thread.CurrentThread.Name = "PLD" Then
            Else
                If dvPatternDetails.Count > 0 AndAlso dvPatternDetails.Table.Columns.Contains("PatternID") Then ExecuteSQL("UPDATE Patterns SET LeadTrim = " & FabRun.LeadTrim & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
            End If
        End If

        If FabOnly Then

            ' In fab-only mode, a last grouped row below MinDim(mPusher) is out of the pusher's
            ' reach; the message is shown and Nothing is returned.
            If dvFabRun.Item(dvFabRun.Count - 1).Item("LENGTH") < MinDim(mPusher) Then
                s = "YOUR PUSHER CANNOT REACH FAR ENOUGH TO COMPLETE ALL OPERATIONS"
                OPTMSG(s, False)
                Return Nothing
            End If
        End If

        Return dvFabRun

ErrHandler:
        SafelyDisplayError(Err.Description, "CalculateFabRun")
        Exit Function
        Resume
    End Function


#End Region

End Module
