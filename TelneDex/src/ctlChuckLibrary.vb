' Edits the chuck library table through a bound grid and a side panel of text boxes that show the
' current row. BindData loads the table and binds its DefaultView to fg1. Choosing a row copies
' its name, dimensions and collet size into the text boxes, and typing in them writes back into
' that row. Each such edit is logged in parallel lists keyed by PKey, so the yellow marks on cells
' and boxes can be rebuilt after a sort or a row change. The filter box narrows the view through a
' RowFilter, and Update and Exit save through the DataCls wrapper and clear the marks. bLoading
' and bLoadingNewRow keep values the code loads itself from being counted as edits.
Imports C1.Win.C1FlexGrid

Public Class ctlChuckLibrary
    Inherits BaseUC

    ''' <summary>
    ''' Holds the loaded table; its DT.DefaultView is the grid's data source, so filters and new
    ''' rows go through it.
    ''' </summary>
    Dim dcChuckLib As DataCls
    ''' <summary>
    ''' True only while BindData sets up the grid, so fg1_RowColChange fills the text boxes but
    ''' skips the coloring work.
    ''' </summary>
    Dim bLoading As Boolean = False
    ''' <summary>
    ''' Set while fg1_RowColChange copies a row into the text boxes, so the TextChanged handler does
    ''' not write those values back or log them as edits.
    ''' </summary>
    Dim bLoadingNewRow As Boolean = False
    ''' <summary>
    ''' Marks unsaved changes; CheckIfDataChanged asks to save only when it is set.
    ''' </summary>
    Dim bChanged As Boolean = False

    ''' <summary>
    ''' PKeyEdited, RowEdited and ColumnEdited are always appended together, so index i in each
    ''' belongs to the same edit. Rows are found again by key because grid row numbers change after
    ''' a sort.
    ''' </summary>
    Dim PKeyEdited As List(Of Integer) = New List(Of Integer)
    Dim RowEdited As List(Of Integer) = New List(Of Integer)
    Dim ColumnEdited As List(Of String) = New List(Of String)

    Private Sub ctlChuckLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BottomMenu = tlpBottomMenu

        BindData()
    End Sub

    Public Sub BindData()
        On Error GoTo PROC_ERR

        bLoading = True

        dcChuckLib = New DataCls("SELECT * FROM ChuckLibrary2",
                            DataDB,
                            True, True, True)

        ' Records this instance in the shared CurctlChuckLibrary reference.
        CurctlChuckLibrary = Me

        With fg1
            .DataSource = dcChuckLib.DT.DefaultView()
            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True
            ' No fixed column, so column 0 is a data column.
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None

            .Cols("ChuckName").Caption = "Name".ToUpper
            .Cols("ChuckType").Caption = "Type".ToUpper
            .Cols("Manufacturer").Caption = "Manufacturer".ToUpper
            .Cols("MFGPartNumber").Caption = "MFG PART NO"
            .Cols("IsDefault").Caption = "DEFAULT"

            .ExtendLastCol = True

            Dim iCol As Integer
            ' Every column is hidden and then five are shown again; PKey and the dimension columns
            ' stay hidden but remain reachable by name for the text boxes and for FindRow.
            For iCol = 0 To .Cols.Count - 1
                .Cols(iCol).Visible = False
            Next

            .Cols("ChuckName").Visible = True
            .Cols("ChuckType").Visible = True
            .Cols("Manufacturer").Visible = True
            .Cols("MFGPartNumber").Visible = True
            .Cols("IsDefault").Visible = True

            ' The shares add up to 0.97 of the grid width, for example 220 pixels each and 90 for
            ' DEFAULT on a 1000-pixel grid; ExtendLastCol fills the rest.
            .Cols("ChuckName").Width = .Width * 0.22
            .Cols("ChuckType").Width = .Width * 0.22
            .Cols("Manufacturer").Width = .Width * 0.22
            .Cols("MFGPartNumber").Width = .Width * 0.22
            .Cols("IsDefault").Width = .Width * 0.09

        End With

        bLoading = False

        ' Fills the text boxes for the initial current row now that bLoading is cleared, so the
        ' full path, coloring included, runs.
        fg1_RowColChange(Nothing, Nothing)

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub fg1_AfterEdit(sender As Object, e As RowColEventArgs) Handles fg1.AfterEdit
        ' Only one row may be the default, so ticking IsDefault unticks every other row of the
        ' table, also one the filter hides. Grid row e.Row shows view row e.Row - Rows.Fixed.
        If e.Col = fg1.Cols.IndexOf("IsDefault") AndAlso CBool(fg1(e.Row, e.Col)) Then
            Dim dr As DataRow
            For Each dr In dcChuckLib.DT.Select("IsDefault = True")
                If dr IsNot dcChuckLib.DT.DefaultView(e.Row - fg1.Rows.Fixed).Row Then dr("IsDefault") = False
            Next
        End If
        ' Any grid edit, not only a change to the default flag, counts as unsaved.
        bChanged = True
    End Sub

    Private Sub fg1_AfterSort(sender As Object, e As SortColEventArgs) Handles fg1.AfterSort
        ' Cell styles stay at grid positions while the data rows move, so the marks are rebuilt
        ' from the logged keys after every sort.
        MakeCellsYellow()
    End Sub

    Private Sub fg1_RowColChange(sender As Object, e As EventArgs) Handles fg1.RowColChange
        On Error GoTo PROC_ERR

        ' Row 0 is the header, so only data rows are loaded; the column check stops work before
        ' the grid is bound.
        If fg1.Row = -1 Then Exit Sub
        If fg1.Row < 1 Then Exit Sub
        If Not fg1.Cols.Contains("ChuckName") Then Exit Sub

        bLoadingNewRow = True

        txtChuckName.Text = NullCheckStr(fg1(fg1.Row, "ChuckName"))

        txtDim1.Text = NullCheckStr(fg1(fg1.Row, "Dimension1"))
        txtDim2.Text = NullCheckStr(fg1(fg1.Row, "Dimension2"))
        txtDim3.Text = NullCheckStr(fg1(fg1.Row, "Dimension3"))
        txtColletSize.Text = NullCheckStr(fg1(fg1.Row, "ColletSize"))

        ' During BindData only the values are copied; the colors are left as they are.
        If bLoading = True Then
            bLoadingNewRow = False
            Exit Sub
        End If

        Dim x1 As Control
        For Each x1 In TableLayoutPanel3.Controls
            If x1.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = CType(x1, TextBox)
                If txt.Name <> "txtChuckName" Then
                    txt.BackColor = Color.White
                End If
            End If
        Next

        MakeCellsYellow()

        'find out if this row has any changes - if so - turn those cells yellow
        Dim i As Integer
        ' Every logged edit whose key maps to the current grid row turns its text box yellow; name
        ' edits mark only the grid cell.
        For i = 0 To PKeyEdited.Count - 1
            If fg1.Row = fg1.FindRow(PKeyEdited(i), 1, fg1.Cols.IndexOf("PKey"), True) Then
                Select Case ColumnEdited(i)
                    Case "Dimension1"
                        txtDim1.BackColor = Color.Yellow
                    Case "Dimension2"
                        txtDim2.BackColor = Color.Yellow
                    Case "Dimension3"
                        txtDim3.BackColor = Color.Yellow
                    Case "ColletSize"
                        txtColletSize.BackColor = Color.Yellow
                End Select
            End If
        Next


        ' Pending window messages are processed while bLoadingNewRow is still set.
        My.Application.DoEvents()
        bLoadingNewRow = False


        Exit Sub
