' Shows the fabrication points of one cutlist member, or of a door's lock and hinge members, both
' in grids and as markers on a chart of the member outline, and lets the operator choose which
' side is fabricated first. frmPlotDoor_Load reads CutlistID or sDoorGUID, which are set before
' the form loads. It fills the cutlist, extrusion and four fab-data views, mirrors the second
' side's coordinates, then passes the views to SetupGrid and to SetupChart, which calls AddPoints
' once per face. The side buttons renumber the door's Patterns, PatternDetails and Cutlist.Pattern
' rows so the chosen member comes first, set every other pattern to 99, and close the form.
' GetNewPatternNums and GetNextPattern compute that order by chaining patterns that share a face
' and tool; iMaxPattern, counted during load, bounds the chain.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmPlotDoor
    ''' <summary>
    ''' When not -1, the form shows only this cutlist member and sDoorGUID is not read; it must be
    ''' set before the form loads.
    ''' </summary>
    Public CutlistID As Integer = -1
    ''' <summary>
    ''' Door whose lock and hinge members are plotted when CutlistID is -1; the button handlers also
    ''' use it to select the door's patterns and cutlist rows, so it must be set for them to find
    ''' anything.
    ''' </summary>
    Public sDoorGUID As String = ""

    ''' <summary>
    ''' Cutlist rows behind the plot; its first row supplies Length, StartPoint, DoorSide and Name
    ''' to the charts, and supplies StartPoint to the side-switch handlers.
    ''' </summary>
    Private dvCutlist As DataView = Nothing

    ''' <summary>
    ''' Marker colour for lock-side points; load makes the side shown first blue and the other side
    ''' red.
    ''' </summary>
    Private LockColor As Color
    Private HingeColor As Color

    ''' <summary>
    ''' Number of fab data views still non-empty after load, from 1 to 4. GetNewPatternNums calls
    ''' GetNextPattern one time fewer than this, and at least once.
    ''' </summary>
    Private iMaxPattern As Integer = 0

    ''' <summary>
    ''' First lock and hinge member of the door, plotted on Chart1; in the single-member paths only
    ''' dvFabDataLock1 is set. Each view is also a grid's DataSource, so a RowFilter set while
    ''' charting shows in that grid until it is cleared.
    ''' </summary>
    Private dvFabDataLock1 As DataView = Nothing
    Private dvFabDataHinge1 As DataView = Nothing
    ''' <summary>
    ''' Second lock and hinge member, plotted on Chart2; load sets them to Nothing when they are
    ''' empty, which collapses the second row of the form.
    ''' </summary>
    Private dvFabDataLock2 As DataView = Nothing
    Private dvFabDataHinge2 As DataView = Nothing

    Private Sub frmPlotDoor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error below jumps to ErrHandle, which shows the message and leaves the form open
        ' with whatever was set up before the failure.
        On Error GoTo ErrHandle

        Dim drvPart As DataView = Nothing

        Me.Icon = My.Resources.TelneDexIcon

        ' Hinge default for paths below that pick no colours themselves.
        HingeColor = Color.Red

        If CutlistID <> -1 Then
            LockColor = Color.Blue
            HingeColor = Color.Red

            ' Single-member mode loads the cutlist row by key, its FabData rows, and the extrusion
            ' with the same Name, whose Depth is the width of the plot.
            dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)
            dvFabDataLock1 = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & CutlistID, DataDB, "", True)
            ' Quotes in Name are doubled before the value goes into the SQL literal, as in every
            ' query here that is built from text.
            drvPart = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dvCutlist.Item(0).Item("Name") & "", "'", "''") & "'", DataDB, "", True)

            fgMainSide1.DataSource = dvFabDataLock1
            SetupGrid(fgMainSide1)

            ' With one member there is no side to choose, so only the grid and the chart remain in
            ' use.
            btnMainSide1.Visible = False
        Else
            If sDoorGUID <> "" Then
                ' Loads the unfinished members (QTY_CUT below QTY) of this door in the current
                ' FabRun batch; the row count picks one of the three layouts below. Item(0) on the
                ' next line needs at least one row, otherwise control goes to ErrHandle.
                dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND (CUTLIST.QTY_CUT < CUTLIST.QTY) AND BATCH = '" & Replace(FabRun.Batch, "'", "''") & "'", DataDB, "", True)
                drvPart = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dvCutlist.Item(0).Item("Name") & "", "'", "''") & "'", DataDB, "", True)

                If dvCutlist.Count = 1 Then
                    ' Only one member is in this batch: the view is reloaded for the whole door
                    ' without the batch condition, its FabData is loaded through the join into one
                    ' grid, and the extrusion is read again from the new first row.
                    dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    dvFabDataLock1 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    drvPart = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & Replace(dvCutlist.Item(0).Item("Name") & "", "'", "''") & "'", DataDB, "", True)

                    fgMainSide1.DataSource = dvFabDataLock1
                    SetupGrid(fgMainSide1)

                ElseIf dvCutlist.Count > 1 Then
                    ' The row filter picks up to two members per side. A side with fewer members
                    ' keeps -1 in its unused slots, so the matching query below filters on PKey =
                    ' -1.
                    dvCutlist.RowFilter = "DoorSide = 'HINGE'"
                    Dim iHingeCutlistID As Integer() = {-1, -1}

                    If dvCutlist.Count > 0 Then
                        iHingeCutlistID(0) = CInt(dvCutlist.Item(0).Item("PKey"))
                    End If
                    If dvCutlist.Count > 1 Then
                        iHingeCutlistID(1) = CInt(dvCutlist.Item(1).Item("PKey"))
                    End If

                    dvCutlist.RowFilter = "DoorSide = 'LOCK'"
                    Dim iLockCutlistID As Integer() = {-1, -1}

                    If dvCutlist.Count > 0 Then
                        iLockCutlistID(0) = CInt(dvCutlist.Item(0).Item("PKey"))
                    End If
                    If dvCutlist.Count > 1 Then
                        iLockCutlistID(1) = CInt(dvCutlist.Item(1).Item("PKey"))
                    End If

                    ' The filter is cleared so that Item(0) below and the charts read the first
                    ' row of the whole view, not of the last side filtered.
                    dvCutlist.RowFilter = ""

                    ' Each view holds the FabData of one member, further limited by side and by
                    ' unfinished quantity; slot 0 of each side feeds the first chart and slot 1
                    ' feeds the second.
                    dvFabDataLock1 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE Cutlist.DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND Cutlist.DoorSide = 'LOCK' AND Cutlist.PKey = " & iLockCutlistID(0) & " AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    dvFabDataHinge1 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE Cutlist.DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND Cutlist.DoorSide = 'HINGE' AND Cutlist.PKey = " & iHingeCutlistID(0) & " AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    dvFabDataLock2 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE Cutlist.DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND Cutlist.DoorSide = 'LOCK' AND Cutlist.PKey = " & iLockCutlistID(1) & " AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    dvFabDataHinge2 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE Cutlist.DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND Cutlist.DoorSide = 'HINGE' AND Cutlist.PKey = " & iHingeCutlistID(1) & " AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)

                    fgSecondSide1.Visible = True
                    btnSecondSide1.Visible = True

                    ' StartPoint of the first cutlist row decides which side is shown first; any
                    ' value other than LOCK or HINGE leaves the grids without a DataSource and the
                    ' colours unset.
                    If dvCutlist.Item(0).Item("StartPoint") = "LOCK" Then
                        LockColor = Color.Blue
                        HingeColor = Color.Red

                        For i As Integer = 0 To dvFabDataHinge1.Count - 1
                            ' The other side is mirrored into the first side's frame: X becomes
                            ' Depth minus X and Y becomes Length minus Y, rounded to four places.
                            ' With Depth 2.5 and Length 84, a point at (0.75, 10) becomes (1.75,
                            ' 74). Length comes from the first cutlist row for every member, and
                            ' only the rows in the loaded view change; this form writes none of
                            ' them back.
                            dvFabDataHinge1.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataHinge1.Item(i).Item("XLocation"), 4)
                            dvFabDataHinge1.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataHinge1.Item(i).Item("YLocation"), 4)
                        Next

                        For i As Integer = 0 To dvFabDataHinge2.Count - 1
                            dvFabDataHinge2.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataHinge2.Item(i).Item("XLocation"), 4)
                            dvFabDataHinge2.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataHinge2.Item(i).Item("YLocation"), 4)
                        Next

                        ' The first side's views go to the Main grids and buttons and the mirrored
                        ' side goes to the Second grids, so pressing a Second button means
                        ' switching the start side.
                        fgMainSide1.DataSource = dvFabDataLock1
                        fgSecondSide1.DataSource = dvFabDataHinge1
                        btnMainSide1.Text = "LOCK SIDE FIRST"
                        btnSecondSide1.Text = "HINGE SIDE FIRST"

                        fgMainSide2.DataSource = dvFabDataLock2
                        fgSecondSide2.DataSource = dvFabDataHinge2
                        btnMainSide2.Text = "LOCK SIDE FIRST"
                        btnSecondSide2.Text = "HINGE SIDE FIRST"
                    ElseIf dvCutlist.Item(0).Item("StartPoint") = "HINGE" Then
                        ' Hinge is shown first: hinge points become blue, and the lock data is
                        ' mirrored instead.
                        LockColor = Color.Red
                        HingeColor = Color.Blue

                        For i As Integer = 0 To dvFabDataLock1.Count - 1
                            dvFabDataLock1.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataLock1.Item(i).Item("XLocation"), 4)
                            dvFabDataLock1.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataLock1.Item(i).Item("YLocation"), 4)
                        Next

                        For i As Integer = 0 To dvFabDataLock2.Count - 1
                            dvFabDataLock2.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataLock2.Item(i).Item("XLocation"), 4)
                            dvFabDataLock2.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataLock2.Item(i).Item("YLocation"), 4)
                        Next

                        fgMainSide1.DataSource = dvFabDataHinge1
                        fgSecondSide1.DataSource = dvFabDataLock1
                        btnSecondSide1.Text = "LOCK SIDE FIRST"
                        btnMainSide1.Text = "HINGE SIDE FIRST"

                        fgMainSide2.DataSource = dvFabDataHinge2
                        fgSecondSide2.DataSource = dvFabDataLock2
                        btnSecondSide2.Text = "LOCK SIDE FIRST"
                        btnMainSide2.Text = "HINGE SIDE FIRST"
                    End If

                    ' SetupGrid leaves a grid alone when its view is empty, so a missing second
                    ' member leaves that grid unformatted.
                    SetupGrid(fgMainSide1)
                    SetupGrid(fgSecondSide1)
                    SetupGrid(fgMainSide2)
                    SetupGrid(fgSecondSide2)
                Else
                    ' Loads lock and hinge FabData for the door by side only, without member keys,
                    ' and shows it as one pair of grids and one chart.
                    dvFabDataLock1 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND DoorSide = 'LOCK' AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)
                    dvFabDataHinge1 = GetDataView("SELECT * FROM FabData INNER JOIN Cutlist ON Cutlist.PKey = Fabdata.CutlistID WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "' AND DoorSide = 'HINGE' AND (CUTLIST.QTY_CUT < CUTLIST.QTY)", DataDB, "", True)

                    fgSecondSide1.Visible = True
                    btnSecondSide1.Visible = True

                    If dvCutlist.Item(0).Item("StartPoint") = "LOCK" Then
                        LockColor = Color.Blue
                        HingeColor = Color.Red

                        For i As Integer = 0 To dvFabDataHinge1.Count - 1
                            dvFabDataHinge1.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataHinge1.Item(i).Item("XLocation"), 4)
                            dvFabDataHinge1.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataHinge1.Item(i).Item("YLocation"), 4)
                        Next

                        fgMainSide1.DataSource = dvFabDataLock1
                        fgSecondSide1.DataSource = dvFabDataHinge1
                        btnMainSide1.Text = "LOCK SIDE FIRST"
                        btnSecondSide1.Text = "HINGE SIDE FIRST"
                    ElseIf dvCutlist.Item(0).Item("StartPoint") = "HINGE" Then
                        LockColor = Color.Red
                        HingeColor = Color.Blue

                        For i As Integer = 0 To dvFabDataLock1.Count - 1
                            dvFabDataLock1.Item(i).Item("XLocation") = Math.Round(drvPart.Item(0).Item("Depth") - dvFabDataLock1.Item(i).Item("XLocation"), 4)
                            dvFabDataLock1.Item(i).Item("YLocation") = Math.Round(dvCutlist.Item(0).Item("Length") - dvFabDataLock1.Item(i).Item("YLocation"), 4)
                        Next

                        fgMainSide1.DataSource = dvFabDataHinge1
                        fgSecondSide1.DataSource = dvFabDataLock1
                        btnSecondSide1.Text = "LOCK SIDE FIRST"
                        btnMainSide1.Text = "HINGE SIDE FIRST"
                    End If

                    SetupGrid(fgMainSide1)
                    SetupGrid(fgSecondSide1)
                End If
            Else
                ' Neither CutlistID nor sDoorGUID was set, so there is nothing to plot and the
                ' form closes.
                OPTMSG("NO CUTLIST INFORMATION PROVIDED", False)
                Me.Close()
                Exit Sub
            End If
        End If

        ' Existing series are removed so each chart holds only the outline and the series that
        ' AddPoints creates.
        Chart1.Series.Clear()
        Chart2.Series.Clear()

        ' Only the second pair is dropped when empty. A first-pair view counts toward iMaxPattern
        ' whenever it exists, even when it has no rows.
        If dvFabDataHinge2 IsNot Nothing AndAlso dvFabDataHinge2.Count = 0 Then dvFabDataHinge2 = Nothing
        If dvFabDataLock2 IsNot Nothing AndAlso dvFabDataLock2.Count = 0 Then dvFabDataLock2 = Nothing

        If dvFabDataLock1 IsNot Nothing Then
            ' Sorting by YLocation orders the grid rows along the member's length; AddPoints later
            ' filters the same views, and this sort stays in place.
            dvFabDataLock1.Sort = "YLocation"
            iMaxPattern += 1
        End If

        If dvFabDataHinge1 IsNot Nothing Then
            dvFabDataHinge1.Sort = "YLocation"
            iMaxPattern += 1
        End If

        If dvFabDataLock2 IsNot Nothing Then
            dvFabDataLock2.Sort = "YLocation"
            iMaxPattern += 1
        End If

        If dvFabDataHinge2 IsNot Nothing Then
            dvFabDataHinge2.Sort = "YLocation"
            iMaxPattern += 1
        End If

        ' With no second member, its grids and Chart2 are hidden, the second table row is
        ' collapsed, and Chart1 gets a fixed height of 450. This has to run before SetupChart,
        ' because AddPoints reads tlpMainSide2.Visible to size its markers.
        If dvFabDataLock2 Is Nothing And dvFabDataHinge2 Is Nothing Then
            tlpMainSide2.Visible = False
            tlpSecondSide2.Visible = False
            Chart2.Visible = False

            tlpMain.RowStyles(1).Height = 0
            Chart1.Anchor = AnchorStyles.Top
            Chart1.Height = 450
            Panel11.Height = 450
            Panel11.Anchor = AnchorStyles.Top
        Else
            ' Hinge and lock views are passed in that order to match SetupChart's parameters.
            SetupChart(Chart2, dvCutlist.Item(0), drvPart.Item(0), dvFabDataHinge2, dvFabDataLock2)
        End If

        SetupChart(Chart1, dvCutlist.Item(0), drvPart.Item(0), dvFabDataHinge1, dvFabDataLock1)

        ' A grid with fewer than 2 rows has only its header row. fgMainSide1 then hides the grid
        ' itself, while the other grids hide their layout panels.
        If fgMainSide1.Rows.Count < 2 Then fgMainSide1.Visible = False
        If fgSecondSide1.Rows.Count < 2 Then tlpSecondSide1.Visible = False
        If fgSecondSide2.Rows.Count < 2 Then tlpSecondSide2.Visible = False
        If fgMainSide2.Rows.Count < 2 Then tlpMainSide2.Visible = False

        Exit Sub
