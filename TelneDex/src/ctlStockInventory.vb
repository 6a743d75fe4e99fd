' Lets the user view, search, edit, import, export and save the stock inventory in a bound grid,
' and print a tag for a stock row. BindData loads the STOCK table into a DataCls whose default
' view feeds fg1, and fills the rack picker and the grid's drop-down lists; it runs again after
' every save so the grid shows the reloaded data. Searching and the rack picker both work by
' rewriting that view's RowFilter. Add, Copy, Import and grid edits change the in-memory table and
' set bChanged, while AfterEdit merges exact duplicates and records edited cells for yellow
' highlighting. btnUpdate validates rows, fills defaults, writes the table and rebinds, and when
' the screen was opened for a job part (PartToAdd) it continues into the fabrication screens; Exit
' and CheckIfDataChanged offer to save first.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports Google.Apis
Imports C1.C1Excel
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Sheets.v4
Imports Microsoft.VisualBasic.FileIO
Public Class ctlStockInventory
    ''' <summary>
    ''' Holds the STOCK table loaded by BindData; it is disposed and rebuilt on each save.
    ''' </summary>
    Private dcStock As DataCls
    ''' <summary>
    ''' The timer and stopwatch are shared by both scroll buttons to repeat row moves while a button
    ''' is held down.
    ''' </summary>
    Private WithEvents MouseDownTimer As New System.Windows.Forms.Timer
    Private MousedownStopWatch As New Stopwatch
    ''' <summary>
    ''' Set by whichever scroll button was pressed last, so the shared timer knows which way to
    ''' move.
    ''' </summary>
    Private ScrollDirection1 As ScrollDirection
    ''' <summary>
    ''' Marks unsaved changes; CheckIfDataChanged uses it to decide whether to offer a save.
    ''' </summary>
    Private bChanged As Boolean = False
    Private dcRackList As DataCls
    ''' <summary>
    ''' True while BindData runs, so the rack picker's TextChanged handler ignores the text set
    ''' during loading.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' True from Add or Copy until the next AfterEdit, which clears it.
    ''' </summary>
    Private bAdd As Boolean = True
    ''' <summary>
    ''' One-shot flag: the next BindData shows only the Back button and then resets it to False.
    ''' </summary>
    Public bOnlyBack As Boolean = False
    Private dvracks As DataView
    ''' <summary>
    ''' Set when Update stops on a row missing a finish or part name; while True, CheckIfDataChanged
    ''' leaves bChanged set.
    ''' </summary>
    Public bFixValues As Boolean = False
    ''' <summary>
    ''' Part name and finish that prefill the next Add; they are cleared by Add and by the exit and
    ''' navigation buttons.
    ''' </summary>
    Public sJobPartName As String
    Public sJobFinish As String
    ''' <summary>
    ''' PKeyEdited and ColumnEdited are parallel lists: entry i holds the key of an edited record
    ''' and the grid column edited in it.
    ''' </summary>
    Private PKeyEdited As New List(Of Integer)
    ''' <summary>
    ''' Next temporary key for edited rows that have no PKey yet; it counts down, giving -1, then
    ''' -2, and so on.
    ''' </summary>
    Private tempPKey As Integer = -1
    Private ColumnEdited As New List(Of Integer)


    ''' <summary>
    ''' Registers this control in the shared CurctlStockinventory and BottomMenu variables before
    ''' loading the data.
    ''' </summary>
    Private Sub ctlStockInventory_Load(sender As Object, e As EventArgs) Handles Me.Load
        CurctlStockinventory = Me
        BottomMenu = tlpBottomMenu
        BindData()

    End Sub

    ''' <summary>
    ''' Reloads racks and stock from the database and configures the grid; the error handler reports
    ''' any failure and leaves bLoading as it was.
    ''' </summary>
    Public Sub BindData()
        On Error GoTo ErrorHandler
        bLoading = True

        'Load Racks
        dvracks = modDbsUtils.GetDataView("Select Name, Type, ID FROM Racks WHERE (Type = 'STOCK') ORDER BY Name", DataDB, "", True)
        dvracks.Sort = "Type"

        ' The picker always starts with All, followed by each STOCK rack name in name order.
        cboRackNames.Items.Clear()
        cboRackNames.Items.Add("All")

        If dvracks.Count > 0 Then
            For i = 0 To dvracks.Count - 1
                cboRackNames.Items.Add(dvracks(i).Item(0).ToString)
            Next

        End If

        ' Set while bLoading is True, so no filter is applied here.
        cboRackNames.Text = "All"


        'load Stock Datagrid
        dcStock = New DataCls("SELECT * FROM STOCK ORDER BY PARTNAME", DataDB, True, True, True)
        With fg1

            .BeginUpdate()


            ' The grid shows the table's DefaultView, so any RowFilter set on that view by
            ' FilterTool or the rack picker changes the visible rows directly.
            .DataSource = dcStock.DT.DefaultView

            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
            .ExtendLastCol = True

            .Cols("RACKID").Visible = False
            .Cols("PKey").Visible = False
            .Cols("RackType").Visible = False
            .Cols("SourceID").Visible = False


            .Cols("RACKNAME").Caption = "RACK NAME"
            .Cols("BINNO").Caption = "BIN"
            .Cols("PARTNAME").Caption = "PART NAME"

            ' Widths are fractions of the grid width; at 1000 pixels the rack column is 190, bin
            ' 90, part 200, length 100, finish 280 and quantity 50, and ExtendLastCol stretches
            ' the last column to fill what is left.
            .Cols("RACKNAME").Width = fg1.Width * 0.19
            .Cols("BINNO").Width = fg1.Width * 0.09
            .Cols("PARTNAME").Width = fg1.Width * 0.2
            .Cols("LENGTH").Width = fg1.Width * 0.1
            .Cols("FINISH").Width = fg1.Width * 0.28
            .Cols("QTY").Width = fg1.Width * 0.05

        End With

        Dim dv As DataView = modDbsUtils.GetDataView("SELECT DISTINCT Name FROM Racks WHERE (Type = 'STOCK') ORDER BY Name", DataDB, "", True)
        Dim s As String = ""
        For i As Integer = 0 To dv.Count - 1
            ' Each value is appended after a pipe, so for racks A and B the list becomes "|A|B".
            s = s & "|" & dv(i).Item(0).ToString
        Next
        fg1.Cols("RACKNAME").ComboList = s
        dv.Dispose()

        dv = modDbsUtils.GetDataView("SELECT DISTINCT FINISH FROM STOCK", DataDB, "", True)
        s = ""
        For i As Integer = 0 To dv.Count - 1
            s = s & "|" & dv(i).Item(0).ToString
        Next
        fg1.Cols("FINISH").ComboList = s
        dv.Dispose()

        dv = modDbsUtils.GetDataView("SELECT DISTINCT PART_NAME FROM EXTRUSION", DataDB, "", True)
        s = ""
        For i As Integer = 0 To dv.Count - 1
            s = s & "|" & dv(i).Item(0).ToString
        Next
        fg1.Cols("PARTNAME").ComboList = s
        dv.Dispose()
        dv = Nothing
        fg1.EndUpdate()

        ' When opened to add a job part, the menu, back and exit buttons are hidden, so the user
        ' leaves through Update, and the grid moves to that part.
        If PartToAdd <> "" Then
            Me.ctlMainMenuButton2.Visible = False
            Me.ctlBackButton2.Visible = False
            Me.btnExit.Visible = False
            GoToPart(PartToAdd)

        Else
            If bOnlyBack Then
                Me.ctlMainMenuButton2.Visible = False
                Me.ctlBackButton2.Visible = True
                Me.btnExit.Visible = False
                bOnlyBack = False
            Else
                Me.ctlMainMenuButton2.Visible = True
                Me.ctlBackButton2.Visible = True
                Me.btnExit.Visible = True
            End If

        End If

        bLoading = False


        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Finds a DataRow's grid row by scanning the bound view and adding the fixed header rows; with
    ''' one header row, view index 3 gives grid row 4, and a row hidden by the filter or removed
    ''' gives -1.
    ''' </summary>
    Private Function GridRowOf(ByVal dr As DataRow) As Integer
        For i As Integer = 0 To dcStock.DT.DefaultView.Count - 1
            If dcStock.DT.DefaultView(i).Row Is dr Then Return i + fg1.Rows.Fixed
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Selects the first grid row whose part name matches regardless of case; errors are ignored,
    ''' and if nothing matches the selection is left as it was.
    ''' </summary>
    Private Sub GoToPart(ByVal PartName As String)
        On Error Resume Next

        Dim i As Integer
        For i = 1 To fg1.Rows.Count - 1
            If NullCheckStr(fg1(i, "PARTNAME")).ToUpper = PartName.ToUpper Then
                fg1.Select(i, 1)
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Moves down one row at once, then starts the timer for auto-repeat; the move happens only if
    ''' a row is selected and one exists below it.
    ''' </summary>
    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollDown

        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If

        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

    End Sub

    ''' <summary>
    ''' Nothing moves until more than 250 ms have passed since the press; after that the interval
    ''' drops to 100 ms, so a held button moves about ten rows a second.
    ''' </summary>
    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        On Error GoTo ErrorHandler
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then

            MouseDownTimer.Interval = 100

            If ScrollDirection1 = ScrollDirection.ScrollDown Then

                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Moving up stops at grid row 1, the first row below the header.
                If fg1.Row > -1 And fg1.Rows.Count > 2 Then
                    If fg1.Row - 1 >= 1 Then
                        fg1.Select(fg1.Row - 1, 1)
                    End If

                End If
            End If


        End If

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub


    ''' <summary>
    ''' Releasing either button stops the repeat; the stopwatch is restarted on the next press.
    ''' </summary>
    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
        On Error GoTo ErrorHandler

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnScrollUp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseDown
        On Error GoTo ErrorHandler
        ScrollDirection1 = ScrollDirection.ScrollUp

        If fg1.Row > -1 And fg1.Rows.Count > 2 Then
            If fg1.Row - 1 >= 1 Then
                fg1.Select(fg1.Row - 1, 1)
            End If

        End If

        MousedownStopWatch.Restart()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp
        On Error GoTo ErrorHandler

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_GotFocus(sender As Object, e As EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub


    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    ''' <summary>
    ''' Any typed search resets the rack picker to All and filters on the trimmed text.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        cboRackNames.Text = "All"
        FilterTool(txtFilter.Text.Trim)
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If

        End If

    End Sub


    ''' <summary>
    ''' Builds a RowFilter that keeps rows whose rack name, part name, finish or length contain the
    ''' text. A blank argument falls back to the text box, and if that is blank too, the filter is
    ''' cleared.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo ErrorHandler


        'BAILS THING OUT IF THE FILTER IS BLANK
        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                With fg1

                    .BeginUpdate()

                    dcStock.DT.DefaultView.RowFilter = ""
                    fg1.Refresh()

                    .EndUpdate()

                End With

                Exit Sub
            End If

        End If


        With fg1
            .BeginUpdate()

            ' In the text search below, FilterString2 (commas removed) is used only for the part
            ' name and finish tests, while rack name and length use the text as typed; single
            ' quotes are doubled so they stay literal inside the quoted LIKE patterns.
            Dim FilterString2 As String = FilterString.Trim.Replace(",", "")
            ' For numeric input, commas are stripped. For example, "1,200" searches rack, part,
            ' finish and length for "1200".
            If IsNumeric(FilterString) Then
                FilterString2 = FilterString.Replace(",", "")
                'Filter String is a Number
                dcStock.DT.DefaultView.RowFilter = "RACKNAME LIKE '%" & FilterString2.ToString & "%' OR " &
                    "PARTNAME LIKE '%" & FilterString2.ToString & "%' OR " &
                    "FINISH LIKE '%" & FilterString2.ToString & "%' OR " &
                    "convert(LENGTH, 'System.String') LIKE '%" & FilterString2.ToString & "%'"

            Else
                'Filter String is not a Number
                dcStock.DT.DefaultView.RowFilter = "RACKNAME LIKE '%" & FilterString.ToString.Trim.Replace("'", "''") & "%' OR " &
                "PARTNAME LIKE '%" & FilterString2.ToString.Replace("'", "''") & "%' OR " &
                "FINISH LIKE '%" & FilterString2.ToString.Replace("'", "''") & "%' OR " &
                "convert(LENGTH, 'System.String') LIKE '%" & FilterString.ToString.Replace("'", "''") & "%'"

            End If

            fg1.Refresh()


            .EndUpdate()

            Dim bTest As Boolean

            bTest = False


        End With

        Exit Sub

ErrorHandler:
        ' Ends the grid update before reporting the error, so the grid redraws even after a
        ' failure.
        fg1.EndUpdate()
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume Next
        Resume

    End Sub


    ''' <summary>
    ''' Adds a copy of the selected row with length 0, keeping its rack, bin, part, finish, quantity
    ''' and rack ID; bAdd makes the next edit treat the copy as a new row.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        On Error GoTo ErrorHandler

        btnCopy.Enabled = False
        bAdd = True
        Dim row As DataRow = dcStock.DT.NewRow

        row("RACKNAME") = fg1.Rows.Item(fg1.Row).Item("RACKNAME")
        row("BINNO") = fg1.Rows.Item(fg1.Row).Item("BINNO")
        row("PARTNAME") = fg1.Rows.Item(fg1.Row).Item("PARTNAME")
        row("LENGTH") = 0
        row("FINISH") = fg1.Rows.Item(fg1.Row).Item("FINISH")
        row("QTY") = fg1.Rows.Item(fg1.Row).Item("QTY")
        row("RACKID") = fg1.Rows.Item(fg1.Row).Item("RACKID")

        dcStock.DT.Rows.Add(row)

        ' The new row is selected at its place in the bound view, which follows any sort.
        fg1.Row = GridRowOf(row)
        bChanged = True
        btnCopy.Enabled = True
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Removes the selected grid row and marks the data as changed, so leaving the screen offers to
    ''' save it.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        If fg1.RowSel = -1 Then
            Exit Sub
        Else
            fg1.Rows.Remove(fg1.RowSel)
            bChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Imports a comma-separated file into the stock table; the first parsed line is not imported,
    ''' and each later line maps its first six fields to rack, bin, part, length, finish and
    ''' quantity.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click


        Dim OpenFileDialog1 As New OpenFileDialog
        Dim filename As String
        'let user browse to find file
        OpenFileDialog1.Filter = "Microsoft Excel Files (*.CSV)|*.CSV|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        OpenFileDialog1.ShowDialog()

        ' The control is disabled with a wait cursor during the import; the Finally block restores
        ' both even when the import fails.
        Me.Enabled = False
        My.Application.DoEvents()
        frmMain.Cursor = Cursors.WaitCursor

        ' A cancelled dialog leaves FileName empty, which ends the import here.
        If OpenFileDialog1.FileName <> "" Then
            filename = OpenFileDialog1.FileName.ToString
        Else
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            My.Application.DoEvents()
            Exit Sub
        End If


        Dim MyReader As Microsoft.VisualBasic.FileIO.TextFieldParser = Nothing

        Try
        MyReader = New Microsoft.VisualBasic.FileIO.TextFieldParser(filename)
        MyReader.TextFieldType = FieldType.Delimited
        MyReader.SetDelimiters(",")


        Dim dt As System.Data.DataTable = Nothing
        Dim currentRows As String()
        Dim sDelimiter(0) As String
        Dim dc As DataColumn
        Dim iColCount As Integer
        Dim i As Integer
        Dim dr As DataRow
        sDelimiter(0) = ","
        ' Loop through all fields in the file.
        ' If any lines are corrupt, report an error and continue parsing.
        Do While Not MyReader.EndOfData
            Try

                currentRows = MyReader.ReadFields()

                If Not currentRows Is Nothing Then
                    If dt Is Nothing Then
                        dt = New DataTable("TextFileTable")


                        ' The column count is fixed by the first line parsed; later lines are read
                        ' into that many columns.
                        iColCount = currentRows.GetUpperBound(0)

                        For i = 0 To iColCount
                            dc = New System.Data.DataColumn
                            dc.DataType = System.Type.GetType("System.String")
                            dc.ColumnName = "Column" & i
                            dc.Caption = "Column" & i
                            dc.ReadOnly = True
                            dc.Unique = False
                            dt.Columns.Add(dc)
                        Next
                    End If

                    dr = dt.NewRow
                    For i = 0 To iColCount

                        dr("Column" & i) = currentRows(i).ToString
                    Next
                    dt.Rows.Add(dr)

                End If

            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                ' A malformed line is reported and skipped, and parsing continues with the next
                ' line.
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

            End Try

        Loop

        MyReader.Dispose()

        If dt Is Nothing Then dt = New DataTable("TextFileTable")

        ' Starting at index 1 skips the first line; for example, the line "R1,3,P100,240,Black,5"
        ' adds rack R1, bin 3, part P100, length 240, finish Black and quantity 5.
        For i = 1 To dt.Rows.Count - 1
            dr = dcStock.DT.NewRow
            dr.Item("RackName") = dt.Rows(i)(0)
            dr.Item("BINNO") = dt.Rows(i)(1)
            dr.Item("PartName") = dt.Rows(i)(2)
            dr.Item("Length") = dt.Rows(i)(3)
            dr.Item("Finish") = dt.Rows(i)(4)
            dr.Item("Qty") = dt.Rows(i)(5)

            dcStock.DT.Rows.Add(dr)
            ' The last grid row is the add-new row, so Count - 2 selects the row just added.
            fg1.Row = fg1.Rows.Count - 2

        Next

        bChanged = True
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        Catch ex As Exception
            SafelyDisplayError(ex.Message, "")
        Finally
            If MyReader IsNot Nothing Then MyReader.Dispose()
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim myStream As Stream = Nothing
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim filename As String

        saveFileDialog1.Filter = "Microsoft Excel Files (*.CSV)|*.CSV|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        'let user browse to find file to export

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = saveFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    Using writer = New StreamWriter(myStream)
                        ' Passes the whole stock DataTable to Rfc4180Writer; the using block
                        ' closes the writer before the Finally block closes the stream.
                        Rfc4180Writer.WriteDataTable(dcStock.DT, writer, True)
                    End Using

                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " + Ex.Message)

            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try
        End If
    End Sub


    ''' <summary>
    ''' After a cell edit, either merges the row into an identical one or highlights the edited
    ''' cell. The duplicate test compares rack, bin, part, length and finish, with empty numbers
    ''' read as 0.
    ''' </summary>
    Private Sub fg1_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        On Error GoTo ErrorHandler

        Dim keys As System.Data.DataRowView()
        Dim bDup As Boolean = False
        Dim drEdited As DataRow
        Dim iRow As Integer = e.Row

        ' CurrentRows includes the edited row itself, so one match is the row alone and two or
        ' more mean another row has the same five values.
        Dim vw = New DataView(dcStock.DT, "RACKNAME = '" & NullCheckStr(fg1.Item(e.Row, "RACKNAME")).Replace("'", "''") & "' AND BINNO = " & NullCheckNum(fg1.Item(e.Row, "BINNO"), 0) & " AND PARTNAME = '" & NullCheckStr(fg1.Item(e.Row, "PARTNAME")).Replace("'", "''") &
                    "' AND LENGTH = " & NullCheckNum(fg1.Item(e.Row, "LENGTH"), 0) & " AND FINISH = '" & NullCheckStr(fg1.Item(e.Row, "FINISH")).Replace("'", "''") & "'", "PARTNAME", DataViewRowState.CurrentRows)

        'if new added line and vw >1 then problem. If vw = 1 then don't worry about it
        'if row not added and figure out if dup exists and it VW =1 then problem. if vw =0 then don't worry about it

        If bAdd Then
            ' Add and Copy put the new row in the table, so, as an existing row does, the edited
            ' row matches itself and a duplicate needs more than one match.
            If vw.Count > 1 Then
                bDup = True
            End If
        Else
            If vw.Count > 1 Then
                bDup = True
            End If

        End If


        vw.Dispose()
        vw = Nothing

        ' bAdd holds only for the first edit after Add or Copy.
        bAdd = False

        If bDup Then
            ' The grid row minus the header rows gives the view index of the edited record.
            drEdited = dcStock.DT.DefaultView(e.Row - fg1.Rows.Fixed).Row
            ' FindRows needs the view sorted on the searched column, so the sort is set to
            ' PARTNAME first.
            dcStock.DT.DefaultView.Sort = "PARTNAME"
            keys = dcStock.DT.DefaultView.FindRows(drEdited("PARTNAME"))

            Dim i As Integer

            For i = 0 To keys.Count - 1

                ' The edited row is skipped; a match must agree on rack, bin, length and finish,
                ' with part names compared trimmed and case-insensitive.
                If keys(i).Row Is drEdited Then Continue For
                If NullCheckStr(keys(i)("RACKNAME")) = NullCheckStr(drEdited("RACKNAME")) And
                    NullCheckStr(keys(i)("BINNO")) = NullCheckStr(drEdited("BINNO")) And
                    NullCheckStr(keys(i)("PARTNAME")).Trim.ToUpper = NullCheckStr(drEdited("PARTNAME")).Trim.ToUpper And
                    NullCheckSingle(keys(i)("LENGTH"), 0) = NullCheckSingle(drEdited("LENGTH"), 0) And
                    NullCheckStr(keys(i)("FINISH")) = NullCheckStr(drEdited("FINISH")) Then

                    fg1.StartEditing()
                    ' Merge: the matching row's quantity rises by one and the edited row is
                    ' removed, so an existing row with quantity 4 becomes 5.
                    keys(i)("QTY") = NullCheckLong(keys(i)("QTY")) + 1

                    keys(i).EndEdit()
                    fg1.Rows.Remove(GridRowOf(drEdited))
                    fg1.Refresh()
                    fg1.FinishEditing()
                    Exit For
                End If
            Next

            ' The view is left sorted by PKey; if the edited row was merged away it has no grid
            ' row, and the method ends with the change recorded.
            dcStock.DT.DefaultView.Sort = "PKey"
            iRow = GridRowOf(drEdited)
            If iRow = -1 Then
                bChanged = True
                Exit Sub
            End If
        End If

        Dim sc As C1.Win.C1FlexGrid.CellStyle = fg1.Styles.Add("Yellow")
        sc.BackColor = Color.Yellow

        ' A row with no PKey yet is given the next temporary negative key, so the edit can still
        ' be listed.
        If IsDBNull(fg1.Item(iRow, "PKEY")) Then
            PKeyEdited.Add(tempPKey)
            tempPKey += -1
        Else
            PKeyEdited.Add(NullCheckLong(fg1.Item(iRow, "PKEY")))
        End If
        ColumnEdited.Add(e.Col)

        ' The yellow style marks the edited cell until Update or a declined save resets all cells
        ' to white.
        fg1.SetCellStyle(iRow, e.Col, sc)

        My.Application.DoEvents()
        bChanged = True

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Opens the racks screen and refreshes its grid.
    ''' </summary>
    Private Sub btnNewRack_Click(sender As Object, e As EventArgs) Handles btnNewRack.Click
        ShowScreen(ShowScreenTypes.Racks, True, False, True)
        CurctlRacks.BindFGData()
    End Sub

    ''' <summary>
    ''' Sorting moves records to new grid rows, so the highlights are redrawn from the recorded keys
    ''' and columns.
    ''' </summary>
    Private Sub fg1_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg1.AfterSort
        MakeCellsYellow()
    End Sub

    Private Sub fg1_RowColChange(sender As Object, e As EventArgs) Handles fg1.RowColChange
        On Error GoTo ErrorHandler

        If fg1.Row = -1 Then Exit Sub

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Validates all rows, fills defaults, writes the table and reloads it, then either continues
    ''' into the fabrication screens or stays here.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        DisposeGlobalPatterns()
        Dim bm As CurrencyManager

        Dim sc As C1.Win.C1FlexGrid.CellStyle

        Dim i As Integer
        Dim ii As Integer


        Dim myView As DataView

        ' The filter is cleared so that every row, not only the visible ones, is checked before
        ' saving.
        dcStock.DT.DefaultView.RowFilter = ""

        ' Rows 1 to Count - 2 skip the header and the add-new row; a missing quantity becomes 999,
        ' length becomes dDefaultStockLength, and bin becomes 1.
        For i = 1 To fg1.Rows.Count - 2
            If IsDBNull(fg1.Item(i, "QTY")) Then
                fg1.Item(i, "QTY") = 999
            End If
            If IsDBNull(fg1.Item(i, "LENGTH")) Then
                fg1.Item(i, "LENGTH") = dDefaultStockLength
            End If
            If IsDBNull(fg1.Item(i, "BINNO")) Then
                fg1.Item(i, "BINNO") = 1
            End If
            ' A missing finish or part name stops the save: the cell is selected, bFixValues is
            ' set, and nothing is written.
            If IsDBNull(fg1.Item(i, "FINISH")) Then

                fg1.Select(i, fg1.Cols.IndexOf("FINISH"))
                MsgBox("PLEASE ENTER A FINISH")
                bFixValues = True
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If IsDBNull(fg1.Item(i, "PARTNAME")) Then
                fg1.Select(i, fg1.Cols.IndexOf("PARTNAME"))
                MsgBox("PLEASE ENTER A PART NAME")
                bFixValues = True
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next

        bFixValues = False
        fg1.FinishEditing()

        ' Ending the current edit through the grid's CurrencyManager commits any pending row edit
        ' to the table before UpdateTable writes it.
        bm = CType(Me.BindingContext.Item(fg1.DataSource, fg1.DataMember), CurrencyManager)

        bm.EndCurrentEdit()


        dcStock.UpdateTable()

        dcStock.Dispose()
        dcStock = Nothing

        ' Rebinding loads a fresh table, and the loop then resets every data cell to white.
        BindData()

        sc = fg1.Styles.Add("White")
        sc.BackColor = Color.White
        For i = 1 To fg1.Rows.Count - 2
            For ii = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(i, ii, sc)
            Next
        Next
        My.Application.DoEvents()

        ' After a save made for a job part, the part globals and edit lists are cleared and the
        ' screen stack is rebuilt as main menu, job, cut list, then select part.
        If PartToAdd <> "" Then

            PartToAdd = ""
            PartToAddFinish = ""
            PartToAddBatch = ""
            PKeyEdited.Clear()
            ColumnEdited.Clear()

            ScreenStack.Clear()
            ScreenStack.Push(ShowScreenTypes.MainMenu)
            ScreenStack.Push(ShowScreenTypes.Fab1Job)
            ScreenStack.Push(ShowScreenTypes.Fab2CutList)
            ScreenStack.Push(ShowScreenTypes.Fab3SelectPart)

            ' Without drills, or for one manufacturer name, optimization runs and fabrication data
            ' is loaded for each side before the pull list is shown; otherwise the load-tools
            ' screen comes next.
            If Not bHasDrills Or Mfg.ToUpper.Contains("BRIVATIA") Then

                RunOptimization()
                'FABRUN might be assigned the wrong values - running optimization changes things

                If FabOnly Then
                    myView = modDbsUtils.GetDataView("SELECT DISTINCT FabLocation, Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (CUTLIST.FabOnly = 1) AND (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "')", DataDB, "", True)
                Else
                    myView = modDbsUtils.GetDataView("SELECT DISTINCT FabLocation, Tool FROM FabData INNER JOIN CUTLIST ON FabData.CutListID = CUTLIST.PKey WHERE (FabData.OrderID = " & FabRun.OrderID.ToString & ") AND (CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "')", DataDB, "", True)

                End If

                For i = 0 To myView.Count - 1

                    ' Fabrication locations map to side numbers: TOP is 1, BOTTOM 2, FRONT 3 and
                    ' BACK 4; any other location is ignored.
                    Select Case NullCheckStr(myView(i)("FabLocation"))
                        Case "TOP"

                            GetFabData(myView(i)("Tool").ToString, 1, "")

                        Case "BOTTOM"

                            GetFabData(CStr(myView(i)("Tool").ToString), 2, "")

                        Case "FRONT"

                            GetFabData(CStr(myView(i)("Tool").ToString), 3, "")

                        Case "BACK"

                            GetFabData(CStr(myView(i)("Tool").ToString), 4, "")

                    End Select
                Next

                bChanged = False
                Me.Enabled = True
                Me.Cursor = Cursors.Default

                ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)

            Else

                ShowScreen(ShowScreenTypes.Fab4LoadTools, True, False, True)

                bChanged = False
                Me.Enabled = True
                Me.Cursor = Cursors.Default

            End If

            Exit Sub
        End If

        ' When the entry at position 1 of ScreenStack is the pull list, the stack is rebuilt
        ' (adding load tools except for one manufacturer name) and optimization runs again before
        ' returning there.
        If ScreenStack(1) = ShowScreenTypes.Fab5PullList Then

            ScreenStack.Clear()
            ScreenStack.Push(ShowScreenTypes.MainMenu)
            ScreenStack.Push(ShowScreenTypes.Fab1Job)
            ScreenStack.Push(ShowScreenTypes.Fab2CutList)
            ScreenStack.Push(ShowScreenTypes.Fab3SelectPart)
            If Mfg.ToUpper <> "BRIVATIA" Then
                ScreenStack.Push(ShowScreenTypes.Fab4LoadTools)

            End If
            RunOptimization()
            ShowScreen(ShowScreenTypes.Fab5PullList, True, False, True)


        End If


        PKeyEdited.Clear()
        ColumnEdited.Clear()

        bChanged = False
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Public entry point that reloads the screen's data.
    ''' </summary>
    Public Sub SetupScreen()
        BindData()

    End Sub

    ''' <summary>
    ''' Adds a new row with bin 1, the default stock length and quantity 999, prefilled with the job
    ''' part and finish when sJobPartName is set.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        On Error GoTo ErrorHandler

        btnAdd.Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        bAdd = True

        If sJobPartName = "" Then

            Dim row As DataRow = dcStock.DT.NewRow

            row("RACKNAME") = ""
            row("BINNO") = 1
            row("PARTNAME") = ""
            row("LENGTH") = dDefaultStockLength
            row("FINISH") = ""
            row("QTY") = 999
            row("RACKID") = DBNull.Value

            dcStock.DT.Rows.Add(row)

            ' Selects the first grid row from row 1 whose rack name is empty, which the new row's
            ' blank rack name makes findable.
            fg1.Row = fg1.FindRow("", 1, fg1.Cols.IndexOf("RACKNAME"), False, True, True)

        Else

            Dim row As DataRow = dcStock.DT.NewRow

            row("RACKNAME") = ""
            row("BINNO") = 1
            row("PARTNAME") = sJobPartName
            row("LENGTH") = dDefaultStockLength
            row("FINISH") = sJobFinish
            row("QTY") = 999
            row("RACKID") = DBNull.Value

            ' The job part prefill is used once and then cleared, so the next Add gives a blank
            ' row.
            sJobPartName = ""
            sJobFinish = ""

            dcStock.DT.Rows.Add(row)

            fg1.Row = fg1.FindRow("", 1, fg1.Cols.IndexOf("RACKNAME"), False, True, True)


        End If

        ' If a default STOCK rack is defined, its name is placed in the selected row.
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT RACKNAME FROM RackNames WHERE (DEFAULTRACK = 1) AND (RACKTYPE = 'STOCK')", DataDB, "", True)

        If dv.Count > 0 Then
            fg1.Item(fg1.Row, "RACKNAME") = NullCheckStr(dv(0).Item("RACKNAME"))

        End If
        dv.Dispose()
        dv = Nothing


        btnAdd.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnAdd.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume

    End Sub


    ''' <summary>
    ''' Stays on the screen when bChanged is still set after the check, which happens when the user
    ''' chose to save and Update stopped on a missing value.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        sJobPartName = ""
        sJobFinish = ""
        CheckIfDataChanged()
        If bChanged Then Exit Sub
        ShowScreen(ShowScreenTypes.Back, True, False, True)

    End Sub

    ''' <summary>
    ''' Asks whether to save pending changes. Yes runs Update; No only clears the highlights and
    ''' bFixValues, and the edited rows stay in the in-memory table.
    ''' </summary>
    Public Sub CheckIfDataChanged()

        Dim sc As C1.Win.C1FlexGrid.CellStyle

        Dim i As Integer
        Dim ii As Integer


        On Error GoTo ErrorHandler
        If bChanged Then
            If MsgBox("Do you wish to save your changes?", MsgBoxStyle.YesNo, "Save Changes") = MsgBoxResult.Yes Then
                btnUpdate_Click(Nothing, Nothing)
            Else
                bFixValues = False
                sc = fg1.Styles.Add("White")
                sc.BackColor = Color.White
                For i = 1 To fg1.Rows.Count - 2
                    For ii = 1 To fg1.Cols.Count - 1
                        fg1.SetCellStyle(i, ii, sc)
                    Next
                Next
                My.Application.DoEvents()

            End If

        End If
        ' bChanged stays True only when a save was requested and stopped for missing values; in
        ' every other case it is cleared.
        If Not bFixValues Then bChanged = False
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Ignored during BindData. A chosen rack is combined with the current search text, and All
    ''' re-applies the search alone.
    ''' </summary>
    Private Sub cboRackNames_TextChanged(sender As Object, e As EventArgs) Handles cboRackNames.TextChanged
        If bLoading Then Exit Sub
        If cboRackNames.Text <> "All" Then
            ' The search text is applied first, then rows are limited to the chosen rack.
            FilterTool(txtFilter.Text)
            ' The earlier filter is wrapped in parentheses so its ORs stay grouped; search "abc"
            ' with rack R1 gives "(RACKNAME LIKE '%abc%' OR ...) AND RACKNAME = 'R1'".
            If dcStock.DT.DefaultView.RowFilter = "" Then
                dcStock.DT.DefaultView.RowFilter = "RACKNAME = '" & cboRackNames.Text.Replace("'", "''") & "'"
            Else
                dcStock.DT.DefaultView.RowFilter = "(" & dcStock.DT.DefaultView.RowFilter & ") AND RACKNAME = '" & cboRackNames.Text.Replace("'", "''") & "'"
            End If
        Else
            FilterTool(txtFilter.Text)
        End If

    End Sub

    Private Sub ctlStockInventory_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If PartToAdd <> "" Then



        End If

    End Sub

    ''' <summary>
    ''' Redraws the highlights: every data cell is set to white, then each recorded edit is coloured
    ''' yellow in the row whose PKey matches.
    ''' </summary>
    Private Sub MakeCellsYellow()
        On Error GoTo ErrorHandler

        Dim i As Integer
        Dim sc As C1.Win.C1FlexGrid.CellStyle

        Dim ir As Integer
        Dim ic As Integer

        Dim GroupCol As Integer = fg1.Cols.IndexOf("PKey")

        sc = fg1.Styles.Add("White")
        sc.BackColor = Color.White
        For i = 1 To fg1.Rows.Count - 1
            For ii = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(i, ii, sc)
            Next
        Next

        sc = fg1.Styles.Add("Yellow")
        sc.BackColor = Color.Yellow

        For i = 0 To PKeyEdited.Count - 1

            ' Entries whose key is not in the grid, such as a merged or filtered-out row, get -1
            ' and are skipped.
            ir = fg1.FindRow(PKeyEdited(i), 1, GroupCol, True)

            If ir = -1 Then
                Continue For
            End If


            fg1.SetCellStyle(ir, ColumnEdited(i), sc)

        Next

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Prints a tag for the selected row's part, finish, length, rack and bin.
    ''' </summary>
    Private Sub btnPrintTag_Click(sender As Object, e As EventArgs) Handles btnPrintTag.Click
        On Error GoTo ErrorHandler

        btnPrintTag.Enabled = False

        Dim rack As String
        Dim part As String
        Dim binno As Integer
        Dim length As Single
        Dim finish As String

        rack = NullCheckStr(fg1.Item(fg1.Row, "rackname"))
        part = NullCheckStr(fg1.Item(fg1.Row, "partname"))
        binno = NullCheckLong(fg1.Item(fg1.Row, "binno"))
        length = NullCheckSingle(fg1.Item(fg1.Row, "length"), 0)
        finish = NullCheckStr(fg1.Item(fg1.Row, "finish"))

        ' For two manufacturer names, one of two label routines is chosen by RhinoVersion; every
        ' other manufacturer uses PrintDropLabel.
        If Mfg.ToUpper.Contains("CLEARVIEW FRAMES") Or Mfg.ToUpper.Contains("ELVOVIO") Then
            If RhinoVersion = RV.v100 Then
                PrintCW100DropLabel(part, finish, length, rack, binno, "")
            Else
                PrintCWDropLabel(part, finish, length, rack, binno, "")
            End If

        Else
            PrintDropLabel(part, finish, length, rack, binno, "")
        End If


        btnPrintTag.Enabled = True

        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnPrintTag.Enabled = True
        Exit Sub
        Resume

    End Sub

    ''' <summary>
    ''' Focusing the grid on hover lets it receive keyboard and mouse-wheel input without a click.
    ''' </summary>
    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        fg1.Focus()
    End Sub

    ''' <summary>
    ''' Leaving by Back or Main Menu drops any job part prefill, so a later Add starts blank.
    ''' </summary>
    Private Sub ctlBackButton2_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton2.MouseClickCustom
        sJobPartName = ""
        sJobFinish = ""
    End Sub

    Private Sub ctlMainMenuButton2_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton2.MouseClickCustom
        sJobPartName = ""
        sJobFinish = ""
    End Sub
End Class
