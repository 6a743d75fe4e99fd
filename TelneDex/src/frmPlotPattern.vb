' Plots the stored pattern of the FabData row whose key is in FabID, which must be set before the
' form loads. That row leads to its cutlist entry, and the cutlist name leads to the matching
' extrusion, whose size sets the vertical range. The pattern text is read as pairs of values and
' drawn negated. Both axes are then padded so they cover equal spans.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmPlotPattern

    Public FabID As Integer
    Private Sub frmPlotPattern_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Chart1.Series.Clear()
        Chart1.Titles.Add("PATTERN")
        Dim aPoints() As String
        Dim NewSeries As New System.Windows.Forms.DataVisualization.Charting.Series()
        NewSeries.ChartType = SeriesChartType.Line
        Dim rs As DataView
        Dim dvCutlist As DataView
        Dim dvExtrusion As DataView

        rs = GetDataView("SELECT * FROM FabData WHERE PKey = " & FabID, DataDB, "", True)
        ' Item(0) takes the first FabData row; its CutlistID picks the cutlist entry, whose Name
        ' is matched against Part_Name with single quotes doubled.
        dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & rs.Item(0)("CutlistID"), DataDB, "", True)
        dvExtrusion = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & dvCutlist.Item(0)("Name").ToString().Replace("'", "''") & "'", DataDB, "", True)
        Dim PData As String = rs(0)("PatternData").ToString()
        PData = PData.Replace("ý", "")
        aPoints = PData.Split("|")

        'TRANSFER THE PATTERN DATA INTO THE CHART

        Dim Yvals As New List(Of Double)
        Dim XVals As New List(Of Double)

        ' Even positions hold Y and odd positions hold X, and each pair is plotted negated: "2|3|"
        ' plots (-3, -2), stores Y 2 and X 3, and skips the trailing empty entry.
        For c = 0 To aPoints.Count - 1

            If aPoints(c) <> "" Then
                If c Mod 2 = 0 Then
                    NewSeries.Points.AddXY(-1 * aPoints(c + 1), -1 * aPoints(c))
                    Yvals.Add(CDbl(aPoints(c)))
                Else
                    XVals.Add(CDbl(aPoints(c)))
                End If
            End If
        Next
        Chart1.Series.Add(NewSeries)
        Chart1.Series(0).BorderWidth = 10

        'SET THE VERTICAL RANGE
        Dim dRange As Double

        If dvExtrusion.Count > 0 Then
            ' TOP and BOTTOM locations take their range from depth; every other location uses
            ' height.
            If rs(0)("FabLocation") = "TOP" Or rs(0)("FabLocation") = "BOTTOM" Then
                dRange = dvExtrusion(0)("DEPTH")
            Else
                dRange = CDbl(dvExtrusion(0)("HEIGHT"))
            End If
        Else
            ' Cutlist sizes are used only when both are nonzero; otherwise dRange stays 0 and the
            ' defaults below apply.
            If NullCheckNum(dvCutlist(0)("PartDepth"), 0) <> 0 And NullCheckNum(dvCutlist(0)("PartHeight"), 0) <> 0 Then
                If rs(0)("FabLocation") = "TOP" Or rs(0)("FabLocation") = "BOTTOM" Then
                    dRange = dvCutlist(0)("PartDepth")
                Else
                    dRange = dvCutlist(0)("PartHeight")
                End If
            End If
        End If

        ' With no size found, TOP or BOTTOM gets 5 under RV.v1400 and 10 otherwise, and every
        ' other location gets 6.
        If dRange = 0 Then
            If rs(0)("FabLocation") = "TOP" Or rs(0)("FabLocation") = "BOTTOM" Then
                If RhinoVersion = RV.v1400 Then
                    dRange = 5
                Else
                    dRange = 10
                End If
            Else
                dRange = 6
            End If
        End If

        ' Because the points are negated, Y runs from 0.5 below -dRange up to 0.5.
        Chart1.ChartAreas(0).AxisY.Minimum = -1 * (dRange + 0.5)
        Chart1.ChartAreas(0).AxisY.Maximum = 0.5


        'SET THE HORIZONTAL RANGE
        Chart1.ChartAreas(0).AxisX.Minimum = -1 * (XVals.Max + 0.5)
        Chart1.ChartAreas(0).AxisX.Maximum = -1 * (XVals.Min - 0.5)

        Dim dWidth As Double = Chart1.ChartAreas(0).AxisX.Maximum - Chart1.ChartAreas(0).AxisX.Minimum
        Dim dHeight As Double = Chart1.ChartAreas(0).AxisY.Maximum - Chart1.ChartAreas(0).AxisY.Minimum

        ' The shorter span is widened by half the difference on each side. For example, an X span
        ' of 4 and a Y span of 7 add 1.5 to each end of X.
        If dWidth > dHeight Then
            Dim dTweak As Double = dWidth - dHeight
            Chart1.ChartAreas(0).AxisY.Maximum = Chart1.ChartAreas(0).AxisY.Maximum + (dTweak / 2)
            Chart1.ChartAreas(0).AxisY.Minimum = Chart1.ChartAreas(0).AxisY.Minimum - (dTweak / 2)
        Else
            Dim dTweak As Double = dHeight - dWidth
            Chart1.ChartAreas(0).AxisX.Maximum = Chart1.ChartAreas(0).AxisX.Maximum + (dTweak / 2)
            Chart1.ChartAreas(0).AxisX.Minimum = Chart1.ChartAreas(0).AxisX.Minimum - (dTweak / 2)
        End If

        CenterOnPrimaryScreen(Me)

    End Sub

End Class