ErrHandle:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Draws the member outline and the lock and hinge markers on one chart; either fab-data view
    ''' may be Nothing, and its faces are then skipped.
    ''' </summary>
    Private Sub SetupChart(ByVal ChartX As Chart, ByVal drvCutlist As DataRowView, ByVal drvPart As DataRowView, ByVal dvFabDataHinge As DataView, ByVal dvFabDataLock As DataView)
        On Error GoTo ProcError

        Dim PartOutline As Series
        Dim Location As String

        ' The title follows the text that load gave the matching Main button: Chart1 reads
        ' btnMainSide1 and any other chart reads btnMainSide2.
        If ChartX.Name = "Chart1" Then
            If btnMainSide1.Text.Contains("HINGE") Then
                ChartX.Titles.Add("ORIENTATION BASED ON HINGE SIDE FIRST")
            ElseIf btnMainSide1.Text.Contains("LOCK") Then
                ChartX.Titles.Add("ORIENTATION BASED ON LOCK SIDE FIRST")
            Else
                ' When the button text names neither side, the title gives the loading end
                ' instead. For example, DoorSide LOCK and StartPoint HINGE differ, so the title
                ' reads LOAD LOCK SIDE / BOTTOM END FIRST.
                ChartX.Titles.Add("DOOR")

                Location = ""
                If NullCheckStr(drvCutlist.Item("DoorSide")).Trim = NullCheckStr(drvCutlist.Item("StartPoint")).Trim Then
                    Location = "LOAD " & NullCheckStr(drvCutlist.Item("DoorSide")).Trim & " SIDE / TOP END FIRST"
                Else
                    Location = "LOAD " & NullCheckStr(drvCutlist.Item("DoorSide")).Trim & " SIDE / BOTTOM END FIRST"
                End If

                ChartX.Titles.Add(Location)
            End If
        Else
            If btnMainSide2.Text.Contains("HINGE") Then
                ChartX.Titles.Add("ORIENTATION BASED ON HINGE SIDE FIRST")
            ElseIf btnMainSide2.Text.Contains("LOCK") Then
                ChartX.Titles.Add("ORIENTATION BASED ON LOCK SIDE FIRST")
            Else
                ChartX.Titles.Add("DOOR")
            End If
        End If

        PartOutline = New Series

        PartOutline.ChartType = SeriesChartType.Line
        PartOutline.BorderWidth = 5
        PartOutline.Color = Color.Black

        ' All coordinates are negated, so the plot runs from -Length to 0 vertically and from
        ' -Depth to 0 horizontally, with the origin at the top right. The Y range is read from the
        ' first row of dvCutlist rather than drvCutlist, though load passes that same row.
        ChartX.ChartAreas(0).AxisY.Minimum = -1 * dvCutlist.Item(0).Item("Length")
        ChartX.ChartAreas(0).AxisY.Maximum = 0

        ChartX.ChartAreas(0).AxisX.Minimum = -1 * drvPart.Item("Depth")
        ChartX.ChartAreas(0).AxisX.Maximum = 0

        ' The outline is a closed rectangle; the fifth point repeats (0, 0) to draw the last edge.
        PartOutline.Points.AddXY(0, 0)
        PartOutline.Points.AddXY(-1 * drvPart.Item("Depth"), 0)
        PartOutline.Points.AddXY(-1 * drvPart.Item("Depth"), -1 * dvCutlist.Item(0).Item("Length"))
        PartOutline.Points.AddXY(0, -1 * drvCutlist.Item("Length"))
        PartOutline.Points.AddXY(0, 0)

        PartOutline.Name = "Door Outline"
        ChartX.Series.Add(PartOutline)

        Location = ""

        ' Lock series get a Lock prefix only when hinge data is present too, which keeps their
        ' names apart from the hinge series on the same chart; without hinge data they are named
        ' Top, Front and so on.
        If dvFabDataHinge IsNot Nothing Then Location = "Lock "
        ' Clearing the filter first makes Count cover every row, whatever filter the view carries.
        ' Clearing it afterward undoes the face filter that AddPoints leaves, so the bound grid
        ' shows all rows again.
        If dvFabDataLock IsNot Nothing Then dvFabDataLock.RowFilter = ""

        If dvFabDataLock IsNot Nothing AndAlso dvFabDataLock.Count > 0 Then
            ' One series per face; AddPoints adds nothing for a face without rows, so the chart
            ' shows only the faces in use.
            AddPoints(ChartX, LockColor, dvFabDataLock, "TOP", Location & "Top")
            AddPoints(ChartX, LockColor, dvFabDataLock, "FRONT", Location & "Front")
            AddPoints(ChartX, LockColor, dvFabDataLock, "BOTTOM", Location & "Bottom")
            AddPoints(ChartX, LockColor, dvFabDataLock, "BACK", Location & "Back")

            dvFabDataLock.RowFilter = ""
        End If

        If dvFabDataHinge IsNot Nothing Then
            dvFabDataHinge.RowFilter = ""

            If dvFabDataHinge IsNot Nothing AndAlso dvFabDataHinge.Count > 0 Then
                Location = "Hinge "

                AddPoints(ChartX, HingeColor, dvFabDataHinge, "TOP", Location & "Top")
                AddPoints(ChartX, HingeColor, dvFabDataHinge, "FRONT", Location & "Front")
                AddPoints(ChartX, HingeColor, dvFabDataHinge, "BOTTOM", Location & "Bottom")
                AddPoints(ChartX, HingeColor, dvFabDataHinge, "BACK", Location & "Back")
            End If

            dvFabDataHinge.RowFilter = ""
        End If

        Exit Sub
