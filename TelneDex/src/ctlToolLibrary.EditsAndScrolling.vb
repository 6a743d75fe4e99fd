' Keeps the tool grid fg1 and its detail text boxes in step. Edits typed in the boxes are written
' to the current grid row, recorded in the RowEdited, PKeyEdited and ColumnEdited lists, and
' shaded yellow. Leaving the tool name box checks the name's prefix and sets the row's type and
' image. MakeCellsYellow rebuilds the shading from the recorded primary keys, so a highlight stays
' with its record even if the record's row index changes. The scroll buttons step the selection
' one row, then keep stepping on MouseDownTimer while held, until a mouse-up handler stops the
' timer and sets bUp.
Imports System.Data.Odbc
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class ctlToolLibrary
    Inherits BaseUC

    ''' <summary>
    ''' The name's prefix picks DrillType and the image resource name, and the test is
    ''' case-sensitive. For example, "CSD12" gives Countersink with Drill_Bit_CSD, while "d10" is
    ''' rejected.
    ''' </summary>
    Private Sub txtToolName_LostFocus(sender As Object, e As EventArgs) Handles txtToolName.LostFocus
        ' With Resume Next, a statement that fails, such as one run with no valid current row, is
        ' skipped and the next one runs.
        On Error Resume Next

        If NullCheckStr(fg1.Rows(fg1.Row)("DrillName")) = "" Then
            MsgBox("PLEASE ENTER A TOOL NAME TO CONTINUE")
            ' An empty or rejected name moves the selection to the second-to-last row, Rows.Count
            ' - 2. With a header plus four rows, that is row 3.
            fg1.Row = fg1.Rows.Count - 2
            Exit Sub
        End If

        If NullCheckStr(fg1.Rows(fg1.Row)("DrillName")).StartsWith("D") Then
            fg1.Rows(fg1.Row)("DrillType") = "Drill"
            fg1.Rows(fg1.Row)("Image") = "Drill_Bit_D"
        ElseIf NullCheckStr(fg1.Rows(fg1.Row)("DrillName")).StartsWith("CSD") Then
            fg1.Rows(fg1.Row)("DrillType") = "Countersink"
            fg1.Rows(fg1.Row)("Image") = "Drill_Bit_CSD"
        ElseIf NullCheckStr(fg1.Rows(fg1.Row)("DrillName")).StartsWith("CSR") Then
            fg1.Rows(fg1.Row)("DrillType") = "Countersink"
            fg1.Rows(fg1.Row)("Image") = "Drill_Bit_CSR"
        ElseIf NullCheckStr(fg1.Rows(fg1.Row)("DrillName")).StartsWith("SD") Then
            fg1.Rows(fg1.Row)("DrillType") = "Step Drill"
            fg1.Rows(fg1.Row)("Image") = "Drill_Bit_SD"
        ElseIf NullCheckStr(fg1.Rows(fg1.Row)("DrillName")).StartsWith("EM") Then
            fg1.Rows(fg1.Row)("DrillType") = "End Mill"
            fg1.Rows(fg1.Row)("Image") = "Drill_Bit_EM"
        Else
            MsgBox("DRILL NAME MUST BEGIN WITH 'D', 'CSD', 'CSR', 'SD', OR 'EM'")
            fg1.Row = fg1.Rows.Count - 2
            Exit Sub
        End If

        ' The image name just stored in the row is looked up among the project resources and shown
        ' beside the grid.
        PictureBox2.Image = My.Resources.ResourceManager.GetObject(NullCheckStr(fg1.Rows(fg1.Row)("Image")))
    End Sub

    ''' <summary>
    ''' All twelve boxes share this handler. Each change copies every box into the row, not only the
    ''' changed one, and then marks only the changed box's column as edited.
    ''' </summary>
    Private Sub txtDim1_TextChanged(sender As Object, e As EventArgs) Handles txtDim1.TextChanged, txtDim2.TextChanged,
        txtDim3.TextChanged, txtDim4.TextChanged, txtCollet.TextChanged, txtCSAngle.TextChanged, txtFeed.TextChanged, txtRPM.TextChanged,
        txtStepFeed.TextChanged, txtStepRPM.TextChanged, txtToolName.TextChanged, txtCSOffset.TextChanged

        On Error GoTo ErrHandler

        ' Row 0 is the header and -1 means no selection, so only a real data row is written.
        If fg1.Row < 1 Then Exit Sub
        If fg1.Cols.Contains("DrillName") = False Then Exit Sub

        ' bLoadingNewRow must be True while the boxes are filled from a row. Otherwise the filling
        ' itself would be written back and recorded as edits.
        If bLoadingNewRow = True Then Exit Sub

        fg1.Rows(fg1.Row)("DrillName") = txtToolName.Text
        fg1.Rows(fg1.Row)("DrillLen") = txtDim2.Text
        fg1.Rows(fg1.Row)("DrillDia") = txtDim1.Text
        fg1.Rows(fg1.Row)("DrillFeed") = txtFeed.Text
        fg1.Rows(fg1.Row)("DrillRPM") = txtRPM.Text
        fg1.Rows(fg1.Row)("StepLength") = txtDim4.Text
        fg1.Rows(fg1.Row)("StepDia") = txtDim3.Text
        fg1.Rows(fg1.Row)("StepFeed") = txtStepFeed.Text
        fg1.Rows(fg1.Row)("StepRPM") = txtStepRPM.Text
        fg1.Rows(fg1.Row)("CSAngle") = txtCSAngle.Text
        fg1.Rows(fg1.Row)("Collet") = txtCollet.Text
        fg1.Rows(fg1.Row)("CSOffset") = txtCSOffset.Text

        ' Every handled sender is one of the listed text boxes, so the cast holds.
        Dim CurTextBox As TextBox = Sender
        ' The tool name box stays uncoloured, although its grid cell below is still shaded.
        If CurTextBox.Name <> "txtToolName" Then
            CurTextBox.BackColor = Color.Yellow
        End If

        Dim YellowCell As CellStyle = fg1.Styles.Add("Yellow")
        YellowCell.BackColor = Color.Yellow

        ' Each case appends to the three lists at the same index, and MakeCellsYellow reads
        ' PKeyEdited and ColumnEdited by that shared index, so the lists must grow together. Every
        ' keystroke appends again, so the same row and column can appear several times.
        Select Case CurTextBox.Name
            Case "txtDim1"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("DrillDia"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("DrillDia")

            Case "txtDim2"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("DrillLen"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("DrillLen")

            Case "txtDim3"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("StepDia"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("StepDia")

            Case "txtDim4"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("StepLength"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("StepLength")

            Case "txtToolName"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("DrillName"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("DrillName")

            Case "txtFeed"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("DrillFeed"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("DrillFeed")

            Case "txtRPM"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("DrillRPM"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("DrillRPM")

            Case "txtStepFeed"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("StepFeed"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("StepFeed")

            Case "txtCSAngle"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("CSAngle"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("CSAngle")

            Case "txtCollet"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("Collet"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("Collet")

            Case "txtCSOffset"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("CSOffset"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("CSOffset")

            Case "txtStepRPM"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("StepRPM"), YellowCell)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("StepRPM")

        End Select

        Exit Sub
ErrHandler:
        ' Any failure above is passed to SafelyDisplayError rather than raised to the caller.
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Every cell from row 1 and column 1 onward is first reset to white. Then each recorded key is
    ''' searched for in the PKey column from row 1, and its recorded column is shaded. For example,
    ''' key 42 with "DrillFeed" shades the DrillFeed cell of whichever row now holds 42.
    ''' </summary>
    Private Sub MakeCellsYellow()
        On Error GoTo ErrHandler

        Dim PKeyColumn As Integer = fg1.Cols.IndexOf("PKey")
        Dim WhiteCell As CellStyle = fg1.Styles.Add("White")
        WhiteCell.BackColor = Color.White

        For I As Integer = 1 To fg1.Rows.Count - 1
            For J As Integer = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(I, J, WhiteCell)
            Next
        Next

        Dim YellowCell As CellStyle = fg1.Styles.Add("Yellow")
        YellowCell.BackColor = Color.Yellow

        Dim RowNum As Integer
        For J As Integer = 0 To PKeyEdited.Count - 1
            RowNum = fg1.FindRow(PKeyEdited.Item(J), 1, PKeyColumn, True)

            ' FindRow returns -1 when the key is no longer in the grid, and that entry is skipped.
            If RowNum = -1 Then Continue For

            fg1.SetCellStyle(RowNum, fg1.Cols.IndexOf(ColumnEdited.Item(J)), YellowCell)
        Next

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnScrollDown_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseDown
        bUp = False
        ScrollDirection1 = ScrollDirection.ScrollDown

        ' A move happens only when a row is selected and a later row exists. With 5 rows and Row =
        ' 4, 4 >= 5 fails and nothing moves.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            'I am going to move the selection here instead of SelChange or the keydown event. SelectRow Change may not fire if there is only one row in the grid. 
            fg1.Select(fg1.Row + 1, 1) 'This will actually fire the selectedRowChanged event, so it will calculate the deltas, etc.
            ' bUp is set True only by the mouse-up handlers. If the button was already released
            ' while Select ran its handlers, auto-repeat is not started.
            If bUp = True Then Exit Sub
        End If

        ' The stopwatch measures how long the button has been held, and MouseDownTimer_Tick reads
        ' it.
        MousedownStopWatch.Reset()
        MousedownStopWatch.Start()

        ' The first tick comes after 250 ms, so a quick click moves just the one row done above.
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
    End Sub

    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        On Error GoTo ErrHandler

        ' Repeating starts only once the hold passes 250 ms. The interval then drops to 100 ms,
        ' about ten rows a second, until mouse-up stops the timer.
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100

            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Rows.Count > 2 needs at least two data rows, and Row - 1 >= 1 keeps the
                ' selection off the header row.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
                    fg1.Select(fg1.Row - 1, 1)
                End If
            End If
        End If

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")

    End Sub

    ''' <summary>
    ''' Stopping both the timer and the stopwatch ends auto-repeat. bUp tells a down handler still
    ''' inside Select that the press is over.
    ''' </summary>
    Private Sub btnScrollDown_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollDown.MouseUp
        On Error GoTo ErrHandler

        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
        bUp = True

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Mirrors btnScrollDown_MouseDown, but stops at row 1 instead of the last row.
    ''' </summary>
    Private Sub btnScrollUp_MouseDown(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseDown
        On Error GoTo ErrHandler
        bUp = False
        ScrollDirection1 = ScrollDirection.ScrollUp

        ' For example, at Row = 1 the test 0 >= 1 fails, so the header is never selected.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
            If bUp = True Then Exit Sub
        End If

        MousedownStopWatch.Reset()
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnScrollUp_MouseUp(sender As Object, e As MouseEventArgs) Handles btnScrollUp.MouseUp
        On Error GoTo ErrHandler
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
        bUp = True

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        ' The grid takes focus whenever the pointer enters it, unless an edit has begun. bEditing
        ' is set in fg1_BeforeEdit and is not cleared here.
        If bEditing = False Then fg1.Focus()
    End Sub

    Private Sub fg1_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.BeforeEdit
        bEditing = True
    End Sub

    ''' <summary>
    ''' Compares names without regard to case and selects the first matching row. If nothing
    ''' matches, the selection is left unchanged.
    ''' </summary>
    Private Sub GoToTool(ByVal ToolName As String)

        On Error Resume Next

        For I As Integer = 1 To fg1.Rows.Count - 1
            If NullCheckStr(fg1(I, "DrillName")).ToUpper = ToolName.ToUpper Then
                fg1.Select(I, 1)
                Exit For
            End If
        Next

    End Sub


End Class
