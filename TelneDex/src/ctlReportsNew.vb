' Shows FabLog records in a filterable grid, with five checkable lists (job, part, finish, type,
' location), a date span, totals and Excel export. LoadScreen and the Apply and Clear buttons each
' build the shared sWhere clause and load dvFabLog with it. They then call BindGrid, which binds
' fg1 and refills the lists from the same clause, and GetTotals, which computes dvTotals. Timer1
' copies dvTotals into the totals boxes and shows the bExporting flag on the export button, so the
' export worker never touches controls itself. Export writes the grid to a timestamped .xlsx file
' and, unless raw-only is checked, starts a thread that runs ExportReport on a copied view.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid


Public Class ctlReportsNew
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Rows shown in fg1. FilterTool layers a RowFilter on top of the SQL clause, and
    ''' btnExport_Click copies this view for the worker.
    ''' </summary>
    Dim dvFabLog As DataView
    ''' <summary>
    ''' Totals produced by CreateFabLog from dvFabLog; Timer1_Tick reads only its first row.
    ''' </summary>
    Dim dvTotals As DataView
    ''' <summary>
    ''' Snapshot of dvFabLog taken on the UI thread just before the export worker starts;
    ''' ExportReport reads this view rather than dvFabLog.
    ''' </summary>
    Dim dvExport As DataView
    ''' <summary>
    ''' True when the Any Date span is chosen, which leaves the StartTime range out of the clause
    ''' built by btnApply_Click.
    ''' </summary>
    Dim bAnyDate As Boolean = True
    ''' <summary>
    ''' Thread that runs ExportReport; a new one is created for each export, and any previous one is
    ''' joined first.
    ''' </summary>
    Dim tExportReport As Threading.Thread
    ''' <summary>
    ''' Set by ExportReport on the worker thread while it runs; Timer1_Tick polls it to disable the
    ''' export button.
    ''' </summary>
    Dim bExporting As Boolean
    ''' <summary>
    ''' Timestamp-based base name shared by the raw grid export and the worker's report path; it
    ''' must be set before the worker starts.
    ''' </summary>
    Dim FileName As String
    ''' <summary>
    ''' Current WHERE clause, or empty for no condition. BindGrid reuses it for the list queries and
    ''' btnDelete_Click for deletion.
    ''' </summary>
    Dim sWhere As String = ""
    Dim bShowIncomplete As Boolean
    ''' <summary>
    ''' True while cboDates_TextChanged writes the pickers, so their TextChanged handlers don't
    ''' switch the span to Custom.
    ''' </summary>
    Dim bSettingDates As Boolean

    Private Sub ctlReportsNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Publishes this instance through CurctlReports before the data is loaded.
        CurctlReports = Me
        LoadScreen()
    End Sub
    ''' <summary>
    ''' Resets the screen to defaults (Past Month, completed rows only, nothing checked) and loads
    ''' the grid, the lists, the auto-export settings and the totals. btnDelete_Click also calls it
    ''' to rebuild after a delete.
    ''' </summary>
    Public Sub LoadScreen()
        On Error GoTo ErrHandler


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
        ' Setting the text raises cboDates_TextChanged, which moves dtFromDate one month back and
        ' dtToDate to now. The clause below reads those pickers, so this step must come first.
        cboDates.Text = "Past Month"
        ' Keeps btnApply_Click applying the picker range until Any Date is chosen.
        bAnyDate = False


        Dim dv As DataView
        ' The time is fixed by the format, so the range covers whole days whatever time the
        ' pickers hold: a From value of 14:30 still starts at 00:00:00 of that day. In a custom
        ' format '/' is the culture's date separator.
        Dim sTo As String = dtToDate.Value.ToString("MM/dd/yyyy 23:59:59")
        Dim sFrom As String = dtFromDate.Value.ToString("MM/dd/yyyy 00:00:00")
        ' The first load takes only completed rows, within the Past Month range.
        sWhere = "WHERE CAST(StartTime AS DateTime) >= '" & sFrom & "' AND CAST(StartTime AS DateTime) <= '" & sTo & "' AND IsComplete = 1"
        dvFabLog = GetDataView("SELECT * FROM FabLog " & sWhere, DataDB, "", True)
        BindGrid()

        lvOrders.Items.Clear()
        lvParts.Items.Clear()
        lvTypes.Items.Clear()
        lvFinishes.Items.Clear()
        lvLocations.Items.Clear()

        ' Each list offers the distinct values found in the rows under the same clause, so its
        ' choices come from the records currently in scope.
        dv = GetDataView("SELECT DISTINCT JobName FROM FabLog " & sWhere & " ORDER BY JobName", DataDB, "", True)
        Dim lngMaxWidth As Integer = 0

        For i As Integer = 0 To dv.Count - 1
            ' Null or empty values are skipped so no blank item appears.
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvOrders.Items.Add(newitem)

            ' Tracks the widest measured text so the single column fits the longest entry; a
            ' 30-pixel margin is added after the loop.
            If lngMaxWidth < GetStringWidth(dv(i)(0), lvOrders.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvOrders.Font)
            End If
        Next
        lvOrders.Columns(0).Width = lngMaxWidth + 30
        lvOrders.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT PartName FROM FabLog " & sWhere & " ORDER BY PartName", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvParts.Items.Add(newitem)

            If lngMaxWidth < GetStringWidth(dv(i)(0), lvParts.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvParts.Font)
            End If
        Next
        lvParts.Columns(0).Width = lngMaxWidth + 30
        lvParts.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT PartFinish FROM FabLog " & sWhere & " ORDER BY PartFinish", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvFinishes.Items.Add(newitem)

            If lngMaxWidth < GetStringWidth(dv(i)(0), lvFinishes.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvFinishes.Font)
            End If
        Next
        lvFinishes.Columns(0).Width = lngMaxWidth + 30
        lvFinishes.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT Type FROM FabLog " & sWhere & " ORDER BY Type", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvTypes.Items.Add(newitem)

            If lngMaxWidth < GetStringWidth(dv(i)(0), lvTypes.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvTypes.Font)
            End If
        Next
        lvTypes.Columns(0).Width = lngMaxWidth + 30
        lvTypes.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT Location FROM FabLog " & sWhere & " ORDER BY Location", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvLocations.Items.Add(newitem)

            If lngMaxWidth < GetStringWidth(dv(i)(0), lvLocations.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvLocations.Font)
            End If
        Next
        lvLocations.Columns(0).Width = lngMaxWidth + 30
        lvLocations.ShowItemToolTips = True

        ' Auto-export choice and raw-only flag come from the shared settings AutoExport and
        ' bRawDataOnly; an empty AutoExport becomes None.
        cboAutoExport.Items.Clear()
        cboAutoExport.Items.Add("None")
        cboAutoExport.Items.Add("On Software Exit")
        cboAutoExport.Items.Add("Every Job")
        If NullCheckStr(AutoExport) = "" Then AutoExport = "None"
        cboAutoExport.Text = AutoExport
        chkRawOnly.Checked = bRawDataOnly

        dtExportTime.Format = DateTimePickerFormat.Custom
        dtExportTime.ShowUpDown = True
        dtExportTime.CustomFormat = "HH:mm"

        ' The time picker is shown only when the stored setting is none of the three listed
        ' choices; it then shows AutoExportTime.
        If AutoExport <> "None" And AutoExport <> "Every Job" And AutoExport <> "On Software Exit" Then
            dtExportTime.Visible = True
            dtExportTime.Text = AutoExportTime
        End If

        txtExportLocation.Text = NullCheckStr(FabLogLocation)
        ' Totals are computed before the timer starts, so the first tick has dvTotals to display.
        GetTotals()
        ' Timer1_Tick is where totals and export status are copied to the controls.
        Timer1.Start()


        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Unchecks every ListView in Panel2 and reloads completed rows with no other condition. Any
    ''' selected date span is left in the combo but is not applied to this reload.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Errors are skipped, so a failure in one step still lets the remaining steps run.
        On Error Resume Next
        For Each c As Control In Panel2.Controls
            If TypeOf c Is ListView Then
                Dim myList As ListView = c
                For i As Integer = 0 To myList.Items.Count - 1
                    myList.Items(i).Checked = False
                Next
            End If
        Next
        sWhere = ""

        chkShowIncomplete.Checked = False
        ' The box was just cleared, so this branch always runs and sWhere is never empty after
        ' Clear.
        If chkShowIncomplete.Checked = False Then
            sWhere = "WHERE IsComplete = 1"
        End If

        dvFabLog = GetDataView("SELECT * FROM FabLog " & NullCheckStr(sWhere), DataDB, "", True)
        BindGrid()
        GetTotals()
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; Nothing becomes an
    ''' empty string. Example: A'B becomes A''B.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return If(sValue, "").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds sWhere from scratch: values within one list are joined with OR, different lists are
    ''' joined with AND, then the date range and the completed-only term are appended. Example with
    ''' orders A and B and part P checked: WHERE (JobName = 'A' OR JobName = 'B') AND PartName =
    ''' 'P', followed by the date and IsComplete terms.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        On Error GoTo ErrHandler
        sWhere = ""
        For i As Integer = 0 To lvOrders.CheckedItems.Count - 1
            ' A single checked value needs no parentheses; with several, the first value opens the
            ' group and the last one closes it.
            If lvOrders.CheckedItems.Count = 1 Then
                sWhere = "WHERE JobName = '" & SqlText(lvOrders.CheckedItems(i).Text) & "'"
            Else
                If i = 0 Then
                    sWhere = "WHERE (JobName = '" & SqlText(lvOrders.CheckedItems(i).Text) & "'"
                Else
                    If i = lvOrders.CheckedItems.Count - 1 Then
                        sWhere &= " OR JobName = '" & SqlText(lvOrders.CheckedItems(i).Text) & "')"
                    Else
                        sWhere &= " OR JobName = '" & SqlText(lvOrders.CheckedItems(i).Text) & "'"
                    End If
                End If
            End If
        Next
        For i As Integer = 0 To lvParts.CheckedItems.Count - 1
            If lvParts.CheckedItems.Count = 1 Then
                ' Whether this list starts the clause with WHERE or extends it with AND depends on
                ' whether an earlier list has already added a condition.
                If NullCheckStr(sWhere) = "" Then
                    sWhere = "WHERE PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "'"
                Else
                    sWhere &= " AND PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "'"
                End If
            Else
                If i = 0 Then
                    If NullCheckStr(sWhere) = "" Then
                        sWhere = "WHERE (PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "'"
                    Else
                        sWhere &= " AND (PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "'"
                    End If
                Else
                    If i = lvParts.CheckedItems.Count - 1 Then
                        sWhere &= " OR PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "')"
                    Else
                        sWhere &= " OR PartName = '" & SqlText(lvParts.CheckedItems(i).Text) & "'"
                    End If
                End If
            End If
        Next
        For i As Integer = 0 To lvFinishes.CheckedItems.Count - 1
            If lvFinishes.CheckedItems.Count = 1 Then
                If NullCheckStr(sWhere) = "" Then
                    sWhere = " WHERE PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "'"
                Else
                    sWhere &= " AND PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "'"
                End If
            Else
                If i = 0 Then
                    If NullCheckStr(sWhere) = "" Then
                        sWhere = " WHERE (PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "'"
                    Else
                        sWhere &= " AND (PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "'"
                    End If
                Else
                    If i = lvFinishes.CheckedItems.Count - 1 Then
                        sWhere &= " OR PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "')"
                    Else
                        sWhere &= " OR PartFinish = '" & SqlText(lvFinishes.CheckedItems(i).Text) & "'"
                    End If
                End If

            End If
        Next
        For i As Integer = 0 To lvTypes.CheckedItems.Count - 1
            If lvTypes.CheckedItems.Count = 1 Then
                If NullCheckStr(sWhere) = "" Then
                    sWhere = "WHERE Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "'"
                Else
                    sWhere &= " AND Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "'"
                End If
            Else
                If i = 0 Then
                    If NullCheckStr(sWhere) = "" Then
                        sWhere = "WHERE (Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "'"
                    Else
                        sWhere &= " AND (Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "'"
                    End If
                Else
                    If i = lvTypes.CheckedItems.Count - 1 Then
                        sWhere &= " OR Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "')"
                    Else
                        sWhere &= " OR Type = '" & SqlText(lvTypes.CheckedItems(i).Text) & "'"
                    End If
                End If
            End If
        Next
        For i As Integer = 0 To lvLocations.CheckedItems.Count - 1
            If lvLocations.CheckedItems.Count = 1 Then
                If NullCheckStr(sWhere) = "" Then
                    sWhere = "WHERE Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "'"
                Else
                    sWhere &= " AND Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "'"
                End If
            Else
                If i = 0 Then
                    If NullCheckStr(sWhere) = "" Then
                        sWhere = "WHERE (Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "'"
                    Else
                        sWhere &= " AND (Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "'"
                    End If

                Else
                    If i = lvLocations.CheckedItems.Count - 1 Then
                        sWhere &= " OR Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "')"
                    Else
                        sWhere &= " OR Location = '" & SqlText(lvLocations.CheckedItems(i).Text) & "'"
                    End If
                End If
            End If
        Next
        ' Any Date leaves StartTime unrestricted; otherwise the same whole-day range as in
        ' LoadScreen is appended.
        If bAnyDate = False Then
            Dim sTo As String = dtToDate.Value.ToString("MM/dd/yyyy 23:59:59")
            Dim sFrom As String = dtFromDate.Value.ToString("MM/dd/yyyy 00:00:00")
            If NullCheckStr(sWhere) = "" Then
                sWhere = "WHERE CAST(StartTime AS DateTime) >= '" & sFrom & "' AND CAST(StartTime AS DateTime) <= '" & sTo & "'"
            Else
                sWhere &= " AND CAST(StartTime AS DateTime) >= '" & sFrom & "' AND CAST(StartTime AS DateTime) <= '" & sTo & "'"
            End If
        End If

        ' Unless Show Incomplete is checked, rows whose IsComplete is not 1 are excluded.
        If chkShowIncomplete.Checked = False Then
            If NullCheckStr(sWhere) = "" Then
                sWhere = "WHERE IsComplete = 1"
            Else
                sWhere &= " AND IsComplete = 1"
            End If
            bShowIncomplete = False
        Else
            bShowIncomplete = True
        End If


        ' With nothing checked, Any Date chosen and Show Incomplete checked, sWhere is empty and
        ' every FabLog row is loaded.
        dvFabLog = GetDataView("SELECT * FROM FabLog " & NullCheckStr(sWhere), DataDB, "", True)
        BindGrid()
        GetTotals()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Recomputes dvTotals from the rows in dvFabLog; the text boxes catch up on the next Timer1
    ''' tick.
    ''' </summary>
    Public Sub GetTotals()
        dvTotals = CreateFabLog(dvFabLog, "", "", False, "")
    End Sub
    ''' <summary>
    ''' Runs on tExportReport, so it reads dvExport and FileName instead of the grid and reports
    ''' progress only through bExporting, which Timer1_Tick displays. The output path is the export
    ''' folder plus FileName with an .xlsx extension.
    ''' </summary>
    Public Sub ExportReport()
        bExporting = True

        CreateFabLog(dvExport, "", FabLogLocation, True, FabLogLocation & "\" & FileName & ".xlsx")

        bExporting = False
    End Sub
    ''' <summary>
    ''' Binds fg1 to dvFabLog, hides ID and moves JobName, PartName and PartFinish to columns 1 to
    ''' 3. It then rebuilds the five lists from sWhere and keeps checked values checked. The checked
    ''' texts are saved first because clearing the lists discards their check state; a saved value
    ''' missing from the new query simply drops out.
    ''' </summary>
    Public Sub BindGrid()
        On Error GoTo ErrHandler


        fg1.DataSource = dvFabLog
        ' These column lookups expect the FabLog query to return ID, JobName, PartName and
        ' PartFinish; any failure jumps to ErrHandler.
        fg1.Cols("ID").Visible = False
        fg1.Cols("JobName").Move(1)
        fg1.Cols("PartName").Move(2)
        fg1.Cols("PartFinish").Move(3)

        Dim SelectedItems As New List(Of String)
        For i As Integer = 0 To lvOrders.Items.Count - 1
            If lvOrders.Items(i).Checked = True Then
                SelectedItems.Add(lvOrders.Items(i).Text)
            End If
        Next

        Dim SelectedPartItems As New List(Of String)
        For i As Integer = 0 To lvParts.Items.Count - 1
            If lvParts.Items(i).Checked = True Then
                SelectedPartItems.Add(lvParts.Items(i).Text)
            End If
        Next

        Dim SelectedTypeItems As New List(Of String)
        For i As Integer = 0 To lvTypes.Items.Count - 1
            If lvTypes.Items(i).Checked = True Then
                SelectedTypeItems.Add(lvTypes.Items(i).Text)
            End If
        Next


        Dim SelectedFinishItems As New List(Of String)
        For i As Integer = 0 To lvFinishes.Items.Count - 1
            If lvFinishes.Items(i).Checked = True Then
                SelectedFinishItems.Add(lvFinishes.Items(i).Text)
            End If
        Next

        Dim SelectedLocationItems As New List(Of String)
        For i As Integer = 0 To lvLocations.Items.Count - 1
            If lvLocations.Items(i).Checked = True Then
                SelectedLocationItems.Add(lvLocations.Items(i).Text)
            End If
        Next

        ' The lists are refilled from the current clause, so after Apply they narrow to values
        ' found in the filtered rows.
        lvOrders.Items.Clear()
        lvParts.Items.Clear()
        lvTypes.Items.Clear()
        lvFinishes.Items.Clear()
        lvLocations.Items.Clear()
        Dim dv As DataView
        dv = GetDataView("SELECT DISTINCT JobName FROM FabLog " & sWhere & " ORDER BY JobName", DataDB, "", True)
        Dim lngMaxWidth As Integer = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvOrders.Items.Add(newitem)
            ' Restores the check mark by matching the item text against the saved selections.
            If SelectedItems.Contains(dv(i)(0)) Then
                lvOrders.Items(lvOrders.Items.Count - 1).Checked = True
            End If

            If lngMaxWidth < GetStringWidth(dv(i)(0), lvOrders.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvOrders.Font)
            End If
        Next
        lvOrders.Columns(0).Width = lngMaxWidth + 30
        lvOrders.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT PartName FROM FabLog " & sWhere & " ORDER BY PartName", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvParts.Items.Add(newitem)
            If SelectedPartItems.Contains(dv(i)(0)) Then
                lvParts.Items(lvParts.Items.Count - 1).Checked = True
            End If
            If lngMaxWidth < GetStringWidth(dv(i)(0), lvParts.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvParts.Font)
            End If
        Next
        lvParts.Columns(0).Width = lngMaxWidth + 30
        lvParts.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT PartFinish FROM FabLog " & sWhere & " ORDER BY PartFinish", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvFinishes.Items.Add(newitem)
            If SelectedFinishItems.Contains(dv(i)(0)) Then
                lvFinishes.Items(lvFinishes.Items.Count - 1).Checked = True
            End If
            If lngMaxWidth < GetStringWidth(dv(i)(0), lvFinishes.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvFinishes.Font)
            End If
        Next
        lvFinishes.Columns(0).Width = lngMaxWidth + 30
        lvFinishes.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT Type FROM FabLog " & sWhere & " ORDER BY Type", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvTypes.Items.Add(newitem)
            If SelectedTypeItems.Contains(dv(i)(0)) Then
                lvTypes.Items(lvTypes.Items.Count - 1).Checked = True
            End If
            If lngMaxWidth < GetStringWidth(dv(i)(0), lvTypes.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvTypes.Font)
            End If
        Next
        lvTypes.Columns(0).Width = lngMaxWidth + 30
        lvTypes.ShowItemToolTips = True

        dv = GetDataView("SELECT DISTINCT Location FROM FabLog " & sWhere & " ORDER BY Location", DataDB, "", True)
        lngMaxWidth = 0
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)(0)) = "" Then Continue For
            Dim newitem As New ListViewItem
            newitem.Text = dv(i)(0)
            newitem.ToolTipText = dv(i)(0)
            lvLocations.Items.Add(newitem)
            If SelectedLocationItems.Contains(dv(i)(0)) Then
                lvLocations.Items(lvLocations.Items.Count - 1).Checked = True
            End If
            If lngMaxWidth < GetStringWidth(dv(i)(0), lvLocations.Font) Then
                lngMaxWidth = GetStringWidth(dv(i)(0), lvLocations.Font)
            End If
        Next
        lvLocations.Columns(0).Width = lngMaxWidth + 30
        lvLocations.ShowItemToolTips = True
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Turns the named span into picker values. Most spans set only the start here, and the end is
    ''' moved to now below.
    ''' </summary>
    Private Sub cboDates_TextChanged(sender As Object, e As EventArgs) Handles cboDates.TextChanged
        Dim dFrom As Date
        Dim dTo As Date

        Dim iCurrentMonth As Integer
        Dim iCurrentYear As Integer
        ' Suppresses the pickers' TextChanged handlers while this method changes them; the flag is
        ' cleared at the end.
        bSettingDates = True
        If cboDates.Text = "This Year" Then
            iCurrentYear = Now.Year
            ' The string is converted implicitly to a Date, giving January 1 of the current year.
            dtFromDate.Value = "1/1/" & iCurrentYear.ToString
            bAnyDate = False
        ElseIf cboDates.Text = "Today" Then
            ' Only the date part matters, because the query formats the start as 00:00:00 of that
            ' day.
            dtFromDate.Value = Now
            bAnyDate = False
        ElseIf cboDates.Text = "Yesterday" Then
            dTo = Date.Today
            dFrom = dTo.AddDays(-1)
            dtFromDate.Value = dFrom
            ' Both ends are set to yesterday, and the whole-day formatting in the query covers it
            ' from 00:00:00 to 23:59:59.
            dtToDate.Value = dFrom
            bAnyDate = False
        ElseIf cboDates.Text = "This Week" Then
            dTo = Date.Today
            ' Days since Monday: DayOfWeek counts Sunday as 0, so Sunday gives 6, Monday 0 and
            ' Wednesday 2, and the start lands on the most recent Monday.
            Dim iDay As Integer = (dTo.DayOfWeek + 6) Mod 7
            dFrom = dTo.AddDays(0 - iDay)
            dtFromDate.Value = dFrom
            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            Dim iDay As Integer = 1
            iCurrentMonth = Now.Month
            iCurrentYear = Now.Year
            dtFromDate.Value = New Date(iCurrentYear, iCurrentMonth, iDay)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Week" Then
            dtFromDate.Value = Now.AddDays(-7)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Month" Then
            dtFromDate.Value = Now.AddMonths(-1)
            bAnyDate = False
        ElseIf cboDates.Text = "Past 6 Months" Then
            dtFromDate.Value = Now.AddMonths(-6)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Year" Then
            dtFromDate.Value = Now.AddYears(-1)
            bAnyDate = False
        ElseIf cboDates.Text = "Any Date" Then
            ' Only the flag changes; the pickers keep their values, but btnApply_Click ignores
            ' them.
            bAnyDate = True
        ElseIf cboDates.Text = "Custom" Then
            ' Custom keeps whatever values the user set in the pickers.
            bAnyDate = False
        End If

        ' Every choice except "Yesterday" and "Custom" moves the end of the range to now.
        If cboDates.Text <> "Yesterday" AndAlso cboDates.Text <> "Custom" Then
            dtToDate.Value = Now
        End If
        bSettingDates = False

    End Sub

    ''' <summary>
    ''' Any manual date change marks the span as Custom; a change made by cboDates_TextChanged
    ''' does not.
    ''' </summary>
    Private Sub dtFromDate_TextChanged(sender As Object, e As EventArgs) Handles dtFromDate.TextChanged
        If bSettingDates Then Exit Sub
        cboDates.Text = "Custom"
    End Sub

    Private Sub dtToDate_TextChanged(sender As Object, e As EventArgs) Handles dtToDate.TextChanged
        If bSettingDates Then Exit Sub
        cboDates.Text = "Custom"
    End Sub

    ''' <summary>
    ''' Saves the export folder, writes the grid as shown (fixed cells included) to a timestamped
    ''' .xlsx file, and, unless raw-only is checked, starts the totals report on a background
    ''' thread. The control is disabled and the wait cursor shown while this runs; Finally restores
    ''' both even on an error.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Me.Enabled = False
        My.Forms.frmMain.Cursor = Cursors.WaitCursor
        Try

            FabLogLocation = NullCheckStr(txtExportLocation.Text)
            Update_defaults()

            ' Waits for any earlier export to finish before FileName and dvExport are replaced,
            ' since that worker still reads them.
            If tExportReport Is Nothing = False Then tExportReport.Join()

            FileName = ""
            ' The current date and time become the file name: '/' becomes '-' and ':' becomes a
            ' look-alike character, because Windows file names cannot contain ':'.
            FileName = Now.ToString
            FileName = FileName.Replace("/", "-")
            FileName = FileName.Replace(":", "꞉")

            ' fg1 shows dvFabLog with any RowFilter from FilterTool applied, so the file holds the
            ' rows as currently visible.
            Call fg1.SaveExcel(FabLogLocation & "\" & FileName & ".xlsx", FileFlags.IncludeFixedCells)

            If chkRawOnly.Checked = False Then
                ' A new Thread is created each time because a thread that has already run cannot
                ' be started again.
                InitializeExportReport()
                tExportReport.Name = "Totals"
                ' A background thread does not keep the process alive when the application exits.
                tExportReport.IsBackground = True
                ' The worker reads its own copy of the visible rows, taken here on the UI thread.
                dvExport = New DataView(dvFabLog.ToTable())
                tExportReport.Start()
            End If

        Finally
            My.Forms.frmMain.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

    End Sub

    Private Sub cboAutoExport_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAutoExport.SelectedValueChanged
        ' The time picker is shown only when the selected text is Daily.
        If cboAutoExport.Text = "Daily" Then
            dtExportTime.Visible = True
        Else
            dtExportTime.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the auto-export choice and the raw-only flag in shared settings and saves them
    ''' through Update_defaults.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        AutoExport = cboAutoExport.Text
        bRawDataOnly = chkRawOnly.Checked
        Update_defaults()
    End Sub
    Private Sub InitializeExportReport()
        If tExportReport IsNot Nothing Then tExportReport = Nothing
        ' Must run before the thread's Name is set and it is started, as btnExport_Click does.
        tExportReport = New Threading.Thread(AddressOf ExportReport)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so values produced by GetTotals and the export worker reach the
    ''' controls here. Until dvTotals exists, the tick returns at once and also leaves the export
    ''' button unchanged.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If dvTotals Is Nothing Then Exit Sub

        If dvTotals.Count > 0 Then
            txtCuts.Text = NullCheckNum(dvTotals(0)("Cuts"), 0)
            txtParts.Text = NullCheckNum(dvTotals(0)("Parts"), 0)
            txtSticks.Text = NullCheckNum(dvTotals(0)("Sticks"), 0)
            txtFabs.Text = NullCheckNum(dvTotals(0)("Fabs"), 0)
            txtDrills.Text = NullCheckNum(dvTotals(0)("Drills"), 0)
            txtCircles.Text = NullCheckNum(dvTotals(0)("Circles"), 0)
            txtRectangles.Text = NullCheckNum(dvTotals(0)("Rectangles"), 0)
            txtSlots.Text = NullCheckNum(dvTotals(0)("Slots"), 0)
            txtCountersinks.Text = NullCheckNum(dvTotals(0)("Countersinks"), 0)
            txtTop.Text = NullCheckNum(dvTotals(0)("Top"), 0)
            txtFront.Text = NullCheckNum(dvTotals(0)("Front"), 0)
            txtBottom.Text = NullCheckNum(dvTotals(0)("Bottom"), 0)
            txtBack.Text = NullCheckNum(dvTotals(0)("Back"), 0)
            ' Total run time is shown only when no location or type is checked, and only if the
            ' value contains ':' as a time would; otherwise the box is blanked.
            If lvLocations.CheckedItems.Count = 0 And lvTypes.CheckedItems.Count = 0 Then
                If NullCheckStr(dvTotals(0)("TotalTime")).Contains(":") Then
                    txtRunTime.Text = NullCheckStr(dvTotals(0)("TotalTime"))
                Else
                    txtRunTime.Text = ""
                End If
            Else
                txtRunTime.Text = ""
            End If
        End If

        ' Mirrors the worker's bExporting flag, so the button is re-enabled on the first tick
        ' after the export ends.
        If bExporting = True Then
            btnExport.Text = "Exporting..."
            btnExport.Enabled = False
        Else
            btnExport.Text = "Export To Excel"
            btnExport.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the hovered item's text as a tooltip on a CheckedListBox; IndexFromPoint returns -1
    ''' when the pointer is not over an item.
    ''' </summary>
    Private Sub lbOrders_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim sTooltipString As String = ""
        Dim itemIndex As Integer = -1
        Dim chkList As CheckedListBox = CType(sender, CheckedListBox)
        itemIndex = chkList.IndexFromPoint(e.Location)

        If itemIndex >= 0 And itemIndex < chkList.Items.Count Then
            sTooltipString = chkList.Items(itemIndex).ToString
            ToolTip1.SetToolTip(chkList, sTooltipString)
        End If
    End Sub

    ''' <summary>
    ''' The check-all buttons only mark items; the grid changes only when Apply is clicked.
    ''' </summary>
    Private Sub btnCheckAllOrders_Click(sender As Object, e As EventArgs) Handles btnCheckAllOrders.Click
        For i As Integer = 0 To lvOrders.Items.Count - 1
            lvOrders.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllParts_Click(sender As Object, e As EventArgs) Handles btnCheckAllParts.Click
        For i As Integer = 0 To lvParts.Items.Count - 1
            lvParts.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllFinishes_Click(sender As Object, e As EventArgs) Handles btnCheckAllFinishes.Click
        For i As Integer = 0 To lvFinishes.Items.Count - 1
            lvFinishes.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllFabType_Click(sender As Object, e As EventArgs) Handles btnCheckAllFabType.Click
        For i As Integer = 0 To lvTypes.Items.Count - 1
            lvTypes.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllFabLocation_Click(sender As Object, e As EventArgs) Handles btnCheckAllFabLocation.Click
        For i As Integer = 0 To lvLocations.Items.Count - 1
            lvLocations.Items(i).Checked = True
        Next
    End Sub


    ''' <summary>
    ''' Only a folder is chosen; it becomes the export location and is saved at once.
    ''' </summary>
    Private Sub btnExportLocation_Click(sender As Object, e As EventArgs) Handles btnExportLocation.Click
        Dim sfd As New SaveFileDialog
        Dim fbd As New FolderBrowserDialog
        If fbd.ShowDialog() = DialogResult.OK Then
            txtExportLocation.Text = fbd.SelectedPath
            FabLogLocation = NullCheckStr(txtExportLocation.Text)
            Update_defaults()

        End If
        fbd.Dispose()
        sfd.Dispose()
    End Sub


    ''' <summary>
    ''' Checking any type also checks every item whose text is LOAD STICK, ignoring case; unchecking
    ''' does not change it.
    ''' </summary>
    Private Sub lvTypes_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvTypes.ItemChecked
        If e.Item.Checked = True Then
            For i As Integer = 0 To lvTypes.Items.Count - 1
                If lvTypes.Items(i).Text.ToUpper = "LOAD STICK" Then
                    lvTypes.Items(i).Checked = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the rows matched by the last clause built by LoadScreen, Clear
    ''' or Apply, ignoring the text filter; an empty clause deletes every FabLog row. The screen is
    ''' then reset to its defaults.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim sMsg As String = "ARE YOU SURE YOU WOULD LIKE TO DELETE THE CURRENT RECORDS?"
        If OptYesNo(sMsg, False, 0) Then
            ExecuteSQL("DELETE FROM FabLog " & sWhere, DataDB)
            LoadScreen()
        End If
    End Sub

    ''' <summary>
    ''' Before leaving, an export path that was typed but not saved is either saved or reset to
    ''' FabLogLocation.
    ''' </summary>
    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As System.EventArgs) Handles ctlBackButton1.MouseClickCustom
        If txtExportLocation.Text <> FabLogLocation Then
            Dim sMsg As String = "YOU HAVE CHANGED YOUR EXPORT LOCATION, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(sMsg, False, 0) Then
                FabLogLocation = txtExportLocation.Text
                Update_defaults()
            Else
                txtExportLocation.Text = FabLogLocation
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as the back button: an unsaved export path is saved or reset.
    ''' </summary>
    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As System.EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        If txtExportLocation.Text <> FabLogLocation Then
            Dim sMsg As String = "YOU HAVE CHANGED YOUR EXPORT LOCATION, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(sMsg, False, 0) Then
                FabLogLocation = txtExportLocation.Text
                Update_defaults()
            Else
                txtExportLocation.Text = FabLogLocation
            End If
        End If
    End Sub

    Private Sub btnDeleteIncomplete_Click(sender As Object, e As EventArgs) Handles btnDeleteIncomplete.Click
        ' Removes every incomplete row whatever the current filters; the grid keeps its rows until
        ' the next load, Clear or Apply.
        ExecuteSQL("DELETE FROM FabLog WHERE IsComplete = 0", DataDB)
    End Sub


    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the previous filter.
    ''' </summary>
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
    ''' Every edit refilters at once, so no Enter key is needed.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        FilterTool(txtFilter.Text.Trim, False)
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies a client-side RowFilter to dvFabLog that matches the text anywhere in CutlistID
    ''' (converted to string) or in Barcode. It narrows the rows already loaded by sWhere and does
    ''' not query the database. An empty argument falls back to txtFilter, and if that is blank too
    ''' the filter is removed.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo ErrHandler


        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                ' BeginUpdate and EndUpdate suspend grid redraw while the view changes; ErrHandler
                ' also calls EndUpdate so redraw resumes after an error.
                fg1.BeginUpdate()
                dvFabLog.RowFilter = ""
                fg1.Refresh()
                fg1.EndUpdate()
                Exit Sub
            End If
        End If

        fg1.BeginUpdate()
        Dim bTemp As Boolean

        ' Commas are removed, so a typed number with thousands separators still matches, and
        ' single quotes doubled for the RowFilter literal.
        Dim sFilter As String = FilterString.Trim.Replace(",", "").Replace("'", "''")

        ' Both branches build the same LIKE filter. Typing 1,204, for example, matches CutlistID
        ' or Barcode values containing 1204.
        If IsNumeric(FilterString) Then
            sFilter = FilterString.Replace(",", "")
            dvFabLog.RowFilter = "convert(CutlistID, 'System.String') LIKE '%" & sFilter.ToString & "%' OR Barcode LIKE '%" & sFilter.ToString & "%'"
        Else
            dvFabLog.RowFilter = "convert(CutlistID, 'System.String') LIKE '%" & sFilter.ToString & "%' OR Barcode LIKE '%" & sFilter.ToString & "%'"
        End If

        fg1.Refresh()
        fg1.EndUpdate()
        bTemp = False

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        fg1.EndUpdate()
        Exit Sub
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Shows the StickID of the Cutlist row whose PKey equals the selected grid row's CutlistID.
    ''' Under On Error Resume Next, a failure such as having no row selected just shows nothing.
    ''' </summary>
    Private Sub btnStickID_Click(sender As Object, e As EventArgs) Handles btnStickID.Click
        On Error Resume Next
        Dim dv As DataView = GetDataView("SELECT StickID FROM Cutlist WHERE PKey = " & fg1.Item(fg1.Row, "CutlistID"),
                                         DataDB, "", True)
        If Not dv Is Nothing AndAlso dv.Count > 0 Then
            MsgBox(NullCheckStr(dv(0)("StickID")))
        End If
        dv.Dispose()
        dv = Nothing
    End Sub
End Class