ProcError:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Adds one point series for the rows of dvFabData on a single face, with the marker shape set
    ''' by the face and the colour by the side. It leaves dvFabData filtered to that face, so
    ''' callers must clear RowFilter afterward.
    ''' </summary>
    Private Sub AddPoints(ByVal ChartX As Chart, ByVal PointColor As Color, ByVal dvFabData As DataView, ByVal Location As String, ByVal SeriesName As String)
        'Determine chart marker size based on whether the second door is displayed
        Dim MarkerSize As Integer = 15
        If tlpMainSide2.Visible Then MarkerSize = 10

        'Determine marker style based on location
        Dim charMark As MarkerStyle

        Dim MarkerBorder As Integer = 1
        ' Nothing is the enum's zero value, so a Location that matches no case keeps
        ' MarkerStyle.None.
        charMark = Nothing

        Select Case Location
            Case "TOP"
                charMark = MarkerStyle.Triangle
            Case "FRONT"
                ' FRONT points are skipped entirely when mFX is -1, so no Front series is created.
                If mFX = -1 Then Exit Sub
                charMark = MarkerStyle.Circle
            Case "BOTTOM"
                charMark = MarkerStyle.Cross
            Case "BACK"
                charMark = MarkerStyle.Square
        End Select

        'Create new chart series
        Dim PartLocations As New Series

        PartLocations.ChartType = SeriesChartType.Point
        PartLocations.Color = PointColor
        PartLocations.MarkerColor = PointColor
        PartLocations.MarkerSize = MarkerSize
        PartLocations.MarkerStyle = charMark
        PartLocations.MarkerBorderColor = Color.Black
        PartLocations.MarkerBorderWidth = MarkerBorder

        PartLocations.Name = SeriesName

        'Filter dataview to specific location
        dvFabData.RowFilter = "FabLocation = '" & Location & "'"

        'Add points to chart series
        Dim dX As Double, dY As Double

        For iPos As Integer = 0 To dvFabData.Count - 1
            ' Val reads the leading number of the field's text and gives 0 when there is none; the
            ' sign flip places the point in the negative quadrant, matching the outline.
            dX = -1 * Val(dvFabData.Item(iPos).Item("XLocation"))
            dY = -1 * Val(dvFabData.Item(iPos).Item("YLocation"))

            ' A coordinate of exactly 0 would sit on the axis maximum; moving it to -0.005 keeps
            ' the marker inside the plotted range. For example, (0, 12) is plotted at (-0.005,
            ' -12).
            If dX = 0 Then dX = -0.005
            If dY = 0 Then dY = -0.005

            PartLocations.Points.AddXY(dX, dY)
        Next

        ' A face without points adds no series, so the chart holds series only for faces that have
        ' points.
        If PartLocations.Points.Count > 0 Then ChartX.Series.Add(PartLocations)

        ' DoEvents lets the form repaint between series while load is still running.
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Formats a fab-data grid: it hides all but five columns, renames four of them, and puts
    ''' FabLocation and ActionDescriptor first. Row 0 is the header, so a grid with fewer than two
    ''' rows has no data and is left as bound.
    ''' </summary>
    Private Sub SetupGrid(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg
            If .Rows.Count > 1 Then
                ' A grid without a FabLocation column is left untouched.
                If Not .Cols.Contains("FabLocation") Then
                    Exit Sub
                End If

                For i As Integer = 0 To .Cols.Count - 1
                    If .Cols.Item(i).Name <> "FabLocation" And
                        .Cols.Item(i).Name <> "ActionDescriptor" And
                        .Cols.Item(i).Name <> "XLocation" And
                        .Cols.Item(i).Name <> "YLocation" And
                        .Cols.Item(i).Name <> "Tool" Then
                        .Cols.Item(i).Visible = False
                    End If
                Next

                .Cols.Item("FabLocation").Caption = "Location"
                .Cols.Item("ActionDescriptor").Caption = "Type"
                .Cols.Item("XLocation").Caption = "X"
                .Cols.Item("YLocation").Caption = "Y"

                ' Move positions count hidden columns too, so these two columns become columns 0
                ' and 1 of the whole column list.
                .Cols.Item("FabLocation").Move(0)
                .Cols.Item("ActionDescriptor").Move(1)

                .AutoSizeCols()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Renumbers every pattern of the door 1, 2 and so on in query order, sets all other patterns
    ''' to 99, and closes the form.
    ''' </summary>
    Private Sub btnMainSide_Click(sender As Object, e As EventArgs)
        Dim drvDoorPatterns As DataView
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)

        Dim newPatternNums As String = ""
        For iRun As Integer = 0 To drvDoorPatterns.Count - 1
            ' Patterns and PatternDetails carry the same number and are updated together, both
            ' keyed by the pattern's PKey.
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & iRun + 1 & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & iRun + 1 & " WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)

            If iRun = 0 Then
                ' Builds the key list used by NOT IN, such as (10,11,12) for keys 10, 11 and 12.
                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey")
            Else
                newPatternNums &= "," & drvDoorPatterns.Item(iRun).Item("PKey")
            End If
        Next
        ' With no rows, a subquery replaces the empty literal list so the NOT IN statements below
        ' stay valid SQL.
        If newPatternNums = "" Then newPatternNums = "(SELECT PKey FROM Patterns WHERE PKey IS NULL"
        newPatternNums &= ")"

        ' There is no door filter here: every pattern outside the list, from any door, gets 99.
        ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
        ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks before switching the start side. On yes it stores the new StartPoint on all the door's
    ''' cutlist rows, gives the new first side's pattern number 1 and the other side's pattern
    ''' number 2, sets every other pattern to 99, and closes the form.
    ''' </summary>
    Private Sub btnSecondSide_Click(sender As Object, e As EventArgs)
        Dim drvDoorPatterns As DataView
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)

        ' The in-memory first row still holds the StartPoint read at load, and that value decides
        ' which way the switch goes.
        If dvCutlist.Item(0).Item("StartPoint") = "LOCK" Then
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE HINGE SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'HINGE' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)

                Dim newPatternNums As String = ""
                Dim iRun As Integer = -1
                ' Find searches the Sort column, so the view must be sorted by DoorSide before
                ' Find("HINGE"); Find returns the index of a matching row, or -1 when there is
                ' none.
                drvDoorPatterns.Sort = "DoorSide"

                'Update hinge door side
                iRun = drvDoorPatterns.Find("HINGE")

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 1 WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 1 WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)

                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","


                'Update lock door side
                iRun = drvDoorPatterns.Find("LOCK")

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 2 WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 2 WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)

                newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

                Me.Close()
            End If
        ElseIf dvCutlist.Item(0).Item("StartPoint") = "HINGE" Then
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE LOCK SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'LOCK' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)

                Dim newPatternNums As String = ""
                Dim iRun As Integer = -1
                drvDoorPatterns.Sort = "DoorSide"

                'Update lock door side
                iRun = drvDoorPatterns.Find("LOCK")

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 1 WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 1 WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)

                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","

                'Update Hinge door side
                iRun = drvDoorPatterns.Find("HINGE")

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 2 WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 2 WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)

                newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"

                ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
                ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the displayed start side for the first member. It renumbers the door's patterns so the
    ''' pattern shown in fgMainSide1 becomes 1, writes the numbers to Patterns, PatternDetails and
    ''' Cutlist.Pattern, sets every other pattern to 99, and closes the form.
    ''' </summary>
    Private Sub btnMainSide1_Click(sender As Object, e As EventArgs) Handles btnMainSide1.Click
        On Error GoTo ErrHandle

        Dim drvDoorPatterns As DataView
        Dim newPatterns() As Integer = {-1, -1, -1, -1}

        'Get all pattern information
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, PatternDetails.CutlistID, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE Cutlist.DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "' ORDER BY Cutlist.Pattern", DataDB, "", True)

        If drvDoorPatterns.Count = 1 Then
            'If there is only one pattern, return
            Me.Close()
            Exit Sub
        End If

        'Get new pattern numbers for project
        newPatterns = GetNewPatternNums(fgMainSide1.Rows.Item(1).Item("Pattern"))

        ' GetNewPatternNums signals failure with -1 in slot 0. The fallback first copies each
        ' row's PatternNumber into that row's slot, and stops at any value already in the array,
        ' including 0 or -1.
        If newPatterns.Contains(-1) Then
            Dim bDuplicatePatNum As Boolean

            'Error occurred, try new method
            For i As Integer = 0 To drvDoorPatterns.Count - 1
                If newPatterns.Contains(NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))) Then
                    bDuplicatePatNum = True
                    Exit For
                Else
                    newPatterns(i) = NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))
                End If
            Next

            ' When a repeat is found, members get 1, 2 and so on in row order. For example,
            ' PatternNumbers 2 and 2 give {1, 2}.
            If bDuplicatePatNum Then
                'Fallback in case pattern nums run off the unique pattern calculation method - used because the one seems to use up a lot of numbers
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    newPatterns(i) = i + 1
                Next
            Else
                ' With no repeat, the first value from 1 upward that is missing is written to
                ' every member's slot; when all of 1 to n are present, the copied numbers stay.
                ' For example, PatternNumbers 1 and 2 stay {1, 2}, while 3 and 4 become {1, 1}.
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    If Not newPatterns.Contains(i + 1) Then
                        For y As Integer = 0 To newPatterns.Count - 1
                            newPatterns(y) = 0
                        Next

                        For y As Integer = 0 To drvDoorPatterns.Count - 1
                            newPatterns(y) = i + 1
                        Next

                        Exit For
                    End If
                Next
            End If
        End If

        Dim newPatternNums As String = ""

        'Get cutlist ID of specific door
        Dim drvCutlist As DataView = GetDataView("SELECT * FROM Cutlist WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB, "", True)

        'Loop through all patterns and update information based on priorly selected main side of door
        For iRun As Integer = 0 To drvDoorPatterns.Count - 1
            'Update pattern info and prior pattern info to ensure consitency with groups of members ready for fab
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & newPatterns(iRun) & " WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ' Cutlist.Pattern, which GetNextPattern and the grids' Pattern column read, is set to
            ' the same number.
            ExecuteSQL("UPDATE Cutlist SET Pattern = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("CutlistID"), DataDB)

            If iRun = 0 Then
                ' The key list opens on the first row and closes on the last, so keys 10, 11 and
                ' 12 give (10,11,12). The early exit for a single row keeps the list from being
                ' left open.
                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","
            Else
                If iRun = drvDoorPatterns.Count - 1 Then
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"
                Else
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ","
                End If
            End If
        Next

        'Ensure no other members are within processing
        ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
        ' Like the Patterns update above, this has no door filter: every row whose PatternID is not
        ' in the list is set to 99.
        ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

        Me.Close()

        Exit Sub
ErrHandle:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Switches the start side for the first member. After confirmation it writes the new
    ''' StartPoint to every cutlist row of the door, then renumbers the patterns so the pattern
    ''' shown in fgSecondSide1 becomes 1, using the same fallback and 99 update as
    ''' btnMainSide1_Click.
    ''' </summary>
    Private Sub btnSecondSide1_Click(sender As Object, e As EventArgs) Handles btnSecondSide1.Click
        On Error GoTo ErrHandle

        Dim drvDoorPatterns As DataView
        Dim iMaxPatternNum As Integer
        Dim newPatterns() As Integer = {-1, -1, -1, -1}

        'Get all patterns within project and maximum pattern number
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, PatternDetails.CutlistID, Cutlist.Pattern, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)
        ' DataView.Sort on Pattern gives the same row order that btnMainSide1_Click gets from its
        ' ORDER BY, which is needed for row i to match slot i.
        drvDoorPatterns.Sort = "Pattern"
        iMaxPatternNum = drvDoorPatterns.Item(drvDoorPatterns.Count - 1).Item("Pattern")

        'Selected second side first - Toggle door sides and current main side for fabrication
        If dvCutlist.Item(0).Item("StartPoint") = "LOCK" Then
            ' Cancel exits before anything is written.
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE HINGE SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'HINGE' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)
            Else
                Exit Sub
            End If
        Else
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE LOCK SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'LOCK' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)
            Else
                Exit Sub
            End If
        End If

        Dim newPatternNums As String = ""

        'Get new pattern sort order based on pattern number of old main side
        newPatterns = GetNewPatternNums(fgSecondSide1.Rows.Item(1).Item("Pattern"))

        If newPatterns.Contains(-1) Then
            Dim bDuplicatePatNum As Boolean

            'Error occurred, try new method
            For i As Integer = 0 To drvDoorPatterns.Count - 1
                If newPatterns.Contains(NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))) Then
                    bDuplicatePatNum = True
                    Exit For
                Else
                    newPatterns(i) = NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))
                End If
            Next

            If bDuplicatePatNum Then
                'Fallback in case pattern nums run off the unique pattern calculation method - used because the one seems to use up a lot of numbers
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    newPatterns(i) = i + 1
                Next
            Else
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    If Not newPatterns.Contains(i + 1) Then
                        For y As Integer = 0 To newPatterns.Count - 1
                            newPatterns(y) = 0
                        Next

                        For y As Integer = 0 To drvDoorPatterns.Count - 1
                            newPatterns(y) = i + 1
                        Next

                        Exit For
                    End If
                Next
            End If
        End If

        'Get all cutlist members for project
        Dim drvCutlist As DataView = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)

        For iRun As Integer = 0 To drvDoorPatterns.Count - 1
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & newPatterns(iRun) & " WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE Cutlist SET Pattern = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("CutlistID"), DataDB)

            If iRun = 0 Then
                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","
            Else
                If iRun = drvDoorPatterns.Count - 1 Then
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"
                Else
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ","
                End If
            End If
        Next

        'Update all other patterns to ensure they are not fabbed within another run
        ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
        ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

        Me.Close()

        Exit Sub
