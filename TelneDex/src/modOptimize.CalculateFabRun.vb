' Turns a pattern of parts, one dvPatternDetails row per part, into positioned operations along a
' measured length. These are a LOAD row, lead trims, lead and trail cuts, and fab rows read from
' FabData, which GroupFabs then combines into the returned view. Positions start at MeasuredLength
' and fall part by part. Each part's trail (drop) position becomes the next part's start, and
' TempSpecial and the previous trail angle carry corrections into the next part's lead cut. Angle
' fields are normalised and written back into the pattern rows first, because every later branch
' picks its formula by comparing angles with 90 and by feed direction. The build runs inside a Do
' loop that starts over when the final trim lands in a set range or a bevel trail must be marked,
' and afterwards the drop and lead trim are written to the Patterns table unless the thread is
' named PLD.
Imports System.Threading
Imports System.Math

Partial Module modOptimize

    ''' <summary>
    ''' Reads LeadAngle, TrailAngle, their types, ActualLAngle, ActualTAngle, CutLength, CutlistID
    ''' and PatternID from each pattern row, and edits those rows in place: angles, types and the
    ''' view's Sort are left changed for the caller. Returns the grouped view, or Nothing when the
    ''' pusher check fails or an error is raised.
    ''' </summary>
    Public Function CalculateFabRun(dvPatternDetails As DataView, ByVal MeasuredLength As Single, PartName As String) As Object

        ' Any runtime error below jumps to ErrHandler, so a failing lookup or an invalid cast ends
        ' the whole calculation rather than one part.
        On Error GoTo ErrHandler

        Dim TempLeadAngle As Single
        Dim TempTrailAngle As Single
        ' Despite its name, this holds the previous part's trail angle; it is compared with the
        ' current lead angle to decide whether the lead needs its own cut.
        Dim PreviousCutLength As Single

        ' Position of the current part's lead end, measured on the same scale as MeasuredLength;
        ' fab positions are computed from it.
        Dim CorrectedCutLength As Single
        Dim BevelAdd As Single
        ' Position of the current part's trail cut; it becomes PreviousTailAngle for the next
        ' part, and after the loop it is reset from the smallest row length.
        Dim FabRunDropPosition As Single
        Dim TipError As Single
        Dim SawOffset As Single
        Dim BevelLeadTrim As Boolean
        ' Correction set while handling one part's trail and subtracted in the next part's
        ' lead-cut formulas; it starts at 0, so the first part's lead never uses it.
        Dim TempSpecial As Single
        Dim drvFabPos As DataRowView
        Dim TempPartDepth As Single
        Dim tempID As Guid
        Dim DepartFab As Integer

        Dim tempCutList As DataView
        Dim tempBevelKerf As Single
        Dim newView As DataView
        ' Despite its name, this holds a position: MeasuredLength for the first part, then each
        ' part's drop position, so every lead cut is measured from the preceding trail.
        Dim PreviousTailAngle As Single
        ' Set only for a bevel lead with lead and trail both above 90 in right-to-left feed; the
        ' next non-CUT fab adds TipError to TempBevel2 once and clears it.
        Dim TempDropMiter As Boolean

        Dim Found As Boolean

        Dim TempCutLengths As Single
        Dim outputview As DataView

        Dim TempBevel2 As Single
        Dim PartLength As Single

        Dim k As Integer
        Dim j As Integer
        Dim tint As Integer
        ' With bUseNewOptimization set, the whole result comes from CalculateFabRunCC and nothing
        ' below runs, not even the angle normalisation.
        If bUseNewOptimization Then
            Return CalculateFabRunCC(dvPatternDetails, MeasuredLength, PartName)
        End If

        ' Fallback depth used when the Extrusion lookup finds no row.
        TempPartDepth = FabRun.PartDepth

        BevelLeadTrim = False

        Dim drvCutList As DataRowView


        Dim tsngDrop As Single

        Dim dvFabs As DataView

        Dim SingleMember As Boolean
        ' Limits the lead-trim reruns at the bottom of the loop to five, so a trim that never
        ' settles still ends the loop.
        Dim TrimRetries As Integer = 0

        TempDropMiter = False
        ' Apostrophes in the part name are doubled so the name stays inside the quoted SQL
        ' literal.
        dvFabs = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(PartName, "'", "''") & "'", DataDB, "", True)
        Dim bkerf As Single
        If dvFabs.Count > 0 Then
            ' Only the first matching row is used; a null DEPTH gives 0. KerfAdd is read only when
            ' the table has that column, otherwise bkerf stays 0.
            TempPartDepth = NullCheckNum(dvFabs(0)("DEPTH"), 0)
            If dvFabs.Table.Columns.Contains("KerfAdd") Then
                bkerf = NullCheckNum(dvFabs(0)("KerfAdd"), 0)
            End If
        Else
            TempPartDepth = FabRun.PartDepth
        End If

        ' bkerf survives only for these two RhinoVersion values, matching the only place it is
        ' used, the square drop formula further down that checks the same two values.
        If RhinoVersion <> RV.v214 And RhinoVersion <> RV.v645 Then
            bkerf = 0
        End If

        ' Zero means the first part uses FabRun.LeadTrim; the trim rerun below sets a non-zero
        ' value that the next pass of the loop uses instead.
        TempLeadTrim = 0
        ' Each pass rebuilds newView from nothing. Continue Do starts a new pass after a trim
        ' change or a bevel-trail marking, and Exit Do at the bottom ends the loop otherwise.
        Do
            ' Nine columns with one type code each, in the same order; Length holds every
            ' position, and Fab holds comma-separated text such as "CUT,45,MITER".
            newView = CreateDataView("LENGTH, FAB, YShift, CenterOffset, StickEnd, CutlistID, FabDataID, TempID, Width", "D,S,D,D,S,I,I,S,D")


            drvCutList = newView.AddNew

            ' The first row is the LOAD step, placed Backup beyond the measured length, so it
            ' sorts above every cut position.
            drvCutList("Length") = MeasuredLength + (Backup)
            drvCutList("fab") = "LOAD"
            drvCutList.EndEdit()

            BevelLeadTrim = False

            ' Angle normalisation runs only when mBevel is not -1. Its results stay in the rows,
            ' so on a rerun ActualLAngle and ActualTAngle are already non-zero and the nudged
            ' angles no longer equal 90, and the block changes nothing further.
            If mBevel <> -1 Then
                For k = 0 To dvPatternDetails.Count - 1

                    ' ActualLAngle is filled only when it is zero or null. A bevel lead above 90
                    ' is shifted by 180, so a 135 bevel lead gets 315; any other lead is copied as
                    ' is.
                    If NullCheckNum(dvPatternDetails(k)("ActualLAngle"), 0) = 0 Then
                        If (NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" And dvPatternDetails(k)("LeadAngle") > 90) Then
                            dvPatternDetails(k)("ActualLAngle") = dvPatternDetails(k)("LeadAngle") + 180
                        Else
                            dvPatternDetails(k)("ActualLAngle") = dvPatternDetails(k)("LeadAngle")
                        End If
                    End If
                    If NullCheckNum(dvPatternDetails(k)("ActualTAngle"), 0) = 0 Then
                        If (NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" And dvPatternDetails(k)("TrailAngle") > 90) Then
                            dvPatternDetails(k)("ActualTAngle") = dvPatternDetails(k)("TrailAngle") + 180
                        Else
                            dvPatternDetails(k)("ActualTAngle") = dvPatternDetails(k)("TrailAngle")
                        End If
                    End If

                    ' A bevel lead of exactly 90 is moved 0.0001 to one side so every later "< 90"
                    ' or "> 90" test picks a definite branch. 90.0001 is paired with ActualLAngle
                    ' 270.0001, which follows the +180 rule above.
                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" And dvPatternDetails(k)("LeadAngle") = 90 Then
                        ' The first part's side depends only on feed direction: left-to-right
                        ' gives 90.0001, right-to-left gives 89.9999.
                        If k = 0 Then
                            If FEED_LEFT_TO_RIGHT Then
                                dvPatternDetails(k)("LeadAngle") = 90.0001
                                dvPatternDetails(k)("ActualLAngle") = 270.0001
                                TempLeadAngle = 90.0001!
                            Else
                                dvPatternDetails(k)("LeadAngle") = 89.9999
                                dvPatternDetails(k)("ActualLAngle") = 89.9999
                                TempLeadAngle = 89.9999!
                            End If
                        Else
                            ' Later parts follow the previous row's trail, which was already
                            ' nudged in the previous iteration. For example, in left-to-right feed
                            ' with a 90 bevel trail followed by a 90 bevel lead, the trail becomes
                            ' 90.0001 (next lead is 90, feed rule) and the lead then sees 90.0001
                            ' > 90 and also becomes 90.0001.
                            If dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" Then
                                If dvPatternDetails(k - 1)("TrailAngle") > 90 Then
                                    dvPatternDetails(k)("LeadAngle") = 90.0001
                                    dvPatternDetails(k)("ActualLAngle") = 270.0001
                                ElseIf dvPatternDetails(k - 1)("TrailAngle") < 90 Then
                                    dvPatternDetails(k)("LeadAngle") = 89.9999
                                    dvPatternDetails(k)("ActualLAngle") = 89.9999
                                Else
                                    ' A previous bevel trail of exactly 90 can only remain if it
                                    ' was never nudged; the lead then takes the side opposite to
                                    ' the one the first part would get for the same feed
                                    ' direction.
                                    If FEED_LEFT_TO_RIGHT Then
                                        dvPatternDetails(k)("LeadAngle") = 89.9999
                                        dvPatternDetails(k)("ActualLAngle") = 89.9999
                                    Else
                                        dvPatternDetails(k)("LeadAngle") = 90.0001
                                        dvPatternDetails(k)("ActualLAngle") = 270.0001
                                    End If
                                End If
                            Else
                                If FEED_LEFT_TO_RIGHT Then
                                    dvPatternDetails(k)("LeadAngle") = 89.9999
                                    dvPatternDetails(k)("ActualLAngle") = 89.9999
                                Else
                                    dvPatternDetails(k)("LeadAngle") = 90.0001
                                    dvPatternDetails(k)("ActualLAngle") = 270.0001
                                End If
                            End If
                        End If
                    End If
                    ' Mirror of the lead rule for trails. The last part's side comes from feed
                    ' direction, and any other part follows the next row's lead, which is still
                    ' raw here because that row is processed later.
                    If NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" AndAlso dvPatternDetails(k)("TrailAngle") = 90 Then
                        ' left to right added and true statement modified 12/13/2023
                        If k = dvPatternDetails.Count - 1 Then
                            If FEED_LEFT_TO_RIGHT Then

                                dvPatternDetails(k)("TrailAngle") = 90.0001
                                dvPatternDetails(k)("ActualTAngle") = 270.0001
                            Else
                                dvPatternDetails(k)("TrailAngle") = 89.9999
                                dvPatternDetails(k)("ActualTAngle") = 89.9999

                            End If
                        Else
                            If dvPatternDetails(k + 1)("LeadAngleType") = "BEVEL" Then
                                If dvPatternDetails(k + 1)("LeadAngle") > 90 Then
                                    dvPatternDetails(k)("ActualTAngle") = 270.0001
                                    dvPatternDetails(k)("TrailAngle") = 90.0001
                                ElseIf dvPatternDetails(k + 1)("LeadAngle") < 90 Then
                                    dvPatternDetails(k)("TrailAngle") = 89.9999
                                    dvPatternDetails(k)("ActualTAngle") = 89.9999
                                Else
                                    If FEED_LEFT_TO_RIGHT Then
                                        dvPatternDetails(k)("TrailAngle") = 90.0001
                                        dvPatternDetails(k)("ActualTAngle") = 270.0001
                                    Else
                                        dvPatternDetails(k)("TrailAngle") = 89.9999
                                        dvPatternDetails(k)("ActualTAngle") = 89.9999
                                    End If
                                End If

                            Else
                                If FEED_LEFT_TO_RIGHT Then
                                    dvPatternDetails(k)("TrailAngle") = 89.9999
                                    dvPatternDetails(k)("ActualTAngle") = 89.9999
                                Else
                                    dvPatternDetails(k)("TrailAngle") = 90.0001
                                    dvPatternDetails(k)("ActualTAngle") = 270.0001
                                End If
                            End If
                        End If

                    End If
                    ' Commits this row's edits before the next row is read, since the next
                    ' iteration compares against this row's nudged trail angle.
                    dvPatternDetails(k).EndEdit()
                Next


            End If

            ' Main pass over the parts in the view's current order; each iteration depends on the
            ' previous one through PreviousTailAngle, PreviousCutLength, TempSpecial and
            ' TempBevel2.
            For k = 0 To dvPatternDetails.Count - 1

                ' When mBevel is -1 and bHasMiter is set, bevel ends are rewritten in the rows as
                ' MITER at 90, so every formula below treats them as square miters.
                If mBevel = -1 And bHasMiter = True Then
                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                        dvPatternDetails(k)("LeadAngleType") = "MITER"
                        dvPatternDetails(k)("LeadAngle") = 90
                    End If

                    If NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" Then
                        dvPatternDetails(k)("TrailAngleType") = "MITER"
                        dvPatternDetails(k)("TrailAngle") = 90
                    End If

                End If


                ' Reset per part so a miter allowance from the previous part does not reach this
                ' part's TempBevel2 or fab positions.
                BevelAdd = 0

                TempLeadAngle = NullCheckNum(dvPatternDetails(k)("LeadAngle"), 0)

                TempTrailAngle = NullCheckNum(dvPatternDetails(k)("TrailAngle"), 0)

                ' Nominal length of the part; the drop position subtracts it, with its allowances,
                ' from the lead position.
                TempCutLengths = NullCheckNum(dvPatternDetails(k)("CutLength"), 0)

                ' With FabOnly off, the full cut sequence is built; with it on, only fab rows are
                ' produced, measured from MeasuredLength with a square lead.
                If FabOnly = False Then

                    ' The first part gets a lead trim from the end of the measured length instead
                    ' of a cut shared with a previous part.
                    If k = 0 Then
                        PreviousTailAngle = MeasuredLength

                        If mBevel <> -1 AndAlso NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                            ' The trim amount is FabRun.LeadTrim when no rerun value is set. A
                            ' rerun value strictly between 1.75 and 3, such as 2, also sets
                            ' BevelLeadTrim so two trim rows are written; 1.75 or 3 itself does
                            ' not.
                            If TempLeadTrim = 0 Then
                                CorrectedCutLength = PreviousTailAngle - FabRun.LeadTrim
                            ElseIf TempLeadTrim > 1.75 And TempLeadTrim < 3 Then
                                BevelLeadTrim = True
                                CorrectedCutLength = PreviousTailAngle - TempLeadTrim
                            Else
                                CorrectedCutLength = PreviousTailAngle - TempLeadTrim
                            End If

                            ' TipError is non-zero only for a lead leaning one way: below 90 in
                            ' left-to-right feed, above 90 in right-to-left feed; otherwise it
                            ' stays 0 and the simpler formula below applies.
                            If FEED_LEFT_TO_RIGHT Then
                                ' left to right modified 12/13/2023
                                TipError = 0
                                If TempLeadAngle < 90 Then
                                    TipError = AngleCutAdd(TempLeadAngle, FabRun.PartHeight, True)
                                End If
                            Else
                                TipError = 0
                                If TempLeadAngle > 90 Then
                                    TipError = AngleCutAdd(TempLeadAngle, FabRun.PartHeight, True)
                                End If
                            End If
                            ' Worked case with supposed helper results: measured 100, LeadTrim 1,
                            ' TipError 0.5, AngleKerf 0.1, BevelAdjust 0.2, YOffset 0 gives 100 -
                            ' 1 - (0.5 - 0.1 + 0.2 - 0) = 98.4 for a left-to-right lead under 90.
                            If FEED_LEFT_TO_RIGHT Then
                                If TempLeadAngle < 90 Then
                                    CorrectedCutLength = CorrectedCutLength - (TipError - AngleKerf(TempLeadAngle, BevelKerf) + BevelAdjust(TempLeadAngle) - YOffset(mBevelStroke))
                                Else
                                    CorrectedCutLength = CorrectedCutLength - BevelAdjust(TempLeadAngle) - YOffset(mBevelStroke)
                                End If
                            Else
                                If TempLeadAngle > 90 Then
                                    CorrectedCutLength = CorrectedCutLength - (TipError - AngleKerf(TempLeadAngle, BevelKerf) + BevelAdjust(TempLeadAngle) - YOffset(mBevelStroke))
                                Else
                                    CorrectedCutLength = CorrectedCutLength - BevelAdjust(TempLeadAngle) - YOffset(mBevelStroke)
                                End If
                            End If

                        Else
                            ' A non-bevel first lead with bHasMiter adds MiterAdjust for the lead
                            ' angle to the trimmed position; without bHasMiter the trim alone sets
                            ' it.
                            If bHasMiter Then
                                If TempLeadTrim = 0 Then
                                    CorrectedCutLength = PreviousTailAngle - FabRun.LeadTrim + MiterAdjust(TempLeadAngle, 0)
                                ElseIf TempLeadTrim > 1.75 And TempLeadTrim < 3 Then
                                    BevelLeadTrim = True
                                    CorrectedCutLength = PreviousTailAngle - TempLeadTrim + MiterAdjust(TempLeadAngle, 0)
                                Else
                                    CorrectedCutLength = PreviousTailAngle - TempLeadTrim + MiterAdjust(TempLeadAngle, 0)
                                End If
                            Else
                                CorrectedCutLength = PreviousTailAngle - FabRun.LeadTrim
                            End If

                            BevelAdd = 0
                            ' BevelAdd is a depth-based allowance for a miter leaning against the
                            ' feed direction; it is subtracted here and also reused as TempBevel2
                            ' and passed to GetCutFabPos.
                            If bHasMiter Then
                                If FEED_LEFT_TO_RIGHT Then
                                    If TempLeadAngle > 90 Then
                                        BevelAdd = AngleCutAdd(TempLeadAngle, TempPartDepth, False)
                                    End If
                                Else
                                    If TempLeadAngle < 90 Then
                                        BevelAdd = AngleCutAdd(TempLeadAngle, TempPartDepth, False)
                                    End If
                                End If
                                CorrectedCutLength = CorrectedCutLength - BevelAdd
                            End If
                        End If

                        ' On the Fab6FabJob screen with bBackcut, a lead above 90 first gets a
                        ' trim at the angle minus 90 (120 gives 30), and BevelLeadTrim is cleared
                        ' so only one ordinary trim row follows.
                        If CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut = True Then
                            If TempLeadAngle > 90 Then
                                BevelLeadTrim = False
                                drvCutList = newView.AddNew
                                drvCutList("Length") = CorrectedCutLength
                                drvCutList("fab") = "TRIM," & TempLeadAngle - 90 & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))
                                drvCutList("StickEnd") = "LEAD"

                                drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                                drvCutList.EndEdit()
                            End If
                        End If

                        ' With a double trim, tempBevelKerf is the total trim amount and the first
                        ' row sits halfway into it: from 100 to a position of 97.5, rows are
                        ' written at 98.75 and then 97.5, both at the lead angle.
                        If BevelLeadTrim = True Then

                            tempBevelKerf = PreviousTailAngle - CorrectedCutLength

                            drvCutList = newView.AddNew
                            drvCutList("Length") = CorrectedCutLength + (tempBevelKerf / 2)

                            drvCutList("fab") = "TRIM," & TempLeadAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))

                            drvCutList("StickEnd") = "LEAD"

                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")

                            drvCutList.EndEdit()

                            drvCutList = newView.AddNew
                            drvCutList("Length") = CorrectedCutLength

                            drvCutList("fab") = "TRIM," & TempLeadAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))

                            drvCutList("StickEnd") = "LEAD"

                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")

                            drvCutList.EndEdit()
                        Else
                            drvCutList = newView.AddNew
                            drvCutList("Length") = CorrectedCutLength

                            drvCutList("fab") = "TRIM," & TempLeadAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))

                            drvCutList("StickEnd") = "LEAD"

                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")

                            drvCutList.EndEdit()

                        End If



                    End If

                    ' With bHasMiter, each part after the first gets its own lead-cut row when its
                    ' lead differs from the previous trail; bevel leads use the first branch,
                    ' other leads the Else branch. Without bHasMiter, the lead simply starts at
                    ' the previous drop position and no lead row is written.
                    If bHasMiter Then

                        'the lead angle is a bevel.
                        If mBevel <> -1 AndAlso NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then

                            If FEED_LEFT_TO_RIGHT Then
                                ' left to right modified 12/13/2023
                                TipError = 0
                                If TempLeadAngle < 90 Then

                                    TipError = AngleCutAdd(TempLeadAngle, FabRun.PartHeight, True)

                                End If
                            Else
                                TipError = 0
                                If TempLeadAngle > 90 Then

                                    TipError = AngleCutAdd(TempLeadAngle, FabRun.PartHeight, True)

                                End If
                            End If

                            ' A separate lead cut is needed only when the lead angle differs from
                            ' the previous trail angle by more than 0.005 or the end types differ;
                            ' otherwise the previous trail cut also forms this lead and the
                            ' position is just the previous drop.
                            If k > 0 Then
                                If Abs(PreviousCutLength - TempLeadAngle) > 0.005 Or dvPatternDetails(k)("LeadAngleType") <> dvPatternDetails(k - 1)("TrailAngleType") Then

                                    If FEED_LEFT_TO_RIGHT Then

                                        If TempLeadAngle < 90 Then ' left to right modified 12/13/2023
                                            ' double checked 12-14-2023 it working right

                                            If dvPatternDetails(k - 1)("TrailAngle") < 90 Then


                                                If dvPatternDetails(k - 1)("TrailAngle") < TempLeadAngle Then
                                                    ' When the previous trail leans further than this
                                                    ' lead, the lead starts exactly at the previous drop
                                                    ' position with no offset.
                                                    CorrectedCutLength = PreviousTailAngle 'full measured length

                                                ElseIf dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" Then
                                                    If dvPatternDetails(k - 1)("TrailAngle") > TempLeadAngle Then
                                                        CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial - AngleKerf(PreviousCutLength, BevelKerf)
                                                    Else
                                                        CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempTrailAngle) - AngleKerf(PreviousCutLength, BevelKerf)
                                                    End If



                                                Else
                                                    CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempTrailAngle)
                                                End If
                                            ElseIf dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") = 90 Then
                                                CorrectedCutLength = (PreviousTailAngle - (TipError + BevelAdjust(TempLeadAngle))) - TempSpecial
                                            Else
                                                If dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") > 90 Then
                                                    CorrectedCutLength = PreviousTailAngle - Abs(BevelAdjust(TempLeadAngle)) - Abs(AngleKerf(TempLeadAngle, BevelKerf))
                                                Else
                                                    If dvPatternDetails(k - 1)("TrailAngleType") = "MITER" And dvPatternDetails(k - 1)("TrailAngle") = 90 Then
                                                        CorrectedCutLength = PreviousTailAngle
                                                    Else
                                                        CorrectedCutLength = (PreviousTailAngle - ((TipError - AngleKerf(TempLeadAngle, BevelKerf)) + BevelAdjust(TempLeadAngle))) - TempSpecial
                                                    End If
                                                End If
                                            End If

                                        Else 'left to right modified 12/13/2023
                                            ' In right-to-left feed with a lead at or below 90, a
                                            ' bevel trail between 90 and the lead angle uses only
                                            ' BevelAdjust and TempSpecial, and the result is kept
                                            ' from rising above the previous drop.
                                            If dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") < TempLeadAngle And dvPatternDetails(k - 1)("TrailAngle") >= 90 Then
                                                CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempLeadAngle)
                                                If CorrectedCutLength > PreviousTailAngle Then
                                                    CorrectedCutLength = PreviousTailAngle
                                                End If

                                            ElseIf dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" AndAlso dvPatternDetails(k - 1)("TrailAngle") < TempLeadAngle AndAlso TempLeadAngle > 90 Then

                                                CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial - AngleKerf(TempLeadAngle, BevelKerf) - AngleKerf(dvPatternDetails(k - 1)("TrailAngle"), BevelKerf)
                                            Else

                                                If dvPatternDetails(k - 1)("TrailAngle") < 90 Then

                                                    ' Both leaning ends are removed here: kerf for each
                                                    ' angle plus the height-based cut allowance of the
                                                    ' previous trail and of this lead, each taken as an
                                                    ' absolute value.
                                                    CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial - AngleKerf(TempLeadAngle, BevelKerf) - AngleKerf(dvPatternDetails(k - 1)("TrailAngle"), BevelKerf) - Abs(AngleCutAdd(NullCheckNum(dvPatternDetails(k - 1)("TrailAngle"), 0), FabRun.PartHeight, True)) - Abs(AngleCutAdd(TempLeadAngle, FabRun.PartHeight, True))
                                                Else
                                                    CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial
                                                End If
                                            End If
                                        End If

                                    Else ' left to right modified 12/13/2023
                                        If TempLeadAngle > 90 Then
                                            If dvPatternDetails(k - 1)("TrailAngle") > 90 Then
                                                If dvPatternDetails(k - 1)("TrailAngle") > TempLeadAngle Then
                                                    CorrectedCutLength = PreviousTailAngle 'full measured length

                                                ElseIf dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" Then
                                                    If dvPatternDetails(k - 1)("TrailAngle") < TempLeadAngle Then
                                                        CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial - AngleKerf(PreviousCutLength, BevelKerf)
                                                    Else
                                                        CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempTrailAngle) - AngleKerf(PreviousCutLength, BevelKerf)
                                                    End If

                                                Else
                                                    CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempTrailAngle)
                                                End If


                                            Else
                                                If dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") <= 90 Then
                                                    CorrectedCutLength = (PreviousTailAngle - (TipError + BevelAdjust(TempLeadAngle))) - TempSpecial
                                                Else
                                                    CorrectedCutLength = (PreviousTailAngle - ((TipError - AngleKerf(TempLeadAngle, BevelKerf)) + BevelAdjust(TempLeadAngle))) - TempSpecial
                                                End If
                                            End If

                                        Else
                                            If dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") > TempLeadAngle And dvPatternDetails(k - 1)("TrailAngle") <= 90 Then
                                                CorrectedCutLength = PreviousTailAngle - TempSpecial - BevelAdjust(TempLeadAngle)
                                                If CorrectedCutLength > PreviousTailAngle Then
                                                    CorrectedCutLength = PreviousTailAngle
                                                End If
                                            Else
                                                If dvPatternDetails(k - 1)("TrailAngle") > 90 Then
                                                    CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial - AngleKerf(TempLeadAngle, BevelKerf) - AngleKerf(dvPatternDetails(k - 1)("TrailAngle"), BevelKerf)
                                                Else
                                                    CorrectedCutLength = PreviousTailAngle - BevelAdjust(TempLeadAngle) - TempSpecial
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' A lead position above the previous drop after a bevel trail
                                    ' is rebuilt by adding TempSpecial and BevelAdjust back
                                    ' instead of subtracting them.
                                    If CorrectedCutLength > PreviousTailAngle And dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" Then
                                        CorrectedCutLength = PreviousTailAngle + TempSpecial + BevelAdjust(TempLeadAngle) - AngleKerf(TempLeadAngle, BevelKerf)
                                    End If

                                    ' Only pauses an attached debugger when the rebuilt position
                                    ' is still above the previous drop; without a debugger,
                                    ' execution continues unchanged.
                                    If CorrectedCutLength > PreviousTailAngle And dvPatternDetails(k - 1)("TrailAngleType") = "BEVEL" Then
                                        If System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()
                                    End If

                                    ' Kerf for the lead angle is removed only when the lead really
                                    ' moved, by more than 0.005, and the previous trail was a
                                    ' MITER.
                                    If Abs(CorrectedCutLength - PreviousTailAngle) > 0.005 And NullCheckStr(dvPatternDetails(k - 1)("TrailAngleType")) = "MITER" Then
                                        CorrectedCutLength = CorrectedCutLength - AngleKerf(TempLeadAngle, BevelKerf)
                                    Else
                                        If bHasMiter = False Then GoTo LeadCutDone

                                    End If

                                    ' The lead cut row carries the lead angle and type in its Fab
                                    ' text and is marked LEAD so the bevel-trail check after the
                                    ' loop can find it.
                                    drvCutList = newView.AddNew
                                    drvCutList("Length") = CorrectedCutLength


                                    drvCutList("fab") = "CUT," & TempLeadAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))


                                    drvCutList("StickEnd") = "LEAD"

                                    drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                                    drvCutList.EndEdit()


                                Else
                                    CorrectedCutLength = PreviousTailAngle
                                End If
                            End If
                        Else
                            If FEED_LEFT_TO_RIGHT Then
                                ' left to right modified 12/13/2023
                                If TempLeadAngle > 90 Then

                                    BevelAdd = AngleCutAdd(TempLeadAngle, TempPartDepth, False)

                                End If
                            Else
                                If TempLeadAngle < 90 Then

                                    BevelAdd = AngleCutAdd(TempLeadAngle, TempPartDepth, False)

                                End If
                            End If
                            If k > 0 Then
                                ' And binds tighter than Or here, so this is two cases:
                                ' right-to-left feed after a bevel trail between 80 and 90, or
                                ' left-to-right feed after a bevel trail above 90. Both place the
                                ' lead at the previous drop position.
                                If Abs(PreviousCutLength - TempLeadAngle) > 0.005 Or dvPatternDetails(k)("LeadAngleType") <> dvPatternDetails(k - 1)("TrailAngleType") Then


                                    'modified code to fix errors that occured made changes 12/28/2023
                                    If (FEED_LEFT_TO_RIGHT = False And NullCheckStr(dvPatternDetails(k - 1)("TrailAngleType")) = "BEVEL") And dvPatternDetails(k - 1)("TrailAngle") < 90 And dvPatternDetails(k - 1)("TrailAngle") > 80 Or
                                FEED_LEFT_TO_RIGHT = True And NullCheckStr(dvPatternDetails(k - 1)("TrailAngleType")) = "BEVEL" And dvPatternDetails(k - 1)("TrailAngle") > 90 Then

                                        CorrectedCutLength = FabRunDropPosition

                                    Else

                                        ' Normally the miter allowance and TempSpecial are
                                        ' subtracted from the previous drop; if that lands above
                                        ' it, they are added to the drop position instead.
                                        CorrectedCutLength = PreviousTailAngle - BevelAdd - TempSpecial
                                        If CorrectedCutLength > PreviousTailAngle Then
                                            CorrectedCutLength = FabRunDropPosition + BevelAdd + TempSpecial
                                        End If

                                        ' Kerf is removed only when the lead moved by more than
                                        ' 0.005 from the previous drop.
                                        If Abs(CorrectedCutLength - PreviousTailAngle) > 0.005 Then
                                            CorrectedCutLength = CorrectedCutLength - AngleKerf(TempLeadAngle, -1)
                                        Else
                                            If bHasMiter = False Then GoTo LeadCutDone

                                        End If
                                        ' For RhinoVersion v1400_30, a lead sitting on the
                                        ' previous drop still loses one kerf when it leans further
                                        ' than the previous trail in the feed direction;
                                        ' PreviousCutLength holds that trail angle.
                                        If RhinoVersion = RV.v1400_30 AndAlso bHasMiter AndAlso Abs(CorrectedCutLength - PreviousTailAngle) < 0.005 Then
                                            If Not FEED_LEFT_TO_RIGHT And TempLeadAngle > PreviousCutLength Or FEED_LEFT_TO_RIGHT And TempLeadAngle < PreviousCutLength Then
                                                CorrectedCutLength = CorrectedCutLength - AngleKerf(TempLeadAngle, -1)
                                            End If
                                        End If
                                    End If
                                    drvCutList = newView.AddNew
                                    drvCutList("Length") = CorrectedCutLength


                                    drvCutList("fab") = "CUT," & TempLeadAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("LeadAngleType"))


                                    drvCutList("StickEnd") = "LEAD"

                                    drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")

                                Else
                                    CorrectedCutLength = PreviousTailAngle
                                End If
                            End If
                        End If
                    Else
                        ' Without bHasMiter, parts after the first start exactly at the previous
                        ' drop; the first part keeps the trimmed position computed above.
                        If k > 0 Then CorrectedCutLength = PreviousTailAngle
                    End If