PROC_ERR:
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

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        FilterTool(txtFilter.Text.Trim)
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = 13 Then
            If txtFilter.Text.Trim = "" Then Exit Sub
            Exit Sub
        End If
    End Sub

    Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo PROC_ERR

        Dim sqlText As String = ""
        Dim tmpFilterString As String = ""

        ' An empty argument falls back to the filter box; if that is also blank, the filter is
        ' cleared and all rows show again.
        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                fg1.BeginUpdate()
                dcChuckLib.DT.DefaultView.RowFilter = ""
                fg1.Refresh()
                fg1.EndUpdate()
                Exit Sub
            End If
        End If

        fg1.BeginUpdate()

        ' Single quotes are doubled so the text stays inside the RowFilter literal: 5' jaw becomes
        ' 5'' jaw; [ ] * % go in brackets so LIKE takes them as text.
        FilterString = EscapeLikeValue(FilterString)
        ' Text columns are matched with commas removed, while the four converted numeric columns
        ' use the text as entered, so typing 1,250 matches a ChuckName containing 1250.
        tmpFilterString = FilterString.Trim.Replace(",", "")
        ' Both branches OR a LIKE '%text%' test over the same eight columns, so a row shows if any
        ' one of them contains the text.
        If IsNumeric(FilterString) Then

            tmpFilterString = FilterString.Replace(",", "")

            dcChuckLib.DT.DefaultView.RowFilter = "ChuckName LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "ChuckType LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "MFGPartNumber LIKE '%" & tmpFilterString.ToString & "%' " & " OR " _
                                  & "Manufacturer LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension1, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension2, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension3, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(ColletSize, 'System.String') LIKE '%" & FilterString.ToString & "%'"


        Else

            dcChuckLib.DT.DefaultView.RowFilter = "ChuckName LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "ChuckType LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "MFGPartNumber LIKE '%" & tmpFilterString.ToString & "%' " & " OR " _
                                  & "Manufacturer LIKE '%" & tmpFilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension1, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension2, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(Dimension3, 'System.String') LIKE '%" & FilterString.ToString & "%'" & " OR " _
                                  & "convert(ColletSize, 'System.String') LIKE '%" & FilterString.ToString & "%'"
        End If

        fg1.Refresh()
        fg1.EndUpdate()

        Dim bMatch As Boolean = False

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume Next
        Resume
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        btnCopy.Enabled = False

        On Error GoTo PROC_ERR

        ' Commits any open cell edit first, so the copy picks up the value being typed.
        fg1.FinishEditing()

        ' Text fields are copied with nulls turned into strings and the name suffixed with " -
        ' Copy"; the numeric fields are copied as they are. PKey and IsDefault are not set, so the
        ' copy never becomes the default.
        Dim drn As DataRow = dcChuckLib.DT.NewRow
        drn("ChuckName") = NullCheckStr(fg1.Rows(fg1.Row)("ChuckName")) & " - Copy"
        drn("ChuckType") = NullCheckStr(fg1.Rows(fg1.Row)("ChuckType"))
        drn("Manufacturer") = NullCheckStr(fg1.Rows(fg1.Row)("Manufacturer"))
        drn("MFGPartNumber") = NullCheckStr(fg1.Rows(fg1.Row)("MFGPartNumber"))

        drn("Dimension1") = fg1.Rows(fg1.Row)("Dimension1")
        drn("Dimension2") = fg1.Rows(fg1.Row)("Dimension2")
        drn("Dimension3") = fg1.Rows(fg1.Row)("Dimension3")
        drn("ColletSize") = fg1.Rows(fg1.Row)("ColletSize")

        dcChuckLib.DT.Rows.Add(drn)

        bChanged = True

        ' The copy is selected where the bound view lists it, which follows any sort.
        For i As Integer = 0 To dcChuckLib.DT.DefaultView.Count - 1
            If dcChuckLib.DT.DefaultView(i).Row Is drn Then fg1.Row = i + fg1.Rows.Fixed
        Next

        btnCopy.Enabled = True
        Exit Sub