ErrHandle:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Counterpart of btnMainSide1_Click for the second member: the pattern shown in fgMainSide2
    ''' becomes 1, StartPoint is left as it is, and there is no early exit for a single row.
    ''' </summary>
    Private Sub btnMainSide2_Click(sender As Object, e As EventArgs) Handles btnMainSide2.Click
        On Error GoTo ErrHandle

        Dim drvDoorPatterns As DataView
        Dim iMaxPatternNum As Integer
        Dim newPatterns() As Integer = {-1, -1, -1, -1}

        'Get all patterns within project and maximum pattern num
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, PatternDetails.CutlistID, Cutlist.Pattern, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)
        drvDoorPatterns.Sort = "Pattern"
        iMaxPatternNum = drvDoorPatterns.Item(drvDoorPatterns.Count - 1).Item("Pattern")

        Dim newPatternNums As String = ""

        'Get pattern numbers based on selected primary pattern
        newPatterns = GetNewPatternNums(fgMainSide2.Rows.Item(1).Item("Pattern"))

        If newPatterns.Contains(-1) Then
            Dim bDuplicatePatNum As Boolean

            'Error occurred, try new method
            For i As Integer = 0 To drvDoorPatterns.Count - 1
                If newPatterns.Contains(NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))) Then
                    bDuplicatePatNum = True
                    Exit For
                Else
                    newPatterns(i) = NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))
                End If
            Next

            If bDuplicatePatNum Then
                'Fallback in case pattern nums run off the unique pattern calculation method - used because the one seems to use up a lot of numbers
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    newPatterns(i) = i + 1
                Next
            Else
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    If Not newPatterns.Contains(i + 1) Then
                        For y As Integer = 0 To newPatterns.Count - 1
                            newPatterns(y) = 0
                        Next

                        For y As Integer = 0 To drvDoorPatterns.Count - 1
                            newPatterns(y) = i + 1
                        Next

                        Exit For
                    End If
                Next
            End If
        End If

        'Get cutlist member of selected door
        Dim drvCutlist As DataView = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)

        'Update all patterns based on selected primary side
        For iRun As Integer = 0 To drvDoorPatterns.Count - 1
            'Update pattern and prior pattern to ensure consistency with all members within a group ready for fab
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & newPatterns(iRun) & " WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE Cutlist SET Pattern = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("CutlistID"), DataDB)

            If iRun = 0 Then
                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","
            Else
                If iRun = drvDoorPatterns.Count - 1 Then
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"
                Else
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ","
                End If
            End If
        Next

        'Ensure other members are not within fabbing
        ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
        ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

        Me.Close()

        Exit Sub
