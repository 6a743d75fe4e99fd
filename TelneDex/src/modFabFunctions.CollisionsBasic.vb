' Finds clashes between fabrication features machined from the top, front, bottom and back faces
' of a part. The code uses two kinds of check. CheckForCollisionsBasic folds each face's rows into
' bounding extremes with GetExtremePoints and compares depths across faces, setting HasCollision
' on the rows. CheckForOverlap compares features on one face pairwise as rectangles in that face's
' plane. GetAllRectanglePoints samples the volume a single feature occupies as a grid of points.
Imports System.Math
Imports System.Windows.Media.Media3D
Imports C1.C1Excel
Imports System.Data.SqlClient
Imports SystemSpace = System
Imports System.ServiceModel


Partial Module modFabFunctions

#Region "Collision Functions"

    ''' <summary>
    ''' Builds an axis-aligned box around the feature centre (X1, Y1, Z1) and returns every point
    ''' inside it on a 1/20-unit grid. The box runs Depth into the part along the face's normal axis
    ''' and PreDrillOffset outward from the face. Height spans the other in-plane axis and Width
    ''' spans Y.
    ''' </summary>
    Function GetAllRectanglePoints(Location As String, X1 As Double, Y1 As Double, Z1 As Double, Depth As Double, Width As Double, Height As Double) As List(Of Point3D)

        On Error GoTo ErrorHandler

        Dim MinX, MaxX, MinY, MaxY, MinZ, MaxZ As Double
        Dim x, y, z As Integer
        Dim pt As Windows.Media.Media3D.Point3D
        Dim lstPts As New List(Of Windows.Media.Media3D.Point3D)

        ' A Location other than the four listed leaves all bounds at zero, so the result is the
        ' single point (0, 0, 0).
        If Location = "TOP" Then

            MinX = X1 - (Height / 2)
            MinY = Y1 - (Width / 2)
            MinZ = Z1 - Depth

            MaxX = X1 + (Height / 2)
            MaxY = Y1 + (Width / 2)
            MaxZ = Z1 + PreDrillOffset

        ElseIf Location = "FRONT" Then

            MinX = X1 - Depth
            MinY = Y1 - (Width / 2)
            MinZ = Z1 - (Height / 2)

            MaxX = X1 + PreDrillOffset
            MaxY = Y1 + (Width / 2)
            MaxZ = Z1 + (Height / 2)

        ElseIf Location = "BOTTOM" Then

            MinX = X1 - (Height / 2)
            MinY = Y1 - (Width / 2)
            MinZ = Z1 - PreDrillOffset

            MaxX = X1 + (Height / 2)
            MaxY = Y1 + (Width / 2)
            MaxZ = Z1 + Depth

        ElseIf Location = "BACK" Then

            MinX = X1 - PreDrillOffset
            MinY = Y1 - (Width / 2)
            MinZ = Z1 - (Height / 2)

            MaxX = X1 + Depth
            MaxY = Y1 + (Width / 2)
            MaxZ = Z1 + (Height / 2)

        End If

        ' Translate values to integers for better comparisons in evaluation process
        MinX = CInt(MinX * 20)
        MinY = CInt(MinY * 20)
        MinZ = CInt(MinZ * 20)
        MaxX = CInt(MaxX * 20)
        MaxY = CInt(MaxY * 20)
        MaxZ = CInt(MaxZ * 20)

        ' The bounds have just been scaled by 20 and rounded with CInt, so integer counters can
        ' walk the grid. CInt rounds halves to even, so 17.5 becomes 18 and 22.5 becomes 22. For
        ' example, TOP with X1 = 1 and Height = 0.5 gives X from 0.75 to 1.25, which is 15 to 25
        ' after scaling, so 11 X values. The list holds (ΔX+1)(ΔY+1)(ΔZ+1) points, so it grows
        ' with the cube of the feature size.
        For x = MinX To MaxX Step 1
            For y = MinY To MaxY Step 1
                For z = MinZ To MaxZ Step 1
                    pt.X = x / 20
                    pt.Y = y / 20
                    pt.Z = z / 20

                    lstPts.Add(pt)
                Next

            Next

        Next

        ' This return sits before the handler, so a successful run never reaches the error
        ' display.
        Return lstPts

