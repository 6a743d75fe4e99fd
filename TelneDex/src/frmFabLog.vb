''' <summary>
''' A form for browsing the FabLog table in a grid and narrowing it with a filter the user picks.
''' Five checked list boxes (orders, parts, finishes, types, locations), a date span and a
''' show-incomplete box are turned by btnApply_Click into one SQL WHERE clause. That clause reloads
''' the shared dvFabLog view, and BindGrid rebinds the grid to it. cboDates_TextChanged fills the
''' two date pickers and sets bAnyDate, which Apply reads later. bSettingDates stops those
''' programmatic date writes from switching the span back to Custom. Export always works on whatever
''' dvFabLog currently holds.
''' </summary>
Public Class frmFabLog
    ''' <summary>
    ''' Result of the latest query; it is replaced on load, on Clear and on Apply, and it is what
    ''' the grid and the export both use.
    ''' </summary>
    Dim dvFabLog As DataView
    ''' <summary>
    ''' Only when this is False does btnApply_Click add a StartTime range; cboDates_TextChanged sets
    ''' it True for "Any Date" alone.
    ''' </summary>
    Dim bAnyDate As Boolean = True
    ''' <summary>
    ''' True only while cboDates_TextChanged writes the date pickers, so their TextChanged handlers
    ''' leave the combo text alone.
    ''' </summary>
    Dim bSettingDates As Boolean = False

    Private Sub frmFabLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handler
        ' The first view shows only completed rows, the same result as Apply with no boxes checked
        ' and show-incomplete unchecked.
        dvFabLog = GetDataView("SELECT * FROM FabLog WHERE IsComplete = 1", DataDB, "", True)
        Call BindGrid()

        'Dictionary: JobName, PartName, PartFinish, Type, Location
        Dim dvDist As DataView
        '----Orders box ----
        dvDist = GetDataView("SELECT DISTINCT JobName FROM FabLog", DataDB, "", True)
        ' Each list box gets the distinct values of one column; a value is skipped when
        ' NullCheckStr gives an empty string for it, so blank entries never become filter choices.
        For iJob As Integer = 0 To dvDist.Count - 1
            If NullCheckStr(dvDist(iJob)(0)) = "" Then Continue For
            lbOrders.Items.Add(dvDist(iJob)(0))
        Next
        '-----Parts box -----
        dvDist = GetDataView("SELECT DISTINCT PartName FROM FabLog", DataDB, "", True)
        For iPart As Integer = 0 To dvDist.Count - 1
            If NullCheckStr(dvDist(iPart)(0)) = "" Then Continue For
            lbParts.Items.Add(dvDist(iPart)(0))
        Next
        '-----Finishes box -----
        dvDist = GetDataView("SELECT DISTINCT PartFinish FROM FabLog", DataDB, "", True)
        For iFinish As Integer = 0 To dvDist.Count - 1
            If NullCheckStr(dvDist(iFinish)(0)) = "" Then Continue For
            lbFinishes.Items.Add(dvDist(iFinish)(0))
        Next
        '----Fab Type box-----
        dvDist = GetDataView("SELECT DISTINCT Type FROM FabLog", DataDB, "", True)
        For iFabType As Integer = 0 To dvDist.Count - 1
            If NullCheckStr(dvDist(iFabType)(0)) = "" Then Continue For
            lbFabType.Items.Add(dvDist(iFabType)(0))
        Next
        '----Fab location box----
        dvDist = GetDataView("SELECT DISTINCT Location FROM FabLog", DataDB, "", True)
        For iFabLoc As Integer = 0 To dvDist.Count - 1
            If NullCheckStr(dvDist(iFabLoc)(0)) = "" Then Continue For
            lbFabLocation.Items.Add(dvDist(iFabLoc)(0))
        Next

        'add options to time span
        cboDates.Items.Clear()
        ' These strings must match the literals tested in cboDates_TextChanged exactly, or a
        ' choice will set no dates.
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
        ' Changing the text raises cboDates_TextChanged, so the form starts with bAnyDate True and
        ' dtToDate set to the current time.
        cboDates.Text = "Any Date"

        'auto export box
        cboAutoExport.Items.Add("None")
        cboAutoExport.Items.Add("Every Job")
        cboAutoExport.Items.Add("Daily")
        cboAutoExport.Items.Add("Weekly")
        cboAutoExport.Items.Add("Biweekly")
        cboAutoExport.Items.Add("Monthly")
        cboAutoExport.Text = AutoExport
        ' The time picker matters only for the scheduled choices (Daily to Monthly), so it is
        ' shown just for those, the same rule cboAutoExport_SelectedValueChanged applies later.
        If AutoExport <> "None" And AutoExport <> "Every Job" Then
            dtExportTime.Visible = True
            dtExportTime.CustomFormat = "HH:mm:ss"
            dtExportTime.Text = AutoExportTime
        End If
        Exit Sub
Err_Handler:
        ' Any failure ends the load here, so later list boxes or combo items may stay unfilled.
        SafelyDisplayError(Err.Description, "")
    End Sub


    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Only controls placed directly on the form are walked; a CheckedListBox inside a panel or
        ' group box would keep its checks.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is CheckedListBox Then
                Dim chkLBox As CheckedListBox = DirectCast(ctl, CheckedListBox)
                For i As Integer = 0 To chkLBox.Items.Count - 1
                    chkLBox.SetItemCheckState(i, CheckState.Unchecked)
                Next
            End If
        Next
        ' Unlike the initial load, this query has no IsComplete condition, and the date span and
        ' show-incomplete box are not reset.
        dvFabLog = GetDataView("SELECT * FROM FabLog", DataDB, "", True)
        Call BindGrid()
    End Sub

    Private Function SqlText(ByVal value As Object) As String
        ' Doubling single quotes keeps a value inside its quoted SQL literal; for example O'Neil
        ' is written as 'O''Neil'.
        Return NullCheckStr(value).Replace("'", "''")
    End Function

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        On Error GoTo Err_Handler

        ' Each box adds one group: OR inside the group, AND between groups, and WHERE only on the
        ' first clause that gets written.
        Dim sFilter As String = ""
        'jobname
        For i As Integer = 0 To lbOrders.CheckedItems.Count - 1
            ' Tracing three checked orders A, B and C gives WHERE (JobName = 'A' OR JobName = 'B'
            ' OR JobName = 'C'), while a single checked item gets no parentheses.
            If lbOrders.CheckedItems.Count = 1 Then
                sFilter = "WHERE JobName = '" & SqlText(lbOrders.CheckedItems.Item(i)) & "'"
            ElseIf i = 0 Then
                sFilter = "WHERE (JobName = '" & SqlText(lbOrders.CheckedItems.Item(i)) & "'"
            ElseIf i = lbOrders.CheckedItems.Count - 1 Then
                sFilter &= " OR JobName = '" & SqlText(lbOrders.CheckedItems.Item(i)) & "')"
            Else
                sFilter &= " OR JobName = '" & SqlText(lbOrders.CheckedItems.Item(i)) & "'"
            End If
        Next

        'part name
        For i As Integer = 0 To lbParts.CheckedItems.Count - 1
            ' Same pattern as orders, but because sFilter may already hold a clause, the first
            ' item adds AND rather than WHERE.
            If lbParts.CheckedItems.Count = 1 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = 0 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE (PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND (PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = lbParts.CheckedItems.Count - 1 Then
                sFilter &= " OR PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "')"
            Else
                sFilter &= " OR PartName = '" & SqlText(lbParts.CheckedItems.Item(i)) & "'"
            End If
        Next

        'part finish
        For i As Integer = 0 To lbFinishes.CheckedItems.Count - 1
            If lbFinishes.CheckedItems.Count = 1 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = " WHERE PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = 0 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = " WHERE (PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND (PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = lbFinishes.CheckedItems.Count - 1 Then
                sFilter &= " OR PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "')"
            Else
                sFilter &= " OR PartFinish = '" & SqlText(lbFinishes.CheckedItems.Item(i)) & "'"
            End If
        Next

        'fab type
        For i As Integer = 0 To lbFabType.CheckedItems.Count - 1
            If lbFabType.CheckedItems.Count = 1 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = 0 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE (Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND (Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = lbFabType.CheckedItems.Count - 1 Then
                sFilter &= " OR Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "')"
            Else
                sFilter &= " OR Type = '" & SqlText(lbFabType.CheckedItems.Item(i)) & "'"
            End If
        Next

        'fab location
        For i As Integer = 0 To lbFabLocation.CheckedItems.Count - 1
            If lbFabLocation.CheckedItems.Count = 1 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = 0 Then
                If NullCheckStr(sFilter) = "" Then
                    sFilter = "WHERE (Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "'"
                Else
                    sFilter &= " AND (Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "'"
                End If
            ElseIf i = lbFabLocation.CheckedItems.Count - 1 Then
                sFilter &= " OR Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "')"
            Else
                sFilter &= " OR Location = '" & SqlText(lbFabLocation.CheckedItems.Item(i)) & "'"
            End If
        Next

        'time span
        If bAnyDate = False Then
            If NullCheckStr(sFilter) = "" Then
                sFilter = "WHERE StartTime >= '" & FormatDateTime(dtFromDate.Text, DateFormat.ShortDate) & " 12:00:00 AM" & "' AND StartTime <= '" & FormatDateTime(dtToDate.Text, DateFormat.ShortDate) & " 11:59:59 PM" & "'"
            Else
                sFilter &= " AND StartTime >= '" & FormatDateTime(dtFromDate.Text, DateFormat.ShortDate) & " 12:00:00 AM" & "' AND StartTime <= '" & FormatDateTime(dtToDate.Text, DateFormat.ShortDate) & " 11:59:59 PM" & "'"
            End If
        End If

        'show incomplete fabs
        If chkShowIncomplete.Checked = False Then
            If NullCheckStr(sFilter) = "" Then
                sFilter = "WHERE IsComplete = 1"
            Else
                sFilter &= " AND IsComplete = 1"
            End If
        End If

        ' With nothing checked, Any Date and show-incomplete ticked, sFilter stays empty and every
        ' row is loaded.
        dvFabLog = GetDataView("SELECT * FROM FabLog " & NullCheckStr(sFilter), DataDB, "", True)

        Call BindGrid()
        Exit Sub


Err_Handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Sub BindGrid()
        On Error GoTo Err_Handler
        ' Rebinding rebuilds the columns, so hiding and reordering must run again after every new
        ' dvFabLog.
        fg1.DataSource = dvFabLog

        fg1.Cols("ID").Visible = False
        ' Moving these in order puts JobName, PartName and PartFinish at column positions 1 to 3.
        fg1.Cols("JobName").Move(1)
        fg1.Cols("PartName").Move(2)
        fg1.Cols("PartFinish").Move(3)
        Exit Sub
Err_Handler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub cboDates_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDates.TextChanged
        ' Raised before any picker is written, so dtFromDate_TextChanged and dtToDate_TextChanged
        ' do not overwrite the span with Custom mid-update.
        bSettingDates = True
        If cboDates.Text = "This Year" Then
            Dim iCurrentYear As Integer = Now.Year
            dtFromDate.Text = ("1/1/" & iCurrentYear.ToString)
            bAnyDate = False

        ElseIf cboDates.Text = "Today" Then
            dtFromDate.Text = Now
            bAnyDate = False

        ElseIf cboDates.Text = "Yesterday" Then
            Dim yester As DateTime = DateTime.Today.AddDays(-1)
            dtFromDate.Text = yester
            dtToDate.Text = yester
            bAnyDate = False

        ElseIf cboDates.Text = "This Week" Then
            Dim dtToday As DateTime = DateTime.Today
            ' DayOfWeek counts Sunday as 0; adding 6 and taking Mod 7 makes Monday 0. Wednesday
            ' (3) gives 2, so the week starts two days back; Sunday (0) gives 6, back to Monday.
            Dim todaysWeekDay As Integer = (dtToday.DayOfWeek + 6) Mod 7
            Dim firstDayOfTheWeek As DateTime = dtToday.AddDays(-todaysWeekDay)
            dtFromDate.Text = firstDayOfTheWeek
            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            Dim iFirstOfMonth As Integer = 1
            Dim iCurrentMonth As Integer = Now.Month
            Dim iCurrentYear As Integer = Now.Year
            dtFromDate.Text = New DateTime(iCurrentYear, iCurrentMonth, iFirstOfMonth)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Week" Then

            ' The Past spans count back from the current moment, unlike This Week, This Month and
            ' This Year, which start at the beginning of a calendar period.
            dtFromDate.Text = Now.AddDays(-7)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Month" Then

            dtFromDate.Text = Now.AddMonths(-1)
            bAnyDate = False

        ElseIf cboDates.Text = "Past 6 Months" Then

            dtFromDate.Text = Now.AddMonths(-6)
            bAnyDate = False

        ElseIf cboDates.Text = "Past Year" Then

            dtFromDate.Text = Now.AddYears(-1)
            bAnyDate = False

        ElseIf cboDates.Text = "Any Date" Then
            ' The pickers still change below, but Apply ignores them while bAnyDate is True.
            bAnyDate = True
        ElseIf cboDates.Text = "Custom" Then
            bAnyDate = False
        End If
        ' Every span except Yesterday and Custom ends today.
        If cboDates.Text <> "Yesterday" AndAlso cboDates.Text <> "Custom" Then
            dtToDate.Text = Now
        End If
        ' Cleared only after every picker write is done, so a later hand edit of either picker
        ' counts as Custom.
        bSettingDates = False
    End Sub

    Private Sub dtFromDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFromDate.TextChanged
        ' Setting the combo to Custom raises cboDates_TextChanged again, which sets bAnyDate False
        ' and leaves the hand-picked dates as they are.
        If Not bSettingDates Then cboDates.Text = "Custom"
    End Sub

    Private Sub dtToDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtToDate.TextChanged
        If Not bSettingDates Then cboDates.Text = "Custom"
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' The export gets the current view, so it holds exactly the rows the last Load, Clear or
        ' Apply produced.
        Call CreateFabLog(dvFabLog, "", "", True, "")
    End Sub

    Private Sub cboAutoExport_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAutoExport.SelectedValueChanged
        ' Same choice test as in the load: the time picker is visible for scheduled exports and
        ' hidden for None and Every Job.
        If cboAutoExport.Text <> "None" And cboAutoExport.Text <> "Every Job" Then
            dtExportTime.Visible = True
        Else
            dtExportTime.Visible = False
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Call PID_TPS.Update_defaults()
    End Sub
End Class
