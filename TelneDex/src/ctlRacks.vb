' Edits the rack list in an editable grid bound to the RackNames table, with side text boxes and a
' rack-type combo that mirror the selected row and write their edits back into it. A row change
' loads the boxes while bLoadingNewRow holds back the write-back handlers, marks earlier edits in
' yellow and shows the rack's accepted items in the second grid. New and copied racks get a
' reserved RackID that dAddedRacks keys by grid row. On save, btnUpdate_Click checks every rack
' row, writes the table and adds two default accept rows for each new rack. DataChanged and
' bFixValues decide whether leaving asks to save and whether the screen may close.
Imports C1.Win.C1FlexGrid
Public Class ctlRacks
    Private dcRacks As DataCls
    ''' <summary>
    ''' Drives hold-to-repeat scrolling for both scroll buttons; ScrollDirection1 says which way
    ''' each tick moves.
    ''' </summary>
    Private WithEvents MouseDownTimer As New Timer
    Private MousedownStopWatch As New Stopwatch
    Private ScrollDirection1 As ScrollDirection
    ''' <summary>
    ''' Set by any edit, add, copy or delete; CheckiFDataChanged reads it to decide whether to offer
    ''' a save.
    ''' </summary>
    Private DataChanged As Boolean = False
    ''' <summary>
    ''' Maps a grid row index to the RackID reserved for a rack added or copied since the last save.
    ''' btnUpdate_Click uses it to fill a missing RACKID and to create the new racks' accept rows,
    ''' then clears it.
    ''' </summary>
    Private dAddedRacks As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' True while the last save stopped on a row that fails a check; exit and the accept-parts
    ''' screen stay put while it is set.
    ''' </summary>
    Public bFixValues As Boolean = False
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        On Error GoTo PROC_ERR

        ' The ID is reserved now but is only written into the grid row when btnUpdate_Click finds
        ' that row's RACKID empty.
        Dim lID As Integer = GetNextRackID()

        ' Key is the last grid row, the add-new line that becomes the new rack once a value is
        ' written to it below; fg1.Rows.Add then appends the next blank line.
        dAddedRacks.Add(fg1.Rows.Count - 1, lID)
        fg1.Select(fg1.Rows.Count - 1, fg1.Cols.IndexOf("RACKNAME"))
        fg1.Item(fg1.Row, "DEFAULTRACK") = False
        fg1.Rows.Add()
        ' Each assignment fires the shared TextChanged handler, which copies all five boxes into
        ' the now-selected new row. Val turns the text into a number first, so "" becomes "0" and
        ' "36in" becomes "36".
        txtMinLength.Text = Val(txtMinLength.Text).ToString
        txtMaxLength.Text = Val(txtMaxLength.Text).ToString
        txtNoBins.Text = Val(txtNoBins.Text).ToString
        txtPerBin.Text = Val(txtPerBin.Text).ToString
        txtRackName.Text = "NEW RACK"

        txtRackName.SelectAll()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub
    ''' <summary>
    ''' Set while RowColChange fills the boxes from the grid, so the TextChanged handlers do not
    ''' write those values back or mark the row as changed.
    ''' </summary>
    Private bLoadingNewRow As Boolean = False
    ''' <summary>
    ''' Set only during SetupScreen; RowColChange then loads the boxes but skips highlighting and
    ''' the accept-items grid.
    ''' </summary>
    Private bLoading As Boolean = False

    Private Sub ctlRacks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Publishes this control and its bottom menu through shared variables before the first
        ' load, so other screens can reach them.
        CurctlRacks = Me

        BottomMenu = tlpBottomMenu

        SetupScreen()

    End Sub

    Public Sub BindFGData()
        On Error GoTo PROC_ERR

        ' Turns null DEFAULTRACK values into 0 before the load, so every row's default flag reads
        ' as a plain false.
        ExecuteSQL("UPDATE RackNames SET DEFAULTRACK = 0 WHERE (DEFAULTRACK IS NULL)", DataDB)
        dcRacks = New DataCls("SELECT * FROM RackNames ORDER BY RACKNAME", DataDB, True, True, True)

        AddHandler dcRacks.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        bFixValues = False

        cboRackType.Items.Clear()
        cboRackType.Items.Add("STOCK")
        cboRackType.Items.Add("DROP")

        ' The grid shows the table's DefaultView, so the RowFilter that FilterTool sets hides rows
        ' in the grid without removing them from the table.
        With fg1
            .DataSource = dcRacks.DT.DefaultView
            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.Light
            .ExtendLastCol = True
            .Cols("RACKNAME").Caption = "RACK NAME"
            .Cols("MINSIZE").Caption = "MIN LENGTH"
            .Cols("MAXSIZE").Caption = "MAX LENGTH"
            .Cols("NOBINS").Caption = "NUMBER OF BINS"
            .Cols("PARTSPERBIN").Caption = "PARTS PER BIN"
            .Cols("RACKTYPE").Caption = "RACK TYPE"
            .Cols("DEFAULTRACK").Caption = "DEFAULT"
            .Cols("RackID").Visible = False
            .Cols("PKey").Visible = False
            .AutoSizeCols()

        End With

        ' Fills the side boxes for whichever row is current after binding; bLoading is set here
        ' when called from SetupScreen.
        fg1_RowColChange(Nothing, Nothing)

        Dim sCombo As String = ""
        Dim iRow As Integer
        ' Builds the type drop-down from the loaded rows, one entry per row with duplicates kept,
        ' each after a pipe. Rows typed STOCK, DROP, STOCK give "|STOCK|DROP|STOCK".
        For iRow = 0 To dcRacks.DT.Rows.Count - 1
            sCombo = sCombo & "|" & dcRacks.DT.Rows(iRow).Item("RACKTYPE").ToString
        Next

        fg1.Cols("RACKTYPE").ComboList = sCombo

        WhitenTextboxes()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub
    ''' <summary>
    ''' Parallel lists: the entry at the same index in each names one edited row and its column.
    ''' RowColChange replays them to colour the matching box yellow when that row is selected again.
    ''' </summary>
    Private RowEdited As New List(Of Integer)
    Private ColumnEdited As New List(Of String)

    Private Sub fg1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit


        ' Rows.Count - 2 is the last data row, the one just typed into the add-new row. It needs a
        ' name before it gets a RackID, and a rack that has one keeps it.
        If e.Row = fg1.Rows.Count - 2 AndAlso IsDBNull(fg1.Item(e.Row, "RackID")) Then
            If NullCheckStr(fg1.Rows(e.Row).Item("RACKNAME")) = "" Then
                MsgBox("PLEASE ENTER A RACK NAME TO CONTINUE")
                fg1.Row = fg1.Rows.Count - 2
                Return
            Else
                fg1.Item(e.Row, "RackID") = GetNextRackID()

            End If
        End If

        ' Names decide the type, with STOCK checked first: "STOCK DROP 2" becomes STOCK. Names
        ' with neither word keep the type they have.
        If fg1.Item(e.Row, "RACKNAME").ToString.ToUpper.Contains("STOCK") Then
            fg1.Item(e.Row, "RACKTYPE") = "STOCK"
        ElseIf fg1.Item(e.Row, "RACKNAME").ToString.ToUpper.Contains("DROP") Then
            fg1.Item(e.Row, "RACKTYPE") = "DROP"
        End If

        ' Keeps one default rack per rack type. Ticking DEFAULTRACK on a row clears it on every
        ' other row of the same type, scanning rows 1 to Rows.Count - 2 to skip the header and the
        ' add-new line.
        If fg1.Cols(fg1.Col).Name.ToUpper = "DEFAULTRACK" AndAlso NullCheckBool(fg1.Item(fg1.Row, "DEFAULTRACK")) Then
            Dim iRow As Integer
            For iRow = 1 To fg1.Rows.Count - 2

                If iRow <> fg1.Row AndAlso NullCheckStr(fg1.Item(iRow, "RACKTYPE")) = NullCheckStr(fg1.Item(fg1.Row, "RACKTYPE")) Then
                    fg1.Item(iRow, "DEFAULTRACK") = False

                End If
            Next
        End If

        DataChanged = True

    End Sub

    Private Sub fg1_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.RowColChange
        On Error GoTo PROC_ERR
        ' Row -1 means no selection and row 0 is the header, so only real rack rows load the
        ' boxes.
        If fg1.Row = -1 Then Exit Sub
        If fg1.Row < 1 Then Exit Sub
        ' The event can fire before the grid is bound; without the RACKNAME column there is
        ' nothing to read.
        If fg1.Cols.Contains("RACKNAME") = False Then Exit Sub

        bLoadingNewRow = True

        txtRackName.Text = NullCheckStr(fg1.Item(fg1.Row, "RACKNAME"))
        txtMaxLength.Text = NullCheckStr(fg1.Item(fg1.Row, "MAXSIZE"))
        txtMinLength.Text = NullCheckStr(fg1.Item(fg1.Row, "MINSIZE"))
        txtNoBins.Text = NullCheckStr(fg1.Item(fg1.Row, "NOBINS"))
        txtPerBin.Text = NullCheckStr(fg1.Item(fg1.Row, "PARTSPERBIN"))
        cboRackType.Text = NullCheckStr(fg1.Item(fg1.Row, "RACKTYPE"))

        If bLoading Then
            bLoadingNewRow = False
            Exit Sub
        End If

        WhitenTextboxes()

        ' Lets pending messages run, such as repainting the whitened boxes, before the yellow
        ' marks are applied.
        Application.DoEvents()
        Dim iCol As Integer
        ' Every edit recorded for the selected row colours its box again, so a row shows all its
        ' unsaved edits each time it is reselected.
        For iCol = 0 To RowEdited.Count - 1
            If fg1.Row <> RowEdited.Item(iCol) Then Continue For
            Select Case ColumnEdited.Item(iCol)
                Case "MINSIZE"
                    txtMinLength.BackColor = Color.Yellow
                Case "MAXSIZE"
                    txtMaxLength.BackColor = Color.Yellow
                Case "NOBINS"
                    txtNoBins.BackColor = Color.Yellow
                Case "PARTSPERBIN"
                    txtPerBin.BackColor = Color.Yellow
                Case "RACKTYPE"
                    cboRackType.BackColor = Color.Yellow

            End Select
        Next

        My.Application.DoEvents()
        BindFG2Data()
        bLoadingNewRow = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub

    Private Sub btnScrollDown_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollDown
        ' Starts the hold-to-repeat timer, then moves one row at once. The row change lets waiting
        ' messages run, so a quick click's MouseUp may run during the move and must find the timer
        ' started.
        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then fg1.Select(fg1.Row + 1, 1)
    End Sub

    ''' <summary>
    ''' The stopwatch keeps the first tick from moving: the move needs more than 250 ms held, then
    ''' the interval drops to 100 ms, so a held button moves about ten rows a second.
    ''' </summary>
    Private Sub MouseDownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownTimer.Tick
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                ' Down may go as far as the last grid row, the add-new line.
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then fg1.Select(fg1.Row + 1, 1)
            Else
                ' Up stops at row 1 so the header row is never selected, and needs at least one
                ' rack row besides the header and the add-new line.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
                    fg1.Select(fg1.Row - 1, 1)
                End If
            End If
        End If
    End Sub

    Private Sub btnScrollDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollDown.MouseUp
        ' Stopping the stopwatch too keeps a late tick from moving once the button is released.
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub btnScrollUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollUp

        ' The timer starts before the move, as for scrolling down.
        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub

    Private Sub btnScrollUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseUp
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub txtFilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub
    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        ' Filters as the user types; with empty text FilterTool reads the box again and clears the
        ' filter.
        FilterTool(txtFilter.Text.Trim, False)
    End Sub
    Private Sub txtFilter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty filter just returns; no other key does anything here.
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters the rack list to names that contain FilterString, or the filter box text when
    ''' FilterString is empty; both empty shows every row.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo PROCERR

        ' If we were passed no filter or we should use the filter textbox Then
        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                ' clear the filter and exit
                fg1.BeginUpdate()
                dcRacks.DT.DefaultView.RowFilter = ""
                fg1.Refresh()
                fg1.EndUpdate()

                Exit Sub
            End If
        End If

        fg1.BeginUpdate()

        Dim bFound As Boolean
        Dim sCondition As String = FilterString.Trim

        ' Commas are removed, [ ] * % bracketed and single quotes doubled for the RowFilter
        ' literal. For example, "O'BRIEN, A" becomes RACKNAME LIKE '%O''BRIEN A%'.
        sCondition = EscapeLikeValue(sCondition.Replace(",", ""))

        ' The % on both sides makes this a contains match: "BAY" keeps "BAY 1" and "WEST BAY".
        dcRacks.DT.DefaultView.RowFilter = "RACKNAME LIKE '%" & sCondition & "%'"
        fg1.Refresh()
        fg1.EndUpdate()

        bFound = False
