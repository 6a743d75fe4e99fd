' Presents a searchable drop-down list of parts for a C1TextBox owner and writes the chosen part
' back into it. Opening the drop-down runs LoadItems, which binds the grid fg1 to dvDDPartList
' with no row filter. It then either selects the row whose first column matches the owner's text,
' or copies that text into the search box and filters by it. Keystrokes aimed at the grid are
' redirected into WaterMarkTextBox1, and each change to that box re-filters the view through
' FilterTool and CheckValue. Enter, Tab or a click sets bUsedEnterKey, and PostChanges copies the
' selected row's first cell to the owner only when that flag is set.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class ddPartList


    Dim bColorsLoaded As Boolean = False

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both the base and the derived BorderStyle are cleared so the drop-down shows no frame of
        ' its own.
        MyBase.BorderStyle = BorderStyle.None
        Me.BorderStyle = Windows.Forms.BorderStyle.None
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub ddPartList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
    End Sub

    Private Sub ddPartList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (13) only marks the choice as confirmed and lets the key go on; Tab (9) also marks
        ' it, swallows the key and closes the drop-down at once.
        Select Case Asc(e.KeyChar)
            Case 13
                bUsedEnterKey = True
            Case 9
                bUsedEnterKey = True
                e.Handled = True
                Me.CloseDropDown(True)
        End Select
    End Sub

    Private Sub ddPartList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrHandler
        ' Starts with no confirmed choice, so PostChanges does nothing until Enter, Tab or a click
        ' sets the flag.
        bUsedEnterKey = False
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub


    Public Sub LoadItems()
        On Error GoTo ErrHandler
        Dim X As Integer
        Dim iRow As Integer
        Dim sFilterString As String = ""
        Dim sCurrentValue As String = ""

        ' sFilterString is always empty here, so it becomes a single space and the Trim test below
        ' clears RowFilter, showing every row.
        If sFilterString <> "" Then sFilterString = "(" & sFilterString & ")"
        bUsedEnterKey = False
        ' BeginUpdate batches the rebinding and column changes, and EndUpdate below repaints once.
        fg1.BeginUpdate()
        If sFilterString <> "" AndAlso InStr(sFilterString, "WHERE") = 0 Then
            sFilterString = " WHERE " & sFilterString
        End If
        If sFilterString = "" Then sFilterString = " "
        fg1.AllowAddNew = False
        fg1.AllowDelete = False
        fg1.AllowEditing = False
        fg1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        fg1.AutoResize = False

        If sFilterString.Trim() = "" Then
            dvDDPartList.RowFilter = ""
        Else
            dvDDPartList.RowFilter = sFilterString.Replace(" WHERE ", "").Trim()
        End If

        If dvDDPartList IsNot Nothing Then
            fg1.Clear()
            fg1.DataSource = dvDDPartList
            ' These helper columns feed the matching in FilterTool but stay hidden from the user.
            fg1.Cols("PartWithoutDashes").Visible = False
            fg1.Cols("PartWithoutSpaces").Visible = False
        End If
        fg1.EndUpdate()

        ' Searches the rows from 1 upward for a case-insensitive match of column 0 against the
        ' owner's value; for example, an owner value of 'ab-12' matches a row showing 'AB-12',
        ' which is then selected and scrolled to the top.
        iRow = -1
        If Not (CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value.ToString = "") Then
            For X = 1 To fg1.Rows.Count - 1
                If fg1(X, 0).ToString.ToUpper = CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value.ToString.ToUpper Then
                    iRow = X
                    Exit For
                End If
            Next
            If iRow <> -1 Then
                Me.Focus()
                fg1.Focus()
                fg1.Select(iRow, 0)
                fg1.TopRow = iRow
            Else
                ' With no exact match, the uppercased owner text goes into the search box, which
                ' fires TextChanged and filters by itself; the explicit FilterTool call then
                ' applies the untrimmed text.
                WaterMarkTextBox1.Text = CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value.ToString.ToUpper
                If CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value.ToString.ToUpper <> "" Then
                    WaterMarkTextBox1.Focus()
                    WaterMarkTextBox1.Select(0, WaterMarkTextBox1.Text.Length)
                    FilterTool(WaterMarkTextBox1.Text)
                End If
            End If
        End If
        Me.Focus()
        fg1.Focus()

        bColorsLoaded = True
        ' Nudging the width raises Resize, which recomputes the column widths for the newly bound
        ' data.
        Me.Width += 1
        Me.Width -= 1


        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub ddPartList_Open(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Open
        On Error GoTo ErrHandler
        Dim sCurrentValue As String
        Dim sList As String
        sCurrentValue = NullCheckStr(CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value)
        sList = ""
        bUsedEnterKey = False
        ' The search box is cleared before LoadItems so an earlier search does not survive
        ' reopening; LoadItems may refill it from the owner's value.
        WaterMarkTextBox1.Clear()

        Select Case OwnerControl.Parent.Parent.Name
            Case "ctlDropInventory"

            Case "ctlStockInventory"

        End Select

        LoadItems()


        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub ddPartList_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        ' Scrolls the current row into view once after bListUpdated is raised, then lowers the
        ' flag so later paints leave the scroll position alone.
        If (bListUpdated = True And Me.fg1.Rows(Me.fg1.Row).IsVisible = False) Then
            Me.fg1.TopRow = Me.fg1.Row
            bListUpdated = False
        End If
    End Sub

    Private Sub ddPartList_PostChanges(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PostChanges
        On Error GoTo ErrHandler
        ' Only a confirmed choice is written back; closing the drop-down any other way leaves the
        ' owner's value unchanged.
        If bUsedEnterKey = False Then Exit Sub

        frmMain.Cursor = Cursors.WaitCursor
        ' If the current row's first cell is Nothing, the write-back is abandoned and the wait
        ' cursor is restored first.
        If Me.fg1.Row > -1 AndAlso (fg1(Me.fg1.Row, 0) Is Nothing OrElse Me.fg1.Row < 0) Then
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If Me.fg1.Row > -1 Then
            CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value = fg1(Me.fg1.Row, 0).ToString
        End If
        ' After the value is set, a simulated Enter is sent to the active window, and the search
        ' box is emptied for the next opening.
        My.Computer.Keyboard.SendKeys("{ENTER}")
        WaterMarkTextBox1.Clear()
        frmMain.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub


    Private Sub fg1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.Click
        On Error GoTo ErrHandler
        ' A single click both confirms and closes, so one click is enough to pick a part.
        bUsedEnterKey = True
        CloseDropDown(True)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub fg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.DoubleClick
        On Error GoTo ErrHandler
        ' Closes without setting bUsedEnterKey itself, so the write-back depends on the flag
        ' already being set, for example by the Click that precedes it.
        CloseDropDown(True)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub



    Private Sub fg1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles fg1.PreviewKeyDown
        On Error GoTo ErrHandler
        ' Arrow keys and Enter stay with the grid for navigation and confirmation; every other key
        ' is treated as search typing.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then Exit Sub
        If e.KeyCode = Keys.Enter Then Exit Sub
        ' Keypad digits arrive as key names such as 'NumPad7', and only the last character, '7',
        ' is appended.
        If e.KeyCode.ToString Like "NumPad?" Then
            WaterMarkTextBox1.Text &= e.KeyCode.ToString.Substring(e.KeyCode.ToString.Length - 1)
        Else
            ' Keypad operator keys are mapped to the symbols printed on them.
            Select Case e.KeyCode.ToString.ToUpper
                Case "DIVIDE"
                    WaterMarkTextBox1.Text &= "/"
                Case "DECIMAL"
                    WaterMarkTextBox1.Text &= "."
                Case "SUBTRACT"
                    WaterMarkTextBox1.Text &= "-"
                Case "ADD"
                    WaterMarkTextBox1.Text &= "+"
                Case "MULTIPLY"
                    WaterMarkTextBox1.Text &= "*"
                Case Else
                    ' Only key names one character long, such as "A", and main-row digits, such as
                    ' "D7", are added as typed text.
                    If e.KeyCode.ToString.Length = 1 Then WaterMarkTextBox1.Text &= e.KeyCode.ToString
                    If e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 Then WaterMarkTextBox1.Text &= e.KeyCode.ToString.Substring(1)
            End Select
        End If
        ' Letters come from key names, so they are always appended in upper case. Focus then moves
        ' to the search box with the caret at the end so that further keys type there.
        WaterMarkTextBox1.Focus()
        WaterMarkTextBox1.SelectionStart = WaterMarkTextBox1.Text.Length
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub WaterMarkTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WaterMarkTextBox1.KeyDown
        On Error Resume Next
        ' Down and Up move the grid's selection while focus stays in the search box; for example,
        ' Down moves from row 3 to row 4, and Up never goes above row 1.
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            If fg1.Rows.Count > 0 AndAlso Me.fg1.Row < Me.fg1.Rows.Count - 1 Then
                fg1.Select(Me.fg1.Row + 1, 1)
            End If
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            If fg1.Rows.Count > 0 AndAlso Me.fg1.Row > 1 Then
                fg1.Select(Me.fg1.Row - 1, 1)
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            e.Handled = True
            bUsedEnterKey = True
            CloseDropDown(True)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Set by Enter, Tab or a click and cleared on load, open and each LoadItems; PostChanges reads
    ''' it to decide whether to write back.
    ''' </summary>
    Private bUsedEnterKey As Boolean
    Private Sub WaterMarkTextBox1_TextChanged(sender As Object, e As System.EventArgs) Handles WaterMarkTextBox1.TextChanged
        On Error GoTo ErrHandler
        ' Every edit re-filters using the trimmed text, and an empty box clears the filter.
        FilterTool(WaterMarkTextBox1.Text.Trim())
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' This handler stops after reporting the error instead of resuming at the next line.
        Exit Sub
        Resume Next
        Resume
    End Sub

    Private Sub CheckedListBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        On Error GoTo ErrHandler

        ' Tab confirms the current row and closes, like Tab elsewhere in the drop-down.
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
            bUsedEnterKey = True
            CloseDropDown(True)
            Exit Sub
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub CheckedListBox1_SelectedValueChanged(sender As Object, e As System.EventArgs)
        On Error GoTo ErrHandler
        ' Rebuilds the grid from the unfiltered view and re-matches the owner's value.
        LoadItems()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub ddPartList_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Column 0 takes half the grid width and column 1 a twentieth; a 400-pixel grid gives
        ' widths of 200 and 20.
        Me.fg1.Cols(0).Width = Me.fg1.Width * 0.5
        Me.fg1.Cols(1).Width = Me.fg1.Width * 0.05
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub fg1_MouseEnterCell(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.MouseEnterCell
        On Error Resume Next
        If Me.fg1.MouseRow > -1 Then
            Dim fntMyFont As New Font(Me.fg1.Cols(e.Col).Style.Font.Name, Me.fg1.Cols(e.Col).Style.Font.Size)
            Dim sizef As System.Drawing.SizeF = TextRenderer.MeasureText(Me.fg1(e.Row, e.Col).ToString, fntMyFont)
            fntMyFont.Dispose()
            ' The tooltip shows the full text of the hovered cell, including any part hidden by
            ' the column width.
            ToolTip1.SetToolTip(Me.fg1, Me.fg1(e.Row, e.Col).ToString)
        End If
    End Sub

    Private Sub fg1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles fg1.KeyPress
        On Error GoTo ErrHandler
        ' Asc of the typed character is compared with Keys.Tab, whose value 9 is also the Tab
        ' character code.
        If Asc(e.KeyChar) = Keys.Tab Then
            bUsedEnterKey = True
            CloseDropDown(True)
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub fg1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles fg1.KeyDown
        On Error GoTo ErrHandler
        If e.KeyCode = Keys.Tab Then
            bUsedEnterKey = True
            CloseDropDown(True)
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub


    ''' <summary>
    ''' Returns the drawn pixel width of text in the given font, trailing spaces included, by
    ''' measuring one character range that spans the whole string inside a 1000 by 1000 layout box;
    ''' empty text gives 0.
    ''' </summary>
    Protected Function _MeasureDisplayStringWidth(ByVal graphics As System.Drawing.Graphics, ByVal text As String, ByVal font As System.Drawing.Font) As Integer
        On Error GoTo ErrHandler
        If text = "" Then
            _MeasureDisplayStringWidth = 0
            Return 0
        End If
        Dim format As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericDefault)
        Dim rect As New System.Drawing.RectangleF(0, 0, 1000, 1000)
        Dim ranges() As System.Drawing.CharacterRange = {New System.Drawing.CharacterRange(0, text.Length)}
        Dim regions(0) As System.Drawing.Region
        format.SetMeasurableCharacterRanges(ranges)
        format.FormatFlags = System.Drawing.StringFormatFlags.MeasureTrailingSpaces
        regions = graphics.MeasureCharacterRanges(text, font, rect, format)
        rect = regions(0).GetBounds(graphics)
        ' The right edge of the measured bounds is a Single, and CType rounds it to the nearest
        ' Integer, so 87.6 becomes 88.
        Return CType(rect.Right, Integer)
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Function


    Private Sub optAllMetalGroups_CheckedChanged(sender As System.Object, e As System.EventArgs)
        On Error GoTo ErrHandler
        ' Reloads only while the drop-down is visible, so changes made while it is hidden do not
        ' rebuild the grid.
        If Me.Visible = True Then LoadItems()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private Sub cboVendors_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        On Error GoTo ErrHandler
        If Me.Visible = True Then LoadItems()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    Private bListUpdated As Boolean = False

    Private Sub btnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles btnAddItem.Click
        On Error GoTo ErrHandler

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Narrows dvDDPartList to parts whose name starts with the typed text, compared as typed,
    ''' without dashes, or without spaces; blank text removes the filter.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", _
                           Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo ErrHandler
        Dim sFilterString As String = ""

        If sFilterString <> "" Then sFilterString = "(" & sFilterString & ")"

        Dim groupFilter As String = ""
        If FilterString.Trim = "" Then
            Me.fg1.BeginUpdate()
            If sFilterString = "" Then
                dvDDPartList.RowFilter = ""
            Else
                dvDDPartList.RowFilter = sFilterString
            End If
            Me.fg1.Refresh()
            Me.fg1.EndUpdate()
        Else
            ' CheckValue escapes brackets, quotes, percent signs and asterisks so the typed text
            ' is matched literally inside the LIKE patterns.
            FilterString = CheckValue(FilterString)
            Me.fg1.BeginUpdate()

            Dim sAdditionalSingleQuote As String = FilterString.Trim().Replace(",", "")
            sAdditionalSingleQuote = sAdditionalSingleQuote.Replace("-", " ").Trim()

            Dim sAdditionalSingleQuote2 As String = sAdditionalSingleQuote
            Dim separator As String = ""
            sAdditionalSingleQuote = FilterString.Replace(",", "")

            If sFilterString = "" Then
                ' For 'AB-12 X' this builds PART_NAME LIKE 'AB-12 X%' OR PartWithoutDashes LIKE
                ' 'AB12 X%' OR PartWithoutSpaces LIKE 'AB-12X%'.
                dvDDPartList.RowFilter = "PART_NAME LIKE '" & FilterString & "%'  OR (PartWithoutDashes LIKE '" & FilterString.Replace("-", "") & "%') OR (PartWithoutSpaces LIKE '" & FilterString.Replace(" ", "") & "%')"
            Else
                dvDDPartList.RowFilter = sFilterString & " AND (PARTNAME LIKE '" & FilterString & "%'  OR (PartWithoutDashes LIKE '" & FilterString.Replace("-", "") & "%') OR (PartWithoutSpaces LIKE '" & FilterString.Replace(" ", "") & "%'))"
            End If

            ' Selects row 0, column 0 of the filtered grid after every search.
            If Me.fg1.Rows.Count > 0 Then
                Me.fg1.Select(0, 0)

            End If

            Me.fg1.Refresh()
            Me.fg1.EndUpdate()
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' EndUpdate is repeated in the handler so a failure does not leave the grid suspended from
        ' redrawing.
        Me.fg1.EndUpdate()
        Exit Sub
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a quoted LIKE pattern, using two characters absent from the
    ''' value as temporary placeholders so that brackets can be escaped without the replacements
    ''' clashing.
    ''' </summary>
    Public Function CheckValue(ByVal value As String) As String
        Dim lead As String = Nothing
        Dim ending As String = Nothing

        ' We pick unique replace 

        For index As Integer = 0 To 255
            ' We search for minimum one character that not exists
            If (value.IndexOf(ChrW(index)) < 0) Then
                ' The first absent code found ends up in ending and the second in lead; for text
                ' with no control characters these are ChrW(0) and ChrW(1).
                ending = lead
                lead = New String(ChrW(index), 1)
                ' if both characters were chosen exit loop
                If (ending IsNot Nothing) Then Exit For
            End If
        Next

        ' Characters need to be escaped
        If (ending IsNot Nothing) Then
            ' Brackets are first swapped for the placeholders, and the placeholders are then
            ' expanded, so the ']' inside '[[]' is never escaped a second time; for example,
            ' 'A[1]' becomes 'A[[]1[]]'.
            Dim retval = value.Replace("[", lead).Replace("]", ending).Replace(lead, "[[]").Replace(ending, "[]]")
            ' Quote for SQL
            retval = retval.Replace("'", "''")
            ' Single quotes are doubled for the quoted literal, and % and * are bracketed so they
            ' match themselves rather than acting as wildcards.
            retval = retval.Replace("%", "[%]").Replace("*", "[*]")

            Return retval
        Else
            ' An empty string is returned when fewer than two of the codes 0 to 255 are missing
            ' from the value.
            Return ""
        End If

    End Function


End Class