ErrHandle:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Second-member counterpart of btnSecondSide1_Click. Rows are sorted by Pattern, as there.
    ''' </summary>
    Private Sub btnSecondSide2_Click(sender As Object, e As EventArgs) Handles btnSecondSide2.Click
        On Error GoTo ErrHandle

        Dim drvDoorPatterns As DataView
        Dim newPatterns() As Integer = {-1, -1, -1, -1}

        'Get all patterns within project
        drvDoorPatterns = GetDataView("SELECT Patterns.PatternNumber, PatternDetails.CutlistID, Cutlist.Pattern, Patterns.PKey, Cutlist.DoorSide FROM Patterns INNER JOIN PatternDetails ON PatternDetails.PatternID = Patterns.PKey INNER JOIN Cutlist ON Cutlist.PKey = PatternDetails.CutlistID WHERE DoorGuid = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)
        drvDoorPatterns.Sort = "Pattern"

        'Selected second side first - Toggle door sides and current main side for fabrication
        If dvCutlist.Item(0).Item("StartPoint") = "LOCK" Then
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE HINGE SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'HINGE' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)
            Else
                Exit Sub
            End If
        Else
            If OptYesNo("ARE YOU SURE YOU WOULD LIKE TO FAB THE LOCK SIDE FIRST?", False, 0) Then
                ExecuteSQL("UPDATE Cutlist SET StartPoint = 'LOCK' WHERE (DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "')", DataDB)
            Else
                Exit Sub
            End If
        End If

        Dim newPatternNums As String = ""

        'Get new pattern sort order based on pattern number of old main side
        newPatterns = GetNewPatternNums(fgSecondSide2.Rows.Item(1).Item("Pattern"))

        If newPatterns.Contains(-1) Then
            Dim bDuplicatePatNum As Boolean

            'Error occurred, try new method
            For i As Integer = 0 To drvDoorPatterns.Count - 1
                If newPatterns.Contains(NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))) Then
                    bDuplicatePatNum = True
                    Exit For
                Else
                    newPatterns(i) = NullCheckLong(drvDoorPatterns.Item(i).Item("PatternNumber"))
                End If
            Next

            If bDuplicatePatNum Then
                'Fallback in case pattern nums run off the unique pattern calculation method - used because the one seems to use up a lot of numbers
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    newPatterns(i) = i + 1
                Next
            Else
                For i As Integer = 0 To drvDoorPatterns.Count - 1
                    If Not newPatterns.Contains(i + 1) Then
                        For y As Integer = 0 To newPatterns.Count - 1
                            newPatterns(y) = 0
                        Next

                        For y As Integer = 0 To drvDoorPatterns.Count - 1
                            newPatterns(y) = i + 1
                        Next

                        Exit For
                    End If
                Next
            End If
        End If

        'Get all cutlist members for project
        Dim drvCutlist As DataView = GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & Replace(sDoorGUID, "'", "''") & "'", DataDB, "", True)

        For iRun As Integer = 0 To drvDoorPatterns.Count - 1
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & newPatterns(iRun) & " WHERE PatternID = " & drvDoorPatterns.Item(iRun).Item("PKey"), DataDB)
            ExecuteSQL("UPDATE Cutlist SET Pattern = " & newPatterns(iRun) & " WHERE PKey = " & drvDoorPatterns.Item(iRun).Item("CutlistID"), DataDB)

            If iRun = 0 Then
                newPatternNums = "(" & drvDoorPatterns.Item(iRun).Item("PKey") & ","
            Else
                If iRun = drvDoorPatterns.Count - 1 Then
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ")"
                Else
                    newPatternNums &= drvDoorPatterns.Item(iRun).Item("PKey") & ","
                End If
            End If
        Next

        'Update all other patterns to ensure they are not fabbed within another run
        ExecuteSQL("UPDATE Patterns SET PatternNumber = 99 WHERE PKey NOT IN " & newPatternNums, DataDB)
        ExecuteSQL("UPDATE PatternDetails SET PatternNumber = 99 WHERE PatternID NOT IN " & newPatternNums, DataDB)

        Me.Close()

        Exit Sub
ErrHandle:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Returns four slots, where slot k holds the new order for old pattern k + 1 and 0 marks a
    ''' pattern the chain did not reach.
    ''' </summary>
    Private Function GetNewPatternNums(ByVal newPrimaryPattern As Integer) As Integer()
        On Error GoTo ProcError

        Dim newPatternNums(3) As Integer

        'set selected main pattern to 1 for database to new pattern
        newPatternNums(newPrimaryPattern - 1) = 1

        'Build next pattern based on shared characteristic - tool and location
        Dim CurrentPattern As Integer = newPrimaryPattern

        ' Each GetNextPattern call gives one more pattern the next order number and returns that
        ' pattern as the next link. For example, with iMaxPattern 4, primary 3 and the chain 3, 1,
        ' 4, 2, the result is {2, 4, 1, 3}.
        For i As Integer = 0 To Math.Max(iMaxPattern - 2, 0)
            CurrentPattern = GetNextPattern(CurrentPattern, newPatternNums)

            ' A 0 means no next pattern was found; the result becomes {-1, 0, 0, 0}, which callers
            ' detect with Contains(-1).
            If CurrentPattern = 0 Then
                newPatternNums(0) = -1
                newPatternNums(1) = 0
                newPatternNums(2) = 0
                newPatternNums(3) = 0
                Exit For
            End If
        Next

        Return newPatternNums
ProcError:
        SafelyDisplayError(Err.Description, "")
    End Function

    ''' <summary>
    ''' Finds the unnumbered pattern that should follow CurrentPattern, writes its order into
    ''' newPatternNums (the caller's array, changed in place), and returns its number, or 0 when
    ''' none is found.
    ''' </summary>
    Private Function GetNextPattern(ByVal CurrentPattern As Integer, ByRef newPatternNums() As Integer) As Integer
        On Error GoTo ProcError

        Dim drvOtherPattern As DataView
        Dim OriginalPatterns() As String = {"", "", "", "", ""}

        ' Reads distinct side, pattern, face and tool for the current FabRun's unfinished rows of
        ' the door in FabRun.DoorGUID rather than sDoorGUID; filtering to CurrentPattern then
        ' gives the tool that pattern uses on each face.
        drvOtherPattern = GetDataView("SELECT DISTINCT DoorSide, Pattern, FabLocation, Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (CUTLIST.QTY_CUT < CUTLIST.Qty) AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND (CUTLIST.DOORGUID = '" & FabRun.DoorGUID.ToString & "') ORDER BY Cutlist.Pattern", DataDB, "", True)
        drvOtherPattern.RowFilter = "Pattern = " & CurrentPattern

        ' Slots 1 to 4 hold the tool for each face and slot 0 is unused; a face with several tools
        ' keeps the tool of the last row.
        For i As Integer = 0 To drvOtherPattern.Count - 1
            Select Case drvOtherPattern.Item(i).Item("FabLocation")
                Case "TOP"
                    OriginalPatterns(1) = drvOtherPattern.Item(i).Item("Tool")
                Case "BOTTOM"
                    OriginalPatterns(2) = drvOtherPattern.Item(i).Item("Tool")
                Case "FRONT"
                    OriginalPatterns(3) = drvOtherPattern.Item(i).Item("Tool")
                Case "BACK"
                    OriginalPatterns(4) = drvOtherPattern.Item(i).Item("Tool")
            End Select
        Next

        'Build search criteria for next pattern
        Dim NewQueryStr As String = "("

        If OriginalPatterns(1) <> "" Then
            NewQueryStr &= "(FabLocation = 'TOP' AND Tool = '" & Replace(OriginalPatterns(1), "'", "''") & "')"
        End If

        If OriginalPatterns(2) <> "" Then
            If NewQueryStr.Length > 1 Then NewQueryStr &= " OR "
            NewQueryStr &= "(FabLocation = 'BOTTOM' AND Tool = '" & Replace(OriginalPatterns(2), "'", "''") & "')"
        End If

        If OriginalPatterns(3) <> "" Then
            If NewQueryStr.Length > 1 Then NewQueryStr &= " OR "
            NewQueryStr &= "(FabLocation = 'FRONT' AND Tool = '" & Replace(OriginalPatterns(3), "'", "''") & "')"
        End If

        If OriginalPatterns(4) <> "" Then
            If NewQueryStr.Length > 1 Then NewQueryStr &= " OR "
            NewQueryStr &= "(FabLocation = 'BACK' AND Tool = '" & Replace(OriginalPatterns(4), "'", "''") & "')"
        End If

        NewQueryStr &= ")"

        If NewQueryStr = "()" Then NewQueryStr = "1 = 1"

        'Search query based on pattern group
        Dim ExcludePatternsStr As String = "("

        For i As Integer = 0 To newPatternNums.Count - 1
            If NullCheckNum(newPatternNums(i), 0) <> 0 Then
                If ExcludePatternsStr.Length <> 1 Then ExcludePatternsStr &= " AND "
                ExcludePatternsStr &= "Pattern <> " & i + 1
            End If
        Next

        ExcludePatternsStr &= ")"

        Dim drvNextPattern As DataView
        ' Candidates share a face and tool with the current pattern, are not yet numbered, and
        ' belong to the same FabRun door, order, finish and part; unlike the query above, this one
        ' has no BATCH condition.
        drvNextPattern = GetDataView("SELECT DISTINCT DoorSide, Pattern FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE " & NewQueryStr & " AND " & ExcludePatternsStr & " AND CUTLIST.DoorGUID = '" & FabRun.DoorGUID.ToString & "' AND (CUTLIST.QTY_CUT < CUTLIST.Qty) AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') ORDER BY Cutlist.Pattern", DataDB, "", True)

        'Update new pattern numbers
        If drvNextPattern.Count = 1 Then
            newPatternNums(drvNextPattern.Item(0).Item("Pattern") - 1) = newPatternNums(CurrentPattern - 1) + 1

            Return drvNextPattern.Item(0).Item("Pattern")
        Else
            If drvNextPattern.Count <> 1 Then
                ' With several or no tool matches, the tool condition is dropped, so any
                ' unnumbered pattern of the door qualifies.
                drvNextPattern = GetDataView("SELECT DISTINCT DoorSide, Pattern FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE " & ExcludePatternsStr & " AND CUTLIST.DoorGUID = '" & FabRun.DoorGUID.ToString & "' AND (CUTLIST.QTY_CUT < CUTLIST.Qty) AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') ORDER BY Cutlist.Pattern", DataDB, "", True)

                If drvNextPattern.Count = 1 Then
                    newPatternNums(drvNextPattern.Item(0).Item("Pattern") - 1) = newPatternNums(CurrentPattern - 1) + 1

                    Return drvNextPattern.Item(0).Item("Pattern")
                Else
                    ' If several still qualify, only those on the same DoorSide as the current
                    ' pattern are kept, and the lowest Pattern is taken thanks to the ORDER BY.
                    If drvNextPattern.Count > 1 Then
                        drvNextPattern.RowFilter = "DoorSide = '" & drvOtherPattern.Item(0).Item("DoorSide") & "'"

                        If drvNextPattern.Count > 0 Then
                            newPatternNums(drvNextPattern.Item(0).Item("Pattern") - 1) = newPatternNums(CurrentPattern - 1) + 1

                            Return drvNextPattern.Item(0).Item("Pattern")
                        End If
                    End If
                End If
            End If
        End If

        ' Also reached when no candidate on the current side remains.
        Return 0
' After ProcError the function ends without a Return and so yields 0, which callers treat the same
' as no match.
ProcError:
        SafelyDisplayError(Err.Description, "")
    End Function
End Class
