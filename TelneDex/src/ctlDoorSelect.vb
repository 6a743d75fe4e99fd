''' <summary>
''' Lists the doors of the current order that still have uncut pieces for the part, finish and batch
''' held in FabRun, shows a side image for the selected door, and starts fabrication for the chosen
''' one. Load registers this instance in CurctlFab5DoorSelect, captures the finish box's base height
''' and then calls LoadScreen, which binds door rows to fg1 with Qty recounted from Cutlist. Row
''' changes and the hold-to-repeat scroll buttons both lead to SetDoorImage through the current row.
''' btnSelect_Click copies Extrusion settings into FabRun, builds patterns for the chosen door,
''' shows frmPlotDoor modally and then opens the fab job screen.
''' </summary>
Public Class ctlDoorSelect
    ''' <summary>
    ''' Measures how long a scroll button has been held, so the timer can tell the first step from
    ''' the repeats.
    ''' </summary>
    Private MousedownStopWatch As New Stopwatch
    ''' <summary>
    ''' Remembers which button was pressed, because both buttons share one Tick handler.
    ''' </summary>
    Private ScrollDirection1 As ScrollDirection
    ''' <summary>
    ''' Designer height of txtFinish, kept so LoadScreen and the navigation buttons can return it to
    ''' one line after it has been doubled.
    ''' </summary>
    Private itxtFinishHeight As Integer

    Private Sub ctlDoorSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        CurctlFab5DoorSelect = Me
        ' The fence label takes picDie's old left edge and picDie moves right by the label's
        ' width, so the two swap sides without overlapping.
        If bPlaceFenceOnLeft Then
            lblFence.Left = picDie.Left
            picDie.Left = lblFence.Left + lblFence.Width
        End If
        ' Captured before LoadScreen runs, since LoadScreen may double the height.
        itxtFinishHeight = txtFinish.Height
        LoadScreen()
    End Sub

    Public Sub LoadScreen()
        On Error GoTo ErrHandler

        Dim dvDoors As DataView

        ' A door left over from an earlier selection is cleared and CreateFabOnlyPatterns is
        ' called with an empty GUID before the list is rebuilt.
        If FabRun.DoorGUID.ToString <> "" Then
            FabRun.DoorGUID = Nothing
            CreateFabOnlyPatterns("")
        End If

        dvDoors = modDbsUtils.GetDataView("SELECT PullList.NAME, Cutlist.DoorName, PullList.LENGTH, PullList.FINISH, PullList.QTY, PullList.OrderID, PullList.SourceID, Cutlist.StickID, Cutlist.StartPoint, Cutlist.DoorGUID FROM PullList INNER JOIN " &
                   "Cutlist ON PullList.CutlistID = Cutlist.Pkey WHERE PullList.OrderID = " & FabRun.OrderID.ToString &
                  "  GROUP BY Cutlist.DoorGUID, PullList.NAME, PullList.LENGTH, PullList.FINISH, PullList.QTY, PullList.RACK, PullList.BinNumber, PullList.RackType, PullList.OrderID, PullList.SourceID, Cutlist.StickID, Cutlist.StartPoint, " &
                            "Cutlist.DoorName", DataDB, "", True)

        Dim CutlistView As DataView = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND Name = '" & Replace(FabRun.PartName, "'", "''") & "' AND Finish = '" & Replace(FabRun.Finish, "'", "''") & "' AND QTY_CUT < QTY AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "'", DataDB, "", True)
        Dim QtyCount As Integer
        ' Qty is overwritten with the number of Cutlist rows for that door that still have QTY_CUT
        ' below QTY for this part, finish and batch; for example, a door with three matching rows,
        ' one of them fully cut, shows 2.
        For i As Integer = 0 To dvDoors.Count - 1
            CutlistView.RowFilter = "DoorGUID = '" & dvDoors(i)("DoorGUID").ToString & "'"
            dvDoors(i)("Qty") = CutlistView.Count

        Next
        CutlistView.Dispose()
        CutlistView = Nothing

        With fg1


            ' Binding happens after the Qty recount, so fg1 shows the recounted values.
            .DataSource = dvDoors

            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            .Cols.Fixed = 0
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
            .ExtendLastCol = True
            .Cols("OrderID").Visible = False
            .Cols("SourceID").Visible = False
            .Cols("DoorGUID").Visible = False
            .Cols("DOorName").Visible = False
            ' The fractions add up to 0.88 of the width, and ExtendLastCol gives the rest to the
            ' last visible column.
            If FabOnly Then
                .Cols("NAME").Width = .Width * 0.22
                .Cols("LENGTH").Width = .Width * 0.12
                .Cols("FINISH").Width = .Width * 0.25
                .Cols("StartPoint").Width = .Width * 0.12
                .Cols("QTY").Width = .Width * 0.07
                .Cols("StickID").Width = .Width * 0.1
            End If
        End With
        With fg1
            .Cols("NAME").Caption = "NAME"

            ' Starts at 1 because row 0 holds the headers; a non-empty DoorName replaces the NAME
            ' text so each row shows its door.
            For i As Integer = 1 To .Rows.Count - 1
                If NullCheckStr(fg1(i, "DoorName")) <> "" Then
                    fg1(i, "Name") = fg1(i, "DoorName")
                End If
            Next
        End With
        fg1.EndUpdate()


        ' A finish wider than the box wraps onto two lines at twice the base height, otherwise the
        ' box goes back to one line at the base height.
        If txtFinish.Width < GetStringWidth(FabRun.Finish, txtFinish.Font) Then
            txtFinish.Multiline = True
            txtFinish.WordWrap = True
            txtFinish.Height = itxtFinishHeight * 2
        Else
            txtFinish.Multiline = False
            txtFinish.Height = itxtFinishHeight
        End If

        txtFinish.Text = FabRun.Finish
        ' The image starts from the first door row, matching the row shown first.
        SetDoorImage(dvDoors(0)("DoorGUID").ToString)
        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        On Error Resume Next
        ScrollDirection1 = ScrollDirection.ScrollDown
        ' Moves only when a next row exists; with a header and three doors, row 3 stays put
        ' because Rows.Count - 1 is 3.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
        ' The first step happens at once, and the timer starts the repeat check at 250 ms.
        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        ' Repeats only after the button has been held longer than 250 ms, then speeds up to one
        ' row per 100 ms tick.
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Row 1 is the first data row, so the selection never climbs onto the header row.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
                    fg1.Select(fg1.Row - 1, 1)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Declared WithEvents so MouseDownTimer_Tick receives its Tick events.
    ''' </summary>
    Private WithEvents MouseDownTimer As New Timer
    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
        ' Stopping both ends the repeat; the next press restarts the stopwatch from zero.
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub btnScrollUp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseDown
        On Error Resume Next
        ScrollDirection1 = ScrollDirection.ScrollUp
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If

        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp
        On Error Resume Next
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

    End Sub


    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        ' Resets the finish box to one line when leaving through the back button.
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)

    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        On Error GoTo ErrHandler
        ' Disabled to block repeat clicks while the run is prepared; each exit path below turns it
        ' back on.
        btnSelect.Enabled = False

        ' Fewer than two rows means only the header row is left, so no door can be chosen.
        If fg1.Rows.Count < 2 Then
            MessageBox.Show("There is not enough stock to optimize this run." & vbCrLf & vbCrLf & "Please add some additional stock and/or drops and try again.", "OUT OF STOCK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnSelect.Enabled = True
            Exit Sub
        End If
        txtFinish.Height = itxtFinishHeight
        Dim dvExtrusion As DataView = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(FabRun.PartName, "'", "''") & "'", DataDB, "", True)

        ' Only a matching Extrusion row fills FabRun, including DoorGUID; otherwise only
        ' PartHeight and PartDepth are set, to 10.
        If dvExtrusion.Count > 0 Then
            PartHeight = NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0)
            PartDepth = NullCheckSingle(dvExtrusion(0)("DEPTH"), 0)
            FabRun.PartHeight = NullCheckSingle(dvExtrusion(0)("HEIGHT"), 0)
            FabRun.PartDepth = NullCheckSingle(dvExtrusion(0)("DEPTH"), 0)
            FabRun.TrimFeed = NullCheckNum(dvExtrusion(0)("TrimFeed"), 0)
            FabRun.Oil = NullCheckBool(dvExtrusion(0)("Oil"))
            FabRun.CutSteps = NullCheckNum(dvExtrusion(0)("CutSteps"), 0)
            FabRun.DoorGUID = fg1.Item(fg1.Row, "DoorGUID")
            FabRun.RollerTorque = NullCheckNum(dvExtrusion(0)("RollerTorque"), 0)

            ' CutSteps is kept at least 1, so a missing or zero value counts as one step.
            If FabRun.CutSteps < 1 Then
                FabRun.CutSteps = 1
            End If
            FabRun.LabelQuantity = 1
        Else
            PartHeight = 10
            PartDepth = 10
        End If
        dvExtrusion.Dispose()
        dvExtrusion = Nothing

        ' Patterns are built for the selected door before the plot dialog opens for that same
        ' door.
        CreateFabOnlyPatterns(fg1.Item(fg1.Row, "DoorGUID").ToString)

        Dim CutlistView As DataView = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE DoorGUID = '" & fg1.Item(fg1.Row, "DoorGUID").ToString & "' AND QTY > QTY_CUT AND Batch = '" & Replace(FabRun.Batch, "'", "''") & "'", DataDB, "", True)

        Dim dlgPlotDoor As New frmPlotDoor
        dlgPlotDoor.sDoorGUID = fg1.Item(fg1.Row, "DoorGUID").ToString

        ' The dialog is modal, so the fab job screen opens only after the plot dialog closes.
        dlgPlotDoor.ShowDialog()

        btnSelect.Enabled = True
        ShowScreen(ShowScreenTypes.Fab6FabJob, True, False, True)
        Exit Sub

ErrHandler:
        btnSelect.Enabled = True
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub SetDoorImage(ByVal DoorGUID As String)
        On Error GoTo ErrHandler
        ' Selects the distinct side and pattern of the fab rows whose Cutlist pieces are still
        ' uncut for this order, finish, part, batch and door.
        Dim Location As DataView = modDbsUtils.GetDataView("SELECT DISTINCT DoorSide, Pattern FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey " &
                                                           "WHERE (CUTLIST.QTY_CUT < CUTLIST.QTY) AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" &
                                                           FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND DoorGUID = '" & DoorGUID & "' ORDER BY Cutlist.Pattern", DataDB, "", True)
        Dim Side As String = ""

        ' Only the first row in Pattern order decides the side. Any side other than HINGE or LOCK,
        ' or a door with no fab rows left, leaves the current image unchanged.
        If Location.Count > 0 Then Side = NullCheckStr(Location(0)("DoorSide"))
        If Side = "HINGE" Then
            picDie.Image = My.Resources.Resources.DoorImageHinge
        ElseIf Side = "LOCK" Then
            picDie.Image = My.Resources.Resources.DoorImageLock
        End If

        Exit Sub

ErrHandler:
        ' Re-enables btnSelect as well, since this method's errors are reported here.
        btnSelect.Enabled = True
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub fg1_RowColChange(sender As Object, e As EventArgs) Handles fg1.RowColChange
        On Error Resume Next

        ' Each row change redraws the image for that row's door, and any error here is ignored.
        SetDoorImage(fg1.Item(fg1.Row, "DoorGUID").ToString)
    End Sub
End Class
