''' <summary>
''' Loads every JobTimeLog row into the fgTimeLog grid, rewriting numeric TimeTaken values as text,
''' and fills the order, part and date-preset combos from the data and fixed lists. Apply turns
''' those selections into a row filter string that is set on the shared view, kept in sWhere for
''' export, and followed by a rebuild of the totals grid from the same view. The date-preset combo
''' writes the from and to date boxes, and bDatecboChanged tells the date boxes' own handlers
''' whether a change came from a preset or from the user, in which case the combo switches to
''' Custom. bAnyDate, set by the preset handler, decides whether Apply adds a date range at all.
''' </summary>
Public Class frmTimeLog

    ''' <summary>
    ''' True only while the date combo reads "Any Date"; when True, Apply adds no StartTime
    ''' condition.
    ''' </summary>
    Dim bAnyDate As Boolean
    Dim dvTimeLog As DataView
    Dim dvTotals As DataView
    ''' <summary>
    ''' Holds the last applied filter, so Export follows what Apply or Clear last set, not combo
    ''' choices that have not been applied yet.
    ''' </summary>
    Dim sWhere As String = ""
    ''' <summary>
    ''' Raised for the length of cboDates_TextChanged so the date boxes' TextChanged handlers do not
    ''' flip the combo to Custom while presets write them.
    ''' </summary>
    Dim bDatecboChanged As Boolean = False

    Private Sub frmTimeLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        'get all data from jobTimeLog
        dvTimeLog = GetDataView("SELECT * FROM JobTimeLog", DataDB, "", True)

        'change secondsTaken back to hh:mm:ss
        Dim i As Integer
        ' Converts in place in the view's rows, so the grid shows the text form; non-numeric
        ' values are left untouched.
        For i = 0 To dvTimeLog.Count - 1
            If IsNumeric(dvTimeLog(i).Item("TimeTaken")) Then
                dvTimeLog(i).Item("TimeTaken") = SecondsToString(CInt(Val(dvTimeLog(i).Item("TimeTaken"))))
            End If
        Next

        With fgTimeLog
            .DataSource = dvTimeLog
            .Cols(0).Visible = False
            .Cols("ID").Visible = False
            .Cols("OrderID").Visible = False
            .Cols("Length").Visible = False
            .Cols("SecondsTaken").Visible = False
            .Cols("OrderName").Width = .Width * 0.18
            .Cols("PartName").Width = .Width * 0.16
            .Cols("StartTime").Width = .Width * 0.13
            .Cols("EndTime").Width = .Width * 0.13
            .Cols("TimeTaken").Width = .Width * 0.18
            .Cols("Quantity").Width = .Width * 0.03
            .Cols("Finish").Width = .Width * 0.16

            .ExtendLastCol = True

            ' Fixes display order after the hidden first column: order, part, finish, then the
            ' times and quantity.
            .Cols("OrderName").Move(1)
            .Cols("PartName").Move(2)
            .Cols("Finish").Move(3)
            .Cols("StartTime").Move(4)
            .Cols("EndTime").Move(5)
            .Cols("TimeTaken").Move(6)
            .Cols("Quantity").Move(7)

            ' The "T" format shows only the time of day in these columns.
            .Cols("StartTime").Format = "T"
            .Cols("EndTime").Format = "T"
        End With

        RefreshTotals()

        Dim dv As DataView = GetDataView("SELECT DISTINCT OrderName FROM JobTimeLog", DataDB, "", True)
        ' The "Any Order" and "Any Part" entries are sentinels that Apply compares by exact text,
        ' so the strings must stay identical in both places.
        cboOrderName.Items.Add("Any Order")
        For i = 0 To dv.Count - 1
            cboOrderName.Items.Add(dv(i).Item("OrderName"))
        Next
        cboOrderName.Text = "Any Order"
        dv.Dispose()
        dv = Nothing

        Dim dv2 As DataView = GetDataView("SELECT DISTINCT PartName FROM JobTimeLog", DataDB, "", True)
        cboPartName.Items.Add("Any Part")
        For i = 0 To dv2.Count - 1
            cboPartName.Items.Add(dv2(i).Item("PartName"))
        Next
        cboPartName.Text = "Any Part"
        dv2.Dispose()
        dv2 = Nothing

        ' Entries must match the strings tested in cboDates_TextChanged; setting the text to "Any
        ' Date" runs that handler, which sets bAnyDate.
        cboDates.Items.Clear()
        cboDates.Items.Add("Any Date")
        cboDates.Items.Add("Today")
        cboDates.Items.Add("Yesterday")
        cboDates.Items.Add("This Week")
        cboDates.Items.Add("This Month")
        cboDates.Items.Add("This Year")
        cboDates.Items.Add("Past Week")
        cboDates.Items.Add("Past Month")
        cboDates.Items.Add("Past 6 Months")
        cboDates.Items.Add("Past Year")
        cboDates.Items.Add("Custom")
        cboDates.Text = "Any Date"

        Exit Sub
' Restores the cursor and re-enables the form; the Resume lines after Exit Sub are never reached.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        Exit Sub
        Resume Next
        Resume
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        On Error GoTo ErrHandler

        Cursor = Cursors.WaitCursor
        ' Disabling the form keeps the user from starting a second export or changing filters
        ' while the report is generated.
        Enabled = False
        GenerateTimeLogReport(sWhere)
        Cursor = Cursors.Default
        Enabled = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        Exit Sub
        Resume Next
        Resume
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        On Error GoTo ErrHandler

        'make a where clause and filter dataview to match
        sWhere = ""

        ' Each condition is joined with AND when one already exists, and single quotes are doubled
        ' for the filter literal, so O'Neil becomes 'O''Neil'.
        If Not cboOrderName.Text = "Any Order" Then
            If sWhere = "" Then
                sWhere = "OrderName = '" & Replace(cboOrderName.Text, "'", "''") & "'"
            Else
                sWhere = sWhere & " AND " & "OrderName = '" & Replace(cboOrderName.Text, "'", "''") & "'"
            End If
        End If

        If Not cboPartName.Text = "Any Part" Then
            If sWhere = "" Then
                sWhere = "PartName = '" & Replace(cboPartName.Text, "'", "''") & "'"
            Else
                sWhere = sWhere & " AND " & "PartName = '" & Replace(cboPartName.Text, "'", "''") & "'"
            End If
        End If

        ' The range runs from the start of the from-date's day to 11:59:59 PM on the to-date, with
        ' time parts dropped by ShortDate formatting; with both boxes on the same day the filter
        ' covers that whole day.
        If bAnyDate = False Then
            If NullCheckStr(sWhere) = "" Then
                sWhere = "StartTime >= '" & FormatDateTime(dtFromDate.Text, DateFormat.ShortDate) & " 12:00:00 AM' AND " &
                    "StartTime <= '" & FormatDateTime(dtToDate.Text, DateFormat.ShortDate) & " 11:59:59 PM'"
            Else
                sWhere = sWhere & " AND " & "StartTime >= '" & FormatDateTime(dtFromDate.Text, DateFormat.ShortDate) & " 12:00:00 AM' AND " &
                    "StartTime <= '" & FormatDateTime(dtToDate.Text, DateFormat.ShortDate) & " 11:59:59 PM'"
            End If
        End If

        'apply filter
        dvTimeLog.RowFilter = sWhere

        'make totals
        RefreshTotals()

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

    Private Sub cboDates_TextChanged(sender As Object, e As EventArgs) Handles cboDates.TextChanged
        bDatecboChanged = True
        If cboDates.Text = "This Year" Then
            Dim thisYear As Integer
            thisYear = Now.Year
            ' Only the start is set here; the end is set to now after the If chain.
            dtFromDate.Text = "1/1/" & thisYear.ToString
            bAnyDate = False
        ElseIf cboDates.Text = "Today" Then
            'set start date textbox
            dtFromDate.Text = Now()
            bAnyDate = False
        ElseIf cboDates.Text = "Yesterday" Then
            'set start date textbox
            Dim Yesterday As Date
            Yesterday = Date.Today().AddDays(-1)
            dtFromDate.Text = Yesterday
            dtToDate.Text = Yesterday
            bAnyDate = False
        ElseIf cboDates.Text = "This Week" Then
            'set start date textbox
            Dim weekStart As Date = Date.Today
            ' DayOfWeek counts Sunday as 0, so subtracting 1 makes Monday 0 and Sunday -1, then 6;
            ' on a Wednesday (3) dayNum is 2 and the start goes back to Monday.
            Dim dayNum As Integer = weekStart.DayOfWeek - 1
            If dayNum < 0 Then dayNum = 6
            Dim WeekStartDate As Date = weekStart.AddDays(-dayNum)
            dtFromDate.Text = WeekStartDate
            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            'get first day of this month and set start date textbox
            Dim thisMonth, thisDay, thisYear As Integer
            thisDay = 1
            thisMonth = Now.Month
            thisYear = Now().Year

            dtFromDate.Text = New Date(thisYear, thisMonth, thisDay)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Week" Then
            ' The Past presets count back from the current moment; Apply later keeps only the date
            ' part.
            dtFromDate.Text = Now().AddDays(-7)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Month" Then
            dtFromDate.Text = Now().AddMonths(-1)
            bAnyDate = False
        ElseIf cboDates.Text = "Past 6 Months" Then
            dtFromDate.Text = Now().AddMonths(-6)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Year" Then
            dtFromDate.Text = Now().AddYears(-1)
            bAnyDate = False
        ElseIf cboDates.Text = "Any Date" Then
            ' The boxes are left as they are and ignored by Apply while this flag is True.
            bAnyDate = True
        ElseIf cboDates.Text = "Custom" Then
            bAnyDate = False
        End If

        ' Yesterday sets both ends of the range and Custom keeps the chosen dates; every other choice ends the range at now.
        If Not cboDates.Text = "Yesterday" AndAlso Not cboDates.Text = "Custom" Then
            dtToDate.Text = Now()
        End If
        ' Cleared last, so any later edit to a date box counts as a user change.
        bDatecboChanged = False
    End Sub

    Private Sub dtFromDate_TextChanged(sender As Object, e As EventArgs) Handles dtFromDate.TextChanged
        ' A manual edit switches the combo to Custom; that runs cboDates_TextChanged, which leaves
        ' both boxes unchanged for Custom.
        If bDatecboChanged = False Then
            cboDates.Text = "Custom"
        End If
    End Sub

    Private Sub dtToDate_TextChanged(sender As Object, e As EventArgs) Handles dtToDate.TextChanged
        If bDatecboChanged = False Then
            cboDates.Text = "Custom"
        End If
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        'Clear filters
        dvTimeLog.RowFilter = ""
        ' The combo selections stay as they are, but the view and the export both go back to all
        ' rows.
        sWhere = ""
        RefreshTotals()
    End Sub

    Private Sub RefreshTotals()
        On Error GoTo ErrHandler

        ' The totals are rebuilt from dvTimeLog as it stands, so they follow whatever RowFilter is
        ' currently set on it.
        dvTotals = GetTimeLogTotals(dvTimeLog)
        With fgTotals
            .DataSource = dvTotals
            .Cols(0).Visible = False
            .Cols("Seconds Taken").Visible = False
            .Cols("Part Name").Width = .Width * 0.3
            .Cols("Finish").Width = .Width * 0.3
            .Cols("Quantity").Width = .Width * 0.08
            .Cols("Time Taken").Width = .Width * 0.2
            ' Moves Quantity to the last position, where ExtendLastCol stretches it to fill the
            ' grid's remaining width.
            .Cols("Quantity").Move(.Cols.Count - 1)
            .ExtendLastCol = True
        End With

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
