' Computes an axis-aligned bounding box (min and max in X, Y and Z) for one machining operation
' row and appends it as a new row to a DataView, creating that view when none is passed. The row's
' Location picks the face, and with it the depth axis, the depth direction and which tool entry (1
' to 4) supplies the diameters. Its TYPE then sizes the two lateral axes. The module-level tool
' array and PreDrillOffset must be filled before calling. Passing the returned view back in on
' later calls collects one box per operation.
Partial Module modFabFunctions



    ''' <summary>
    ''' Returns dvExtremes with one added row. If Location or TYPE matches no case, the columns that
    ''' no branch assigns keep their column defaults.
    ''' </summary>
    Function GetExtremePoints(ByVal drv As DataRowView, Optional ByVal dvExtremes As DataView = Nothing) As DataView
        ' Any failure jumps to ErrHandler. Causes include a missing column, a non-numeric value in
        ' arithmetic, or Max on an empty pattern list.
        On Error GoTo ErrHandler

        ' A fresh six-column view is built only when the caller passes none, so each call without
        ' a view yields a view holding a single box.
        If dvExtremes Is Nothing Then
            dvExtremes = modDbsUtils.CreateDataView("MinX, MaxX, MinY, MaxY, MinZ, MaxZ", "D,D,D,D,D,D")
        End If
        ' AddNew opens a pending row that EndEdit commits below, so a normal exit adds exactly one
        ' row.
        Dim drvExtreme As DataRowView = dvExtremes.AddNew
        Dim dist As Single

        ' Location is upper-cased before matching, so "top" and "Top" both hit TOP. TYPE below is
        ' compared as stored, without upper-casing.
        Select Case drv("Location").ToString.ToUpper
            Case "TOP"
                ' TOP faces downward in Z: depth runs from ZPosition down by DrillDepth and up by
                ' PreDrillOffset. Example: ZPosition 18, DrillDepth 10, PreDrillOffset 2 gives
                ' MinZ 8 and MaxZ 20.
                drvExtreme("MinZ") = drv("ZPosition") - drv("DrillDepth")
                drvExtreme("MaxZ") = drv("ZPosition") + PreDrillOffset
                Select Case drv("TYPE")
                    Case "DRILL"
                        ' Square footprint of tool(1)'s DrillDia centred on the hole. Example:
                        ' XPosition 100, DrillDia 8 gives MinX 96 and MaxX 104.
                        drvExtreme("MinX") = drv("XPosition") - tool(1).DrillDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + tool(1).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(1).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(1).DrillDia / 2
                    Case "CIRCLE"
                        ' Circles are sized by the row's own C-Diameter, not by the tool.
                        drvExtreme("MinX") = drv("XPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxX") = drv("XPosition") + drv("C-Diameter") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("C-Diameter") / 2
                    Case "RECTANGLE", "SLOT"
                        ' On TOP and BOTTOM, Height spans X and Width spans Y.
                        drvExtreme("MinX") = drv("XPosition") - drv("Height") / 2
                        drvExtreme("MaxX") = drv("XPosition") + drv("Height") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("Width") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("Width") / 2
                    Case "CTSK"
                        ' Depth is StepLen plus half of (DrillDepth minus DrillDia), divided by
                        ' the tangent of the scaled half of CSAngle. Division runs left to right.
                        ' Example: StepLen 5, DrillDepth 10, DrillDia 4, and a half-angle whose
                        ' tangent is 1 give 5 + 3 = 8.
                        dist = (tool(1).StepLen + (Val(drv("DrillDepth")) - tool(1).DrillDia) / 2! / Math.Tan(tool(1).CSAngle / 2.0! * 0.017453277777777776))
                        ' Overwrites the MinZ set above with the CTSK depth. MaxZ is rewritten to
                        ' the same value as before.
                        drvExtreme("MinZ") = drv("ZPosition") - dist
                        drvExtreme("MaxZ") = drv("ZPosition") + PreDrillOffset
                        ' The footprint uses StepDia rather than DrillDia.
                        drvExtreme("MinX") = drv("XPosition") - tool(1).StepDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + tool(1).StepDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(1).StepDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(1).StepDia / 2
                    Case "PATTERN"
                        ' Every "ý" is removed and the text is split on "|". Even-indexed entries
                        ' become X offsets and odd-indexed entries Y offsets. Val turns
                        ' non-numeric text into 0. Example: "0|0|32|64" gives X offsets 0 and 32
                        ' and Y offsets 0 and 64.
                        Dim ArrPatternData() As String = drv("PatternData").ToString.Replace("ý", "").Split("|")
                        Dim arrLabel As New ArrayList
                        Dim arrYArr As New ArrayList

                        Dim j As Integer
                        For j = 0 To ArrPatternData.Count - 1
                            If j Mod 2 = 0 Then
                                arrLabel.Add(Val(ArrPatternData(j)))
                            Else
                                arrYArr.Add(Val(ArrPatternData(j)))
                            End If
                        Next
                        ' Only the largest offsets count: the box grows toward +X and toward -Y
                        ' from the first hole. With the example and DrillDia 8, X spans
                        ' XPosition-4 to XPosition+36 and Y spans YPosition-68 to YPosition+4. A
                        ' single entry leaves the Y list empty, so Max throws and the handler
                        ' runs.
                        drvExtreme("MinX") = drv("XPosition") - tool(1).DrillDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + arrLabel.ToArray.Max + tool(1).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - arrYArr.ToArray.Max - tool(1).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(1).DrillDia / 2
                End Select
            Case "BOTTOM"
                ' BOTTOM mirrors TOP: depth runs upward from ZPosition, and PreDrillOffset lies
                ' below it.
                drvExtreme("MinZ") = drv("ZPosition") - PreDrillOffset
                drvExtreme("MaxZ") = drv("ZPosition") + drv("DrillDepth")
                Select Case drv("TYPE")
                    Case "DRILL"
                        ' Bottom operations take their diameters from tool(2).
                        drvExtreme("MinX") = drv("XPosition") - tool(2).DrillDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + tool(2).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(2).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(2).DrillDia / 2
                    Case "CIRCLE"
                        drvExtreme("MinX") = drv("XPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxX") = drv("XPosition") + drv("C-Diameter") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("C-Diameter") / 2
                    Case "RECTANGLE", "SLOT"
                        drvExtreme("MinX") = drv("XPosition") - drv("Height") / 2
                        drvExtreme("MaxX") = drv("XPosition") + drv("Height") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("Width") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("Width") / 2
                    Case "CTSK"
                        ' Same depth formula as TOP, using tool(2). Here it extends MaxZ upward
                        ' instead of lowering MinZ.
                        dist = (tool(2).StepLen + (Val(drv("DrillDepth")) - tool(2).DrillDia) / 2! / Math.Tan(tool(2).CSAngle / 2.0! * 0.017453277777777776))
                        drvExtreme("MinZ") = drv("ZPosition") - PreDrillOffset
                        drvExtreme("MaxZ") = drv("ZPosition") + dist
                        drvExtreme("MinX") = drv("XPosition") - tool(2).StepDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + tool(2).StepDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(2).StepDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(2).StepDia / 2
                    Case "PATTERN"
                        ' Parsed as on TOP, with even entries along X and odd entries along Y.
                        Dim ArrPatternData() As String = drv("PatternData").ToString.Replace("ý", "").Split("|")
                        Dim arrLabel As New ArrayList
                        Dim arrYArr As New ArrayList

                        Dim j As Integer
                        For j = 0 To ArrPatternData.Count - 1
                            If j Mod 2 = 0 Then
                                arrLabel.Add(Val(ArrPatternData(j)))
                            Else
                                arrYArr.Add(Val(ArrPatternData(j)))
                            End If
                        Next
                        drvExtreme("MinX") = drv("XPosition") - tool(2).DrillDia / 2
                        drvExtreme("MaxX") = drv("XPosition") + arrLabel.ToArray.Max + tool(2).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - arrYArr.ToArray.Max - tool(2).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(2).DrillDia / 2
                End Select
            Case "FRONT"
                ' FRONT puts depth along X, going negative from XPosition, so the lateral axes
                ' become Z and Y and the diameters come from tool(3).
                drvExtreme("MinX") = drv("XPosition") - drv("DrillDepth")
                drvExtreme("MaxX") = drv("XPosition") + PreDrillOffset
                Select Case drv("TYPE")
                    Case "DRILL"
                        drvExtreme("MinZ") = drv("ZPosition") - tool(3).DrillDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + tool(3).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(3).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(3).DrillDia / 2
                    Case "CIRCLE"
                        drvExtreme("MinZ") = drv("ZPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + drv("C-Diameter") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("C-Diameter") / 2
                    Case "RECTANGLE", "SLOT"
                        ' On FRONT and BACK, Height spans Z instead of X.
                        drvExtreme("MinZ") = drv("ZPosition") - drv("Height") / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + drv("Height") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("Width") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("Width") / 2
                    Case "CTSK"
                        ' CTSK depth replaces MinX. MaxX keeps the PreDrillOffset margin.
                        dist = (tool(3).StepLen + (Val(drv("DrillDepth")) - tool(3).DrillDia) / 2! / Math.Tan(tool(3).CSAngle / 2.0! * 0.017453277777777776))
                        drvExtreme("MinX") = drv("XPosition") - dist
                        drvExtreme("MaxX") = drv("XPosition") + PreDrillOffset
                        drvExtreme("MinZ") = drv("ZPosition") - tool(3).StepDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + tool(3).StepDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(3).StepDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(3).StepDia / 2
                    Case "PATTERN"
                        ' Even entries extend Z upward and odd entries extend Y downward, using
                        ' tool(3)'s DrillDia as the margin.
                        Dim ArrPatternData() As String = drv("PatternData").ToString.Replace("ý", "").Split("|")
                        Dim arrLabel As New ArrayList
                        Dim arrZArr As New ArrayList

                        Dim j As Integer
                        For j = 0 To ArrPatternData.Count - 1
                            If j Mod 2 = 0 Then
                                arrLabel.Add(Val(ArrPatternData(j)))
                            Else
                                arrZArr.Add(Val(ArrPatternData(j)))
                            End If
                        Next
                        drvExtreme("MinZ") = drv("ZPosition") - tool(3).DrillDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + arrLabel.ToArray.Max + tool(3).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - arrZArr.ToArray.Max - tool(3).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(3).DrillDia / 2
                End Select

            Case "BACK"
                ' BACK mirrors FRONT: depth runs toward +X from XPosition, and PreDrillOffset lies
                ' on the -X side, with tool(4) supplying diameters.
                drvExtreme("MinX") = drv("XPosition") - PreDrillOffset
                drvExtreme("MaxX") = drv("XPosition") + drv("DrillDepth")
                Select Case drv("TYPE")
                    Case "DRILL"
                        drvExtreme("MinZ") = drv("ZPosition") - tool(4).DrillDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + tool(4).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(4).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(4).DrillDia / 2
                    Case "CIRCLE"
                        drvExtreme("MinZ") = drv("ZPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + drv("C-Diameter") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("C-Diameter") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("C-Diameter") / 2
                    Case "RECTANGLE", "SLOT"
                        drvExtreme("MinZ") = drv("ZPosition") - drv("Height") / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + drv("Height") / 2
                        drvExtreme("MinY") = drv("YPosition") - drv("Width") / 2
                        drvExtreme("MaxY") = drv("YPosition") + drv("Width") / 2
                    Case "CTSK"
                        ' The CTSK depth extends MaxX with tool(4)'s values. MinX keeps the
                        ' PreDrillOffset margin.
                        dist = (tool(4).StepLen + (Val(drv("DrillDepth")) - tool(4).DrillDia) / 2! / Math.Tan(tool(4).CSAngle / 2.0! * 0.017453277777777776))
                        drvExtreme("MinX") = drv("XPosition") - PreDrillOffset
                        drvExtreme("MaxX") = drv("XPosition") + dist
                        drvExtreme("MinZ") = drv("ZPosition") - tool(4).StepDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + tool(4).StepDia / 2
                        drvExtreme("MinY") = drv("YPosition") - tool(4).StepDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(4).StepDia / 2
                    Case "PATTERN"
                        ' Same parsing as FRONT, so the largest even offset widens MaxZ and the
                        ' largest odd offset lowers MinY.
                        Dim ArrPatternData() As String = drv("PatternData").ToString.Replace("ý", "").Split("|")
                        Dim arrLabel As New ArrayList
                        Dim arrZArr As New ArrayList

                        Dim j As Integer
                        For j = 0 To ArrPatternData.Count - 1
                            If j Mod 2 = 0 Then
                                arrLabel.Add(Val(ArrPatternData(j)))
                            Else
                                arrZArr.Add(Val(ArrPatternData(j)))
                            End If
                        Next
                        drvExtreme("MinZ") = drv("ZPosition") - tool(4).DrillDia / 2
                        drvExtreme("MaxZ") = drv("ZPosition") + arrLabel.ToArray.Max + tool(4).DrillDia / 2
                        drvExtreme("MinY") = drv("YPosition") - arrZArr.ToArray.Max - tool(4).DrillDia / 2
                        drvExtreme("MaxY") = drv("YPosition") + tool(4).DrillDia / 2
                End Select
        End Select
        ' Commits the pending row so it becomes visible in the view and its table.
        drvExtreme.EndEdit()
        ' Returns the same view object that was passed in or created, now holding the new row.
        GetExtremePoints = dvExtremes
        Exit Function

ErrHandler:
        ' Shows the error text. GetExtremePoints is never assigned on this path, so the caller
        ' receives Nothing.
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
        Resume Next
    End Function

End Module