PROCEXIT:
        Exit Sub

PROCERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROCEXIT
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        On Error GoTo PROC_ERR

        ' Disabled while copying so a second click cannot start another copy at the same time.
        btnCopy.Enabled = False

        Dim dr As DataRow = dcRacks.DT.NewRow

        Dim lID As Integer = GetNextRackID()

        dAddedRacks.Add(fg1.Rows.Count - 1, lID)

        ' The copy takes the selected row's name plus " COPY" and its sizes and bin counts;
        ' RACKTYPE and DEFAULTRACK are not copied and keep the new row's defaults.
        dr.Item("RACKNAME") = NullCheckStr(fg1.Item(fg1.Row, "RACKNAME")) & " COPY"
        dr.Item("MINSIZE") = fg1.Item(fg1.Row, "MINSIZE")
        dr.Item("MAXSIZE") = fg1.Item(fg1.Row, "MAXSIZE")
        dr.Item("NOBINS") = fg1.Item(fg1.Row, "NOBINS")
        dr.Item("PARTSPERBIN") = fg1.Item(fg1.Row, "PARTSPERBIN")
        ' The RackID goes straight into the row and into dAddedRacks, so the save also makes its
        ' accept rows.
        dr.Item("RACKID") = lID

        dcRacks.DT.Rows.Add(dr)

        ' The view is sorted by name and may be filtered, so the copy's grid row is found by
        ' searching the view. View index 3 with one fixed row selects grid row 4; a copy hidden by
        ' the filter moves no selection.
        For i As Integer = 0 To dcRacks.DT.DefaultView.Count - 1
            If dcRacks.DT.DefaultView(i).Row Is dr Then fg1.Row = i + fg1.Rows.Fixed
        Next

        DataChanged = True

        btnCopy.Enabled = True
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
        GoTo PROC_EXIT
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no rack row selected (none, or the new-row line) there is nothing to delete.
        If fg1.RowSel < 1 OrElse fg1.RowSel = fg1.Rows.Count - 1 Then Exit Sub
        ' Removes the deleted row's key. The rows below it move up one, and their keys with them.
        If dAddedRacks.ContainsKey(fg1.RowSel) Then dAddedRacks.Remove(fg1.RowSel)
        ' Keys are moved in ascending order so each key k moves to k - 1 only after k - 1 has been
        ' removed or moved. Keys {5, 7}, deleting row 5: 5 is dropped and 7 becomes 6.
        For Each iKey As Integer In dAddedRacks.Keys.Where(Function(k) k > fg1.RowSel).OrderBy(Function(k) k).ToList()
            dAddedRacks.Add(iKey - 1, dAddedRacks.Item(iKey))
            dAddedRacks.Remove(iKey)
        Next
        fg1.Rows.Remove(fg1.RowSel)
        DataChanged = True
    End Sub

    ''' <summary>
    ''' Offers to save pending changes. Answering No drops them from the prompt's view by clearing
    ''' both flags.
    ''' </summary>
    Public Sub CheckiFDataChanged()
        On Error GoTo PROC_ERR

        If DataChanged Then
            If MsgBox("Do you wish to save your changes?", vbYesNo, "Save Changes") = vbYes Then
                btnUpdate_Click(Nothing, Nothing)
            Else
                bFixValues = False
            End If
        End If
        ' Kept while the save stopped on a row to fix.
        If Not bFixValues Then DataChanged = False
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CheckiFDataChanged()

        ' Stays on this screen while a save stopped on a row that needs fixing.
        If Not bFixValues Then ShowScreen(ShowScreenTypes.Back, True, False, True)

    End Sub

    ''' <summary>
    ''' Checks each rack row, stopping at the first problem: it selects the cell, shows a message,
    ''' sets bFixValues and re-enables the screen. Only when all rows pass does it save the table
    ''' and add accept rows for new racks.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo PROC_ERR

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim iRow As Integer
        ' Rows 1 to Rows.Count - 2 skip the header and the add-new line.
        For iRow = 1 To fg1.Rows.Count - 2
            If IsDBNull(fg1.Item(iRow, "RACKNAME")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("RACKNAME"))
                MsgBox("PLEASE ENTER A RACK NAME")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
            ' A missing RACKID is filled from the ID reserved when the rack was added or copied.
            If IsDBNull(fg1.Item(iRow, "RACKID")) Then
                If dAddedRacks.ContainsKey(iRow) Then
                    fg1.Item(iRow, "RACKID") = dAddedRacks.Item(iRow)

                End If
            End If

            If IsDBNull(fg1.Item(iRow, "RACKTYPE")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("RACKTYPE"))
                MsgBox("PLEASE ENTER A RACK TYPE")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
            If IsDBNull(fg1.Item(iRow, "MINSIZE")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("MINSIZE"))
                MsgBox("PLEASE ENTER A MINIMUM SIZE")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If

            ' A value below 24, such as 23.5, stops the save; 24 itself passes.
            If NullCheckSingle(fg1.Item(iRow, "MINSIZE"), 0) < 24 Then
                fg1.Select(iRow, fg1.Cols.IndexOf("MINSIZE"))
                MsgBox("MINIMUM SIZE MUST BE LARGER THAN 24")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If

            If IsDBNull(fg1.Item(iRow, "MAXSIZE")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("MAXSIZE"))
                MsgBox("PLEASE ENTER A MAX SIZE")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
            If IsDBNull(fg1.Item(iRow, "NOBINS")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("NOBINS"))
                MsgBox("PLEASE ENTER A NUMBER OF BINS")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
            If IsDBNull(fg1.Item(iRow, "PARTSPERBIN")) Then
                fg1.Select(iRow, fg1.Cols.IndexOf("PARTSPERBIN"))
                MsgBox("PLEASE ENTER A NUMBER OF PARTS PER BIN")
                bFixValues = True
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
        Next


        ' Reached only when every row passed, so the flag is cleared before writing.
        bFixValues = False
        fg1.FinishEditing()
        WhitenTextboxes()

        My.Application.DoEvents()

        ' Ends the pending edit on the bound row so its values are in the DataTable before
        ' UpdateTable writes it.
        Dim cm As CurrencyManager = DirectCast(Me.BindingContext(fg1.DataSource, fg1.DataMember), CurrencyManager)
        cm.EndCurrentEdit()
        dcRacks.UpdateTable()

        If dAddedRacks Is Nothing Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If dAddedRacks.Count > 0 Then

            ' The PKEY = -1 query gives an empty table with the AcceptRackItems columns, used only
            ' to insert new rows.
            Dim aDC As New DataCls("SELECT * FROM AcceptRackItems WHERE PKEY = -1", DataDB, True, True, True)
            Dim drNew As DataRow
            ' Each new rack gets two rows that accept ALL items, one for the FINISH category and
            ' one for PARTS.
            For iRow = 0 To dAddedRacks.Count - 1
                drNew = aDC.DT.NewRow

                drNew.Item("RACKID") = dAddedRacks.Item(dAddedRacks.Keys(iRow))
                drNew.Item("ACCEPTCATEGORY") = "FINISH"
                drNew.Item("ACCEPTITEM") = "ALL"
                aDC.DT.Rows.Add(drNew)

                drNew = aDC.DT.NewRow

                drNew.Item("RACKID") = dAddedRacks.Item(dAddedRacks.Keys(iRow))
                drNew.Item("ACCEPTCATEGORY") = "PARTS"
                drNew.Item("ACCEPTITEM") = "ALL"
                aDC.DT.Rows.Add(drNew)


            Next

            aDC.UpdateTable()
            aDC.Dispose()
            aDC = Nothing

        End If

        ' Cleared after the save so the same racks do not get accept rows again.
        dAddedRacks.Clear()

        Me.Cursor = Cursors.Default
        Me.Enabled = True
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' Edits the box through the keypad dialog; setting Text afterwards fires the TextChanged
    ''' handler, which writes the value to the grid row.
    ''' </summary>
    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        frmKeypad.sValue = txtMinLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMinLength.Text = frmKeypad.sValue
    End Sub
    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        frmKeypad.sValue = txtMaxLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtMaxLength.Text = frmKeypad.sValue
    End Sub


    Private Sub btnNoBins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoBins.Click
        frmKeypad.sValue = txtNoBins.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtNoBins.Text = frmKeypad.sValue
    End Sub

    Private Sub btnPartsPerBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartsPerBin.Click
        frmKeypad.sValue = txtPerBin.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()
        txtPerBin.Text = frmKeypad.sValue
    End Sub

    Private Sub btnAcceptParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptParts.Click
        ' Saves first, so the next screen works on stored data; a failed check leaves this screen
        ' open.
        btnUpdate_Click(Nothing, Nothing)

        If bFixValues = False Then
            ' The accept-parts screen is shown before its rack name and ID are set, and
            ' SetupScreen runs last to load it with them. The ID passed is the row's PKey.
            ShowScreen(ShowScreenTypes.AcceptableParts, True, False, True)
            CurctlAcceptableParts.Rackname = txtRackName.Text
            CurctlAcceptableParts.RackID = CInt(fg1.Item(fg1.Row, "PKey"))
            CurctlAcceptableParts.SetupScreen()
        End If

    End Sub
    ''' <summary>
    ''' bLoading spans the whole bind, so the row change raised while binding only fills the boxes.
    ''' </summary>
    Public Sub SetupScreen()
        bLoading = True
        BindFGData()
        bLoading = False
    End Sub
    ''' <summary>
    ''' Shows the accept items stored for the selected rack in the read-only second grid; an empty
    ''' name box leaves that grid unchanged.
    ''' </summary>
    Private Sub BindFG2Data()
        On Error GoTo PROC_ERR

        If txtRackName.Text <> "" Then
            ' Reads RACKID from the grid row, so a rack added since the last save shows the rows
            ' stored for the ID written into it.
            Dim lRackID As Integer = CInt(fg1.Item(fg1.Row, "RACKID"))
            Dim dView As DataView

            dView = GetDataView("SELECT * FROM ACCEPTRACKITEMS WHERE RACKID = " & lRackID & " ORDER BY ACCEPTCATEGORY, ACCEPTITEM", DataDB, "", True)

            With fg2
                .DataSource = dView.Table
                .AllowDelete = False
                .AllowAddNew = False
                .AllowEditing = False
                .Cols.Fixed = 0
                .SelectionMode = SelectionModeEnum.Row
                .FocusRect = FocusRectEnum.None
                .ExtendLastCol = True
                .Cols("ACCEPTCATEGORY").Caption = "CATEGORY"
                .Cols("ACCEPTITEM").Caption = "ITEM"
                .Cols("RackID").Visible = False
                .Cols("PKey").Visible = False
                .AutoSizeCols()

            End With
        End If


PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' Shared by all five text boxes: any change copies all five values into the selected row, so
    ''' the row always matches the boxes. The box that fired is then marked yellow in the grid and
    ''' in the edit lists.
    ''' </summary>
    Private Sub txtMaxLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinLength.TextChanged, _
            txtMaxLength.TextChanged, txtNoBins.TextChanged, txtPerBin.TextChanged, txtRackName.TextChanged

        On Error GoTo PROC_ERR
        If fg1.Row < 1 Then Exit Sub
        If fg1.Cols.Contains("RACKNAME") = False Then Exit Sub


        ' Ignores changes made by RowColChange while it loads a row, which are not user edits.
        If bLoadingNewRow = True Then Exit Sub

        ' Val keeps only a leading number, so "48.5 in" stores 48.5 and text with no leading
        ' number stores 0.
        fg1.Rows(fg1.Row).Item("MINSIZE") = Val(txtMinLength.Text)
        fg1.Rows(fg1.Row).Item("MAXSIZE") = Val(txtMaxLength.Text)
        fg1.Rows(fg1.Row).Item("NOBINS") = Val(txtNoBins.Text)
        fg1.Rows(fg1.Row).Item("PARTSPERBIN") = Val(txtPerBin.Text)
        fg1.Rows(fg1.Row).Item("RACKNAME") = txtRackName.Text
        DataChanged = True

        Dim stbRed As CellStyle
        Dim SendingTextBox As TextBox = CType(sender, TextBox)
        ' The name box is never coloured, matching WhitenTextboxes, which never resets it; its
        ' grid cell is still marked.
        If SendingTextBox.Name <> "txtRackName" Then
            SendingTextBox.BackColor = Color.Yellow

        End If
        stbRed = fg1.Styles.Add("Yellow")
        stbRed.BackColor = Color.Yellow
        Select Case SendingTextBox.Name
            Case "txtMinLength"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("MINSIZE"), stbRed)
                RowEdited.Add(fg1.Row)
                ColumnEdited.Add("MINSIZE")
            Case "txtMaxLength"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("MAXSIZE"), stbRed)
                RowEdited.Add(fg1.Row)
                ColumnEdited.Add("MAXSIZE")
            Case "txtNoBins"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("NOBINS"), stbRed)
                RowEdited.Add(fg1.Row)
                ColumnEdited.Add("NOBINS")
            Case "txtPerBin"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("PARTSPERBIN"), stbRed)
                RowEdited.Add(fg1.Row)
                ColumnEdited.Add("PARTSPERBIN")
            Case "txtRackName"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("RACKNAME"), stbRed)
                RowEdited.Add(fg1.Row)
                ColumnEdited.Add("RACKNAME")
                ' Typing a name with STOCK or DROP sets the type in both the grid and the combo,
                ' with STOCK checked first as in fg1_AfterEdit.
                If NullCheckStr(fg1.Item(fg1.Row, "RACKNAME")) <> "" Then
                    If fg1.Item(fg1.Row, "RACKNAME").ToString.ToUpper.Contains("STOCK") Then
                        fg1.Item(fg1.Row, "RACKTYPE") = "STOCK"
                        cboRackType.Text = "STOCK"
                    ElseIf fg1.Item(fg1.Row, "RACKNAME").ToString.ToUpper.Contains("DROP") Then
                        fg1.Item(fg1.Row, "RACKTYPE") = "DROP"
                        cboRackType.Text = "DROP"
                    End If
                End If
        End Select
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub
    ''' <summary>
    ''' Resets the edit highlight on the boxes before a row's own edits are coloured again.
    ''' </summary>
    Private Sub WhitenTextboxes()
        On Error GoTo PROC_ERR
        Dim ctl As Control
        Dim TB As TextBox

        ' Only boxes placed directly in TableLayoutPanel5 are checked, and the exact-type test
        ' skips controls derived from TextBox.
        For Each ctl In TableLayoutPanel5.Controls

            If ctl.GetType Is GetType(TextBox) Then
                TB = CType(ctl, TextBox)
                If TB.Name <> "txtRackName" Then TB.BackColor = Color.White
            End If
        Next

        cboRackType.BackColor = Color.White

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' Writes the chosen type into the selected row and marks the cell and the edit lists, skipped
    ''' while a row is being loaded.
    ''' </summary>
    Private Sub cboRackType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRackType.TextChanged
        On Error GoTo PROC_ERR

        If fg1.Row < 1 Then Exit Sub
        If fg1.Cols.Contains("RACKNAME") = False Then Exit Sub


        If bLoadingNewRow = True Then Exit Sub

        fg1.Rows(fg1.Row).Item("RACKTYPE") = cboRackType.Text
        DataChanged = True

        Dim stbRed As CellStyle
        stbRed = fg1.Styles.Add("Yellow")
        stbRed.BackColor = Color.Yellow
        fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("RACKTYPE"), stbRed)
        RowEdited.Add(fg1.Row)
        ColumnEdited.Add("RACKTYPE")


PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        GoTo PROC_EXIT
    End Sub

    ''' <summary>
    ''' The grid takes focus as soon as the pointer enters it, so keys and the mouse wheel go to it
    ''' without a click.
    ''' </summary>
    Private Sub fg1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.MouseEnter
        fg1.Focus()
    End Sub
End Class
