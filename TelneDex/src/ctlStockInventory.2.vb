' Runs the stock inventory screen, built around the fg1 grid and the dcStock.DT table. On load it
' stores itself and its bottom menu in shared fields and binds the grid. Rows can be filtered by
' rack name and free text, and the table can be imported from CSV and exported to CSV. Deleting or
' importing rows sets the shared bChanged flag, which the exit button checks through
' CheckIfDataChanged before it returns to the main screen. The exit, back and main-menu buttons
' all clear sJobPartName and sJobFinish.
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel


Partial Public Class ctlStockInventory

    ''' <summary>
    ''' Created once with the control and reused for every press. Its Tick goes to
    ''' MouseDownTimer_Tick through the constructor, and btnScrollDown_MouseDown sets its interval
    ''' on each press.
    ''' </summary>
    Private WithEvents MouseDownTimer As Windows.Forms.Timer = New Windows.Forms.Timer

    ''' <summary>
    ''' InitializeComponent must run first because it creates the buttons, grid and other controls
    ''' that these handlers attach to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        AddHandler btnScrollDown.MouseUp, AddressOf btnScrollDown_MouseUp
        AddHandler btnScrollUp.MouseUp, AddressOf btnScrollUp_MouseUp
        AddHandler btnScrollUp.MouseDown, AddressOf btnScrollUp_MouseDown
        AddHandler btnCopy.Click, AddressOf btnCopy_Click
        AddHandler btnPrintTag.Click, AddressOf btnPrintTag_Click
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
        AddHandler fg1.AfterEdit, AddressOf fg1_AfterEdit
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler MouseDownTimer.Tick, AddressOf MouseDownTimer_Tick
    End Sub

    Private Sub ctlStockInventory_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Stores this instance and its bottom menu panel in shared fields before BindData fills
        ' the grid.
        CurctlStockinventory = Me

        BottomMenu = tlpBottomMenu

        BindData()


    End Sub

    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollDown
        'see if more rows below
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
        ' The stopwatch and the 250 ms timer start together, so MouseDownTimer_Tick can tell how
        ' long the button has been held.
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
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

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        ' If the combo text was not already "All", this raises cboRackNames_TextChanged, which
        ' filters on the untrimmed text. The next line then filters again on the trimmed text.
        cboRackNames.Text = "All"
        FilterTool(txtFilter.Text.Trim, False)


    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If

        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' RowSel is -1 when no row is selected.
        If fg1.RowSel = -1 Then Exit Sub
        fg1.Rows.Remove(fg1.RowSel)
        bChanged = True
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim i As Integer
        Dim dc As DataColumn

        Dim TempDataRow As DataRow

        Dim lngCount As Integer
        Dim MyDoc As String

        'Select the file to open, and initialize.
        Dim FD As New OpenFileDialog
        FD.Filter = "Microsoft Excel Files (*.CSV)|*.CSV|All files (*.*)|*.*"
        FD.FilterIndex = 1
        ' The dialog result is ignored, so a cancel is detected by the empty FileName check below.
        FD.ShowDialog()

        Me.Enabled = False
        ' DoEvents lets the disabled state and wait cursor appear before the file is read.
        My.Application.DoEvents()
        frmMain.Cursor = Cursors.WaitCursor

        If FD.FileName <> "" Then
            MyDoc = FD.FileName.ToString
        Else
            Me.Enabled = True
            frmMain.Cursor = Cursors.Default
            My.Application.DoEvents()
            Exit Sub
        End If


        Dim textFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(MyDoc)
        textFieldParser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        textFieldParser.SetDelimiters(",")
        Dim currentRow As String()
        Dim fileTable As DataTable = Nothing
        Dim fileRow As DataRow
        Dim ColCount As Integer
        Dim delimitedFile As String() = {","}

        Try
        While Not textFieldParser.EndOfData

            'Loop thru each line of text file.
            Try
                currentRow = textFieldParser.ReadFields()
                If currentRow IsNot Nothing Then
                    If fileTable Is Nothing Then
                        'Create Table
                        fileTable = New DataTable("TextFileTable")
                        ' The first record fixes the table width. A first line with 6 fields gives
                        ' an upper bound of 5 and columns Column0 through Column5.
                        ColCount = currentRow.GetUpperBound(0)
                        For i = 0 To ColCount

                            dc = New DataColumn

                            dc.DataType = System.Type.GetType("System.String")
                            dc.ColumnName = "Column" & i
                            dc.Caption = "Column" & i

                            dc.ReadOnly = True
                            dc.Unique = False

                            fileTable.Columns.Add(dc)


                        Next

                    End If

                    'populate data into Table
                    TempDataRow = fileTable.NewRow()
                    ' The column count is fixed by the first line; a later line with fewer fields
                    ' leaves its remaining columns empty. Only MalformedLineException is caught and skipped.
                    For lngCount = 0 To Math.Min(ColCount, currentRow.GetUpperBound(0))
                        TempDataRow("Column" & lngCount) = currentRow(lngCount).ToString
                    Next
                    fileTable.Rows.Add(TempDataRow)
                End If
            Catch exM As Microsoft.VisualBasic.FileIO.MalformedLineException
                ' Only the bad line is reported and skipped, and parsing continues with the next
                ' line.
                MsgBox("Line " & exM.Message & "is not valid and will be skipped.")
            End Try
        End While


        Finally
        ' Disposing in Finally releases the file even when a read throws.
        textFieldParser.Dispose()
        End Try

        ' Starts at 1 so the first CSV line, treated as a header, is not imported. A file of 11
        ' lines adds 10 rows. An empty file leaves fileTable Nothing, the bound becomes -1, and
        ' nothing is added.
        For i = 1 To If(fileTable Is Nothing, 0, fileTable.Rows.Count) - 1

            TempDataRow = dcStock.DT.NewRow
            ' Fields map by position: rack, bin, part, length, finish and quantity. Any columns
            ' after the sixth are ignored.
            TempDataRow("RackName") = fileTable.Rows(i).Item(0)
            TempDataRow("BINNO") = fileTable.Rows(i).Item(1)
            TempDataRow("PartName") = fileTable.Rows(i).Item(2)
            TempDataRow("Length") = fileTable.Rows(i).Item(3)
            TempDataRow("Finish") = fileTable.Rows(i).Item(4)
            TempDataRow("Qty") = fileTable.Rows(i).Item(5)
            dcStock.DT.Rows.Add(TempDataRow)
            fg1.Row = fg1.Rows.Count - 2
        Next
        ' Set even when the file held no data rows.
        bChanged = True

        Me.Enabled = True
        frmMain.Cursor = Cursors.Default

    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim ExportData As System.IO.Stream = Nothing

        Dim SaveExport As New SaveFileDialog
        SaveExport.Filter = "Microsoft Excel Files (*.CSV)|*.CSV|All files (*.*)|*.*"
        SaveExport.FilterIndex = 1

        If SaveExport.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ExportData = SaveExport.OpenFile()
                If (Not (ExportData) Is Nothing) Then
                    ' Disposing the writer flushes the CSV to the stream.
                    Using writer As New System.IO.StreamWriter(ExportData)
                        Rfc4180Writer.WriteDataTable(dcStock.DT, writer, True)
                    End Using
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                'Check this again, since we need to make sure we didn't throw an exception on open.
                If (Not (ExportData) Is Nothing) Then
                    ExportData.Close()
                End If

            End Try

        End If

    End Sub

    Private Sub btnNewRack_Click(sender As Object, e As EventArgs) Handles btnNewRack.Click
        ShowScreen(ShowScreenTypes.Racks, True, False, True)
        ' Refreshes the rack grid after the rack screen is shown.
        CurctlRacks.BindFGData()


    End Sub

    Private Sub fg1_AfterSort(sender As Object, e As SortColEventArgs) Handles fg1.AfterSort
        ' Sorting moves rows, so the yellow highlighting is applied again to match the new order.
        MakeCellsYellow()
    End Sub

    Public Sub SetupScreen()
        BindData()

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        sJobPartName = ""
        sJobFinish = ""
        ' Runs the unsaved-changes check while this screen is still shown, before switching to the
        ' main screen.
        CheckIfDataChanged()
        ShowScreen(ShowScreenTypes.Main, True, False, True)

    End Sub


    Private Sub cboRackNames_TextChanged(sender As Object, e As EventArgs) Handles cboRackNames.TextChanged
        ' Skips filtering while bLoading is set, such as when the combo is being filled.
        If bLoading = True Then Exit Sub
        If cboRackNames.Text <> "All" Then
            ' The rack name is put in front of the free text. Rack "A1" with filter "bolt" becomes
            ' "A1 bolt".
            FilterTool(cboRackNames.Text & " " & txtFilter.Text, False)
        Else
            FilterTool(txtFilter.Text, False)
        End If
    End Sub

    Private Sub ctlStockInventory_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If PartToAdd <> "" Then


        End If
    End Sub

    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        ' Gives the grid input focus as soon as the pointer enters it, without a click.
        fg1.Focus()

    End Sub

    Private Sub ctlBackButton2_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton2.MouseClickCustom
        ' Clears the same job fields as the exit button, but does not call CheckIfDataChanged.
        sJobPartName = ""
        sJobFinish = ""
    End Sub

    Private Sub ctlMainMenuButton2_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton2.MouseClickCustom
        sJobPartName = ""
        sJobFinish = ""
    End Sub
End Class