PROC_ERR:
        btnCopy.Enabled = True
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' With no chuck row selected (none, or the new-row line) there is nothing to delete.
        If fg1.RowSel < 1 OrElse fg1.RowSel = fg1.Rows.Count - 1 Then Exit Sub
        btnDelete.Enabled = False

        ' Removing the grid row takes it out of the bound view; bChanged makes Exit offer to save.
        fg1.Rows.Remove(fg1.RowSel)
        bChanged = True

        btnDelete.Enabled = True
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Me.Enabled = False

        On Error GoTo PROC_ERR

        ' The filter is cleared first so every row is in the grid when the save runs and when the
        ' styles are reset below.
        dcChuckLib.DT.DefaultView.RowFilter = ""
        ' The open cell edit and then the pending binding edit are committed, in that order, so
        ' the values typed last reach the DataRow before UpdateTable writes the table.
        fg1.FinishEditing()

        Dim cm As CurrencyManager
        cm = DirectCast(Me.BindingContext(fg1.DataSource, fg1.DataMember), CurrencyManager)
        cm.EndCurrentEdit()

        dcChuckLib.UpdateTable()


        bChanged = False

        Dim x1 As Control
        For Each x1 In TableLayoutPanel3.Controls
            If x1.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = CType(x1, TextBox)
                If txt.Name <> "txtChuckName" Then
                    txt.BackColor = Color.White
                End If
            End If
        Next

        ' After a save, no edit is still pending, so the log and every highlight are dropped.
        RowEdited.Clear()
        ColumnEdited.Clear()
        PKeyEdited.Clear()

        Dim s As CellStyle = fg1.Styles.Add("White")
        s.BackColor = Color.White
        Dim i As Integer, x As Integer
        ' Stops at Rows.Count - 2, leaving out the last row, which is the add-new line the grid
        ' shows because AllowAddNew is set.
        For i = 1 To (fg1.Rows.Count - 2)
            For x = 0 To fg1.Cols.Count - 1
                fg1.SetCellStyle(i, x, s)
            Next
        Next
        My.Application.DoEvents()

        Me.Enabled = True

        ' The shared view dvGlobalChuckLib is disposed and cleared after the save.
        dvGlobalChuckLib.Dispose()
        dvGlobalChuckLib = Nothing

        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Shared by all five text boxes; whichever one changed, all five values are written back into
    ''' the current grid row.
    ''' </summary>
    Private Sub txtDim1_TextChanged(sender As Object, e As EventArgs) Handles txtDim1.TextChanged, txtDim2.TextChanged, txtDim3.TextChanged, txtChuckName.TextChanged, txtColletSize.TextChanged
        On Error GoTo PROC_ERR

        If fg1.Row < 1 Then Exit Sub
        If Not fg1.Cols.Contains("ChuckName") Then Exit Sub
        If bLoadingNewRow = True Then Exit Sub

        ' Val keeps the leading number and gives 0 for text with none: "12.5mm" becomes 12.5 and
        ' "abc" becomes 0. Collet size is stored as typed.
        fg1.Rows(fg1.Row).Item("Dimension1") = Val(txtDim1.Text)
        fg1.Rows(fg1.Row).Item("Dimension2") = Val(txtDim2.Text)
        fg1.Rows(fg1.Row).Item("Dimension3") = Val(txtDim3.Text)
        fg1.Rows(fg1.Row).Item("ColletSize") = txtColletSize.Text

        fg1.Rows(fg1.Row).Item("ChuckNAME") = txtChuckName.Text
        bChanged = True

        ' sender is always one of the five text boxes named in Handles, so the cast holds.
        Dim txt As TextBox = CType(sender, TextBox)
        If txt.Name <> "txtChuckName" Then
            txt.BackColor = Color.Yellow
        End If

        Dim s As CellStyle = fg1.Styles.Add("Yellow")
        s.BackColor = Color.Yellow

        ' Each keystroke appends another entry, so one cell can be logged many times;
        ' MakeCellsYellow just colors it again.
        Select Case txt.Name
            Case "txtDim1"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("Dimension1"), s)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("Dimension1")
            Case "txtDim2"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("Dimension2"), s)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("Dimension2")
            Case "txtDim3"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("Dimension3"), s)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("Dimension3")
            Case "txtColletSize"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("ColletSize"), s)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("ColletSize")
            Case "txtChuckName"
                fg1.SetCellStyle(fg1.Row, fg1.Cols.IndexOf("ChuckName"), s)
                RowEdited.Add(fg1.Row)
                PKeyEdited.Add(NullCheckLong(fg1(fg1.Row, "PKey")))
                ColumnEdited.Add("ChuckName")
        End Select

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Called on exit. Answering No leaves the edits in the in-memory table unsaved, but the marks,
    ''' the log and bChanged are cleared either way.
    ''' </summary>
    Public Sub CheckIfDataChanged()
        On Error GoTo PROC_ERR

        If bChanged = True Then
            If MsgBox("Do you wish to save your changes?", vbYesNo, "Save Changes") = vbYes Then
                ' Commits the pending binding edit so the current row's last change is part of the
                ' save.
                Dim cm As CurrencyManager = DirectCast(Me.BindingContext(fg1.DataSource, fg1.DataMember), CurrencyManager)
                cm.EndCurrentEdit()

                dcChuckLib.UpdateTable()
            End If
        End If

        Dim x1 As Control
        For Each x1 In TableLayoutPanel3.Controls
            If x1.GetType Is GetType(TextBox) Then
                Dim txt As TextBox = CType(x1, TextBox)
                If txt.Name <> "txtChuckName" Then
                    txt.BackColor = Color.White
                End If
            End If
        Next

        RowEdited.Clear()
        ColumnEdited.Clear()
        PKeyEdited.Clear()

        Dim s As CellStyle = fg1.Styles.Add("White")
        s.BackColor = Color.White
        Dim i As Integer, x As Integer
        For i = 1 To (fg1.Rows.Count - 2)
            For x = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(i, x, s)
            Next
        Next
        My.Application.DoEvents()

        bChanged = False

        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub MakeCellsYellow()
        On Error GoTo PROC_ERR

        Dim s As CellStyle
        Dim a As Integer

        ' PKey here holds the index of the PKey column, not a key value.
        Dim PKey As Integer = fg1.Cols.IndexOf("PKey")

        Dim ix As Integer
        Dim iy As Integer
        Dim RowNum As Integer

        Dim s1 As CellStyle
        s1 = fg1.Styles.Add("White")
        s1.BackColor = Color.White

        ' Every data cell goes white first, so marks for rows that have since moved or disappeared
        ' do not linger.
        For ix = 1 To (fg1.Rows.Count - 1)
            For iy = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(ix, iy, s1)
            Next
        Next

        s = fg1.Styles.Add("Yellow")
        s.BackColor = Color.Yellow

        For a = 0 To PKeyEdited.Count - 1
            ' Searches the PKey column from the first data row; -1 means that row is not in the
            ' grid, for example because it is filtered out or deleted, and that edit is skipped.
            RowNum = fg1.FindRow(PKeyEdited.Item(a), 1, PKey, True)
            If RowNum = -1 Then Continue For
            fg1.SetCellStyle(RowNum, fg1.Cols.IndexOf(ColumnEdited(a)), s)
        Next


        Exit Sub
PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Any save prompt runs before the main menu replaces this screen.
        CheckIfDataChanged()

        ShowScreen(ShowScreenTypes.MainMenu, True, False, True)
    End Sub

End Class