' TempBevel2 is the lead-end allowance subtracted from the part length and passed to
' GetFabPositions. For a non-bevel lead it equals BevelAdd.
LeadCutDone:
                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) <> "BEVEL" Then
                        TempBevel2 = BevelAdd
                    Else

                        ' The angles are compared as text, so only rows whose bevel ends both read
                        ' exactly "90" keep the previous part's TempBevel2 unchanged.
                        If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" And NullCheckStr(dvPatternDetails(k)("LeadAngle")) = "90" And NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" And NullCheckStr(dvPatternDetails(k)("TrailAngle")) = "90" Then
                            TempBevel2 = TempBevel2
                        Else
                            If FEED_LEFT_TO_RIGHT Then
                                If TempLeadAngle < 90 Then

                                    If TempTrailAngle < 90 Then

                                        TempBevel2 = BevelAdjust(TempLeadAngle) - AngleKerf(TempLeadAngle, BevelKerf)
                                    Else
                                        TempBevel2 = TipError + BevelAdjust(TempLeadAngle)
                                        TempBevel2 = TempBevel2 - AngleKerf(TempLeadAngle, BevelKerf)
                                    End If
                                Else
                                    TempBevel2 = BevelAdjust(TempLeadAngle) + TipError
                                End If
                            Else
                                If TempLeadAngle > 90 Then

                                    If TempTrailAngle > 90 Then

                                        TempDropMiter = True

                                        TempBevel2 = BevelAdjust(TempLeadAngle) - AngleKerf(TempLeadAngle, BevelKerf)
                                    Else
                                        TempBevel2 = TipError + BevelAdjust(TempLeadAngle)
                                        TempBevel2 = TempBevel2 - AngleKerf(TempLeadAngle, BevelKerf)
                                    End If
                                Else
                                    TempBevel2 = BevelAdjust(TempLeadAngle) + TipError
                                End If
                            End If
                        End If
                    End If

                    ' Trail handling for bevel trails when mBevel is not -1; every other trail
                    ' uses the square or miter formulas in the Else branch.
                    If mBevel <> -1 AndAlso NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" Then
                        'Angled Trail.
                        SawOffset = 0
                        ' SawOffset is the height-based cut allowance for a bevel trail leaning
                        ' with the feed direction, and applies only with bHasMiter.
                        If bHasMiter Then
                            If FEED_LEFT_TO_RIGHT Then
                                If TempTrailAngle > 90 Then

                                    SawOffset = AngleCutAdd(TempTrailAngle, FabRun.PartHeight, True)

                                End If
                            Else
                                If TempTrailAngle < 90 Then

                                    SawOffset = AngleCutAdd(TempTrailAngle, FabRun.PartHeight, True)

                                End If
                            End If
                        Else
                            SawOffset = 0
                        End If

                        ' Effective part length: nominal length minus the trail saw offset and the
                        ' lead allowance; the drop position subtracts it, with further
                        ' corrections, from the lead position.
                        PartLength = TempCutLengths - SawOffset - TempBevel2


                        ' Bevel lead and trail whose actual angles are within 0.01 of each other
                        ' are parallel ends, so the drop is taken straight from CutLength minus
                        ' the trail tip allowance plus trail kerf.
                        If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" And NullCheckStr(dvPatternDetails(k)("TrailAngleType")) = "BEVEL" And Abs(NullCheckNum(dvPatternDetails(k)("ActualLAngle"), 0) - NullCheckNum(dvPatternDetails(k)("ActualTAngle"), 0)) < 0.01 Then
                            FabRunDropPosition = CorrectedCutLength - ((TempCutLengths - AngleCutAdd(TempTrailAngle, FabRun.PartHeight, True)) + AngleKerf(TempTrailAngle, BevelKerf))
                        Else
                            If FEED_LEFT_TO_RIGHT Then
                                If TempTrailAngle < 90 Then
                                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                                        ' This checks the first part's lead angle, row 0, not the
                                        ' current part's; when both it and this trail lean below
                                        ' 90, the lead allowance is added back to PartLength
                                        ' instead of subtracted.
                                        If dvPatternDetails(0)("LeadAngle") < 90 And TempTrailAngle < 90 Then
                                            PartLength = TempCutLengths - SawOffset + TempBevel2
                                            FabRunDropPosition = CorrectedCutLength - (PartLength - BevelAdjust(TempTrailAngle))
                                        Else
                                            FabRunDropPosition = CorrectedCutLength - (PartLength + BevelAdjust(TempTrailAngle)) - YOffset(mBevelStroke)
                                        End If
                                    Else
                                        ' modified on 12/08/2023
                                        FabRunDropPosition = CorrectedCutLength - ((PartLength + BevelAdjust(TempTrailAngle)) - YOffset(mBevelStroke))
                                    End If
                                Else
                                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                                        FabRunDropPosition = CorrectedCutLength - ((AngleKerf(TempTrailAngle, BevelKerf) + PartLength + BevelAdjust(TempTrailAngle)))
                                    Else
                                        FabRunDropPosition = CorrectedCutLength - ((PartLength + BevelAdjust(TempTrailAngle) + AngleKerf(TempTrailAngle, BevelKerf) - YOffset(mBevelStroke)))
                                    End If
                                End If

                                ' TempSpecial stores this trail's correction for the next part's
                                ' lead cut; for a trail under 90 whose part's lead is also under
                                ' 90 it includes BevelAdjust minus the trail kerf.
                                If TempTrailAngle < 90 Then
                                    If dvPatternDetails(k)("LeadAngle") < 90 And TempTrailAngle < 90 Then
                                        TempSpecial = SawOffset + BevelAdjust(TempTrailAngle) - AngleKerf(TempTrailAngle, BevelKerf)
                                    Else
                                        TempSpecial = SawOffset - BevelAdjust(TempTrailAngle)
                                    End If
                                Else
                                    TempSpecial = SawOffset - (BevelAdjust(TempTrailAngle) - AngleKerf(TempTrailAngle, BevelKerf))
                                End If
                            Else
                                ' Right-to-left mirror of the branch above, with the angle tests
                                ' reversed around 90.
                                If TempTrailAngle > 90 Then
                                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                                        If dvPatternDetails(0)("LeadAngle") > 90 And TempTrailAngle > 90 Then
                                            PartLength = TempCutLengths - SawOffset + TempBevel2
                                            FabRunDropPosition = CorrectedCutLength - (PartLength - BevelAdjust(TempTrailAngle))
                                        Else
                                            FabRunDropPosition = CorrectedCutLength - (PartLength + BevelAdjust(TempTrailAngle)) - YOffset(mBevelStroke)
                                        End If
                                    Else
                                        ' modified on 12/08/2023
                                        FabRunDropPosition = CorrectedCutLength - ((PartLength + BevelAdjust(TempTrailAngle)) - YOffset(mBevelStroke))
                                    End If
                                Else
                                    If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                                        FabRunDropPosition = CorrectedCutLength - ((AngleKerf(TempTrailAngle, BevelKerf) + PartLength + BevelAdjust(TempTrailAngle)))
                                    Else
                                        FabRunDropPosition = CorrectedCutLength - ((PartLength + BevelAdjust(TempTrailAngle) + AngleKerf(TempTrailAngle, BevelKerf) - YOffset(mBevelStroke)))
                                    End If
                                End If

                                If TempTrailAngle > 90 Then
                                    If dvPatternDetails(k)("LeadAngle") > 90 And TempTrailAngle > 90 Then
                                        TempSpecial = SawOffset + BevelAdjust(TempTrailAngle) - AngleKerf(TempTrailAngle, BevelKerf)
                                    Else
                                        TempSpecial = SawOffset - BevelAdjust(TempTrailAngle)
                                    End If
                                Else
                                    TempSpecial = SawOffset - (BevelAdjust(TempTrailAngle) - AngleKerf(TempTrailAngle, BevelKerf))
                                End If
                            End If
                        End If

                    Else
                        ' Non-bevel trails: SawOffset becomes a depth-based allowance for a miter
                        ' leaning against the feed direction, again only with bHasMiter.
                        SawOffset = 0
                        If bHasMiter Then
                            If FEED_LEFT_TO_RIGHT Then
                                If (TempTrailAngle < 90) Then
                                    SawOffset = AngleCutAdd(TempTrailAngle, TempPartDepth, False)
                                End If
                            Else
                                If (TempTrailAngle > 90) Then
                                    SawOffset = AngleCutAdd(TempTrailAngle, TempPartDepth, False)
                                End If
                            End If
                        Else
                            SawOffset = 0
                        End If

                        PartLength = TempCutLengths - SawOffset - TempBevel2

                        If mBevel <> -1 AndAlso NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "BEVEL" Then
                            ' A bevel lead with a non-bevel trail uses MiterAdjust with 90 as its
                            ' lead angle and adds YOffset for mBevelStroke to the distance
                            ' removed.
                            FabRunDropPosition = CorrectedCutLength - ((AngleKerf(TempTrailAngle, -1) + PartLength + MiterAdjust(90, TempTrailAngle) + YOffset(mBevelStroke)))

                        Else
                            ' When mMiter is not -1, the drop removes trail kerf and the miter
                            ' adjustment for both angles; otherwise a square cut removes Saw_Kerf,
                            ' plus bkerf for parts after the first on the two RhinoVersion values
                            ' kept earlier.
                            If mMiter <> -1 Then
                                FabRunDropPosition = CorrectedCutLength - ((AngleKerf(TempTrailAngle, -1) + PartLength + MiterAdjust(TempLeadAngle, TempTrailAngle)))
                            Else
                                If k > 0 AndAlso (RhinoVersion = RV.v214 Or RhinoVersion = RV.v645) Then
                                    FabRunDropPosition = CorrectedCutLength - ((Saw_Kerf + PartLength + bkerf))
                                Else
                                    FabRunDropPosition = CorrectedCutLength - ((Saw_Kerf + PartLength))

                                End If

                            End If
                        End If

                        ' The next part's lead formulas read this value, so a square trail passes
                        ' on only its saw offset.
                        TempSpecial = SawOffset
                    End If
                    ' The last part's trail cut is the final cut of the run; with a back-cut on
                    ' Fab6FabJob and a trail that is not square, an extra cut at the trail angle
                    ' plus 90 (45 gives 135) is written before it.
                    If k = dvPatternDetails.Count - 1 Then

                        SingleMember = CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut = True     'set singlemember = true if backchute is enabled.
                        tsngDrop = NullCheckSingle(dvPatternDetails(k)("TrailAngle"), 0)
                        ' The trail angle's text is compared with 90, so only an angle that prints
                        ' as exactly 90 counts as square; a nudged 90.0001 still gets the extra
                        ' cut.
                        If SingleMember And Not tsngDrop.ToString = 90 Then
                            ' changed from leadangle to trailangle

                            drvCutList = newView.AddNew
                            drvCutList("Length") = FabRunDropPosition
                            drvCutList("fab") = "CUT," & (TempTrailAngle + 90).ToString & "," & NullCheckStr(dvPatternDetails(k)("TrailAngleType"))

                            drvCutList("StickEnd") = "TRAIL"

                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")

                            drvCutList.EndEdit()
                        End If
                        drvCutList = newView.AddNew
                        drvCutList("Length") = FabRunDropPosition

                        drvCutList("fab") = "CUT," & TempTrailAngle.ToString & "," & NullCheckStr(dvPatternDetails(k)("TrailAngleType"))

                        ' The same test marks the main trail row as LEAD when the extra back-cut
                        ' row exists, and TRAIL otherwise.
                        If CurScreen = ShowScreenTypes.Fab6FabJob And bBackcut = True And Not NullCheckSingle(dvPatternDetails(k)("TrailAngle"), 0).ToString = 90 Then
                            drvCutList("StickEnd") = "LEAD"
                        Else
                            drvCutList("StickEnd") = "TRAIL"
                        End If
                        drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                        drvCutList.EndEdit()

                    Else

                        drvCutList = newView.AddNew
                        drvCutList("Length") = FabRunDropPosition

                        drvCutList("fab") = "CUT," & NullCheckNum(TempTrailAngle, 5).ToString & "," & NullCheckStr(dvPatternDetails(k)("TrailAngleType"))

                        drvCutList("StickEnd") = "TRAIL"

                        drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                        drvCutList.EndEdit()


                    End If
                    'Trail Fabs
                    PreviousCutLength = TempTrailAngle
                    ' Chains the parts: the next lead is measured from this drop and compared with
                    ' this trail angle.
                    PreviousTailAngle = FabRunDropPosition

                    ' Fab operations for this part come from FabData by CutlistID; a null
                    ' CutlistID queries for 0.
                    tempCutList = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & NullCheckNum(dvPatternDetails(k)("CutlistID"), 0), DataDB, "", True)

                    For j = 0 To tempCutList.Count - 1
                        ' With bHasDrills off, every fab row is skipped, so only cut rows reach
                        ' the output.
                        If bHasDrills = False Then
                            Continue For
                        End If
                        'check if we need to skip this fab, depending on the feature
                        'being cut and the option selected.
                        If FabsToSkip.Contains(tempCutList(j)("PKey")) Then

                            Continue For
                        End If

                        If NullCheckBool(tempCutList(j)("Skip")) = True Then
                            Continue For
                        End If

                        ' Each of these flags is set when its m value is -1 and is never cleared
                        ' here, so a flag set on one part stays set for later parts.
                        If mTZ = -1 Then SkipTopFab1 = True
                        If mBZ = -1 Then SkipBottomFab1 = True
                        If mFX = -1 Then SkipFrontFab1 = True
                        If mBackX = -1 Then SkipBackFab1 = True

                        ' In a one-line If, every colon-separated statement belongs to the Then
                        ' part, so DepartFab is set and the skip flag checked only for the
                        ' matching location. Other locations keep the DepartFab value from an
                        ' earlier row.
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "TOP" Then DepartFab = 1 : If SkipTopFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "BOTTOM" Then DepartFab = 2 : If SkipBottomFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "FRONT" Then DepartFab = 3 : If SkipFrontFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "BACK" Then DepartFab = 4 : If SkipBackFab1 = True Then Continue For

                        tempID = Guid.NewGuid

                        ' An empty lead type is written back as MITER, so GetCutFabPos and
                        ' GetFabPositions always receive a type.
                        If NullCheckStr(dvPatternDetails(k)("LeadAngleType")) = "" Then
                            dvPatternDetails(k)("LeadAngleType") = "MITER"
                        End If

                        ' CUT fabs are placed by GetCutFabPos from the lead angle, both actual
                        ' angles, the current lead position and allowances, and the fab's
                        ' YLocation and Diameter; their Fab text carries the diameter.
                        If tempCutList(j)("ActionDescriptor") = "CUT" Then
                            'cut fabs will get one of the two layouts and the quick trims.
                            Dim tsnglt As Single
                            tsnglt = GetCutFabPos(CSng(dvPatternDetails(k)("LeadAngle")), NullCheckStr(dvPatternDetails(k)("LeadAngleType")), CorrectedCutLength, BevelAdd, TipError, NullCheckNum(dvPatternDetails(k)("ActualLAngle"), 0), NullCheckNum(dvPatternDetails(k)("ActualTAngle"), 0), CType(tempCutList(j)("YLocation"), Single), tempCutList(j)("Diameter"), tempCutList(j)("FabLocation").ToString.ToUpper)


                            drvCutList = newView.AddNew

                            drvCutList("Length") = tsnglt
                            Dim cutfabstring As String
                            If tempCutList(j)("FabLocation").ToString.ToUpper <> "BEVEL" Then
                                cutfabstring = "MITER"
                            End If

                            drvCutList("FabDataID") = tempCutList(j)("PKey")
                            drvCutList("fab") = "CUT," & tempCutList(j)("Diameter").ToString & "," & cutfabstring
                            drvCutList("StickEnd") = "LEAD"

                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                            drvCutList("Width") = 0
                            drvCutList.EndEdit()
                        Else

                            ' Applies the extra TipError only to the first non-CUT fab of the
                            ' part, because the flag is cleared at once.
                            If TempDropMiter = True Then

                                TempBevel2 = TempBevel2 + TipError
                                TempDropMiter = False
                            End If


                            ' Determine the center offset for the fab
                            drvFabPos = GetFabPositions(tempCutList(j), DepartFab, CorrectedCutLength, TempBevel2, TempLeadAngle, NullCheckStr(dvPatternDetails(k)("LeadAngleType")), MeasuredLength, 0)

                            ' The row copies position, Fab text, center offset, IDs, YShift and
                            ' Width from GetFabPositions, appends FabCode, and gets a new TempID
                            ' so each fab row has its own identifier.
                            drvCutList = newView.AddNew
                            drvCutList("Length") = drvFabPos("Length")

                            drvCutList("Fab") = drvFabPos("Fab") & "," & tempCutList(j)("FabCode")
                            drvCutList("CenterOffset") = drvFabPos("CenterOffset")
                            drvCutList("CutlistID") = drvFabPos("CutlistID")
                            drvCutList("FabDataID") = drvFabPos("FabDataID")
                            drvCutList("TempID") = tempID.ToString
                            drvCutList("YShift") = drvFabPos("YShift")
                            drvCutList("Width") = NullCheckSingle(drvFabPos("Width"), 0)
                            drvCutList.EndEdit()
                        End If

                    Next
                Else
                    ' FabOnly mode: every part's fabs are placed from MeasuredLength with a square
                    ' 90 lead and no BevelAdd. TipError and TempBevel2 are never assigned in this
                    ' mode, so they stay 0.
                    tempCutList = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvPatternDetails(k)("CutlistID"), DataDB, "", True)
                    CorrectedCutLength = MeasuredLength
                    TempLeadAngle = 90
                    BevelAdd = 0
                    For j = 0 To tempCutList.Count - 1

                        ' Unlike the full mode, this branch ignores bHasDrills and the m-based
                        ' flags, and relies only on FabsToSkip, each row's Skip value and the skip
                        ' flags' current values.
                        If FabsToSkip.Contains(tempCutList(j)("PKey")) Then Continue For
                        If NullCheckBool(tempCutList(j)("Skip")) = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "TOP" Then DepartFab = 1 : If SkipTopFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "BOTTOM" Then DepartFab = 2 : If SkipBottomFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "FRONT" Then DepartFab = 3 : If SkipFrontFab1 = True Then Continue For
                        If NullCheckStr(tempCutList(j)("FabLocation")) = "BACK" Then DepartFab = 4 : If SkipBackFab1 = True Then Continue For
                        tempID = Guid.NewGuid

                        If tempCutList(j)("ActionDescriptor") = "CUT" Then
                            'cut fabs will get one of the two layouts and the quick trims.

                            tsngDrop = GetCutFabPos(CSng(dvPatternDetails(k)("LeadAngle")), NullCheckStr(dvPatternDetails(k)("LeadAngleType")), CorrectedCutLength, BevelAdd, TipError, NullCheckNum(dvPatternDetails(k)("ActualLAngle"), 0), NullCheckNum(dvPatternDetails(k)("ActualTAngle"), 0), CType(tempCutList(j)("YLocation"), Single), NullCheckNum(tempCutList(j)("Diameter"), 0), tempCutList(j)("FabLocation").ToString.ToUpper)

                            drvCutList = newView.AddNew
                            drvCutList("Length") = tsngDrop
                            Dim cutfabstring As String
                            If tempCutList(j)("FabLocation").ToString.ToUpper <> "BEVEL" Then
                                cutfabstring = "MITER"
                            End If
                            drvCutList("FabDataID") = tempCutList(j)("PKey")
                            drvCutList("fab") = "CUT," & tempCutList(j)("Diameter").ToString & "," & cutfabstring
                            drvCutList("StickEnd") = "LEAD"
                            drvCutList("CutListID") = dvPatternDetails(k)("CutlistID")
                            drvCutList("Width") = 0
                            drvCutList.EndEdit()
                        Else

                            drvFabPos = GetFabPositions(tempCutList(j), DepartFab, CorrectedCutLength, TempBevel2, TempLeadAngle, NullCheckStr(dvPatternDetails(k)("LeadAngleType")), MeasuredLength, 0)

                            drvCutList = newView.AddNew
                            drvCutList("Length") = drvFabPos("Length")
                            drvCutList("Fab") = drvFabPos("Fab") & "," & tempCutList(j)("FabCode")
                            drvCutList("CenterOffset") = drvFabPos("CenterOffset")
                            drvCutList("CutlistID") = drvFabPos("CutlistID")
                            drvCutList("FabDataID") = drvFabPos("FabDataID")
                            drvCutList("TempID") = tempID.ToString
                            drvCutList("YShift") = drvFabPos("YShift")
                            drvCutList("Width") = NullCheckSingle(drvFabPos("Width"), 0)

                            drvCutList.EndEdit()
                        End If
                    Next
                End If
            Next
            ' Gives FabRun a part length when none was set, using the measured length.
            If FabRun.CurrentPartLength = 0 Then
                FabRun.CurrentPartLength = MeasuredLength
            End If
            ' GroupFabs builds the returned view; newView is kept for the drop calculation below.
            outputview = GroupFabs(newView)


            If FabOnly = False And dvPatternDetails.Count > 0 Then

                tsngDrop = NullCheckSingle(dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngle"), 0)

                ' Sorting by length descending puts the smallest position last, and that row is
                ' taken as the drop position.
                newView.Sort = "LENGTH DESC"

                FabRunDropPosition = newView(newView.Count - 1)("Length")
                ' An angled final trail reduces the drop by its cut allowance plus kerf, using
                ' PartHeight for a bevel and PartDepth for a miter when mMiter is not -1; for
                ' example, a right-to-left 120 bevel trail subtracts the height-based allowance.
                If Abs(tsngDrop - 90) > 0.01 Then
                    If FEED_LEFT_TO_RIGHT = False And tsngDrop > 90 Then
                        If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                            FabRunDropPosition = FabRunDropPosition - (AngleCutAdd(tsngDrop, FabRun.PartHeight, False) + AngleKerf(tsngDrop, -1))
                        ElseIf mMiter <> -1 Then
                            FabRunDropPosition = FabRunDropPosition - (AngleCutAdd(tsngDrop, FabRun.PartDepth, False) + AngleKerf(tsngDrop, -1))
                        End If
                    ElseIf FEED_LEFT_TO_RIGHT = True And tsngDrop < 90 Then
                        If dvPatternDetails(dvPatternDetails.Count - 1)("TrailAngleType") = "BEVEL" Then
                            FabRunDropPosition = FabRunDropPosition - (AngleCutAdd(tsngDrop, FabRun.PartHeight, False) + AngleKerf(tsngDrop, -1))
                        ElseIf mMiter <> -1 Then
                            FabRunDropPosition = FabRunDropPosition - (AngleCutAdd(tsngDrop, FabRun.PartDepth, False) + AngleKerf(tsngDrop, -1))


                        End If
                    End If

                End If
                ' The drop is written only from these four screens.
                If CurScreen = ShowScreenTypes.Fab4LoadTools Or CurScreen = ShowScreenTypes.Fab3SelectPart Or CurScreen = ShowScreenTypes.Fab5PullList Or CurScreen = ShowScreenTypes.Fab6FabJob Then
                    If Not Thread.CurrentThread.Name Is Nothing AndAlso Thread.CurrentThread.Name = "PLD" Then
                    Else
                        ' The drop is rounded to 3 decimals and stored on the pattern of the last
                        ' part; details of no stored pattern (a trial run) store it nowhere.
                        ExecuteSQL("UPDATE Patterns SET [Drop] = " & Math.Round(FabRunDropPosition, 3) & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
                    End If
                End If
            End If

            ' Rerun rule for the grouped view's last row length: with bHasMiter, a length strictly
            ' between 2.75 and 5.25, PartDepth above 5, and final angles not both 90.
            ' TempLeadAngle and TempTrailAngle here belong to the last part processed.
            If bHasMiter AndAlso outputview.Item(outputview.Count - 1)("Length") > 2.75 AndAlso outputview.Item(outputview.Count - 1)("Length") < 5.25 AndAlso FabRun.PartDepth > 5 AndAlso Not (TempLeadAngle = 90 And TempTrailAngle = 90) Then
                If outputview.Item(outputview.Count - 1)("Length") <> FabRun.TrailTrim And TrimRetries < 5 Then
                    If FabRun.TrailTrim > 1 Then
                        ' The lead trim is shifted by the gap to the target trail trim: LeadTrim
                        ' 0.5, TrailTrim 2 and a last length of 3.5 give 2.0, which also falls in
                        ' the double-trim range on the next pass.
                        TempLeadTrim = FabRun.LeadTrim + (outputview.Item(outputview.Count - 1)("Length") - FabRun.TrailTrim)
                    Else
                        TempLeadTrim = FabRun.LeadTrim + (outputview.Item(outputview.Count - 1)("Length") - 1)
                    End If
                    ' Both views are disposed because the next pass builds new ones from the
                    ' changed TempLeadTrim.
                    newView.Dispose()
                    newView = Nothing
                    outputview.Dispose()
                    outputview = Nothing
                    TrimRetries += 1
                    Continue Do
                Else
                    ' Reached when the last length already equals TrailTrim or five reruns are
                    ' used; the run continues with the warning shown.
                    OPTMSG("WARNING: THERE ARE OCCASIONALLY JAMMING ISSUES WHEN THE LEAD OR TRAIL TRIM ON A LARGE PART IS BETWEEN 2.75in AN 5.25in. PROCEED AT YOUR OWN RISK", False) ' new message 11-14-2023
                End If
            End If


            ' Second rerun rule. A BEVEL lead row followed by another LEAD row and then a MITER
            ' row marks that cutlist's trail as BEVEL, and the run is computed again with the
            ' changed pattern. A trail already BEVEL is not marked again and asks for no further
            ' run.
            tint = -1
            Found = False
            If mBevel <> -1 Then
                ' The filter keeps only rows with a StickEnd value, the cut and trim rows, so fab
                ' rows do not break the three-row pattern check.
                outputview.RowFilter = "StickEnd <> ''"

                ' The loop stops three rows from the end so j + 2 stays in range; fewer than three
                ' filtered rows means no check.
                For j = 0 To outputview.Count - 3
                    If outputview(j)("FAB").ToString.Contains("BEVEL") And outputview(j)("StickEnd") = "LEAD" Then
                        If outputview(j + 1)("StickEnd") = "LEAD" And outputview(j + 2)("FAB").ToString.Contains("MITER") Then
                            ' Sorting by CutlistID lets Find locate the pattern row of the matched
                            ' cut.
                            dvPatternDetails.Sort = "CutlistID"
                            tint = dvPatternDetails.Find(outputview(j)("CutlistID"))
                            If NullCheckStr(dvPatternDetails(tint)("TrailAngleType")) <> "BEVEL" Then
                                dvPatternDetails(tint)("TrailAngleType") = "BEVEL"
                                Found = True
                            End If
                        End If
                    End If
                Next

                ' The sort is reset to Length, so the next pass and the caller see the pattern
                ' rows in Length order whatever order they arrived in.
                dvPatternDetails.Sort = "Length"
                ' Each rerun marks at least one trail that was not already BEVEL, so these reruns
                ' cannot outnumber the pattern rows.
                If Found = True Then Continue Do
            End If
            Exit Do

        Loop


        ' The filter is cleared so the returned view, and the FabOnly check below, see every
        ' grouped row.
        outputview.RowFilter = ""


        ' A rerun lead trim is stored on this bar's pattern when one was used. Otherwise the normal
        ' FabRun.LeadTrim is stored. A thread named PLD, or details of no stored pattern, write
        ' neither.
        If Not TempLeadTrim = 0 Then
            If Not Thread.CurrentThread.Name Is Nothing AndAlso Thread.CurrentThread.Name = "PLD" Then
            ElseIf dvPatternDetails.Count > 0 AndAlso dvPatternDetails.Table.Columns.Contains("PatternID") Then
                ExecuteSQL("UPDATE Patterns SET LeadTrim = " & TempLeadTrim & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
            End If
        Else
            If Not Thread.CurrentThread.Name Is Nothing AndAlso Thread.CurrentThread.Name = "PLD" Then
            ElseIf dvPatternDetails.Count > 0 AndAlso dvPatternDetails.Table.Columns.Contains("PatternID") Then
                ExecuteSQL("UPDATE Patterns SET LeadTrim = " & FabRun.LeadTrim & " WHERE PKey = " & NullCheckLong(dvPatternDetails(dvPatternDetails.Count - 1)("PatternID")), DataDB)
            End If

        End If

        'This part is to check that the drop length is not the problem with a part.
        If FabOnly Then

            ' In FabOnly mode, a last row below MinDim for mPusher shows a message and returns
            ' Nothing instead of the view.
            If outputview.Item(outputview.Count - 1)("LENGTH") < MinDim(mPusher) Then
                OPTMSG("YOUR PUSHER CANNOT REACH FAR ENOUGH TO COMPLETE ALL OPERATIONS", False)
                Return Nothing
            End If

        End If
        Return outputview

ErrHandler:

        ' Reports the error text under the function's name.
        SafelyDisplayError(Err.Description, "CalculateFabRun")

        ' The function's own return variable is never assigned in this body, so the caller
        ' receives Nothing after an error.
        Return CalculateFabRun
        Resume

    End Function

End Module
