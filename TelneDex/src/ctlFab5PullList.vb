' Shows the optimized pull list for the current run in a grid, where the operator can adjust trims
' and drop toggles before moving on to the fabrication job screen. LoadPullList fills fg1 from the
' PullList rows for FabRun.OrderID and sets each control's state from FabRun, the clearance level
' and the manufacturer. Changing a trim or a toggle greys out Next and highlights Re-Optimize.
' Re-Optimize runs the optimization again and calls LoadPullList. Next copies the extrusion
' settings into FabRun, reserves drops against the grid's lengths and then switches screens. When
' priority frames exist, fg2 and fg3 replace fg1 and show, for each length, how many priority and
' non-priority patterns use it.
Imports C1.Win.C1FlexGrid

Public Class ctlFab5PullList
    Inherits BaseUC
    ''' <summary>
    ''' Data source bound to fg1. ShowPullListByFramePriority also re-sorts it by Length so it can
    ''' look up rack details by exact length.
    ''' </summary>
    Private dvPullList As DataView
    ''' <summary>
    ''' Drives auto-repeat scrolling while a scroll button is held down. WithEvents lets
    ''' MouseDownTimer_Tick handle its ticks.
    ''' </summary>
    Private WithEvents MouseDownTimer As New Timer

    ''' <summary>
    ''' Measures how long the current scroll button has been held, so repeating starts only after
    ''' 250 ms.
    ''' </summary>
    Private MousedownStopWatch As New Stopwatch
    ''' <summary>
    ''' Direction of the held scroll button, read by each timer tick.
    ''' </summary>
    Private ScrollDirection1 As ScrollDirection
    ''' <summary>
    ''' Single-line height of txtFinish, captured at load. It restores the box after LoadPullList
    ''' doubles the height for a long finish.
    ''' </summary>
    Private itxtFinishHeight As Integer
    Private bLoading As Boolean
    ''' <summary>
    ''' Measures the delay before a test run auto-starts the next part.
    ''' </summary>
    Private swAutoSelectPart As New Stopwatch

    Private Sub ctlFab5PullList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
            ' hide these because they're always plain wood doors
            GroupBox1.Visible = False
            btnLeadTrim.Visible = False
            txtLeadTrim.Visible = False
            btnTrailTrim.Visible = False
            txtTrailTrim.Visible = False
        End If
        ' Publishes this instance in the shared CurCtlFab5PullList variable.
        CurCtlFab5PullList = Me

        ' Swaps the label panel and the die picture. The panel takes the picture's old left edge
        ' and the picture moves right by the panel's width. Example: picDie.Left = 100 and the
        ' panel is 40 wide, so the panel goes to 100 and the picture to 140.
        If bPlaceFenceOnLeft Then
            panFenceSideLabel.Left = picDie.Left
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If

        BottomMenu = tlpBottomMenu
        ' Read before LoadPullList runs, because that call may double the box's height.
        itxtFinishHeight = txtFinish.Height
        SetupToggleSwitches(tsDepleteDrops, False)
        SetupToggleSwitches(tsUseDrops, False)
        LoadPullList()
        If bUseSecondScreen Then ShowPullListDisplay()
    End Sub

    ''' <summary>
    ''' Jobs set to use the second screen show the pull list display (frmPullListDisplay1) there:
    ''' on the monitor named in Options.PLDLocation, else on any monitor other than the main one.
    ''' </summary>
    Private Sub ShowPullListDisplay()
        On Error GoTo ErrHand
        ' Creates a new form when none exists yet or the previous one was closed.
        If frmPullListDisplay1 Is Nothing OrElse frmPullListDisplay1.IsDisposed Then frmPullListDisplay1 = New frmPullListDisplay
        Dim dvOptions As DataView = GetDataView("SELECT PLDLocation FROM Options", DataDB, "", True)
        Dim sDevice As String = ""
        If dvOptions IsNot Nothing AndAlso dvOptions.Count > 0 Then sDevice = NullCheckStr(dvOptions(0)("PLDLocation"))
        Dim scrShow As Screen = Nothing
        ' When PLDLocation names a device, only that screen matches. When it is empty, the last
        ' non-primary screen in the list wins. When nothing matches, the form keeps its default
        ' start position.
        For Each scr As Screen In Screen.AllScreens
            If scr.DeviceName = sDevice OrElse (sDevice = "" AndAlso Not scr.Primary) Then scrShow = scr
        Next
        If scrShow IsNot Nothing Then
            frmPullListDisplay1.StartPosition = FormStartPosition.Manual
            frmPullListDisplay1.Location = scrShow.WorkingArea.Location
        End If
        If Not frmPullListDisplay1.Visible Then frmPullListDisplay1.Show()
        ' Passes the current order, part and batch along with fixed remaining arguments.
        frmPullListDisplay1.UpdatePattern(FabRun.OrderID, FabRun.PartName, FabRun.Batch, False, 1, 0)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        On Error GoTo ErrHand
        ' Row 0 is the grid's header row, so fewer than two rows means the pull list has no stock
        ' lines.
        If fg1.Rows.Count < 2 Then
            MessageBox.Show("There is not enough stock to optimize this run." & vbCrLf & vbCrLf & "Please add some additional stock and/or drops and try again.", "OUT OF STOCK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Errors inside this call are caught and shown there, so Next continues afterwards.
        CheckForDuplicateCuts()
        PID_TPS.Load_Defaults(False)

        ' Puts txtFinish back to its single-line height before the screen is left.
        txtFinish.Height = itxtFinishHeight

        ' Apostrophes in the part name are doubled so they stay inside the SQL string literal.
        Dim dv As DataView = GetDataView("SELECT * FROM Extrusion WHERE PART_NAME = '" & Replace(FabRun.PartName, "'", "''") & "'", DataDB, "", True)

        ' When an extrusion row exists, its height and depth go to both the globals and FabRun.
        ' Its feed, oil, cut and retract settings go to FabRun.
        If dv.Count > 0 Then
            PartHeight = NullCheckSingle(dv(0)("HEIGHT"), 0)
            PartDepth = NullCheckSingle(dv(0)("DEPTH"), 0)

            FabRun.PartHeight = NullCheckSingle(dv(0)("HEIGHT"), 0)
            FabRun.PartDepth = NullCheckSingle(dv(0)("DEPTH"), 0)

            FabRun.TrimFeed = NullCheckNum(dv(0)("TrimFeed"), 0)

            FabRun.Oil = NullCheckBool(dv(0)("Oil"))
            FabRun.CutSteps = NullCheckNum(dv(0)("CutSteps"), 0)
            FabRun.dBottomRetract = NullCheckNum(dv(0)("BottomRetract"), 0)
            ' Only values above 1 are kept, so null, 0 or 0.5 all become 1, while 1.5 is kept.
            If NullCheckNum(dv(0)("Multiplier"), 0) > 1 Then
                FabRun.Multiplier = dv(0)("Multiplier")
            Else
                FabRun.Multiplier = 1
            End If
            ' A null or non-positive AccelMultiplier leaves FabRun.AccelMultiplier at whatever
            ' value it already held.
            If NullCheckNum(dv(0)("AccelMultiplier"), 0) > 0 Then
                FabRun.AccelMultiplier = dv(0)("AccelMultiplier")
            End If
            ' At least one cut step is kept, and a negative bottom retract is clamped to 0.
            If FabRun.CutSteps < 1 Then FabRun.CutSteps = 1
            If FabRun.dBottomRetract < 0 Then FabRun.dBottomRetract = 0
            FabRun.LabelQuantity = 1
        Else
            ' With no extrusion row, only the globals get the 10 × 10 default. The FabRun fields
            ' keep their earlier values.
            PartHeight = 10
            PartDepth = 10
        End If
        dv.Dispose()
        dv = Nothing

        FabRun.UseDrops = tsUseDrops.Checked
        FabRun.DepleteDrops = tsDepleteDrops.Checked

        ' Val reads the leading number and ignores the rest, so "1.5in" gives 1.5 and text with no
        ' leading number gives 0.
        FabRun.LeadTrim = Val(txtLeadTrim.Text)
        FabRun.TrailTrim = Val(txtTrailTrim.Text)

        ' Reservations are made after FabRun is updated and before the screen changes. Next then
        ' stays disabled until LoadPullList enables it again.
        ReserveDrops()
        btnNext.Enabled = False

        ShowScreen(ShowScreenTypes.Fab6FabJob, True, False, True)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Recounts drop reservations from scratch. It zeroes every QtyReserved, then walks the grid's
    ''' data rows. For each row it finds a drop of exactly that length with an unreserved quantity,
    ''' adds one reservation and saves. Every grid row is matched by length alone, whatever its
    ''' RackType.
    ''' </summary>
    Public Sub ReserveDrops()
        On Error GoTo ErrHand

        ' Clearing first keeps repeated calls from adding up reservations.
        ExecuteSQL("UPDATE Drops SET QtyReserved = 0", DataDB)

        Dim cls As New DataCls("SELECT * FROM Drops", DataDB, True, True, True)
        ' Find searches the sort key, so the view must be sorted by Length before any lookup.
        cls.DT.DefaultView.Sort = "Length"

        For i As Integer = 1 To fg1.Rows.Count - 1
            Dim dr As DataRowView
            Dim NewIndex As Integer
            ' The filter is applied again on each pass so drops fully reserved by earlier rows
            ' drop out. Example: a 48 drop with Qty 2 serves the first two 48 rows, and a third 48
            ' row finds nothing.
            cls.DT.DefaultView.RowFilter = "QtyReserved < Qty"
            ' Find returns -1 when no available drop has this exact length; that row then reserves
            ' nothing.
            NewIndex = cls.DT.DefaultView.Find(fg1(i, "Length"))
            If NewIndex <> -1 Then
                dr = cls.DT.DefaultView.Item(NewIndex)
                dr("QtyReserved") = CInt(NullCheckNum(dr("QtyReserved"), 0) + 1)
                dr.EndEdit()
                ' Each reservation is written back right away through DataCls.
                cls.UpdateTable()
            End If
        Next

        cls.Dispose()
        cls = Nothing

        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Rebuilds the whole screen from FabRun: toggle and trim values, clearance-based locks, the
    ''' grid source, die picture and finish box, button colors, and the priority grids.
    ''' </summary>
    Public Sub LoadPullList()
        On Error GoTo ErrHand

        btnNext.Enabled = True
        ' Animation is turned off so toggles set in code change state at once.
        tsUseDrops.UseAnimation = False
        tsDepleteDrops.UseAnimation = False

        ' Default part size until Next reads the extrusion row.
        PartHeight = 10
        PartDepth = 10

        tsUseDrops.Checked = FabRun.UseDrops
        tsDepleteDrops.Checked = FabRun.DepleteDrops

        ' Deplete Drops only makes sense with Use Drops on, so it is cleared and locked when drops
        ' are off.
        If FabRun.UseDrops = False Then
            tsDepleteDrops.Enabled = False
            tsDepleteDrops.Checked = False
        Else
            tsDepleteDrops.Enabled = True
        End If

        ' Clearance level "1" locks the trims, the stock library and export. It also forces Use
        ' Drops on and Deplete Drops off.
        If CurrentClearanceLevel = "1" Then
            btnLoadTools.Enabled = False
            btnTrailTrim.Enabled = False
            txtTrailTrim.Enabled = False
            btnLeadTrim.Enabled = False
            txtLeadTrim.Enabled = False
            tsUseDrops.Checked = True
            tsUseDrops.Enabled = False
            tsDepleteDrops.Checked = False
            tsDepleteDrops.Enabled = False
            btnStockLibrary.Enabled = False
            btnExport.Enabled = False
        Else
            btnLoadTools.Enabled = True
            btnTrailTrim.Enabled = True
            txtTrailTrim.Enabled = True
            btnLeadTrim.Enabled = True
            txtLeadTrim.Enabled = True
            tsUseDrops.Enabled = True
            tsDepleteDrops.Enabled = tsUseDrops.Checked
            btnStockLibrary.Enabled = True
            btnExport.Enabled = True
        End If

        ' For these manufacturer names, Load Tools stays available whatever the clearance level.
        If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            btnLoadTools.Enabled = True
        End If

        'Evletia Trial
        If Mfg.ToUpper.Contains("EVLETIA") And FabRun.Color <> "" Then
            ' The part is chosen from ColorMenu in SortOrder. The first entry whose part name and
            ' finish still have uncut quantity in this order and batch wins. If none match,
            ' PartName stays empty and OPTIMIZE still runs.
            FabRun.PartName = ""
            Dim dvColors As DataView = GetDataView("SELECT * FROM ColorMenu WHERE Color = '" & Replace(FabRun.Color, "'", "''") & "' ORDER BY SortOrder", DataDB, "", True)

            Dim dvOrderSheet As DataView = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID & " AND BATCH = '" & Replace(FabRun.Batch, "'", "''") & "' AND QTY <> QTY_CUT", DataDB, "", True)
            For i As Integer = 0 To dvColors.Count - 1
                dvOrderSheet.RowFilter = "Name = '" & dvColors(i)("PartName").ToString & "' AND Finish = '" & dvColors(i)("Finish").ToString & "'"
                If dvOrderSheet.Count > 0 Then
                    FabRun.PartName = dvColors(i)("PartName").ToString
                    FabRun.Finish = dvColors(i)("Finish").ToString
                    Exit For
                End If
            Next
            OPTIMIZE(0, "", False, Nothing, Nothing, "", "", "")
        End If

        ' Setting these texts raises TextChanged, which greys out Next unless bLoadingData is set.
        ' The rows check near the end of this method turns Next back on.
        txtLeadTrim.Text = FabRun.LeadTrim.ToString
        txtTrailTrim.Text = FabRun.TrailTrim.ToString

        ' Suspends redraw while the data source and column layout change.
        fg1.BeginUpdate()
        ' Only the FabOnly query joins Cutlist and returns StickID, so StickID is sized only in
        ' that branch.
        If FabOnly Then
            dvPullList = GetDataView("SELECT PullList.NAME, PullList.LENGTH, PullList.FINISH, PullList.QTY, PullList.RACK, PullList.BinNumber, PullList.RackType, PullList.PKEY, PullList.OrderID, PullList.SourceID, Cutlist.StickID FROM PullList INNER JOIN Cutlist ON PullList.CutlistID = Cutlist.Pkey WHERE PullList.OrderID = " & FabRun.OrderID.ToString, DataDB, "", True)
        Else
            dvPullList = GetDataView("SELECT NAME, LENGTH, FINISH, QTY, RACK, BinNumber, RackType, PKEY, OrderID, SourceID FROM PullList WHERE OrderID = " & FabRun.OrderID.ToString, DataDB, "", True)
        End If
        ' Drops_First sorts by ascending length; otherwise the longest lengths come first.
        If Drops_First Then
            dvPullList.Sort = "LENGTH"
        Else
            dvPullList.Sort = "LENGTH DESC"
        End If


        With fg1
            .DataSource = dvPullList
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            ' No fixed column, so the first data column sits at the left edge.
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            ' Hidden columns stay bound. ReserveDrops reads Length, and the delete path reads
            ' RackType, SourceID and QTY.
            .Cols("PKey").Visible = False
            .Cols("OrderID").Visible = False
            .Cols("RackType").Visible = False
            .Cols("SourceID").Visible = False
            ' Widths are fractions of the grid width. FabOnly adds up to 0.95 and the other layout
            ' to 0.94. On a 1000-pixel grid that is 950 or 940 pixels, and ExtendLastCol stretches
            ' the last column to fill the rest.
            If FabOnly Then
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.07
                .Cols("RACK").Width = (.Width) * 0.17
                .Cols("BinNumber").Width = (.Width) * 0.05
                .Cols("StickID").Width = (.Width) * 0.07
            Else
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.08
                .Cols("RACK").Width = (.Width) * 0.22
                .Cols("BinNumber").Width = (.Width) * 0.05
            End If
            .Cols("NAME").Caption = "NAME"
            .Cols("BinNumber").Caption = "BIN #"
            .Cols("Rack").Caption = "RACK"
        End With

        fg1.EndUpdate()

        txtPartNumber.Text = FabRun.PartName

        'DIE PICTURE
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & FabRun.PartName & ".jpg") Then
            Dim img As Image
            ' The picture for the die is looked up by part name under the application's DIES
            ' folder.
            Using fs As System.IO.Stream = System.IO.File.OpenRead(GetAppPath(True) & "\DIES\" & FabRun.PartName & ".jpg")
                img = ImageFromStreamCopy(fs)
                fs.Close()
            End Using
            ' The old image is disposed only after the new one is assigned, so picDie never shows
            ' a disposed image.
            Dim oldImage As Image = picDie.Image
            picDie.Image = img
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Else
            picDie.Image = Nothing
        End If
        'FINISH
        If txtFinish.Width < GetStringWidth(FabRun.Finish, txtFinish.Font) Then
            ' Finish text wider than the box switches it to a wrapped box of twice the single-line
            ' height. Otherwise the single-line height is restored.
            txtFinish.Multiline = True
            txtFinish.WordWrap = True
            txtFinish.Height = itxtFinishHeight * 2
        Else
            txtFinish.Multiline = False
            txtFinish.Height = itxtFinishHeight
        End If


        txtFinish.Text = FabRun.Finish
        If FabOnly Then
            ' In FabOnly mode there is no re-optimization, which matches TurnOnOptimizeOnly doing
            ' nothing there.
            btnReOptimize.Visible = False

        Else
            btnReOptimize.Visible = True
        End If

        tsUseDrops.UseAnimation = False
        tsDepleteDrops.UseAnimation = False

        If Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            btnLoadTools.Visible = True
        End If

        ' With no stock rows the operator can only re-optimize. Otherwise Next is enabled again,
        ' undoing any greying caused by toggle or trim changes fired above.
        If fg1.Rows.Count < 2 Then
            TurnOnOptimizeOnly()
        Else
            btnNext.Enabled = True
            btnNext.BackColor = Color.Green
            btnReOptimize.BackColor = Color.DimGray
        End If

        ' Priority frames swap fg1 for the split priority and non-priority grids unless the run
        ' ignores priority.
        If FabRun.bIgnorePriority = False AndAlso FabRun.lPriorityFrames.Count > 0 Then
            ShowPullListByFramePriority()
        Else
            fg1.Visible = True
            fg2.Visible = False
            fg3.Visible = False
            lblPrio.Visible = False
            lblNonPrio.Visible = False
        End If

        ' bLoading is also cleared in the error handler.
        bLoading = False
        '=========================================================================
        '= Auto Start Part Logic
        '=========================================================================
        If TestSettings.bTestRun AndAlso TestSettings.bAutoStartNextPart Then
            ' In test runs, tmrAutoSelectPart polls this stopwatch and clicks Next once half a
            ' second has passed.
            swAutoSelectPart.Start()
            tmrAutoSelectPart.Enabled = True
            tmrAutoSelectPart.Start()
        End If


        ' For this version and manufacturer, each bound QTY cell is multiplied in place by
        ' FabRun.Multiplier as it stands at load time. Example: QTY 3 with Multiplier 2 becomes 6.
        If RhinoVersion = RV.v145_Sigma7 And Mfg.ToUpper.Contains("TORROLIO") Then   'PATCH FOR TORROLIO
            For i As Integer = 1 To fg1.Rows.Count - 1
                fg1.Rows(i)("QTY") = Val(fg1.Rows(i)("QTY")) * FabRun.Multiplier
            Next
        End If

        Exit Sub
ErrHand:
        bLoading = False
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' A press moves one row at once, then arms the timer for repeating.
    ''' </summary>
    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        On Error Resume Next
        ScrollDirection1 = ScrollDirection.ScrollDown

        ' Needs a current row and a row below it, so the selection stops at the last row.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If

        ' Restart zeroes the elapsed time so the 250 ms delay counts from this press.
        MousedownStopWatch.Restart()
        ' The first tick is set to 250 ms.
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        ' Once the button has been held past 250 ms, ticks shorten to 100 ms, about ten rows a
        ' second.
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Scrolling up stops at row 1, the first data row below the header.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
                    fg1.Select(fg1.Row - 1, 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing the button ends both timing and repeating.
    ''' </summary>
    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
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

    ''' <summary>
    ''' Delete is only offered for rows whose RackType is DROP, since deletion edits the Drops
    ''' table.
    ''' </summary>
    Private Sub fg1_RowColChange(sender As Object, e As EventArgs) Handles fg1.RowColChange
        On Error GoTo ErrHand
        ' Row 0 is the header and -1 means no selection.
        If fg1.Row < 1 Then Exit Sub

        ' The event can fire before the grid has its bound columns.
        If Not fg1.Cols.Contains("NAME") Then Exit Sub
        If NullCheckStr(fg1(fg1.Row, "RackType")).ToUpper = "DROP" Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Greys out Next first, because stock changes require a new optimization. Then it opens the
    ''' stock screen and passes it this job's part and finish before BindData reads them.
    ''' </summary>
    Private Sub btnStockLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockLibrary.Click
        On Error GoTo ErrHand
        TurnOnOptimizeOnly()
        ShowScreen(ShowScreenTypes.STOCKINVENTORY, True, False, True)

        CurctlStockinventory.sJobPartName = txtPartNumber.Text
        CurctlStockinventory.sJobFinish = txtFinish.Text
        CurctlStockinventory.bOnlyBack = True
        CurctlStockinventory.BindData()
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same sequence as the stock library, but for the drop inventory screen.
    ''' </summary>
    Private Sub btnDropLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropLibrary.Click
        On Error GoTo ErrHand
        TurnOnOptimizeOnly()
        ShowScreen(ShowScreenTypes.DROPINVENTORY, True, False, True)

        CurctlDropInventory.sJobPartName = txtPartNumber.Text
        CurctlDropInventory.sJobFinish = txtFinish.Text
        CurctlDropInventory.bOnlyBack = True
        CurctlDropInventory.BindData()
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub


    ''' <summary>
    ''' Both navigation buttons restore txtFinish's single-line height before leaving.
    ''' </summary>
    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub
    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        txtFinish.Height = itxtFinishHeight
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        On Error GoTo ErrHand
        ' The button is disabled while it works and re-enabled on both the normal and error paths.
        btnDelete.Enabled = False

        If NullCheckStr(fg1(fg1.Row, "RackType")).ToUpper = "DROP" Then
            If MessageBox.Show("Are you sure you want to delete this item from the Drop Library?", "Delete Drop", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Once a drop is removed the current list is stale, so only Re-Optimize stays
                ' available.
                btnNext.Enabled = False
                btnNext.BackColor = Color.DimGray
                btnReOptimize.Enabled = True
                btnReOptimize.BackColor = Color.Green

                ' For a drop row, SourceID holds the PKey of its Drops record.
                Dim c As DataCls = New DataCls("SELECT * FROM DROPS WHERE (PKey = " & NullCheckLong(fg1(fg1.Row, "SourceID")).ToString & ")", DataDB, True, False, True)
                If c.DT.Rows.Count > 0 Then
                    ' The library quantity goes down by the grid row's QTY, and the record is
                    ' deleted when nothing remains. Example: 5 − 2 leaves 3; 2 − 2 deletes it; 1
                    ' against a QTY of 3 deletes it directly.
                    If NullCheckLong(c.DT.Rows(0)("QTY")) >= NullCheckLong(fg1(fg1.Row, "QTY")) Then
                        c.DT.Rows(0)("QTY") = NullCheckLong(c.DT.Rows(0)("QTY")) - NullCheckLong(fg1(fg1.Row, "QTY"))
                        If NullCheckLong(c.DT.Rows(0)("QTY")) <= 0 Then
                            c.DT.Rows(0).Delete()
                        End If
                    Else
                        c.DT.Rows(0).Delete()
                    End If
                    c.UpdateTable()
                End If

                c.Dispose()
                c = Nothing

                ' The row leaves the grid whether or not a matching Drops record was found.
                fg1.RemoveItem(fg1.Row)

            End If
        End If
        btnDelete.Enabled = True
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
        btnDelete.Enabled = True
    End Sub

    Private Sub btnLeadTrim_Click(sender As Object, e As EventArgs) Handles btnLeadTrim.Click
        ' The keypad starts from the current text, and its result is copied back after the modal
        ' dialog closes.
        frmKeypad.sValue = txtLeadTrim.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        ' Setting the text raises TextChanged, which greys out Next.
        txtLeadTrim.Text = frmKeypad.sValue
        FabRun.LeadTrim = Val(txtLeadTrim.Text)
    End Sub

    Private Sub btnTrailTrim_Click(sender As Object, e As EventArgs) Handles btnTrailTrim.Click
        frmKeypad.sValue = txtTrailTrim.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtTrailTrim.Text = frmKeypad.sValue
        FabRun.TrailTrim = Val(txtTrailTrim.Text)
    End Sub

    Private Sub btnReOptimize_Click(sender As Object, e As EventArgs) Handles btnReOptimize.Click
        On Error GoTo ErrHand
        ' Locks the whole control and shows a wait cursor while the optimization runs.
        btnReOptimize.Enabled = False
        Me.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor

        ' Clears every reservation made by an earlier Next before optimizing again.
        ExecuteSQL("UPDATE Drops SET QtyReserved = 0", DataDB)
        DisposeGlobalPatterns()

        FabRun.UseDrops = tsUseDrops.Checked
        FabRun.DepleteDrops = tsDepleteDrops.Checked

        FabRun.LeadTrim = Val(txtLeadTrim.Text)
        FabRun.TrailTrim = Val(txtTrailTrim.Text)

        ' Optimization uses the FabRun toggles and trims copied just above, and LoadPullList then
        ' shows the new result.
        RunOptimization()

        LoadPullList()

        Me.Enabled = True
        btnReOptimize.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
        ' The error path restores the same enabled state and cursor as the normal path.
        Me.Enabled = True
        btnReOptimize.Enabled = True
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub txtLeadTrim_TextChanged(sender As Object, e As EventArgs) Handles txtLeadTrim.TextChanged
        TurnOnOptimizeOnly()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MAINMENU, True, True, True)
    End Sub

    Private Sub txtTrailTrim_TextChanged(sender As Object, e As EventArgs) Handles txtTrailTrim.TextChanged
        TurnOnOptimizeOnly()
    End Sub


    ''' <summary>
    ''' Greys out Next and highlights Re-Optimize. It does nothing in FabOnly mode or while the
    ''' shared bLoadingData flag is set.
    ''' </summary>
    Private Sub TurnOnOptimizeOnly()
        If Not FabOnly Then
            If Not bLoadingData Then
                btnNext.Enabled = False
                btnNext.BackColor = Color.DimGray
                btnReOptimize.Enabled = True
                btnReOptimize.BackColor = Color.Green
            End If
        End If
    End Sub

    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        ' Gives the grid focus on hover so mouse-wheel input goes to it.
        fg1.Focus()
    End Sub

    Private Sub tsUseDrops_CheckedChanged(sender As Object, e As EventArgs) Handles tsUseDrops.CheckedChanged
        ' Any toggle change makes the current list stale, so only Re-Optimize stays available.
        If bLoading = False Then
            btnReOptimize.Enabled = True
            btnReOptimize.BackColor = Color.Green
            btnNext.Enabled = False
            btnNext.BackColor = Color.DimGray
            If tsUseDrops.Checked Then
                tsDepleteDrops.Enabled = True
            Else
                ' Turning drops off also clears Deplete Drops, which raises that toggle's own
                ' change handler.
                tsDepleteDrops.Enabled = False
                tsDepleteDrops.Checked = False
            End If
        End If
    End Sub

    Private Sub tsDepleteDrops_CheckedChanged(sender As Object, e As EventArgs) Handles tsDepleteDrops.CheckedChanged
        If bLoading = False Then
            btnReOptimize.Enabled = True
            btnReOptimize.BackColor = Color.Green
            btnNext.Enabled = False
            btnNext.BackColor = Color.DimGray
        End If
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        On Error GoTo ErrHand
        Dim sfdExcel As New SaveFileDialog, sFileName As String = ""

        ' Slashes in the order, part or date text become dashes, because a slash is not allowed in
        ' a file name.
        sFileName = FabRun.OrderName & " - " & FabRun.PartName & " (Pull List)"
        sFileName = sFileName.Replace("/", "-")
        sfdExcel.FileName = sFileName & " - " & Now.Date.ToShortDateString.Replace("/", "-") & ".xlsx"
        sfdExcel.AddExtension = False
        sfdExcel.Filter = "Microsoft Excel Files (*.XLS;*.XLSX)|*.XLS;*.XLSX|All files (*.*)|*.*"
        sfdExcel.FilterIndex = 1
        sfdExcel.Title = "Export Pull List:"
        sfdExcel.InitialDirectory = "C:\"
        ' A cancelled dialog leaves the name empty, which ends the export.
        If sfdExcel.ShowDialog() = DialogResult.OK Then
            sFileName = sfdExcel.FileName
        Else
            sFileName = ""
        End If
        sfdExcel.Dispose()

        If sFileName = "" Then Exit Sub

        ' IncludeFixedCells writes the header row along with the data.
        fg1.SaveExcel(sFileName, FileFlags.IncludeFixedCells)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo ErrHand
        Dim sName As String = ""
        ' The same name pattern as export is used as the print document title, without an
        ' extension.
        sName = FabRun.OrderName & " - " & FabRun.PartName & " (Pull List)"
        sName = sName.Replace("/", "-")

        sName &= " - " & Now.Date.ToShortDateString.Replace("/", "-")
        fg1.PrintGrid(sName, PrintGridFlags.ShowPreviewDialog)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnLoadTools_Click(sender As Object, e As EventArgs) Handles btnLoadTools.Click
        ShowScreen(ShowScreenTypes.Fab4LoadTools, True, False, True)

    End Sub

    ''' <summary>
    ''' Counts patterns per PatternLength, split by IsPriority, and builds one summary row per
    ''' length with Qty set to the pattern count. Example: priority patterns of lengths 60, 60 and
    ''' 72 give the rows 60×2 and 72×1. Rack details are copied from the pull list row of the same
    ''' length.
    ''' </summary>
    Private Sub ShowPullListByFramePriority()
        On Error GoTo ErrHand
        fg1.Visible = False
        fg2.Visible = True
        fg3.Visible = True
        lblPrio.Visible = True
        lblNonPrio.Visible = True
        Dim dvPatterns As DataView = GetDataView("SELECT * FROM Patterns ORDER BY PatternNumber", DataDB, "", True)

        Dim dicPrio As New Dictionary(Of Double, Integer)
        ' A null IsPriority is counted as non-priority in the second pass.
        dvPatterns.RowFilter = "IsPriority = 1"
        For i As Integer = 0 To dvPatterns.Count - 1
            If dicPrio.ContainsKey(dvPatterns(i)("PatternLength")) = False Then
                dicPrio.Add(dvPatterns(i)("PatternLength"), 1)
            Else
                dicPrio(dvPatterns(i)("PatternLength")) += 1
            End If
        Next

        Dim dicNonPrio As New Dictionary(Of Double, Integer)
        dvPatterns.RowFilter = "IsPriority = 0 OR IsPriority IS NULL"
        For i As Integer = 0 To dvPatterns.Count - 1
            If dicNonPrio.ContainsKey(dvPatterns(i)("PatternLength")) = False Then
                dicNonPrio.Add(dvPatterns(i)("PatternLength"), 1)
            Else
                dicNonPrio(dvPatterns(i)("PatternLength")) += 1
            End If
        Next

        ' Find below needs dvPullList sorted by Length; this also re-sorts fg1, which is hidden
        ' here.
        dvPullList.Sort = "Length"

        ' The PKey = -1 query supplies PullList's columns to hold the summary rows. No save is
        ' called on this view here.
        Dim dvPrio As DataView = GetDataView("SELECT * FROM PullList WHERE PKey = -1", DataDB, "", True)

        For Each iPrio As KeyValuePair(Of Double, Integer) In dicPrio
            Dim dr As DataRowView = dvPrio.AddNew
            dr("Name") = FabRun.PartName
            dr("Finish") = FabRun.Finish

            ' OrderID starts from FabRun and is replaced by the pull list row's value when a
            ' matching length is found.
            dr("Length") = iPrio.Key
            dr("Qty") = iPrio.Value
            dr("OrderID") = FabRun.OrderID

            ' The length must match exactly; with no match, Rack, BinNumber, RackType and SourceID
            ' stay empty.
            Dim i As Integer = dvPullList.Find(iPrio.Key)
            If i <> -1 Then
                dr("Rack") = dvPullList(i)("Rack")
                dr("BinNumber") = dvPullList(i)("BinNumber")
                dr("OrderID") = dvPullList(i)("OrderID")
                dr("RackType") = dvPullList(i)("RackType")
                dr("SourceID") = dvPullList(i)("SourceID")
            End If


            dr.EndEdit()

        Next

        Dim dvNonPrio As DataView = GetDataView("SELECT * FROM PullList WHERE PKey = -1", DataDB, "", True)

        For Each iNonPrio As KeyValuePair(Of Double, Integer) In dicNonPrio
            Dim dr As DataRowView = dvNonPrio.AddNew
            dr("Name") = FabRun.PartName
            dr("Finish") = FabRun.Finish

            dr("Length") = iNonPrio.Key
            dr("Qty") = iNonPrio.Value
            dr("OrderID") = FabRun.OrderID

            Dim i As Integer = dvPullList.Find(iNonPrio.Key)
            If i <> -1 Then
                dr("Rack") = dvPullList(i)("Rack")
                dr("BinNumber") = dvPullList(i)("BinNumber")
                dr("OrderID") = dvPullList(i)("OrderID")
                dr("RackType") = dvPullList(i)("RackType")
                dr("SourceID") = dvPullList(i)("SourceID")
            End If


            dr.EndEdit()

        Next

        With fg2
            .DataSource = dvPrio
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            .Cols("PKey").Visible = False
            .Cols("OrderID").Visible = False
            .Cols("RackType").Visible = False
            .Cols("SourceID").Visible = False
            ' SELECT * brings in CutlistID, which fg1's query does not select, so it is hidden
            ' here.
            .Cols("CutlistID").Visible = False
            If FabOnly Then
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.07
                .Cols("RACK").Width = (.Width) * 0.17
                .Cols("BinNumber").Width = (.Width) * 0.05
                ' StickID is sized only if this query's columns include it.
                If .Cols.Contains("StickID") Then .Cols("StickID").Width = (.Width) * 0.07
            Else
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.08
                .Cols("RACK").Width = (.Width) * 0.22
                .Cols("BinNumber").Width = (.Width) * 0.05
            End If
            .Cols("NAME").Caption = "NAME"
            .Cols("BinNumber").Caption = "BIN #"
            .Cols("Rack").Caption = "RACK"
            .EndUpdate()
        End With


        With fg3
            .DataSource = dvNonPrio
            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            .Cols("PKey").Visible = False
            .Cols("OrderID").Visible = False
            .Cols("RackType").Visible = False
            .Cols("SourceID").Visible = False
            ' Same column rules as fg2, applied to the non-priority view.
            .Cols("CutlistID").Visible = False
            If FabOnly Then
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.07
                .Cols("RACK").Width = (.Width) * 0.17
                .Cols("BinNumber").Width = (.Width) * 0.05
                If .Cols.Contains("StickID") Then .Cols("StickID").Width = (.Width) * 0.07
            Else
                .Cols("NAME").Width = (.Width) * 0.22
                .Cols("LENGTH").Width = (.Width) * 0.12
                .Cols("FINISH").Width = (.Width) * 0.25
                .Cols("QTY").Width = (.Width) * 0.08
                .Cols("RACK").Width = (.Width) * 0.22
                .Cols("BinNumber").Width = (.Width) * 0.05
            End If
            .Cols("NAME").Caption = "NAME"
            .Cols("BinNumber").Caption = "BIN #"
            .Cols("Rack").Caption = "RACK"
            .EndUpdate()
        End With

        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Fires once more than half a second has passed.
    ''' </summary>
    Private Sub tmrAutoSelectPart_Tick(sender As Object, e As EventArgs) Handles tmrAutoSelectPart.Tick
        If swAutoSelectPart.Elapsed.TotalSeconds > 0.5 Then
            ' The timer is disabled before clicking, so later ticks cannot start Next again while
            ' it runs.
            tmrAutoSelectPart.Enabled = False
            swAutoSelectPart.Reset()
            swAutoSelectPart.Stop()
            ' Calls the Next handler directly with no sender or arguments; that handler uses
            ' neither.
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub CheckForDuplicateCuts()
        Try
            ' Groups this order's pattern details by CutlistID, counting each group.
            Dim dv As DataView = GetDataView("SELECT COUNT(CutlistID), CutlistID FROM PatternDetails WHERE OrderID = " & FabRun.OrderID.ToString & " GROUP BY CutlistID", DataDB, "", True)
            Dim s As String = ""

        Catch ex As Exception
            Dim st As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = st.GetFrame(0)
            ' GetFileLineNumber returns 0 when no debug symbols are available, so the reported
            ' line may be 0.
            Dim line As Integer = sf.GetFileLineNumber()
            SafelyDisplayError("Line: " & line & " - " & ex.Message, "")
        End Try
    End Sub

End Class
