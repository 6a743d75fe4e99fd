' Works out how much extra retract clearance each of four fab groups (top, front, bottom, back)
' needs where their boxes come within 0.125 of each other. CheckForExtraRetract first builds an
' inner view for each group whose shared flag is not -1, by passing every row of that group
' through GetExtremePoints. It then compares the inner views pair by pair, widening each bound by
' 0.125. Each overlap writes an amount into the ExtraRetract column of every row of one full view,
' clears DontRetract on a partner row, and raises the matching slot of the shared dExtraRetract
' array (1 top, 2 bottom, 3 front, 4 back). The comparisons run in two passes, the second
' repeating a subset, and the SingleThreading argument and the HasCollision column narrow which
' pairs are checked.
Partial Module modFabFunctions

    ''' <summary>
    ''' Results go to the ExtraRetract and DontRetract columns of the four views and to
    ''' dExtraRetract. The views are passed ByRef but never reassigned here, so callers see the
    ''' changes through the rows they already hold. When SingleThreading is True, only the
    ''' top-bottom and front-back comparisons run; the top-front, top-back, front-bottom and
    ''' bottom-back ones are skipped in both passes.
    ''' </summary>
    Public Sub CheckForExtraRetract(ByRef dvTopFabs As DataView, ByRef dvFrontFabs As DataView, ByRef dvBottomFabs As DataView, ByRef dvBackFabs As DataView, Optional SingleThreading As Boolean = False)
        ' Any runtime error, such as a column missing from one of the views, jumps to PROC_ERR,
        ' and edits written before the error stay in the views.
        On Error GoTo PROC_ERR

        ' c holds the amount for the latest overlap only; it is overwritten for every pair and is
        ' read just after it is set.
        Dim c As Double
        ' An inner view stays Nothing when its side is skipped by its flag or its full view has no
        ' rows, and every comparison against a Nothing inner view is then skipped.
        Dim dvInnerTopFabs As DataView = Nothing
        Dim dvInnerFrontFabs As DataView = Nothing
        Dim dvInnerBottomFabs As DataView = Nothing
        Dim dvInnerBackFabs As DataView = Nothing
        ' Slots 1 to 4 start at zero so the maximum checks below work. A slot stays 0 when no
        ' overlap for that side is found. Slot 0 is not touched.
        dExtraRetract(1) = 0
        dExtraRetract(2) = 0
        dExtraRetract(3) = 0
        dExtraRetract(4) = 0

        ' A value of -1 in mTZ (and likewise mFX, mBZ and mBackX below) skips building that side's
        ' inner view, which removes the side from every comparison.
        If mTZ <> -1 Then
            For iTop As Integer = 0 To dvTopFabs.Count - 1
                ' GetExtremePoints receives each row and the view built so far (Nothing on the
                ' first call). Its return value becomes the new accumulated view, so the inner
                ' view is built up over the whole loop.
                dvInnerTopFabs = GetExtremePoints(dvTopFabs.Item(iTop), dvInnerTopFabs)
            Next
        End If
        If mFX <> -1 Then
            For iFront As Integer = 0 To dvFrontFabs.Count - 1
                dvInnerFrontFabs = GetExtremePoints(dvFrontFabs.Item(iFront), dvInnerFrontFabs)
            Next
        End If
        If mBZ <> -1 Then
            For iBottom As Integer = 0 To dvBottomFabs.Count - 1
                dvInnerBottomFabs = GetExtremePoints(dvBottomFabs.Item(iBottom), dvInnerBottomFabs)
            Next
        End If
        If mBackX <> -1 Then
            For iBackX As Integer = 0 To dvBackFabs.Count - 1
                dvInnerBackFabs = GetExtremePoints(dvBackFabs.Item(iBackX), dvInnerBackFabs)
            Next
        End If

        ' First pass: each inner top row is compared with the inner front, back and bottom rows.
        If dvInnerTopFabs IsNot Nothing Then
            For iTop As Integer = 0 To dvInnerTopFabs.Count - 1
                If SingleThreading = False Then
                    If dvInnerFrontFabs IsNot Nothing Then
                        For iFront As Integer = 0 To dvInnerFrontFabs.Count - 1
                            If (dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerFrontFabs(iFront).Item("MaxZ")) And (dvInnerTopFabs(iTop).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MinX")) Then    'First make sure the fabs have the same Y number.
                                ' The empty If and ElseIf branches reject pairs whose Y ranges are
                                ' more than 0.125 apart; only the Else handles overlap. Example:
                                ' top MinY 5.0 and front MaxY 4.9 gives 4.875, which is not above
                                ' 4.9, so a 0.1 gap still counts as touching.
                                If dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerFrontFabs(iFront).Item("MaxY") Then
                                ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerFrontFabs(iFront).Item("MinY") Then
                                Else
                                    ' The amount is how far the front's MaxZ plus the margin rises
                                    ' above the top's MaxZ. Example: front MaxZ 10.0 and top MaxZ
                                    ' 9.95 give c = 10.125 - 9.95 = 0.175.
                                    If dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                        ' Every row of the full top view gets the same value, not
                                        ' just the overlapping row. A later assignment in either
                                        ' pass replaces it, so the column holds the last amount
                                        ' computed for the side, while dExtraRetract(1) keeps the
                                        ' largest.
                                        For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                            dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                        Next
                                        ' Slot 1 collects the top side's largest amount across
                                        ' every comparison and both passes.
                                        If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                    End If
                                    If dvInnerTopFabs(iTop).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MinX") Then
                                        ' Front rows get how far the top's MaxX plus the margin
                                        ' reaches past the front's MinX. Example: top MaxX 5.0 and
                                        ' front MinX 4.9 give 5.125 - 4.9 = 0.225, which feeds
                                        ' slot 3.
                                        c = CDbl((dvInnerTopFabs(iTop).Item("MaxX") + 0.125) - dvInnerFrontFabs(iFront).Item("MinX"))
                                        For iFront2 As Integer = 0 To dvFrontFabs.Count - 1
                                            dvFrontFabs.Item(iFront2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(3) < c Then dExtraRetract(3) = c
                                    End If
                                    ' DontRetract is cleared on the row of the full front view at
                                    ' position iFront, the same position used in the inner view.
                                    dvFrontFabs.Item(iFront).Item("DontRetract") = False
                                    ' EndEdit commits the pending column changes on these two rows
                                    ' to their table.
                                    dvTopFabs.Item(iTop).EndEdit()
                                    dvFrontFabs.Item(iFront).EndEdit()
                                End If
                            End If
                        Next
                    End If
                    ' When the full top view's row at position iTop has HasCollision set, its back
                    ' and bottom comparisons are skipped. The front comparison above has already
                    ' run by then.
                    If (dvTopFabs.Item(iTop).Item("HasCollision") = True) Then
                    ElseIf dvInnerBackFabs IsNot Nothing Then
                        For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                            ' This is the same Z gate as for the front, but the top's MinX less
                            ' the margin is tested against the back's MaxX.
                            If (dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxZ")) And (dvInnerTopFabs(iTop).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                                If dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY") Then
                                ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                                Else
                                    ' The amount is how far the back's MaxZ plus the margin rises
                                    ' above the top's MaxZ, and it raises slot 1 just as the front
                                    ' case does.
                                    If dvInnerBackFabs(iBackX).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerBackFabs(iBackX).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                        For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                            dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                    End If
                                    If dvInnerBackFabs.Count - 1 >= iBackX Then
                                        ' Back rows get how far the top's MinX less the margin
                                        ' sits below the back's MinX. Example: both MinX at 2.0
                                        ' give c = 2.0 - 1.875 = 0.125, which goes to every back
                                        ' row and to slot 4.
                                        If (dvInnerTopFabs(iTop).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MinX")) Then
                                            c = CDbl(dvInnerBackFabs(iBackX).Item("MinX") - (dvInnerTopFabs(iTop).Item("MinX") - 0.125))
                                            For iBackX2 As Integer = 0 To dvBackFabs.Count - 1
                                                dvBackFabs.Item(iBackX2).Item("ExtraRetract") = c
                                            Next
                                            If dExtraRetract(4) < c Then dExtraRetract(4) = c
                                        End If
                                    End If
                                    ' The partner back row is marked as allowed to retract before
                                    ' both rows are committed.
                                    dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                    dvTopFabs.Item(iTop).EndEdit()
                                    dvBackFabs.Item(iBackX).EndEdit()
                                End If
                            End If
                        Next
                    End If
                End If
                ' This check sits outside the SingleThreading test, so top-bottom comparisons run
                ' in both modes unless the top row has HasCollision set.
                If (dvTopFabs.Item(iTop).Item("HasCollision") = True) Then
                ElseIf dvInnerBottomFabs IsNot Nothing Then
                    For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                        ' Top and bottom must overlap in Z, Y and X, each within the 0.125 margin.
                        ' Any of the four separation tests in the ElseIf chain leaves the pair
                        ' alone.
                        If dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxZ") Then
                            If (dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxY")) Then
                            ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinY") Then
                            ElseIf dvInnerTopFabs(iTop).Item("MinX") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxX") Then
                            ElseIf dvInnerTopFabs(iTop).Item("MaxX") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinX") Then
                            Else
                                ' The amount is how far the bottom's MaxZ plus the margin rises
                                ' above the top's MaxZ. Example: both MaxZ at 3.0 give 0.125 for
                                ' slot 1.
                                If dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then
                                    c = CDbl((dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                    For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                        dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                End If
                                ' The partner bottom row loses its DontRetract flag.
                                dvBottomFabs.Item(iBottom).Item("DontRetract") = False
                                dvTopFabs.Item(iTop).EndEdit()
                                dvBottomFabs.Item(iBottom).EndEdit()
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Front-back comparisons run regardless of SingleThreading and of HasCollision.
        If dvInnerFrontFabs IsNot Nothing Then
            For iFront As Integer = 0 To dvInnerFrontFabs.Count - 1
                If dvInnerBackFabs IsNot Nothing Then
                    For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                        ' The front's MinX less the margin must lie below the back's MaxX, and the
                        ' Y and Z ranges must not be more than 0.125 apart.
                        If dvInnerFrontFabs(iFront).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX") Then
                            If (dvInnerFrontFabs(iFront).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY")) Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MinZ") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxZ") Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125 < dvInnerBackFabs(iBackX).Item("MinZ") Then
                            Else
                                ' Front rows get how far the back's MaxX plus the margin extends
                                ' beyond the front's MaxX. Example: both MaxX at 8.0 give 0.125
                                ' for slot 3.
                                If (dvInnerBackFabs(iBackX).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MaxX")) Then
                                    c = CDbl((dvInnerBackFabs(iBackX).Item("MaxX") + 0.125) - dvInnerFrontFabs(iFront).Item("MaxX"))
                                    For iFront2 As Integer = 0 To dvFrontFabs.Count - 1
                                        dvFrontFabs.Item(iFront2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(3) < c Then dExtraRetract(3) = c
                                End If
                                ' This front-back pair raises the bottom side. The amount is how
                                ' far the back's MinZ plus the margin lies above the front's MinZ,
                                ' and it is written to every bottom row and to slot 2. Example:
                                ' back MinZ 1.0 and front MinZ 0.95 give 1.125 - 0.95 = 0.175.
                                If (dvInnerBackFabs(iBackX).Item("MinZ") + 0.125 > dvInnerFrontFabs(iFront).Item("MinZ")) Then
                                    c = CDbl((dvInnerBackFabs(iBackX).Item("MinZ") + 0.125) - dvInnerFrontFabs(iFront).Item("MinZ"))
                                    For iBottom As Integer = 0 To dvBottomFabs.Count - 1
                                        dvBottomFabs.Item(iBottom).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(2) < c Then dExtraRetract(2) = c
                                End If
                                ' Only the back row is cleared here, and only the front and back
                                ' rows at these positions are committed.
                                dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                dvFrontFabs.Item(iFront).EndEdit()
                                dvBackFabs.Item(iBackX).EndEdit()
                            End If
                        End If
                    Next
                End If
                ' A front row with HasCollision set skips its bottom comparisons, and
                ' SingleThreading being True skips them as well.
                If (dvFrontFabs.Item(iFront).Item("HasCollision") = True) Then
                ElseIf SingleThreading = False Then
                    If dvInnerBottomFabs IsNot Nothing Then
                        For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                            If (dvInnerFrontFabs(iFront).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxZ")) And (dvInnerFrontFabs(iFront).Item("MinX") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                                If dvInnerFrontFabs(iFront).Item("MinY") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxY") Then
                                ElseIf dvInnerFrontFabs(iFront).Item("MaxY") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinY") Then
                                Else
                                    ' Front rows get how far the bottom's MaxX plus the margin
                                    ' passes the front's MaxX, which feeds slot 3.
                                    If dvInnerBottomFabs(iBottom).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MaxX") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerBottomFabs(iBottom).Item("MaxX") + 0.125) - dvInnerFrontFabs(iFront).Item("MaxX"))
                                        For iFront2 As Integer = 0 To dvFrontFabs.Count - 1
                                            dvFrontFabs.Item(iFront2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(3) < c Then dExtraRetract(3) = c
                                    End If
                                    ' Bottom rows get how far the bottom's MinZ plus the margin
                                    ' lies above the front's MinZ. Example: bottom MinZ 2.0 and
                                    ' front MinZ 2.05 give 2.125 - 2.05 = 0.075 for slot 2.
                                    If dvInnerBottomFabs(iBottom).Item("MinZ") + 0.125 > dvInnerFrontFabs(iFront).Item("MinZ") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerBottomFabs(iBottom).Item("MinZ") + 0.125) - dvInnerFrontFabs(iFront).Item("MinZ"))
                                        For iBottom2 As Integer = 0 To dvBottomFabs.Count - 1
                                            dvBottomFabs.Item(iBottom2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(2) < c Then dExtraRetract(2) = c
                                    End If
                                    ' The partner bottom row loses its DontRetract flag.
                                    dvBottomFabs.Item(iBottom).Item("DontRetract") = False
                                    dvFrontFabs.Item(iFront).EndEdit()
                                    dvBottomFabs.Item(iBottom).EndEdit()
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
        ' Bottom-back comparisons run only when SingleThreading is False, and HasCollision is not
        ' consulted for them.
        If dvInnerBottomFabs IsNot Nothing And SingleThreading = False Then
            For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                If dvInnerBackFabs IsNot Nothing Then
                    For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                        ' Unlike the other pairs, this Z gate raises the bottom's MaxZ by the
                        ' margin and compares it with the back's MinZ.
                        If (dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125 > dvInnerBackFabs(iBackX).Item("MinZ")) And (dvInnerBottomFabs(iBottom).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                            If dvInnerBottomFabs(iBottom).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY") Then
                            ElseIf dvInnerBottomFabs(iBottom).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                            Else
                                ' Bottom rows get how far the bottom's MinZ sits above the back's
                                ' MinZ less the margin. Example: both MinZ at 3.0 give 3.0 - 2.875
                                ' = 0.125 for slot 2.
                                If dvInnerBackFabs(iBackX).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MinZ") Then  'Fab overlaps to the next ring
                                    c = CDbl(dvInnerBottomFabs(iBottom).Item("MinZ") - (dvInnerBackFabs(iBackX).Item("MinZ") - 0.125))
                                    For iBottom2 As Integer = 0 To dvBottomFabs.Count - 1
                                        dvBottomFabs.Item(iBottom2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(2) < c Then dExtraRetract(2) = c
                                End If
                                ' Back rows get how far the bottom's MinX less the margin falls
                                ' below the back's MinX. Example: back MinX 6.0 and bottom MinX
                                ' 5.9 give 6.0 - 5.775 = 0.225 for slot 4.
                                If dvInnerBottomFabs(iBottom).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MinX") Then  'Fab overlaps to the next ring
                                    c = CDbl(dvInnerBackFabs(iBackX).Item("MinX") - (dvInnerBottomFabs(iBottom).Item("MinX") - 0.125))
                                    For iBackX2 As Integer = 0 To dvBackFabs.Count - 1
                                        dvBackFabs.Item(iBackX2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(4) < c Then dExtraRetract(4) = c
                                End If
                                ' The partner back row loses its DontRetract flag.
                                dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                dvBottomFabs.Item(iBottom).EndEdit()
                                dvBackFabs.Item(iBackX).EndEdit()
                            End If
                        End If
                    Next
                End If
            Next
        End If

        ' Second pass: the same pairs and gates run again, but only the top's Z amounts, the
        ' front's X amounts from back and bottom, and the bottom's amount against the back are
        ' recomputed. Because the columns are assigned rather than kept at a maximum, top, front
        ' and bottom rows end with the last match of this pass when one exists. Back rows keep
        ' their first-pass value, and dExtraRetract is not reset between passes.
        If dvInnerTopFabs IsNot Nothing Then
            For iTop As Integer = 0 To dvInnerTopFabs.Count - 1
                If SingleThreading = False Then
                    If dvInnerFrontFabs IsNot Nothing Then
                        For iFront As Integer = 0 To dvInnerFrontFabs.Count - 1
                            If (dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerFrontFabs(iFront).Item("MaxZ")) And (dvInnerTopFabs(iTop).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MinX")) Then    'First make sure the fabs have the same Y number.
                                If dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerFrontFabs(iFront).Item("MaxY") Then
                                ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerFrontFabs(iFront).Item("MinY") Then
                                Else
                                    ' Only the top side is raised here, since this pass leaves out
                                    ' the front's X amount from the top pair.
                                    If dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                        For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                            dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                    End If
                                    dvFrontFabs.Item(iFront).Item("DontRetract") = False
                                    dvTopFabs.Item(iTop).EndEdit()
                                    dvFrontFabs.Item(iFront).EndEdit()
                                End If
                            End If
                        Next
                    End If
                    ' HasCollision on the top row skips the back and bottom comparisons, just as
                    ' in the first pass.
                    If (dvTopFabs.Item(iTop).Item("HasCollision") = True) Then
                    ElseIf dvInnerBackFabs IsNot Nothing Then
                        For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                            If (dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxZ")) And (dvInnerTopFabs(iTop).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                                If dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY") Then
                                ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                                Else
                                    ' This is the back's MaxZ amount for slot 1; the back's MinX
                                    ' amount from the first pass is not repeated.
                                    If dvInnerBackFabs(iBackX).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerBackFabs(iBackX).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                        For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                            dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                    End If
                                    dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                    dvTopFabs.Item(iTop).EndEdit()
                                    dvBackFabs.Item(iBackX).EndEdit()
                                End If
                            End If
                        Next
                    End If
                End If
                ' Top-bottom comparisons again run in both SingleThreading modes.
                If (dvTopFabs.Item(iTop).Item("HasCollision") = True) Then
                ElseIf dvInnerBottomFabs IsNot Nothing Then
                    For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                        If dvInnerTopFabs(iTop).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxZ") Then
                            If (dvInnerTopFabs(iTop).Item("MinY") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxY")) Then
                            ElseIf dvInnerTopFabs(iTop).Item("MaxY") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinY") Then
                            ElseIf dvInnerTopFabs(iTop).Item("MinX") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxX") Then
                            ElseIf dvInnerTopFabs(iTop).Item("MaxX") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinX") Then
                            Else
                                If dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125 > dvInnerTopFabs(iTop).Item("MaxZ") Then
                                    c = CDbl((dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125) - dvInnerTopFabs(iTop).Item("MaxZ"))
                                    For iTop2 As Integer = 0 To dvTopFabs.Count - 1
                                        dvTopFabs.Item(iTop2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(1) < c Then dExtraRetract(1) = c
                                End If
                                dvBottomFabs.Item(iBottom).Item("DontRetract") = False
                                dvTopFabs.Item(iTop).EndEdit()
                                dvBottomFabs.Item(iBottom).EndEdit()
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Front-back comparisons in this pass update only the front side; bottom rows are not
        ' written here.
        If dvInnerFrontFabs IsNot Nothing Then
            For iFront As Integer = 0 To dvInnerFrontFabs.Count - 1
                If dvInnerBackFabs IsNot Nothing Then
                    For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                        If dvInnerFrontFabs(iFront).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX") Then
                            If (dvInnerFrontFabs(iFront).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY")) Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MinZ") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxZ") Then
                            ElseIf dvInnerFrontFabs(iFront).Item("MaxZ") + 0.125 < dvInnerBackFabs(iBackX).Item("MinZ") Then
                            Else
                                ' This is the same MaxX amount as in the first pass, for every
                                ' front row and slot 3.
                                If (dvInnerBackFabs(iBackX).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MaxX")) Then
                                    c = CDbl((dvInnerBackFabs(iBackX).Item("MaxX") + 0.125) - dvInnerFrontFabs(iFront).Item("MaxX"))
                                    For iFront2 As Integer = 0 To dvFrontFabs.Count - 1
                                        dvFrontFabs.Item(iFront2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(3) < c Then dExtraRetract(3) = c
                                End If
                                dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                dvFrontFabs.Item(iFront).EndEdit()
                                dvBackFabs.Item(iBackX).EndEdit()
                            End If
                        End If
                    Next
                End If
                ' HasCollision or SingleThreading being True skips the front-bottom comparisons,
                ' as in the first pass.
                If (dvFrontFabs.Item(iFront).Item("HasCollision") = True) Then
                ElseIf SingleThreading = False Then
                    If dvInnerBottomFabs IsNot Nothing Then
                        For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                            If (dvInnerFrontFabs(iFront).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxZ")) And (dvInnerFrontFabs(iFront).Item("MinX") - 0.125 < dvInnerBottomFabs(iBottom).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                                If dvInnerFrontFabs(iFront).Item("MinY") - 0.125 > dvInnerBottomFabs(iBottom).Item("MaxY") Then
                                ElseIf dvInnerFrontFabs(iFront).Item("MaxY") + 0.125 < dvInnerBottomFabs(iBottom).Item("MinY") Then
                                Else
                                    ' Only the front's MaxX amount is recomputed here; the
                                    ' bottom's MinZ amount from the first pass is not.
                                    If dvInnerBottomFabs(iBottom).Item("MaxX") + 0.125 > dvInnerFrontFabs(iFront).Item("MaxX") Then  'Fab overlaps to the next ring
                                        c = CDbl((dvInnerBottomFabs(iBottom).Item("MaxX") + 0.125) - dvInnerFrontFabs(iFront).Item("MaxX"))
                                        For iFront2 As Integer = 0 To dvFrontFabs.Count - 1
                                            dvFrontFabs.Item(iFront2).Item("ExtraRetract") = c
                                        Next
                                        If dExtraRetract(3) < c Then dExtraRetract(3) = c
                                    End If
                                    dvBottomFabs.Item(iBottom).Item("DontRetract") = False
                                    dvFrontFabs.Item(iFront).EndEdit()
                                    dvBottomFabs.Item(iBottom).EndEdit()
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
        ' Bottom-back comparisons in this pass update only the bottom side.
        If dvInnerBottomFabs IsNot Nothing And SingleThreading = False Then
            For iBottom As Integer = 0 To dvInnerBottomFabs.Count - 1
                If dvInnerBackFabs IsNot Nothing Then
                    For iBackX As Integer = 0 To dvInnerBackFabs.Count - 1
                        If (dvInnerBottomFabs(iBottom).Item("MaxZ") + 0.125 > dvInnerBackFabs(iBackX).Item("MinZ")) And (dvInnerBottomFabs(iBottom).Item("MinX") - 0.125 < dvInnerBackFabs(iBackX).Item("MaxX")) Then    'First make sure the fabs have the same Y number.
                            If dvInnerBottomFabs(iBottom).Item("MinY") - 0.125 > dvInnerBackFabs(iBackX).Item("MaxY") Then
                            ElseIf dvInnerBottomFabs(iBottom).Item("MaxY") + 0.125 < dvInnerBackFabs(iBackX).Item("MinY") Then
                            Else
                                ' This is the same MinZ amount as in the first pass, for every
                                ' bottom row and slot 2.
                                If dvInnerBackFabs(iBackX).Item("MinZ") - 0.125 < dvInnerBottomFabs(iBottom).Item("MinZ") Then  'Fab overlaps to the next ring
                                    c = CDbl(dvInnerBottomFabs(iBottom).Item("MinZ") - (dvInnerBackFabs(iBackX).Item("MinZ") - 0.125))
                                    For iBottom2 As Integer = 0 To dvBottomFabs.Count - 1
                                        dvBottomFabs.Item(iBottom2).Item("ExtraRetract") = c
                                    Next
                                    If dExtraRetract(2) < c Then dExtraRetract(2) = c
                                End If
                                dvBackFabs.Item(iBackX).Item("DontRetract") = False
                                dvBottomFabs.Item(iBottom).EndEdit()
                                dvBackFabs.Item(iBackX).EndEdit()
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Normal completion leaves here, so execution never reaches the handler.
        Exit Sub  'Catched error
PROC_ERR:
        ' The error text is shown through SafelyDisplayError and the method returns. The error is
        ' not passed back to the caller, and rows updated before the error keep their values.
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

End Module
