' Finds overlaps between the bounding boxes of four groups of fabs (top, front, bottom and back)
' and records how far each group must retract to clear them. Each fab row is first turned into an
' extreme-point box by GetExtremePoints. Boxes of different groups are then compared, with a 0.125
' pad on every tested face. A hit marks the fab row's HasCollision, sets the shared HasCollision
' slot for its side and clears DontRetract on the other fab; it writes an ExtraRetract clearance
' onto every row of the side that must move and raises the matching shared dExtraRetract slot to
' the largest clearance seen. The comparisons run in two passes, the second repeating most checks,
' before CheckForPreDrillCollisions gets the same boxes; with SingleThreading only top-to-bottom
' and front-to-back pairs are compared.
Partial Module modFabFunctions

#Region " Code "

    ''' <summary>
    ''' Results come back through the row columns HasCollision, ExtraRetract and DontRetract and the
    ''' module arrays HasCollision and dExtraRetract, not through a return value; the four views
    ''' themselves are never reassigned, only their rows are edited.
    ''' </summary>
    Public Sub CheckForCollisionsIntermediate(ByRef dvTopFabs As DataView, ByRef dvFrontFabs As DataView, ByRef dvBottomFabs As DataView, ByRef dvBackFabs As DataView, Optional ByVal SingleThreading As Boolean = False)

        ' Any runtime error in the checks jumps to Err_Handler, which shows the message and
        ' leaves, so row edits and shared flags set before the error stay as they are and the
        ' pre-drill check is not run.
        On Error GoTo Err_Handler

        '****************************************
        '   This function checks for collisions between fabs
        '   by placing a bounding box around each fab and
        '   checking for collisions between the boxes.  The
        '   boxes are all mitered back by 1/4" in each axis
        '   before checking.  In general, this means that
        '   no flanges can overlap with material or other
        '   flanges.
        '
        '****************************************
        '   11-12-15
        '               Removed all checks for overlapping flanges.
        '               Only collisions between main material and other
        '               flanges or material are checked here.  Only
        '               +X flanges are checked for collision here.
        '               Collisions between the main fab and other
        '               flanges are checked when separating flanges
        '               are inserted in the BC.
        '
        '   10-31-2014
        '               REM'd out the code that used to check for
        '               collision between flanges to make room for
        '               an increase in material thickness.
        '               (HELPERS HANGERS)
        '   04-30-2014
        '               Changed function just a little bit
        '   04-28-2014
        '               Changed function so that the negative flange wrongway
        '               checking code would run aginst pieces like GussetWings.
        '
        Dim dvTopExtremePoints As DataView = Nothing
        ' Each extreme-points view stays Nothing when its side is skipped or has no rows, and
        ' every later comparison block tests for Nothing before looping.
        Dim dvFrontExtremePoints As DataView = Nothing
        Dim dvBottomExtremePoints As DataView = Nothing
        Dim dvBackExtremePoints As DataView = Nothing
        ' I, J and K are shared across blocks and K is reused for the fill loops, which is why the
        ' bottom-to-back blocks, where K is the back index, use a separate L.
        Dim I As Integer, J As Integer, K As Integer

        ' The shared clearances are reset on every call and only ever raised below, so each slot
        ' ends as the largest clearance found in this call; by the code's pairing, slot 1 goes
        ' with tops, 2 with bottoms, 3 with fronts and 4 with backs.
        dExtraRetract(1) = 0
        dExtraRetract(2) = 0
        dExtraRetract(3) = 0
        dExtraRetract(4) = 0

        ' A side whose module value is -1 is not gathered, so its extreme-points view stays
        ' Nothing and every comparison involving that side is skipped.
        If mTZ <> -1 Then
            For I = 0 To dvTopFabs.Count - 1
                ' Pattern tops are flagged as colliding up front, so the HasCollision checks
                ' further down skip their back and bottom comparisons; they are still compared
                ' with fronts, which come before those checks.
                If dvTopFabs(I)!Type = "PATTERN" Then dvTopFabs(I)!HasCollision = True
                dvTopExtremePoints = GetExtremePoints(dvTopFabs(I), dvTopExtremePoints)
            Next I
        End If
        If mBZ <> -1 Then
            For J = 0 To dvBottomFabs.Count - 1
                If dvBottomFabs(J)!Type = "PATTERN" Then dvBottomFabs(J)!HasCollision = True
                dvBottomExtremePoints = GetExtremePoints(dvBottomFabs(J), dvBottomExtremePoints)
            Next J
        End If
        If mFX <> -1 Then
            For I = 0 To dvFrontFabs.Count - 1
                ' Pattern fronts likewise skip the bottom comparison but are still compared with
                ' backs, which come first.
                If dvFrontFabs(I)!Type = "PATTERN" Then dvFrontFabs(I)!HasCollision = True
                dvFrontExtremePoints = GetExtremePoints(dvFrontFabs(I), dvFrontExtremePoints)
            Next I
        End If
        If mBackX <> -1 Then
            For K = 0 To dvBackFabs.Count - 1
                If dvBackFabs(K)!Type = "PATTERN" Then dvBackFabs(K)!HasCollision = True
                dvBackExtremePoints = GetExtremePoints(dvBackFabs(K), dvBackExtremePoints)
            Next K
        End If

        'Top Fabs
        If dvTopExtremePoints IsNot Nothing Then
            ' First pass over tops: each top is compared to fronts, then to backs and bottoms
            ' unless it is already marked as colliding.
            For I = 0 To dvTopExtremePoints.Count - 1
                ' With SingleThreading set, the top-to-front and top-to-back checks are skipped,
                ' leaving only the top-to-bottom check for this top.
                If Not SingleThreading Then
                    'Compare tops to fronts
                    If dvFrontExtremePoints IsNot Nothing Then
                        For J = 0 To dvFrontExtremePoints.Count - 1
                            ' Coarse test before the Y checks: the top's MinZ lowered by 0.125
                            ' must fall below the front's MaxZ, and its MaxX pushed out by 0.125
                            ' must pass the front's MinX; only this one X face is tested, e.g. top
                            ' MinZ 10 against front MaxZ 10.1 passes since 9.875 < 10.1.
                            If (dvTopExtremePoints(I)!MinZ - 0.125 < dvFrontExtremePoints(J)!MaxZ) _
                                And (dvTopExtremePoints(I)!MaxX + 0.125 > dvFrontExtremePoints(J)!MinX) Then
                                ' Either Y test failing means the boxes sit apart in Y by more
                                ' than the padding, so the GoTo moves on to the next front.
                                If dvTopExtremePoints(I)!MinY - 0.125 > dvFrontExtremePoints(J)!MaxY Then GoTo NextFrontFab
                                If dvTopExtremePoints(I)!MaxY + 0.125 < dvFrontExtremePoints(J)!MinY Then GoTo NextFrontFab

                                'at this point, an overlap has been found
                                If dvFrontExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then
                                    Dim dExtraHeight As Double = CDbl(dvFrontExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                    For K = 0 To dvTopFabs.Count - 1
                                        ' Every top row gets the same ExtraRetract, so a later hit
                                        ' on any top overwrites this value, while the shared slot
                                        ' keeps the largest one.
                                        dvTopFabs(K)!ExtraRetract = dExtraHeight
                                    Next
                                    If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight
                                End If

                                ' This repeats the X half of the coarse test, so it holds whenever
                                ' this point is reached and a front width is always set, e.g. top
                                ' MaxX 20 and front MinX 19.5 give 20.125 - 19.5 = 0.625 for slot
                                ' 3.
                                If dvTopExtremePoints(I)!MaxX + 0.125 > dvFrontExtremePoints(J)!MinX Then
                                    Dim dExtraWidth As Double = CDbl(dvTopExtremePoints(I)!MaxX + 0.125 - dvFrontExtremePoints(J)!MinX)
                                    For K = 0 To dvFrontFabs.Count - 1
                                        dvFrontFabs(K)!ExtraRetract = dExtraWidth
                                    Next
                                    If dExtraRetract(3) < dExtraWidth Then dExtraRetract(3) = dExtraWidth
                                End If

                                dvTopFabs(I)!HasCollision = True
                                HasCollision(1) = True

                                dvFrontFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvTopFabs(I).EndEdit()
                                ' EndEdit commits the pending column changes on both rows; the top
                                ' row is committed again on each further hit.
                                dvFrontFabs(J).EndEdit()
                            End If
' The labels placed just before each Next let the failing axis tests jump to the next candidate
' without leaving the loop.
NextFrontFab:
                        Next J
                    End If

                    ' A top already colliding with a front, or pre-flagged as PATTERN, skips the
                    ' back and bottom comparisons.
                    If dvTopFabs(I)!HasCollision = True Then GoTo NextTopFab

                    'Compare tops to backs
                    If dvBackExtremePoints IsNot Nothing Then
                        For J = 0 To dvBackExtremePoints.Count - 1
                            ' Against backs, the X test uses the top's MinX less 0.125 against the
                            ' back's MaxX, the opposite face from the front test.
                            If (dvTopExtremePoints(I)!MinZ - 0.125 < dvBackExtremePoints(J)!MaxZ) _
                               And (dvTopExtremePoints(I)!MinX - 0.125 < dvBackExtremePoints(J)!MaxX) _
                                Then
                                If dvTopExtremePoints(I)!MinY - 0.125 > dvBackExtremePoints(J)!MaxY Then GoTo NextBackFab
                                If dvTopExtremePoints(I)!MaxY + 0.125 < dvBackExtremePoints(J)!MinY Then GoTo NextBackFab

                                'at this point, an overlap has been found
                                If dvBackExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then
                                    Dim dExtraHeight As Double = CDbl(dvBackExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                    For K = 0 To dvTopFabs.Count - 1
                                        dvTopFabs(K)!ExtraRetract = dExtraHeight
                                    Next
                                    If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight

                                End If
                                ' Backs move by how far their MinX sits past the top's padded
                                ' MinX, e.g. back MinX 5.2 and top MinX 5 give 5.2 - 4.875 =
                                ' 0.325, while back MinX 5 against top MinX 5.2 fails the test and
                                ' adds nothing.
                                If dvTopExtremePoints(I)!MinX - 0.125 < dvBackExtremePoints(J)!MinX Then
                                    Dim dExtraWidth As Double = CDbl(dvBackExtremePoints(J)!MinX - (dvTopExtremePoints(I)!MinX - 0.125))
                                    For K = 0 To dvBackFabs.Count - 1
                                        dvBackFabs(K)!ExtraRetract = dExtraWidth
                                    Next
                                    If dExtraRetract(4) < dExtraWidth Then dExtraRetract(4) = dExtraWidth

                                End If

                                dvTopFabs(I)!HasCollision = True
                                HasCollision(1) = True

                                '9-9-2002  added following line
                                dvBackFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvTopFabs(I).EndEdit()
                                dvBackFabs(J).EndEdit()
                            End If
NextBackFab:
                        Next J
                    End If
                End If  'single threaded

                ' Reached in both modes: a top that collided with a front or back, or is a
                ' PATTERN, is not compared with bottoms.
                If dvTopFabs(I)!HasCollision = True Then
                    GoTo NextTopFab
                End If

                'Compare tops to bottoms

                If dvBottomExtremePoints IsNot Nothing Then

                    For J = 0 To dvBottomExtremePoints.Count - 1
                        ' Top-to-bottom is the only top check made in single-threaded mode and the
                        ' only top check that tests both X faces, so a hit needs padded overlap in
                        ' all three axes.
                        If dvTopExtremePoints(I)!MinZ - 0.125 < dvBottomExtremePoints(J)!MaxZ Then       'if Zs overlap
                            If dvTopExtremePoints(I)!MinY - 0.125 > dvBottomExtremePoints(J)!MaxY Then GoTo NextBottomFab
                            If dvTopExtremePoints(I)!MaxY + 0.125 < dvBottomExtremePoints(J)!MinY Then GoTo NextBottomFab       'and Ys overlap
                            If dvTopExtremePoints(I)!MinX - 0.125 > dvBottomExtremePoints(J)!MaxX Then GoTo NextBottomFab
                            If dvTopExtremePoints(I)!MaxX + 0.125 < dvBottomExtremePoints(J)!MinX Then GoTo NextBottomFab
                            '9-27-2002
                            If dvBottomExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then     'and the bottom side is higher than the top side
                                'added CDbl because two Zs were creating a DataObject
                                Dim dExtraHeight As Double = CDbl(dvBottomExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                For K = 0 To dvTopFabs.Count - 1
                                    dvTopFabs(K)!ExtraRetract = dExtraHeight
                                Next
                                If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight
                            End If

                            dvTopFabs(I)!HasCollision = True
                            HasCollision(1) = True

                            dvBottomFabs(J)!DontRetract = False

                            ' 6-27-16   Call EndEdit
                            dvTopFabs(I).EndEdit()
                            dvBottomFabs(J).EndEdit()

                        End If
NextBottomFab:
                    Next J

                End If
' Jumping here ends work on this top, including any remaining candidates on the side being
' scanned.
NextTopFab:
            Next I

        End If

        'Front Fabs

        If dvFrontExtremePoints IsNot Nothing Then


            ' First pass over fronts: backs are checked first in both modes, and bottoms only when
            ' SingleThreading is off.
            For I = 0 To dvFrontExtremePoints.Count - 1
                'Compare fronts to backs

                If dvBackExtremePoints IsNot Nothing Then
                    For J = 0 To dvBackExtremePoints.Count - 1
                        ' The front's padded MinX must lie below the back's MaxX, and then both Y
                        ' and Z need padded overlap before a hit counts.
                        If dvFrontExtremePoints(I)!MinX - 0.125 < dvBackExtremePoints(J)!MaxX Then
                            If dvFrontExtremePoints(I)!MinY - 0.125 > dvBackExtremePoints(J)!MaxY Then GoTo NextBackFab1
                            If dvFrontExtremePoints(I)!MaxY + 0.125 < dvBackExtremePoints(J)!MinY Then GoTo NextBackFab1
                            If dvFrontExtremePoints(I)!MinZ - 0.125 > dvBackExtremePoints(J)!MaxZ Then GoTo NextBackFab1
                            If dvFrontExtremePoints(I)!MaxZ + 0.125 < dvBackExtremePoints(J)!MinZ Then GoTo NextBackFab1
                            ' Fronts move so their MaxX clears the back's padded MaxX, e.g. back
                            ' MaxX 30 and front MaxX 29.9 give 30.125 - 29.9 = 0.225; every front
                            ' row gets it and slot 3 keeps the largest.
                            If dvBackExtremePoints(J)!MaxX + 0.125 > dvFrontExtremePoints(I)!MaxX Then

                                '9-27-2002
                                'added CDbl because two Xs were creating a DataObject
                                Dim dExtraWidth As Double = CDbl(dvBackExtremePoints(J)!MaxX + 0.125 - dvFrontExtremePoints(I)!MaxX)
                                For K = 0 To dvFrontFabs.Count - 1
                                    dvFrontFabs(K)!ExtraRetract = dExtraWidth
                                Next
                                If dExtraRetract(3) < dExtraWidth Then dExtraRetract(3) = dExtraWidth
                            End If

                            dvFrontFabs(I)!HasCollision = True
                            HasCollision(3) = True

                            dvBackFabs(J)!DontRetract = False

                            ' 6-27-16   Call EndEdit
                            dvFrontFabs(I).EndEdit()
                            dvBackFabs(J).EndEdit()

                        End If
NextBackFab1:
                    Next J
                End If

                ' Fronts that hit a back, or PATTERN fronts, are not compared with bottoms.
                If dvFrontFabs(I)!HasCollision = True Then
                    GoTo NextFrontFab1
                End If

                If Not SingleThreading Then

                    'Compare fronts to bottoms

                    If dvBottomExtremePoints IsNot Nothing Then
                        For J = 0 To dvBottomExtremePoints.Count - 1
                            If (dvFrontExtremePoints(I)!MinZ - 0.125 < dvBottomExtremePoints(J)!MaxZ) _
                               And (dvFrontExtremePoints(I)!MinX - 0.125 < dvBottomExtremePoints(J)!MaxX) _
                                Then

                                If dvFrontExtremePoints(I)!MinY - 0.125 > dvBottomExtremePoints(J)!MaxY Then GoTo NextBottomFab1
                                If dvFrontExtremePoints(I)!MaxY + 0.125 < dvBottomExtremePoints(J)!MinY Then GoTo NextBottomFab1

                                ' Front width comes from the bottom's padded MaxX, by the same
                                ' rule as the front-to-back case.
                                If dvBottomExtremePoints(J)!MaxX + 0.125 > dvFrontExtremePoints(I)!MaxX Then

                                    '9-27-2002
                                    'added CDbl because two Xs were creating a DataObject
                                    Dim dExtraWidth As Double = CDbl(dvBottomExtremePoints(J)!MaxX + 0.125 - dvFrontExtremePoints(I)!MaxX)
                                    For K = 0 To dvFrontFabs.Count - 1
                                        dvFrontFabs(K)!ExtraRetract = dExtraWidth
                                    Next
                                    If dExtraRetract(3) < dExtraWidth Then dExtraRetract(3) = dExtraWidth
                                End If

                                ' Bottoms move by how far their padded MinZ rises above the
                                ' front's MinZ, e.g. bottom MinZ 4 and front MinZ 3.9 give 4.125 -
                                ' 3.9 = 0.225, written to every bottom row and to slot 2.
                                If dvBottomExtremePoints(J)!MinZ + 0.125 > dvFrontExtremePoints(I)!MinZ Then
                                    Dim dExtraHeight As Double = CDbl(dvBottomExtremePoints(J)!MinZ + 0.125 - dvFrontExtremePoints(I)!MinZ)
                                    For K = 0 To dvBottomFabs.Count - 1
                                        dvBottomFabs(K)!ExtraRetract = dExtraHeight
                                    Next
                                    If dExtraRetract(2) < dExtraHeight Then dExtraRetract(2) = dExtraHeight

                                End If

                                dvFrontFabs(I)!HasCollision = True
                                HasCollision(3) = True

                                '7/8/04  FlangeWrongway was not being present so the dExtraRetract() was not being correctly
                                'evaluated in cabinet.
                                dvBottomFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvFrontFabs(I).EndEdit()
                                dvBottomFabs(J).EndEdit()

                            End If
NextBottomFab1:
                        Next J
                    End If  'no bottom fabs

                End If   'single threaded
NextFrontFab1:
            Next I

        End If
        'Compare bottoms to backs to check for +Y collission from patterns
        If (dvBottomExtremePoints IsNot Nothing And Not SingleThreading) Then
            For J = 0 To dvBottomExtremePoints.Count - 1
                'Compare bottoms to backs

                If dvBackExtremePoints IsNot Nothing Then
                    For K = 0 To dvBackExtremePoints.Count - 1
                        ' The test needs the bottom's padded MaxZ above the back's MinZ and the
                        ' bottom's padded MinX below the back's MaxX; the Continue For lines then
                        ' drop pairs that are apart in Y.
                        If (dvBottomExtremePoints(J)!MaxZ + 0.125 > dvBackExtremePoints(K)!MinZ) _
                           And (dvBottomExtremePoints(J)!MinX - 0.125 < dvBackExtremePoints(K)!MaxX) Then 'Then Zs overlap
                            If dvBottomExtremePoints(J)!MinY - 0.125 > dvBackExtremePoints(K)!MaxY Then Continue For
                            If dvBottomExtremePoints(J)!MaxY + 0.125 < dvBackExtremePoints(K)!MinY Then Continue For
                            ' Bottoms move by the gap between their MinZ and the back's MinZ
                            ' lowered by 0.125, e.g. bottom MinZ 2 and back MinZ 1 give 2 - 0.875
                            ' = 1.125 for every bottom row and slot 2.
                            If dvBackExtremePoints(K)!MinZ - 0.125 < dvBottomExtremePoints(J)!MinZ Then
                                Dim dExtraDepth As Double = dvBottomExtremePoints(J)!MinZ - (dvBackExtremePoints(K)!MinZ - 0.125)
                                For L As Integer = 0 To dvBottomFabs.Count - 1
                                    dvBottomFabs(L)!ExtraRetract = dExtraDepth
                                Next L
                                If dExtraRetract(2) < dExtraDepth Then
                                    dExtraRetract(2) = dExtraDepth
                                End If
                            End If
                            ' Backs move by how far their MinX sits past the bottom's padded MinX,
                            ' by the same rule as the top-to-back width.
                            If dvBottomExtremePoints(J)!MinX - 0.125 < dvBackExtremePoints(K)!MinX Then
                                Dim dExtraWidth As Double = dvBackExtremePoints(K)!MinX - (dvBottomExtremePoints(J)!MinX - 0.125)
                                For L As Integer = 0 To dvBackFabs.Count - 1
                                    dvBackFabs(L)!ExtraRetract = dExtraWidth
                                Next L
                                If dExtraRetract(4) < dExtraWidth Then
                                    dExtraRetract(4) = dExtraWidth
                                End If
                            End If

                            ' The hit is recorded against the bottom side's shared flag, slot 2,
                            ' and the back involved has DontRetract cleared.
                            dvBottomFabs(J)!HasCollision = True
                            HasCollision(2) = True

                            dvBackFabs(K)!DontRetract = False

                            dvBottomFabs(J).EndEdit()
                            dvBackFabs(K).EndEdit()
                        End If
                    Next
                End If
            Next
        End If

        'TOPS: Compare tops to fronts, backs and bottoms
        If dvTopExtremePoints IsNot Nothing Then

            ' Second pass: the top comparisons are repeated with the flags left by the first pass,
            ' and this pass only raises top heights, never front or back widths.
            For I = 0 To dvTopExtremePoints.Count - 1
                If Not SingleThreading Then
                    'Compare tops to fronts
                    If dvFrontExtremePoints IsNot Nothing Then
                        For J = 0 To dvFrontExtremePoints.Count - 1
                            If (dvTopExtremePoints(I)!MinZ - 0.125 < dvFrontExtremePoints(J)!MaxZ) _
                                And (dvTopExtremePoints(I)!MaxX + 0.125 > dvFrontExtremePoints(J)!MinX) Then
                                If dvTopExtremePoints(I)!MinY - 0.125 > dvFrontExtremePoints(J)!MaxY Then GoTo NextFrontFab2
                                If dvTopExtremePoints(I)!MaxY + 0.125 < dvFrontExtremePoints(J)!MinY Then GoTo NextFrontFab2

                                If dvFrontExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then
                                    'added CDbl because two Zs were creating a DataObject
                                    Dim dExtraHeight As Double = CDbl(dvFrontExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                    For K = 0 To dvTopFabs.Count - 1
                                        dvTopFabs(K)!ExtraRetract = dExtraHeight
                                    Next
                                    If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight
                                End If

                                dvTopFabs(I)!HasCollision = True
                                HasCollision(1) = True

                                dvFrontFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvTopFabs(I).EndEdit()
                                dvFrontFabs(J).EndEdit()

                            End If
NextFrontFab2:
                        Next J
                    End If

                    ' Any top marked in the first pass, by any side, skips the backs and bottoms
                    ' here, though it was still compared with fronts just above.
                    If dvTopFabs(I)!HasCollision = True Then GoTo NextTopFab1

                    'Compare tops to backs
                    If dvBackExtremePoints IsNot Nothing Then
                        For J = 0 To dvBackExtremePoints.Count - 1
                            If (dvTopExtremePoints(I)!MinZ - 0.125 < dvBackExtremePoints(J)!MaxZ) _
                               And (dvTopExtremePoints(I)!MinX - 0.125 < dvBackExtremePoints(J)!MaxX) Then
                                If dvTopExtremePoints(I)!MinY - 0.125 > dvBackExtremePoints(J)!MaxY Then GoTo NextBackFab2
                                If dvTopExtremePoints(I)!MaxY + 0.125 < dvBackExtremePoints(J)!MinY Then GoTo NextBackFab2

                                If dvBackExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then

                                    'added CDbl because two Zs were creating a DataObject
                                    Dim dExtraHeight As Double = CDbl(dvBackExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                    For K = 0 To dvTopFabs.Count - 1
                                        dvTopFabs(K)!ExtraRetract = dExtraHeight
                                    Next
                                    If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight
                                End If

                                dvTopFabs(I)!HasCollision = True
                                HasCollision(1) = True

                                dvBackFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvTopFabs(I).EndEdit()
                                dvBackFabs(J).EndEdit()

                            End If
NextBackFab2:
                        Next J
                    End If
                End If   'single threaded

                If dvTopFabs(I)!HasCollision = True Then GoTo NextTopFab1

                'Compare tops to bottoms
                If dvBottomExtremePoints IsNot Nothing Then
                    For J = 0 To dvBottomExtremePoints.Count - 1
                        If dvTopExtremePoints(I)!MinZ - 0.125 < dvBottomExtremePoints(J)!MaxZ Then
                            If dvTopExtremePoints(I)!MinY - 0.125 > dvBottomExtremePoints(J)!MaxY Then GoTo NextBottomFab2
                            If dvTopExtremePoints(I)!MaxY + 0.125 < dvBottomExtremePoints(J)!MinY Then GoTo NextBottomFab2       'and Ys overlap
                            If dvTopExtremePoints(I)!MinX - 0.125 > dvBottomExtremePoints(J)!MaxX Then GoTo NextBottomFab2
                            If dvTopExtremePoints(I)!MaxX + 0.125 < dvBottomExtremePoints(J)!MinX Then GoTo NextBottomFab2

                            If dvBottomExtremePoints(J)!MaxZ + 0.125 > dvTopExtremePoints(I)!MaxZ Then
                                'added CDbl because two Zs were creating a DataObject
                                Dim dExtraHeight As Double = CDbl(dvBottomExtremePoints(J)!MaxZ + 0.125 - dvTopExtremePoints(I)!MaxZ)
                                For K = 0 To dvTopFabs.Count - 1
                                    dvTopFabs(K)!ExtraRetract = dExtraHeight
                                Next
                                If dExtraRetract(1) < dExtraHeight Then dExtraRetract(1) = dExtraHeight
                            End If

                            dvTopFabs(I)!HasCollision = True
                            HasCollision(1) = True

                            dvBottomFabs(J)!DontRetract = False

                            ' 6-27-16   Call EndEdit
                            dvTopFabs(I).EndEdit()
                            dvBottomFabs(J).EndEdit()

                        End If
NextBottomFab2:
                    Next J
                End If
NextTopFab1:
            Next I
        End If

        ' Second pass over fronts uses the same front-to-back rule, but its front-to-bottom check
        ' sets only the front width, not a bottom height.
        If dvFrontExtremePoints IsNot Nothing Then
            For I = 0 To dvFrontExtremePoints.Count - 1
                'Compare fronts to backs

                If dvBackExtremePoints IsNot Nothing Then
                    For J = 0 To dvBackExtremePoints.Count - 1
                        'If Backs overlap Fronts then...
                        If dvFrontExtremePoints(I)!MinX - 0.125 < dvBackExtremePoints(J)!MaxX Then
                            'since backs overlap fronts on +X at this point, now check the y and z overlap
                            If dvFrontExtremePoints(I)!MinY - 0.125 > dvBackExtremePoints(J)!MaxY Then GoTo NextBackFab1_2
                            If dvFrontExtremePoints(I)!MaxY + 0.125 < dvBackExtremePoints(J)!MinY Then GoTo NextBackFab1_2
                            If dvFrontExtremePoints(I)!MinZ - 0.125 > dvBackExtremePoints(J)!MaxZ Then GoTo NextBackFab1_2
                            If dvFrontExtremePoints(I)!MaxZ + 0.125 < dvBackExtremePoints(J)!MinZ Then GoTo NextBackFab1_2
                            'at this point we have found true overlap

                            If dvBackExtremePoints(J)!MaxX + 0.125 > dvFrontExtremePoints(I)!MaxX Then


                                'added CDbl because two Xs were creating a DataObject
                                Dim dExtraWidth As Double = CDbl(dvBackExtremePoints(J)!MaxX + 0.125 - dvFrontExtremePoints(I)!MaxX)
                                For K = 0 To dvFrontFabs.Count - 1
                                    dvFrontFabs(K)!ExtraRetract = dExtraWidth
                                Next
                                If dExtraRetract(3) < dExtraWidth Then dExtraRetract(3) = dExtraWidth

                            End If

                            dvFrontFabs(I)!HasCollision = True
                            HasCollision(3) = True

                            dvBackFabs(J)!DontRetract = False

                            ' 6-27-16   Call EndEdit
                            dvFrontFabs(I).EndEdit()
                            dvBackFabs(J).EndEdit()

                        End If
NextBackFab1_2:
                    Next J
                End If

                ' Fronts marked by either pass skip the bottom comparison.
                If dvFrontFabs(I)!HasCollision = True Then GoTo NextFrontFab1_2

                If Not SingleThreading Then
                    'Compare fronts to bottoms
                    If dvBottomExtremePoints IsNot Nothing Then
                        For J = 0 To dvBottomExtremePoints.Count - 1
                            If (dvFrontExtremePoints(I)!MinZ - 0.125 < dvBottomExtremePoints(J)!MaxZ) _
                               And (dvFrontExtremePoints(I)!MinX - 0.125 < dvBottomExtremePoints(J)!MaxX) Then
                                If dvFrontExtremePoints(I)!MinY - 0.125 > dvBottomExtremePoints(J)!MaxY Then GoTo NextBottomFab3
                                If dvFrontExtremePoints(I)!MaxY + 0.125 < dvBottomExtremePoints(J)!MinY Then GoTo NextBottomFab3

                                If dvBottomExtremePoints(J)!MaxX + 0.125 > dvFrontExtremePoints(I)!MaxX Then
                                    'added CDbl because two Xs were creating a DataObject
                                    Dim dExtraWidth As Double = CDbl(dvBottomExtremePoints(J)!MaxX + 0.125 - dvFrontExtremePoints(I)!MaxX)
                                    For K = 0 To dvFrontFabs.Count - 1
                                        dvFrontFabs(K)!ExtraRetract = dExtraWidth
                                    Next
                                    If dExtraRetract(3) < dExtraWidth Then dExtraRetract(3) = dExtraWidth
                                End If

                                dvFrontFabs(I)!HasCollision = True
                                HasCollision(2) = True

                                dvBottomFabs(J)!DontRetract = False

                                ' 6-27-16   Call EndEdit
                                dvFrontFabs(I).EndEdit()
                                dvBottomFabs(J).EndEdit()

                            End If
NextBottomFab3:
                        Next J
                    End If   'no bottom fabs
                End If   'single threaded
NextFrontFab1_2:
            Next I
        End If

        'Compare bottoms to backs to check for collision from patterns
        If (dvBottomExtremePoints IsNot Nothing And Not SingleThreading) Then
            For J = 0 To dvBottomExtremePoints.Count - 1
                'Compare bottoms to backs

                If dvBackExtremePoints IsNot Nothing Then
                    For K = 0 To dvBackExtremePoints.Count - 1
                        If (dvBottomExtremePoints(J)!MaxZ + 0.125 > dvBackExtremePoints(K)!MinZ) _
                           And (dvBottomExtremePoints(J)!MinX - 0.125 < dvBackExtremePoints(K)!MaxX) Then 'Then Zs overlap
                            If dvBottomExtremePoints(J)!MinY - 0.125 > dvBackExtremePoints(K)!MaxY Then GoTo NextBackFab2_2
                            If dvBottomExtremePoints(J)!MaxY + 0.125 < dvBackExtremePoints(K)!MinY Then GoTo NextBackFab2_2

                            If dvBackExtremePoints(K)!MinZ - 0.125 > dvBottomExtremePoints(J)!MinZ Then
                                Dim dExtraDepth As Double = dvBottomExtremePoints(J)!MinZ - (dvBackExtremePoints(K)!MinZ - 0.125)


                                For L As Integer = 0 To dvBottomFabs.Count - 1
                                    dvBottomFabs(L)!ExtraRetract = dExtraDepth
                                Next L
                                If dExtraRetract(2) < dExtraDepth Then dExtraRetract(2) = dExtraDepth
                            End If

                            dvBottomFabs(J)!HasCollision = True
                            HasCollision(2) = True

                            dvBackFabs(K)!DontRetract = False

                            dvBottomFabs(J).EndEdit()
                            dvBackFabs(K).EndEdit()

                        End If
NextBackFab2_2:
                    Next K
                End If

            Next J
        End If

        'Check for collisions between froms and bottoms where BC maybe drawing the bottom flange and front flange
        'skirting boards will still run
        'PreDrillCoordinatesFront and PreDrillCoordinatesBottom need to be checked.
        CheckForPreDrillCollisions(dvTopExtremePoints, dvFrontExtremePoints, dvBottomExtremePoints, dvBackExtremePoints)

        ' The normal path leaves here, so Err_Handler is reached only through On Error.
        Exit Sub

Err_Handler:

        ' The error text is shown through SafelyDisplayError and the routine returns; the caller
        ' gets no return value saying the checks stopped early.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

#End Region

End Module
