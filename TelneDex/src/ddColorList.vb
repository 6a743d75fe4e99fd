''' <summary>
''' Drop-down color picker that lists the rows of dvDDColorList in fg1 and lets the user narrow them
''' by typing a Finish prefix into WaterMarkTextBox1. Opening the drop-down clears the search box
''' and calls LoadItems, which binds the view and then selects the row matching OwnerControl.Value
''' or, failing that, filters by that value. Keys typed while fg1 has focus are copied into the
''' search box, whose TextChanged handler calls FilterTool to rebuild the RowFilter with input
''' escaped by CheckValue. The shared flag bUsedEnterKey records that a choice was confirmed by
''' Enter, Tab or click, and PostChanges writes the current row's first column back to OwnerControl
''' only when it is set.
''' </summary>
Public Class ddColorList

  ''' <summary>
  ''' Set to True at the end of LoadItems once the list has been bound.
  ''' </summary>
  Dim bColorsLoaded As Boolean = False
  ''' <summary>
  ''' Reset by Load, Open and LoadItems, set by Enter, Tab and click, and read by PostChanges to
  ''' decide whether the selection is committed.
  ''' </summary>
  Private bUsedEnterKey As Boolean
  ''' <summary>
  ''' Read and cleared by the Paint handler, which scrolls the current row into view while it is
  ''' True.
  ''' </summary>
  Private bListUpdated As Boolean = False

  Public Sub New()

      ' This call is required by the designer.
      Me.InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
      ' Assigned after InitializeComponent so these values replace whatever the designer code set.
      Me.BorderStyle = System.Windows.Forms.BorderStyle.None
  End Sub


    Private Sub ddColorList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    On Error Resume Next


  End Sub
  Private Sub ddColorList_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    ' KeyChar codes 13 and 9 equal the Keys.Enter and Keys.Tab values, so the enum members serve
    ' as character codes here. Enter only marks the choice as confirmed, while Tab also swallows
    ' the key and closes the drop-down at once.
    Select Case Asc(e.KeyChar)
      Case Keys.Enter
        bUsedEnterKey = True
      Case Keys.Tab
        bUsedEnterKey = True
        e.Handled = True
        CloseDropDown(True)
    End Select

  End Sub

  Private Sub ddColorList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    On Error GoTo ErrHandler

    bUsedEnterKey = False

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub
  Public Sub LoadItems()
    On Error GoTo ErrHandler
    Dim i As Integer, j As Integer

    Dim sWhereClause As String = ""
    Dim sJoinClause As String = ""

    'check for parenthesis
    If sWhereClause <> "" Then
      sWhereClause = "(" & sWhereClause & ")"
    End If

    bUsedEnterKey = False '12-16


    fg1.BeginUpdate()
    If sWhereClause <> "" AndAlso InStr(sWhereClause, "WHERE") = 0 Then
      sWhereClause = " WHERE " & sWhereClause
    End If
    If sWhereClause = "" Then sWhereClause = " "
    fg1.AllowAddNew = False
    fg1.AllowDelete = False
    fg1.AllowEditing = False
    fg1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    fg1.AutoResize = False

    If sWhereClause.Trim() = "" Then
      dvDDColorList.RowFilter = ""
    Else
      ' RowFilter takes only the condition, so any leading WHERE keyword is stripped first.
      dvDDColorList.RowFilter = sWhereClause.Replace(" WHERE ", "").Trim()
    End If

    If Not dvDDColorList Is Nothing Then
      fg1.Clear()
      fg1.DataSource = dvDDColorList
    End If


    fg1.EndUpdate()


    ' -1 means no match. The scan starts at row 1 and compares column 0 ignoring case, so a value
    ' "red" selects a row showing "RED".
    Dim nCurrentIndex As Integer = -1
    If OwnerControl.Value.ToString <> "" Then
      For i = 1 To fg1.Rows.Count - 1
        If fg1(i, 0).ToString.ToUpper = OwnerControl.Value.ToString.ToUpper Then
          nCurrentIndex = i
          Exit For
        End If
      Next i
      If nCurrentIndex <> -1 Then
        Me.Focus()
        fg1.Focus()
        'this selects row
        fg1.Select(nCurrentIndex, 0)
        ' Setting TopRow scrolls the matched row to the top of the visible area.
        fg1.TopRow = nCurrentIndex
      Else
        ' With no matching row, the uppercased value becomes the search text and is fully selected
        ' so typing replaces it. Setting Text fires TextChanged, and FilterTool is also called
        ' directly.
        WaterMarkTextBox1.Text = OwnerControl.Value.ToString.ToUpper

        If OwnerControl.Value.ToString.ToUpper <> "" Then
          WaterMarkTextBox1.Focus()
          WaterMarkTextBox1.Select(0, WaterMarkTextBox1.Text.Length)
          FilterTool(WaterMarkTextBox1.Text)
        End If
      End If

    End If
    Me.Focus()
    fg1.Focus()

    bColorsLoaded = True
    ' Growing and then shrinking the width by one raises Resize twice, which reapplies the column
    ' widths after the new data source is bound.
    Me.Width = Me.Width + 1
    Me.Width = Me.Width - 1
    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub
  Private Sub ddColorList_Open(sender As Object, e As System.EventArgs) Handles MyBase.Open
    On Error GoTo ErrHandler
    Dim sCurrentStandardMetal As String = NullCheckStr(OwnerControl.Value)
    Dim sCurrentNonStandardMetal As String = ""


    bUsedEnterKey = False
    WaterMarkTextBox1.Clear()
    Select Case OwnerControl.Parent.Parent.Name
      Case "ctlDropInventory"
      Case "ctlStockInventory"
    End Select

    LoadItems()
    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub ddColorList_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    On Error Resume Next

    ' Scrolls only when a list update has left the current row off screen, so ordinary repaints
    ' keep the user's scroll position.
    If bListUpdated And fg1.Rows(fg1.Row).IsVisible = False Then
      fg1.TopRow = fg1.Row
      bListUpdated = False
    End If
    Exit Sub
  End Sub

  Private Sub ddColorList_PostChanges(sender As Object, e As System.EventArgs) Handles MyBase.PostChanges
    On Error GoTo ErrHandler
    ' Without a confirming key or click, the drop-down closes and OwnerControl.Value is left
    ' unchanged.
    If bUsedEnterKey = False Then
      Exit Sub
    End If


    frmMain.Cursor = Cursors.WaitCursor
    ' Exits when a row is current but its first cell is Nothing, again leaving the value
    ' unchanged.
    If fg1.Row > -1 AndAlso Not (fg1(fg1.Row, 0) IsNot Nothing AndAlso fg1.Row >= 0) Then
      frmMain.Cursor = Cursors.Default
      Exit Sub

    End If


    If fg1.Row > -1 Then
      OwnerControl.Value = fg1(fg1.Row, 0).ToString()
    End If

    ' An Enter keystroke goes to whichever control has focus once the value is written. Clearing
    ' the search box afterwards fires TextChanged, which calls FilterTool with an empty string and
    ' removes the filter.
    My.Computer.Keyboard.SendKeys("{ENTER}")

    'clean up
    WaterMarkTextBox1.Clear()
    frmMain.Cursor = Cursors.Default
    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub fg1_Click(sender As Object, e As System.EventArgs) Handles fg1.Click
    On Error GoTo ErrHandler
    ' The flag is set before closing so that PostChanges commits the clicked row.
    bUsedEnterKey = True
    CloseDropDown(True)

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub fg1_DoubleClick(sender As Object, e As System.EventArgs) Handles fg1.DoubleClick
    On Error GoTo ErrHandler
    ' Does not set the flag itself, so it commits only if bUsedEnterKey is already set, for
    ' example by the Click handler.
    CloseDropDown(True)

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub fg1_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles fg1.PreviewKeyDown
    On Error GoTo ErrHandler

    ' Arrow keys and Enter stay with fg1 and are not copied into the search box.
    If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then Exit Sub
    If e.KeyCode = Keys.Enter Then Exit Sub

    ' Keys pressed in the grid are redirected into the search box. "NumPad7" contributes its last
    ' character, "7". Operator keys add their symbol, and single-character key names such as "A"
    ' are appended as they are; main-row digits such as "D7" add their digit. Changing Text fires
    ' TextChanged, which refilters the list.
    If e.KeyCode.ToString Like "NumPad?" Then
      WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & e.KeyCode.ToString.Substring(e.KeyCode.ToString.Length - 1)
    Else
      Select Case e.KeyCode.ToString.ToUpper
        Case "DIVIDE"
          WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & "/"
        Case "DECIMAL"
          WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & "."
        Case "SUBTRACT"
          WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & "-"
        Case "ADD"
          WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & "+"
        Case "MULTIPLY"
          WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & "*"
        Case Else
          If e.KeyCode.ToString.Length = 1 Then
            WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & e.KeyCode.ToString
          End If
          If e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 Then WaterMarkTextBox1.Text = WaterMarkTextBox1.Text & e.KeyCode.ToString.Substring(1)
      End Select

    End If

    ' Focus moves to the search box with the caret at the end, so further typing continues there.
    WaterMarkTextBox1.Focus()
    WaterMarkTextBox1.SelectionStart = WaterMarkTextBox1.Text.Length

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub


  Private Sub WaterMarkTextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles WaterMarkTextBox1.KeyDown
    On Error Resume Next
    ' Up and Down move fg1's selection while focus stays in the search box. With Rows.Count 5,
    ' Down stops at row 4 and Up stops at row 1, so row 0 is never selected this way.
    If e.KeyCode = Keys.Down Then
      e.Handled = True
      If fg1.Rows.Count > 0 AndAlso fg1.Row < fg1.Rows.Count - 1 Then
        fg1.Select(fg1.Row + 1, 1)
      End If
    ElseIf e.KeyCode = Keys.Up Then
      e.Handled = True
      If fg1.Rows.Count > 0 AndAlso fg1.Row > 1 Then
        fg1.Select(fg1.Row - 1, 1)
      End If
    ElseIf e.KeyCode = Keys.Tab Then
      e.Handled = True
      bUsedEnterKey = True
      CloseDropDown(True)
    End If
  End Sub

  Private Sub WaterMarkTextBox1_TextChanged(sender As Object, e As System.EventArgs) Handles WaterMarkTextBox1.TextChanged
    On Error GoTo ErrHandler
    ' Trimming keeps surrounding spaces out of the filter. On error this handler exits instead of
    ' resuming.
    FilterTool(WaterMarkTextBox1.Text.Trim())
    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Exit Sub
    Resume Next
    Resume
  End Sub

  Private Sub CheckedListBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    On Error GoTo ErrHandler
    ' Tab confirms and closes here, the same as in fg1 and the search box.
    If e.KeyCode = Keys.Tab Then
      e.Handled = True
      bUsedEnterKey = True
      CloseDropDown(True)
    End If

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub CheckedListBox1_SelectedValueChanged(sender As Object, e As System.EventArgs)
    On Error GoTo ErrHandler
    LoadItems()

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub
  Private Sub ddColorList_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    On Error Resume Next
    ' Column 0 gets half of fg1's width and column 1 a twentieth, so a width of 400 gives 200 and
    ' 20.
    fg1.Cols(0).Width = fg1.Width * 0.5
    fg1.Cols(1).Width = fg1.Width * 0.05
    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub fg1_MouseEnterCell(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.MouseEnterCell
    On Error Resume Next
    Dim f As Font, Size As SizeF
    ' MouseRow is -1 when the pointer is over no row. The tooltip shows the hovered cell's full
    ' text, and the measuring font is disposed right after use.
    If fg1.MouseRow > -1 Then
      f = New Font(fg1.Cols(e.Col).Style.Font.Name, fg1.Cols(e.Col).Style.Font.Size)
      Size = TextRenderer.MeasureText(fg1(e.Row, e.Col).ToString, f)
      f.Dispose()
      ToolTip1.SetToolTip(fg1, fg1(e.Row, e.Col).ToString)
    End If

  End Sub


  Private Sub fg1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles fg1.KeyPress
    On Error GoTo ErrHandler
    ' Character code 9 equals Keys.Tab, so a typed tab confirms and closes.
    If Asc(e.KeyChar) = Keys.Tab Then
      bUsedEnterKey = True
      CloseDropDown(True)

    End If


    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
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
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub



  Protected Function _MeasureDisplayStringWidth(graphics As System.Drawing.Graphics, text As String, font As System.Drawing.Font) As Integer
    On Error GoTo ErrHandler
    ' Empty text returns 0 before any GDI+ objects are created.
    If text = "" Then Return 0
    Dim iReturnValue As Integer

    Dim format As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericDefault)
    ' The measured range covers the whole string inside a 1000 by 1000 layout box. GenericDefault
    ' allows wrapping, so longer text wraps and the width stays within that box.
    Dim rect As New RectangleF(0, 0, 1000, 1000)
    Dim ranges As CharacterRange() = {New CharacterRange(0, text.Length)}
    Dim regions As Region() = New [Region](0) {}

    format.SetMeasurableCharacterRanges(ranges)
    ' Trailing spaces are counted, so "ab " measures wider than "ab".
    format.FormatFlags = (StringFormatFlags.MeasureTrailingSpaces)

    regions = graphics.MeasureCharacterRanges(text, font, rect, format)
    rect = regions(0).GetBounds(graphics)


    ' The right edge of the range's bounds, converted to Integer, is the rendered width.
    iReturnValue = rect.Right

    Return iReturnValue


    Exit Function
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume

  End Function
  Private Sub optAllMetalGroups_CheckedChanged(sender As Object, e As System.EventArgs)
    On Error GoTo ErrHandler
    ' LoadItems runs only while the control is visible.
    If Me.Visible Then LoadItems()

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub
  Private Sub cboVendors_SelectedIndexChanged(sender As Object, e As System.EventArgs)
    On Error GoTo ErrHandler
    If Me.Visible Then LoadItems()


    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Private Sub btnAddItem_Click(sender As Object, e As System.EventArgs) Handles btnAddItem.Click
    On Error GoTo ErrHandler

    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    Resume Next
    Resume
  End Sub

  Public Sub FilterTool(Optional FilterString As String = "", Optional DoNotSelect As Boolean = False)
    On Error GoTo ErrHandler

    Dim sWhereClause As String = ""
    Dim sJoinClause As String = ""

    If sWhereClause <> "" Then
      sWhereClause = "(" & sWhereClause & ")"
    End If


    ' An empty filter string clears RowFilter so that every row shows again.
    If FilterString.Trim = "" Then
      fg1.BeginUpdate()
      If sWhereClause = "" Then
        dvDDColorList.RowFilter = ""
      Else
        dvDDColorList.RowFilter = sWhereClause
      End If
      fg1.Refresh()
      fg1.EndUpdate()
    Else


      ' The value is escaped before it is placed inside the quoted LIKE pattern.
      FilterString = CheckValue(FilterString) 'fix for invalid filter string
      fg1.BeginUpdate()
      Dim CleanedString As String = FilterString.Trim.Replace(",", "")
      CleanedString = CleanedString.Replace("-", " ").Trim
      Dim sOrgFilterString As String = CleanedString
      Dim sOrgFilterString2 As String = ""
      CleanedString = FilterString.Replace(",", "")
      If sWhereClause = "" Then
        ' Prefix match on the FINISH column: typing "bl" gives FINISH LIKE 'bl%', and "o'b"
        ' arrives already escaped as o''b.
        dvDDColorList.RowFilter = "FINISH LIKE '" & FilterString & "%'"
      Else
        dvDDColorList.RowFilter = sWhereClause & " AND (" & "Finish LIKE '" & FilterString & "%'"
      End If

      ' The selection is reset to row 0, column 0 after refiltering.
      If fg1.Rows.Count > 0 Then fg1.Select(0, 0)
      fg1.Refresh()

      fg1.EndUpdate()
    End If


    Exit Sub
ErrHandler:
    modDbsUtils.SafelyDisplayError(Err.Description, "")
    ' EndUpdate runs here so fg1 is not left suspended when filtering fails between BeginUpdate
    ' and EndUpdate.
    fg1.EndUpdate()

    Exit Sub
    Resume Next
    Resume
  End Sub

  ''' <summary>
  ''' Escapes a string for a DataView LIKE pattern: brackets, %, and * become bracketed literals,
  ''' and single quotes are doubled.
  ''' </summary>
  Function CheckValue(value As String) As String
    Dim openChar As String = Nothing
    Dim closeChar As String = Nothing
    ' Looks for two character codes from 0 to 255 that do not appear in value. The first one found
    ' ends up in closeChar and the second in openChar.
    For i As Integer = 0 To 255
      If value.IndexOf(ChrW(i)) < 0 Then
        closeChar = openChar
        openChar = New String(ChrW(i), 1)
        If closeChar IsNot Nothing Then
          Exit For
        End If
      End If
    Next
    ' If fewer than two unused codes exist, the result is an empty string.
    If closeChar IsNot Nothing Then
      ' Note: here you could either use an appropriate
      ' escape character like "\" or remove the invalid
      ' character using String.Replace()
      Dim sTemp As String = value.Replace("[", openChar).Replace("]", closeChar)
      sTemp = sTemp.Replace(openChar, "[[]").Replace(closeChar, "[]]")
      ' Doubling quotes keeps the value inside the single-quoted filter literal.
      sTemp = sTemp.Replace("'", "''")
      'need this one for "like"
      sTemp = sTemp.Replace("%", "[%]").Replace("*", "[*]")
      CheckValue = sTemp

    Else
      CheckValue = ""
    End If
  End Function

End Class