' After an error the message is shown and control falls to End Function, so the caller receives
' Nothing instead of a list.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

    End Function

    ''' <summary>
    ''' Sets HasCollision to True on rows of the four face views when features from two faces reach
    ''' too far toward each other. Flags are only ever set and never cleared here, so a True already
    ''' on a row stays. The rows are written in place, so the change reaches whatever table backs
    ''' each view.
    ''' </summary>
    Sub CheckForCollisionsBasic(ByRef dvTopFabs As DataView, ByRef dvFrontFabs As DataView, ByRef dvBottomFabs As DataView, ByRef dvBackFabs As DataView)

        On Error GoTo ErrorHandler

        Dim dvTopExtremeValues As DataView = Nothing
        Dim dvFrontExtremeValues As DataView = Nothing
        Dim dvBottomExtremeValues As DataView = Nothing
        Dim dvBackExtremeValues As DataView = Nothing

        Dim A, B, C, D, E, F, G, I, J, K, L, M, N As Integer


        ' GetExtremePoints receives the view built so far and returns it, so after each loop the
        ' extreme view holds one entry per fab row. The comparisons below rely on index E in the
        ' extremes matching row E in the fabs view.
        For A = 0 To dvTopFabs.Count - 1

            dvTopExtremeValues = GetExtremePoints(dvTopFabs(A), dvTopExtremeValues)

        Next

        For B = 0 To dvFrontFabs.Count - 1

            dvFrontExtremeValues = GetExtremePoints(dvFrontFabs(B), dvFrontExtremeValues)

        Next

        For C = 0 To dvBottomFabs.Count - 1

            dvBottomExtremeValues = GetExtremePoints(dvBottomFabs(C), dvBottomExtremeValues)

        Next

        For D = 0 To dvBackFabs.Count - 1

            dvBackExtremeValues = GetExtremePoints(dvBackFabs(D), dvBackExtremeValues)

        Next

        If Not dvTopExtremeValues Is Nothing Then

            For E = 0 To dvTopExtremeValues.Count - 1

                If Not dvFrontExtremeValues Is Nothing Then

                    For F = 0 To dvFrontExtremeValues.Count - 1

                        ' This compares top against front on the Z axis with a 1/8 tolerance. If
                        ' the top feature's lowest Z plus 1/8 is still below the front feature's
                        ' highest Z, the two are treated as colliding. For example, MinZ 2.0
                        ' against MaxZ 2.2 gives 2.125 < 2.2, which counts as a collision.
                        If dvTopExtremeValues(E)("MinZ") + (1 / 8) < dvFrontExtremeValues(F)("MaxZ") Then

                            dvTopFabs(E)("HasCollision") = True

                        End If

                    Next

                End If

                ' Once a top row is flagged, its back and bottom comparisons are skipped, because
                ' they could only set the same flag again.
                If dvTopFabs(E)("HasCollision") = True Then Continue For

                If Not dvBackExtremeValues Is Nothing Then

                    For G = 0 To dvBackExtremeValues.Count - 1

                        If dvTopExtremeValues(E)("MinZ") + (1 / 8) < dvBackExtremeValues(G)("MaxZ") Then

                            dvTopFabs(E)("HasCollision") = True

                        End If

                    Next

                End If

                If dvTopFabs(E)("HasCollision") = True Then Continue For

                If Not dvBottomExtremeValues Is Nothing Then

                    For K = 0 To dvBottomExtremeValues.Count - 1

                        If dvTopExtremeValues(E)("MinZ") + (1 / 8) < dvBottomExtremeValues(K)("MaxZ") Then

                            dvTopFabs(E)("HasCollision") = True

                        End If

                    Next

                End If

            Next

        End If

        If Not dvFrontExtremeValues Is Nothing Then

            For I = 0 To dvFrontExtremeValues.Count - 1

                If Not dvBackExtremeValues Is Nothing Then

                    For J = 0 To dvBackExtremeValues.Count - 1

                        ' Front against back is measured along X, the axis both of these faces cut
                        ' into.
                        If dvFrontExtremeValues(I)("MinX") + (1 / 8) < dvBackExtremeValues(J)("MaxX") Then

                            dvFrontFabs(I)("HasCollision") = True

                        End If

                    Next

                End If

                If dvFrontFabs(I)("HasCollision") = True Then Continue For

                If Not dvBottomExtremeValues Is Nothing Then

                    For L = 0 To dvBottomExtremeValues.Count - 1

                        ' Front against bottom goes back to the Z axis. It uses the same rule as
                        ' the top checks, comparing the front feature's MinZ with the bottom
                        ' feature's MaxZ.
                        If dvFrontExtremeValues(I)("MinZ") + (1 / 8) < dvBottomExtremeValues(L)("MaxZ") Then

                            dvFrontFabs(I)("HasCollision") = True

                        End If

                    Next

                End If

            Next

        End If

        If Not dvBottomExtremeValues Is Nothing Then

            For M = 0 To dvBottomExtremeValues.Count - 1

                If Not dvBackExtremeValues Is Nothing Then

                    For N = 0 To dvBackExtremeValues.Count - 1

                        ' The test is reversed for bottom against back. A bottom feature's top
                        ' (MaxZ) plus 1/8 that rises above a back feature's MinZ counts as a
                        ' collision.
                        If dvBottomExtremeValues(M)("MaxZ") + (1 / 8) > dvBackExtremeValues(N)("MinZ") Then

                            dvBottomFabs(M)("HasCollision") = True

                        End If

                    Next

                End If

            Next

        End If

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Returns True as soon as any two features on the given face overlap in that face's plane. Top
    ''' and bottom use X and Y, while front and back use Y and Z. A null or empty view returns False
    ''' at once.
    ''' </summary>
    Function CheckForOverlap(dvFabs As System.Data.DataView, Location As String) As Boolean

        On Error GoTo ErrorHandler

        If dvFabs Is Nothing Then Return False
        If dvFabs.Count = 0 Then Return False

        Dim dvTopExtremeValues As DataView = Nothing
        Dim dvFrontExtremeValues As DataView = Nothing
        Dim dvBottomExtremeValues As DataView = Nothing
        Dim dvBackExtremeValues As DataView = Nothing
        Dim A, B, C, D, E, F, G, H, I, J, K, L As Integer

        ' Only the branch matching Location fills an extremes view. Each branch runs only when its
        ' module-level value (mTZ, mFX, mBZ or mBackX) is not -1. When nothing is filled, every
        ' block below is skipped and the function returns False.
        Select Case Location.ToUpper

            Case "TOP"

                If mTZ <> -1 Then

                    For A = 0 To dvFabs.Count - 1

                        dvTopExtremeValues = GetExtremePoints(dvFabs(A), dvTopExtremeValues)

                    Next

                End If

            Case "FRONT"

                If mFX <> -1 Then

                    For B = 0 To dvFabs.Count - 1

                        dvFrontExtremeValues = GetExtremePoints(dvFabs(B), dvFrontExtremeValues)

                    Next

                End If

            Case "BOTTOM"

                If mBZ <> -1 Then

                    For C = 0 To dvFabs.Count - 1

                        dvBottomExtremeValues = GetExtremePoints(dvFabs(C), dvBottomExtremeValues)

                    Next

                End If

            Case "BACK"

                If mBackX <> -1 Then

                    For D = 0 To dvFabs.Count - 1

                        dvBackExtremeValues = GetExtremePoints(dvFabs(D), dvBackExtremeValues)

                    Next

                End If

        End Select

        If Not dvTopExtremeValues Is Nothing Then

            ' The top block bounds its loops by dvFabs.Count, while the other blocks use the count
            ' of their extremes view.
            For E = 0 To dvFabs.Count - 1

                For F = 0 To dvFabs.Count - 1

                    If E = F Then Continue For

                    ' Two rectangles are skipped when they are apart on either axis. The
                    ' comparisons are strict, so shared edges still count as overlap. For example,
                    ' A with X from 0 to 1 and B with X from 1 to 2 gives 1 > 1, which is False,
                    ' so the pair is reported.
                    If dvTopExtremeValues(E)("MinY") > dvTopExtremeValues(F)("MaxY") Then Continue For
                    If dvTopExtremeValues(E)("MinX") > dvTopExtremeValues(F)("MaxX") Then Continue For

                    If dvTopExtremeValues(E)("MaxY") < dvTopExtremeValues(F)("MinY") Then Continue For
                    If dvTopExtremeValues(E)("MaxX") < dvTopExtremeValues(F)("MinX") Then Continue For

                    ' The loop returns on the first overlapping pair. Each pair is visited in both
                    ' orders, but that cannot change the result.
                    Return True

                Next

            Next

        End If

        If Not dvFrontExtremeValues Is Nothing Then

            For I = 0 To dvFrontExtremeValues.Count - 1

                For J = 0 To dvFrontExtremeValues.Count - 1

                    If I = J Then Continue For

                    If dvFrontExtremeValues(I)("MinY") > dvFrontExtremeValues(J)("MaxY") Then Continue For
                    If dvFrontExtremeValues(I)("MinZ") > dvFrontExtremeValues(J)("MaxZ") Then Continue For

                    If dvFrontExtremeValues(I)("MaxY") < dvFrontExtremeValues(J)("MinY") Then Continue For
                    If dvFrontExtremeValues(I)("MaxZ") < dvFrontExtremeValues(J)("MinZ") Then Continue For

                    Return True

                Next

            Next

        End If


        If Not dvBottomExtremeValues Is Nothing Then

            For K = 0 To dvBottomExtremeValues.Count - 1

                For L = 0 To dvBottomExtremeValues.Count - 1

                    If K = L Then Continue For

                    If dvBottomExtremeValues(K)("MinY") > dvBottomExtremeValues(L)("MaxY") Then Continue For
                    If dvBottomExtremeValues(K)("MinX") > dvBottomExtremeValues(L)("MaxX") Then Continue For

                    If dvBottomExtremeValues(K)("MaxY") < dvBottomExtremeValues(L)("MinY") Then Continue For
                    If dvBottomExtremeValues(K)("MaxX") < dvBottomExtremeValues(L)("MinX") Then Continue For

                    Return True

                Next

            Next

        End If

        If Not dvBackExtremeValues Is Nothing Then

            For G = 0 To dvBackExtremeValues.Count - 1

                For H = 0 To dvBackExtremeValues.Count - 1

                    If G = H Then Continue For

                    If dvBackExtremeValues(G)("MinY") > dvBackExtremeValues(H)("MaxY") Then Continue For
                    If dvBackExtremeValues(G)("MinZ") > dvBackExtremeValues(H)("MaxZ") Then Continue For

                    If dvBackExtremeValues(G)("MaxY") < dvBackExtremeValues(H)("MinY") Then Continue For
                    If dvBackExtremeValues(G)("MaxZ") < dvBackExtremeValues(H)("MinZ") Then Continue For

                    Return True

                Next

            Next

        End If

        ' This is reached only when no pair overlapped on the chosen face.
        Return False

' After an error the message is shown and the function ends without an explicit return, so it
' yields False.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")

    End Function


#End Region

End Module
