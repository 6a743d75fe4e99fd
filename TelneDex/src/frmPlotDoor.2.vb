' Plots a door's fabrication points on a chart, one point series per location, and trims a grid to
' its location, type, X, Y and tool columns. Both button handlers read the door's patterns through
' a join keyed on sDoorGUID. They give the chosen patterns numbers from 1, set every other pattern
' in the tables to 99, and close the form. sDoorGUID and dvCutlist must be set before the
' second-side handler runs, because it reads the door's StartPoint from the first cutlist row.
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class frmPlotDoor
    Public CutlistID As Integer = -1
    Public sDoorGUID As String = ""
    ''' <summary>
    ''' Starts as Nothing; the second-side handler reads StartPoint from its first row, so it needs
    ''' at least one row before that button is used.
    ''' </summary>
    Dim dvCutlist As DataView = Nothing
    Dim LockColor, HingeColor As Color
    Dim iMaxPattern As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached after InitializeComponent because the button controls exist only
        ' once it has run.
        AddHandler Load, AddressOf frmPlotDoor_Load
        AddHandler btnSecondSide1.Click, AddressOf btnSecondSide1_Click
        AddHandler btnSecondSide2.Click, AddressOf btnSecondSide2_Click
        AddHandler btnMainSide1.Click, AddressOf btnMainSide1_Click
        AddHandler btnMainSide2.Click, AddressOf btnMainSide2_Click
    End Sub

    Private Sub AddPoints(ByVal ChartX As DataVisualization.Charting.Chart, ByVal PointColor As Color, _
                          ByVal dvFabData As DataView, ByVal Location As String, ByVal SeriesName As String)
        ' Marker size in pixels: 15 by default, 10 while the tlpMainSide2 panel is visible.
        Dim THKNESS As Integer = 15
        Dim sPoint As DataVisualization.Charting.Series
        Dim PointSize As Integer
        Dim i As Integer
        Dim MarkerType As DataVisualization.Charting.MarkerStyle
        Dim xVal As Double = 0
        Dim yVal As Double = 0

        If tlpMainSide2.Visible = True Then THKNESS = 10
        PointSize = 1
        ' A location other than the four below keeps this default, the enum's zero value,
        ' MarkerStyle.None.
        MarkerType = Nothing
        Select Case Location
            Case "TOP"
                MarkerType = DataVisualization.Charting.MarkerStyle.Triangle
            Case "FRONT"
                ' While mFX is -1, FRONT points are skipped and no series is added.
                If mFX = -1 Then Exit Sub
                MarkerType = DataVisualization.Charting.MarkerStyle.Circle
            Case "BOTTOM"
                MarkerType = DataVisualization.Charting.MarkerStyle.Cross
            Case "BACK"
                MarkerType = DataVisualization.Charting.MarkerStyle.Square
        End Select
        'PLACE POINTS
        sPoint = New DataVisualization.Charting.Series
        sPoint.ChartType = DataVisualization.Charting.SeriesChartType.Point
        sPoint.Color = PointColor
        sPoint.MarkerColor = PointColor
        sPoint.MarkerSize = THKNESS
        sPoint.MarkerStyle = MarkerType
        sPoint.MarkerBorderColor = Color.Black
        sPoint.MarkerBorderWidth = PointSize
        sPoint.Name = SeriesName
        ' The filter stays on the caller's DataView after return, so it shows only this location's
        ' rows until RowFilter is reset.
        dvFabData.RowFilter = "FabLocation = '" & Location & "'"
        For i = 0 To dvFabData.Count - 1
            ' Coordinates are negated, so X 12.5, Y 3 plots at (-12.5, -3); Val turns a
            ' non-numeric or empty value into 0.
            xVal = -1 * Val(dvFabData(i).Item("XLocation"))
            yVal = -1 * Val(dvFabData(i).Item("YLocation"))
            ' A zero coordinate becomes -0.005, so X 0, Y 4 plots at (-0.005, -4) rather than
            ' exactly on an axis.
            If xVal = 0 Then xVal = -0.005
            If yVal = 0 Then yVal = -0.005
            sPoint.Points.AddXY(xVal, yVal)
        Next
        ' The series is added only when the filter matched at least one row, so an empty location
        ' leaves no entry in the chart.
        If sPoint.Points.Count > 0 Then ChartX.Series.Add(sPoint)
        ' Pumps pending window messages so the chart can repaint between successive calls.
        My.Application.DoEvents()
    End Sub

    Private Sub SetupGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            ' A grid with only one row is left as it is.
            If .Rows.Count > 1 Then
                'check for a grid with all zeros
                If Not .Cols.Contains("FabLocation") Then Exit Sub
                Dim i As Integer
                For i = 0 To .Cols.Count - 1
                    ' Hides every column except location, type, X, Y and tool; Tool keeps its own
                    ' caption because none is set below.
                    If .Cols(i).Name <> "FabLocation" And .Cols(i).Name <> "ActionDescriptor" And .Cols(i).Name <> "XLocation" And _
                        .Cols(i).Name <> "YLocation" And .Cols(i).Name <> "Tool" Then .Cols(i).Visible = False
                Next
                .Cols("FabLocation").Caption = "Location"
                .Cols("ActionDescriptor").Caption = "Type"
                .Cols("XLocation").Caption = "X"
                .Cols("YLocation").Caption = "Y"
                ' Only FabLocation's presence is checked above, so ActionDescriptor, XLocation and
                ' YLocation are expected to exist as well.
                .Cols("FabLocation").Move(0)
                .Cols("ActionDescriptor").Move(1)
                .AutoSizeCols()
            End If
        End With
    End Sub

    Private Sub btnMainSide_Click(sender As Object, e As EventArgs)
        Dim dvPatterns As DataView
        Dim i As Integer
        Dim DontUpdatePatterns As String = ""

        'GET PATTERNS FOR THIS DOOR
        dvPatterns = modDbsUtils.GetDataView("SELECT Patterns.PatternNumber, Patterns.PKey, Cutlist.DoorSide " & _
                                             "FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey " & _
                                             "INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & _
                                             Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)
        DontUpdatePatterns = ""
        ' Patterns are numbered 1, 2, 3 in the order the query returns them, since no sort is
        ' applied, and their PKeys form the keep list; keys 7 and 9 give (7,9).
        For i = 0 To dvPatterns.Count - 1
            'SAVE PATTERN PLACEMENT
            modDbsUtils.ExecuteSQL("UPDATE Patterns SET PatternNumber = " & CStr(i + 1) & " WHERE PKey = " & dvPatterns(i).Item("PKey"), DataDB)
            modDbsUtils.ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & CStr(i + 1) & " WHERE PatternID = " & dvPatterns(i).Item("PKey"), DataDB)
            If i = 0 Then
                DontUpdatePatterns = "(" & dvPatterns(i).Item("PKey")
            Else
                DontUpdatePatterns = DontUpdatePatterns & "," & dvPatterns(i).Item("PKey")
            End If
        Next
        ' With no patterns for the door, the list becomes a subquery that returns no rows, which
        ' keeps the NOT IN clause valid and matching every pattern.
        If DontUpdatePatterns = "" Then DontUpdatePatterns = "(SELECT PKey FROM Patterns WHERE PKey IS NULL"
        DontUpdatePatterns = DontUpdatePatterns & ")"
        'CLEAR OUT REMAINING PATTERNS
        modDbsUtils.ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & DontUpdatePatterns, DataDB)
        ' The same keep list drives both tables, so a pattern and its details get the same number.
        ' The filter is not limited to this door, so patterns of other doors are also set to 99.
        modDbsUtils.ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & DontUpdatePatterns, DataDB)

        Me.Close()
    End Sub

    Private Sub btnSecondSide_Click(sender As Object, e As EventArgs)
        Dim dvPatterns As DataView
        Dim DontUpdatePatterns As String
        Dim ii As Integer
        Dim sMsg As String

        'GET PATTERNS FOR THIS DOOR
        dvPatterns = modDbsUtils.GetDataView("SELECT Patterns.PatternNumber, Patterns.PKey, Cutlist.DoorSide " & _
                                             "FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey " & _
                                             "INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & _
                                             Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)
        ' Only the first cutlist row's StartPoint is checked; any value other than LOCK or HINGE
        ' changes nothing and leaves the form open.
        If dvCutlist(0).Item("StartPoint") = "LOCK" Then
            sMsg = "ARE YOU SURE YOU WOULD LIKE TO FAB THE HINGE SIDE FIRST?"
            If CALTENIX.OptYesNo(sMsg, False) Then
                ' Once confirmed, StartPoint is flipped on every cutlist row of the door before
                ' the patterns are renumbered.
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'HINGE' WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB)
                'REORDER THE PATTERNS
                DontUpdatePatterns = "" : ii = -1
                ' DataView.Find searches the sort key, so sorting by DoorSide lets a side name
                ' return its row index; a HINGE row and a LOCK row are both expected.
                dvPatterns.Sort = "DoorSide"
                ii = dvPatterns.Find("HINGE")
                'SWAP FIRST AND LOCK SIDE PATTERNS
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 1 WHERE PKey = " & dvPatterns(ii).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 1 WHERE PatternID = " & dvPatterns(ii).Item("PKey"), DataDB)
                ' The keep list holds just the two swapped keys, so hinge 12 and lock 15 give
                ' (12,15), and any third pattern of this door becomes 99.
                DontUpdatePatterns = "(" & dvPatterns(ii).Item("PKey") & ","
                ii = dvPatterns.Find("LOCK")
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 2 WHERE PKey = " & dvPatterns(ii).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 2 WHERE PatternID = " & dvPatterns(ii).Item("PKey"), DataDB)
                DontUpdatePatterns = DontUpdatePatterns & dvPatterns(ii).Item("PKey") & ")"
                'CLEAR OUT REMAINING PATTERNS
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & DontUpdatePatterns, DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & DontUpdatePatterns, DataDB)
                ' Declining the prompt leaves the database untouched and the form open.
                Me.Close()
            End If
        ElseIf dvCutlist(0).Item("StartPoint") = "HINGE" Then
            sMsg = "ARE YOU SURE YOU WOULD LIKE TO FAB THE LOCK SIDE FIRST?"
            ' Mirrors the branch above: the LOCK pattern becomes 1, HINGE becomes 2, and all
            ' others become 99.
            If CALTENIX.OptYesNo(sMsg, False) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'LOCK' WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB)
                'REORDER THE PATTERNS
                DontUpdatePatterns = "" : ii = -1
                dvPatterns.Sort = "DoorSide"
                ii = dvPatterns.Find("LOCK")
                'SWAP FIRST AND HINGE SIDE PATTERNS
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 1 WHERE PKey = " & dvPatterns(ii).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 1 WHERE PatternID = " & dvPatterns(ii).Item("PKey"), DataDB)
                DontUpdatePatterns = "(" & dvPatterns(ii).Item("PKey") & ","
                ii = dvPatterns.Find("HINGE")
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 2 WHERE PKey = " & dvPatterns(ii).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 2 WHERE PatternID = " & dvPatterns(ii).Item("PKey"), DataDB)
                DontUpdatePatterns = DontUpdatePatterns & dvPatterns(ii).Item("PKey") & ")"
                'CLEAR OUT REMAINING PATTERNS
                ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & DontUpdatePatterns, DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & DontUpdatePatterns, DataDB)
                Me.Close()
            End If
        End If
    End Sub

End Class
