' Marks machining features on a part's four faces that come too close to one another in 3D.
' CheckFor3DCollisions samples each top, front, bottom and back feature into a point cloud keyed
' by FabID, using GetAllCirclePoints for drills and circles and GetAllRectanglePoints for
' rectangles and slots. It then compares every point of one face's features against every point of
' another face's features for six face pairs. When any two points lie closer than 0.25, it sets
' HasCollision on the row of the later face in that pair. Errors are reported through
' SafelyDisplayError rather than thrown.
Imports System.Windows.Media.Media3D

Partial Module modFabFunctions
    ''' <summary>
    ''' Point clouds are built for all four faces before any comparison, because each pair loop
    ''' looks up both faces' lists by FabID. Each row needs a Type of DRILL, CIRCLE, RECTANGLE or
    ''' SLOT and a FabID that is unique within its face. A repeated FabID makes Add raise, and a row
    ''' with another Type has no list for the later lookup to find. Either way the handler shows the
    ''' error and the remaining checks are skipped.
    ''' </summary>
    Public Sub CheckFor3DCollisions(ByRef dvTopFabs As DataView, ByRef dvFrontFabs As DataView, ByRef dvBottomFabs As DataView, ByRef dvBackFabs As DataView)
        On Error GoTo ErrHandler
        Dim TopFabPoints = New Dictionary(Of Integer, List(Of Point3D))
        Dim FrontFabPoints = New Dictionary(Of Integer, List(Of Point3D))
        Dim BottomFabPoints = New Dictionary(Of Integer, List(Of Point3D))
        Dim BackFabPoints = New Dictionary(Of Integer, List(Of Point3D))
        Dim Ydiff As Double
        For i = 0 To dvTopFabs.Count - 1
            ' Drills take their diameter from the tool table, one entry per face: index 1 for top,
            ' 3 for front, 2 for bottom and 4 for back. Circles use the row's own C-Diameter, and
            ' rectangles and slots pass the row's Width and Height to the rectangle sampler.
            If dvTopFabs(i)("Type").ToString.ToUpper = "DRILL" Then TopFabPoints.Add(dvTopFabs(i)("FabID"), GetAllCirclePoints("TOP", dvTopFabs(i)("XPosition"), dvTopFabs(i)("YPosition"), dvTopFabs(i)("ZPosition"), dvTopFabs(i)("DrillDepth"), tool(1).DrillDia))
            If dvTopFabs(i)("Type").ToString.ToUpper = "CIRCLE" Then TopFabPoints.Add(dvTopFabs(i)("FabID"), GetAllCirclePoints("TOP", dvTopFabs(i)("XPosition"), dvTopFabs(i)("YPosition"), dvTopFabs(i)("ZPosition"), dvTopFabs(i)("DrillDepth"), dvTopFabs(i)("C-Diameter")))
            If dvTopFabs(i)("Type").ToString.ToUpper = "RECTANGLE" Or dvTopFabs(i)("Type").ToString.ToUpper = "SLOT" Then TopFabPoints.Add(dvTopFabs(i)("FabID"), GetAllRectanglePoints("TOP", dvTopFabs(i)("XPosition"), dvTopFabs(i)("YPosition"), dvTopFabs(i)("ZPosition"), dvTopFabs(i)("DrillDepth"), dvTopFabs(i)("Width"), dvTopFabs(i)("Height")))
        Next
        For i = 0 To dvFrontFabs.Count - 1
            If dvFrontFabs(i)("Type").ToString.ToUpper = "DRILL" Then FrontFabPoints.Add(dvFrontFabs(i)("FabID"), GetAllCirclePoints("FRONT", dvFrontFabs(i)("XPosition"), dvFrontFabs(i)("YPosition"), dvFrontFabs(i)("ZPosition"), dvFrontFabs(i)("DrillDepth"), tool(3).DrillDia))
            If dvFrontFabs(i)("Type").ToString.ToUpper = "CIRCLE" Then FrontFabPoints.Add(dvFrontFabs(i)("FabID"), GetAllCirclePoints("FRONT", dvFrontFabs(i)("XPosition"), dvFrontFabs(i)("YPosition"), dvFrontFabs(i)("ZPosition"), dvFrontFabs(i)("DrillDepth"), dvFrontFabs(i)("C-Diameter")))
            If dvFrontFabs(i)("Type").ToString.ToUpper = "RECTANGLE" Or dvFrontFabs(i)("Type").ToString.ToUpper = "SLOT" Then FrontFabPoints.Add(dvFrontFabs(i)("FabID"), GetAllRectanglePoints("FRONT", dvFrontFabs(i)("XPosition"), dvFrontFabs(i)("YPosition"), dvFrontFabs(i)("ZPosition"), dvFrontFabs(i)("DrillDepth"), dvFrontFabs(i)("Width"), dvFrontFabs(i)("Height")))
        Next
        For i = 0 To dvBottomFabs.Count - 1
            If dvBottomFabs(i)("Type").ToString.ToUpper = "DRILL" Then BottomFabPoints.Add(dvBottomFabs(i)("FabID"), GetAllCirclePoints("BOTTOM", dvBottomFabs(i)("XPosition"), dvBottomFabs(i)("YPosition"), dvBottomFabs(i)("ZPosition"), dvBottomFabs(i)("DrillDepth"), tool(2).DrillDia))
            If dvBottomFabs(i)("Type").ToString.ToUpper = "CIRCLE" Then BottomFabPoints.Add(dvBottomFabs(i)("FabID"), GetAllCirclePoints("BOTTOM", dvBottomFabs(i)("XPosition"), dvBottomFabs(i)("YPosition"), dvBottomFabs(i)("ZPosition"), dvBottomFabs(i)("DrillDepth"), dvBottomFabs(i)("C-Diameter")))
            If dvBottomFabs(i)("Type").ToString.ToUpper = "RECTANGLE" Or dvBottomFabs(i)("Type").ToString.ToUpper = "SLOT" Then BottomFabPoints.Add(dvBottomFabs(i)("FabID"), GetAllRectanglePoints("BOTTOM", dvBottomFabs(i)("XPosition"), dvBottomFabs(i)("YPosition"), dvBottomFabs(i)("ZPosition"), dvBottomFabs(i)("DrillDepth"), dvBottomFabs(i)("Width"), dvBottomFabs(i)("Height")))
        Next
        For i = 0 To dvBackFabs.Count - 1
            If dvBackFabs(i)("Type").ToString.ToUpper = "DRILL" Then BackFabPoints.Add(dvBackFabs(i)("FabID"), GetAllCirclePoints("BACK", dvBackFabs(i)("XPosition"), dvBackFabs(i)("YPosition"), dvBackFabs(i)("ZPosition"), dvBackFabs(i)("DrillDepth"), tool(4).DrillDia))
            If dvBackFabs(i)("Type").ToString.ToUpper = "CIRCLE" Then BackFabPoints.Add(dvBackFabs(i)("FabID"), GetAllCirclePoints("BACK", dvBackFabs(i)("XPosition"), dvBackFabs(i)("YPosition"), dvBackFabs(i)("ZPosition"), dvBackFabs(i)("DrillDepth"), dvBackFabs(i)("C-Diameter")))
            If dvBackFabs(i)("Type").ToString.ToUpper = "RECTANGLE" Or dvBackFabs(i)("Type").ToString.ToUpper = "SLOT" Then BackFabPoints.Add(dvBackFabs(i)("FabID"), GetAllRectanglePoints("BACK", dvBackFabs(i)("XPosition"), dvBackFabs(i)("YPosition"), dvBackFabs(i)("ZPosition"), dvBackFabs(i)("DrillDepth"), dvBackFabs(i)("Width"), dvBackFabs(i)("Height")))
        Next
        ' Only the row on the second face of a pair is flagged; the feature it collided with keeps
        ' its current value. Flags are only ever set to True here and never cleared, so a True
        ' left on a row before the call stays.
        For i = 0 To dvTopFabs.Count - 1
            For j = 0 To TopFabPoints(dvTopFabs(i)("FabID")).Count - 1
                For k = 0 To dvFrontFabs.Count - 1
                    For l = 0 To FrontFabPoints(dvFrontFabs(k)("FabID")).Count - 1
                        Ydiff = Math.Sqrt((Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).X - FrontFabPoints(dvFrontFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Y - FrontFabPoints(dvFrontFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Z - FrontFabPoints(dvFrontFabs(k)("FabID"))(l).Z), 2)))
                        ' A distance of exactly 0.25 does not count as a collision, as in the
                        ' other pairs.
                        If Ydiff < 0.25 Then
                            dvFrontFabs(k)("HasCollision") = True
                            ' One close point is enough, so the rest of this feature's points are
                            ' skipped for the current top point; later top points still rescan it.
                            Exit For
                        End If
                    Next
                    If dvFrontFabs(k)("HasCollision") = True Then Continue For
                Next
                ' The same test against bottom features, flagging the bottom row.
                For k = 0 To dvBottomFabs.Count - 1
                    For l = 0 To (BottomFabPoints(dvBottomFabs(k)("FabID")).Count - 1)
                        Ydiff = Math.Sqrt((Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).X - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Y - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Z - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).Z), 2)))
                        If Ydiff < 0.25 Then
                            dvBottomFabs(k)("HasCollision") = True
                            Exit For
                        End If
                    Next
                    If dvBottomFabs(k)("HasCollision") = True Then Continue For
                Next
                ' The same test against back features, flagging the back row.
                For k = 0 To dvBackFabs.Count - 1
                    For l = 0 To (BackFabPoints(dvBackFabs(k)("FabID")).Count - 1)
                        Ydiff = Math.Sqrt((Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).X - BackFabPoints(dvBackFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Y - BackFabPoints(dvBackFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((TopFabPoints(dvTopFabs(i)("FabID"))(j).Z - BackFabPoints(dvBackFabs(k)("FabID"))(l).Z), 2)))
                        If Ydiff < 0.25 Then
                            dvBackFabs(k)("HasCollision") = True
                            Exit For
                        End If
                    Next
                    If dvBackFabs(k)("HasCollision") = True Then Continue For
                Next
            Next
        Next
        ' Front features are checked against bottom and back only, since the top pairs were
        ' handled above, so each pair of faces is compared once.
        For i = 0 To dvFrontFabs.Count - 1
            For j = 0 To (FrontFabPoints(dvFrontFabs(i)("FabID")).Count - 1)
                For k = 0 To dvBottomFabs.Count - 1
                    For l = 0 To BottomFabPoints(dvBottomFabs(k)("FabID")).Count - 1
                        Ydiff = Math.Sqrt((Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).X - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).Y - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).Z - BottomFabPoints(dvBottomFabs(k)("FabID"))(l).Z), 2)))
                        If Ydiff < 0.25 Then
                            dvBottomFabs(k)("HasCollision") = True
                            Exit For
                        End If
                    Next
                    If dvBottomFabs(k)("HasCollision") = True Then Continue For
                Next
                For k = 0 To dvBackFabs.Count - 1
                    For l = 0 To BackFabPoints(dvBackFabs(k)("FabID")).Count - 1
                        Ydiff = Math.Sqrt((Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).X - BackFabPoints(dvBackFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).Y - BackFabPoints(dvBackFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((FrontFabPoints(dvFrontFabs(i)("FabID"))(j).Z - BackFabPoints(dvBackFabs(k)("FabID"))(l).Z), 2)))
                        If Ydiff < 0.25 Then
                            dvBackFabs(k)("HasCollision") = True
                            Exit For
                        End If
                    Next
                    If dvBackFabs(k)("HasCollision") = True Then Continue For
                Next
            Next
        Next
        ' The last pair is bottom against back, flagging back rows.
        For i = 0 To dvBottomFabs.Count - 1
            For j = 0 To (BottomFabPoints(dvBottomFabs(i)("FabID")).Count - 1)
                For k = 0 To dvBackFabs.Count - 1
                    For l = 0 To BackFabPoints(dvBackFabs(k)("FabID")).Count - 1
                        Ydiff = Math.Sqrt((Math.Pow((BottomFabPoints(dvBottomFabs(i)("FabID"))(j).X - BackFabPoints(dvBackFabs(k)("FabID"))(l).X), 2)) + (Math.Pow((BottomFabPoints(dvBottomFabs(i)("FabID"))(j).Y - BackFabPoints(dvBackFabs(k)("FabID"))(l).Y), 2)) + (Math.Pow((BottomFabPoints(dvBottomFabs(i)("FabID"))(j).Z - BackFabPoints(dvBackFabs(k)("FabID"))(l).Z), 2)))
                        If Ydiff < 0.25 Then
                            dvBackFabs(k)("HasCollision") = True
                            Exit For
                        End If
                    Next
                    If dvBackFabs(k)("HasCollision") = True Then Continue For
                Next
            Next
        Next
        ' Exit Sub keeps the normal path from falling into the handler.
        Exit Sub
' Any error ends the whole check, and flags already set stay set.
ErrHandler:         Call SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Samples a round hole as points on its wall: a ring of points around the circle, repeated at
    ''' each depth step along the drilling axis. TOP and BOTTOM holes run along Z with the circle in
    ''' the XY plane, while FRONT and BACK holes run along X with the circle in the YZ plane. Any
    ''' other Location returns an empty list.
    ''' </summary>
    Public Function GetAllCirclePoints(Location As String, X1 As Double, Y1 As Double, Z1 As Double, Depth As Double, Diameter As Double) As List(Of Point3D)
        On Error GoTo ErrHandler

        Dim Increment As Double
        Dim Radius As Double = Diameter / 2
        Dim HoleCenter As Point3D
        Dim Circle = New List(Of Point3D)
        Dim RadCounter As Double
        Dim FrontZMin As Integer
        Dim FrontZMax As Integer
        Dim BottomYMin As Integer
        Dim BottomYMax As Integer

        ' 36 degrees in radians (about 0.628), so a full turn has ten steps. The loop runs while
        ' the counter is at most 2π. The angle 2π repeats the point at 0, and it appears only when
        ' the summed steps round to a value at or below 2π.
        Increment = (36 / 360 * Math.PI * 2)
        RadCounter = 0
        If Location = "TOP" Then
            ' Depth bounds are stored in Integers as counts of 0.05-unit steps, so the Double
            ' products are rounded on assignment. Example: Z1 = 0.75, Depth = 0.5 and a
            ' PreDrillOffset of 0.1 give 5 to 17, which is 13 layers from Z 0.25 to 0.85.
            FrontZMin = ((Z1 - Depth) * 20)
            FrontZMax = ((Z1 + PreDrillOffset) * 20)
        End If
        If Location = "BOTTOM" Then
            ' The bottom hole starts PreDrillOffset below Z1 and ends at Z1 + Depth.
            FrontZMin = ((Z1 - PreDrillOffset) * 20)
            FrontZMax = ((Z1 + Depth) * 20)
        End If
        If Location = "FRONT" Then
            ' Front and back holes bound X instead, with the same 0.05 step. Front runs from X1 -
            ' Depth up to X1 + PreDrillOffset, and back is mirrored, from X1 - PreDrillOffset up
            ' to X1 + Depth.
            BottomYMin = ((X1 - Depth) * 20)
            BottomYMax = ((X1 + PreDrillOffset) * 20)
        End If
        If Location = "BACK" Then
            BottomYMin = ((X1 - PreDrillOffset) * 20)
            BottomYMax = ((X1 + Depth) * 20)
        End If

        If Location = "TOP" Or Location = "BOTTOM" Then
            Do Until RadCounter > (Math.PI * 2)
                ' Wall coordinates are rounded to two decimals, while depth values are multiples
                ' of 0.05 only up to floating-point error.
                HoleCenter.Y = Math.Round(Y1 + Radius * Math.Sin(RadCounter), 2)
                HoleCenter.X = Math.Round(X1 + Radius * Math.Cos(RadCounter), 2)
                ' The counter advances before the depth loop, but the coordinates for this angle
                ' are already fixed.
                RadCounter += Increment
                For i = FrontZMin To FrontZMax
                    HoleCenter.Z = (i / 20)
                    ' Point3D is a structure, so Add stores a copy, and reusing HoleCenter for the
                    ' next layer doesn't change earlier entries.
                    Circle.Add(HoleCenter)
                Next
            Loop
        ElseIf Location = "FRONT" Or Location = "BACK" Then
            ' Same sampling, with the circle drawn in Y and Z and the depth steps along X.
            Do Until RadCounter > (Math.PI * 2)
                HoleCenter.Y = Math.Round(Y1 + Radius * Math.Sin(RadCounter), 2)
                HoleCenter.Z = Math.Round(Z1 + Radius * Math.Cos(RadCounter), 2)
                RadCounter += Increment
                For i = BottomYMin To BottomYMax
                    HoleCenter.X = (i / 20)
                    Circle.Add(HoleCenter)
                Next
            Loop
        End If
        Return Circle
' On error the message is shown and the function returns Nothing instead of a list.
ErrHandler:         Call SafelyDisplayError(Err.Description, "")
    End Function


End Module
