' Runs the fabrication-log report screen: a span chosen in cboDates fills the from and to pickers,
' the user narrows rows with checked lists and a text filter, a timer copies the first row of
' dvTotals into the count boxes, and records can be deleted or exported. Export saves the grid to
' an .xlsx file at once, then, unless raw data only is checked, starts a worker thread that calls
' CreateFabLog on a snapshot of the rows. The worker and the UI thread share FileName, dvExport
' and bExporting, and Timer1_Tick reads bExporting to relabel the export button. bSettingDates
' keeps cboDates and the pickers from resetting each other.
Imports System.Threading
Imports C1.Win.C1FlexGrid

Public Class ctlReportsNew
    Dim dvFabLog As DataView
    Dim dvTotals As DataView
    Dim dvExport As DataView
    ''' <summary>
    ''' Starts true, cleared by every span choice except Any Date.
    ''' </summary>
    Dim bAnyDate As Boolean = True
    Dim tExportReport As Thread
    ''' <summary>
    ''' Set and cleared on the export worker thread and only read on the UI thread by Timer1_Tick.
    ''' </summary>
    Dim bExporting As Boolean
    Dim FileName As String
    ''' <summary>
    ''' Appended verbatim after DELETE FROM FabLog in btnDelete_Click, so it must be empty or begin
    ''' with a WHERE clause.
    ''' </summary>
    Dim sWhere As String = ""
    Dim bShowIncomplete As Boolean
    ''' <summary>
    ''' True only while cboDates_TextChanged writes the pickers, so their TextChanged handlers do
    ''' not switch the span to Custom.
    ''' </summary>
    Dim bSettingDates As Boolean

    Public Sub New()
        InitializeComponent()
        AddHandler btnApply.Click, AddressOf btnApply_Click
        AddHandler btnClear.Click, AddressOf btnClear_Click
        AddHandler btnStickID.Click, AddressOf btnStickID_Click
    End Sub

    ''' <summary>
    ''' Publishes this instance in CurctlReports before LoadScreen runs.
    ''' </summary>
    Private Sub frmFabLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CurctlReports = Me
        LoadScreen()
    End Sub

    ''' <summary>
    ''' Timer1_Tick shows only row 0 of the view kept here, and it shows nothing until this has run
    ''' once.
    ''' </summary>
    Sub GetTotals()
        dvTotals = CreateFabLog(dvFabLog, "", "", False, "")
    End Sub

    ''' <summary>
    ''' Runs on tExportReport, not the UI thread. It reads FileName and dvExport, which
    ''' btnExport_Click sets before Start, and passes the same .xlsx path that the grid's SaveExcel
    ''' has just written.
    ''' </summary>
    Sub ExportReport()

        bExporting = True

        CreateFabLog(dvExport, "", FabLogLocation, True, FabLogLocation & "\" & FileName & ".xlsx")

        bExporting = False

    End Sub

    Private Sub cboDates_TextChanged(sender As Object, e As EventArgs) Handles cboDates.TextChanged

        ' Raised before any picker is written, and lowered only at the end of the method, so none
        ' of these writes turns the span into Custom.
        bSettingDates = True
        If cboDates.Text = "This Year" Then
            ' 1/1 reads the same whether the picker parses month first or day first.
            dtFromDate.Text = "1/1/" & Now.Year.ToString
            bAnyDate = False
        ElseIf cboDates.Text = "Today" Then
            ' Now keeps the time of day, so the span starts at this moment, not at midnight.
            dtFromDate.Text = Now
            bAnyDate = False
        ElseIf cboDates.Text = "Yesterday" Then
            Dim yesterday As Date = Date.Today.AddDays(-1)
            dtFromDate.Text = yesterday
            dtToDate.Text = yesterday
            bAnyDate = False
        ElseIf cboDates.Text = "This Week" Then
            Dim today = Date.Today
            ' DayOfWeek counts from Sunday = 0, so this is the number of days since Monday: on
            ' Wednesday (3), (3 + 6) Mod 7 = 2, and on Sunday (0) it gives 6, going back to the
            ' Monday before.
            Dim Diff As Integer = (today.DayOfWeek + 6) Mod 7
            Dim Monday = today.AddDays(-Diff)
            dtFromDate.Text = Monday
            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            Dim day As Integer = 1
            Dim month As Integer = Now.Month
            Dim myyear As Integer = Now.Year

            dtFromDate.Text = New Date(myyear, month, day)
            bAnyDate = False
        ElseIf cboDates.Text = "Past Week" Then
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
            ' The pickers keep their values, and only the flag changes.
            bAnyDate = True
        ElseIf cboDates.Text = "Custom" Then
            bAnyDate = False
        End If

        ' Every choice except Yesterday and Custom moves the end date to now. Yesterday pins both
        ' ends to the same day.
        If cboDates.Text <> "Yesterday" AndAlso cboDates.Text <> "Custom" Then
            dtToDate.Text = Now
        End If
        bSettingDates = False

    End Sub

    Private Sub dtFromDate_TextChanged(sender As Object, e As EventArgs) Handles dtFromDate.TextChanged
        ' Any change to this picker sets the span to Custom, except a change made by
        ' cboDates_TextChanged.
        If bSettingDates Then Exit Sub
        cboDates.Text = "Custom"
    End Sub

    ''' <summary>
    ''' Works the same way as dtFromDate_TextChanged.
    ''' </summary>
    Private Sub dtToDate_TextChanged(sender As Object, e As EventArgs) Handles dtToDate.TextChanged
        If bSettingDates Then Exit Sub
        cboDates.Text = "Custom"
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        ' The Finally block restores the cursor and re-enables the control even when SaveExcel
        ' throws. A worker started here can still be running after that.
        Enabled = False
        frmMain.Cursor = Cursors.WaitCursor
        Try

            FabLogLocation = NullCheckStr(txtExportLocation.Text)
            Update_defaults()

            If Not tExportReport Is Nothing Then
                ' Blocks the UI thread until the previous worker ends, so FileName and dvExport
                ' are not overwritten while that worker still reads them.
                tExportReport.Join()
            End If

            FileName = ""
            FileName = Now.ToString

            ' Windows file names cannot hold / or :, so slashes become dashes and colons become a
            ' look-alike colon character.
            FileName = FileName.Replace("/", "-")
            FileName = FileName.Replace(":", "꞉")

            fg1.SaveExcel(FabLogLocation & "\" & FileName & ".xlsx", FileFlags.IncludeFixedCells)
            If Not chkRawOnly.Checked Then
                InitializeExportReport()
                tExportReport.Name = "Totals"
                tExportReport.IsBackground = True
                ' The worker reads its own copy of the visible rows, taken here on the UI thread.
                dvExport = New DataView(dvFabLog.ToTable())
                tExportReport.Start()
            End If

        Finally
            frmMain.Cursor = Cursors.Default
            Enabled = True
        End Try

    End Sub

    Private Sub cboAutoExport_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAutoExport.SelectedValueChanged
        ' The time picker is shown only for the Daily choice.
        If cboAutoExport.Text = "Daily" Then
            dtExportTime.Visible = True
        Else : dtExportTime.Visible = False
        End If
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Copies the screen's choices into the shared settings before Update_defaults is called.
        AutoExport = cboAutoExport.Text

        bRawDataOnly = chkRawOnly.Checked

        Update_defaults()
    End Sub

    ''' <summary>
    ''' A .NET Thread cannot be started twice, so every export builds a new one around ExportReport.
    ''' </summary>
    Private Sub InitializeExportReport()
        If Not tExportReport Is Nothing Then
            tExportReport = Nothing
        End If
        tExportReport = New Thread(AddressOf ExportReport)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Returning here also skips the export-button update below until totals exist.
        If dvTotals Is Nothing Then Exit Sub
        If dvTotals.Count > 0 Then
            txtCuts.Text = NullCheckNum(dvTotals(0).Item("Cuts"), 0)
            txtParts.Text = NullCheckNum(dvTotals(0).Item("Parts"), 0)
            txtSticks.Text = NullCheckNum(dvTotals(0).Item("Sticks"), 0)
            txtFabs.Text = NullCheckNum(dvTotals(0).Item("Fabs"), 0)

            txtDrills.Text = NullCheckNum(dvTotals(0).Item("Drills"), 0)
            txtCircles.Text = NullCheckNum(dvTotals(0).Item("Circles"), 0)
            txtRectangles.Text = NullCheckNum(dvTotals(0).Item("Rectangles"), 0)
            txtSlots.Text = NullCheckNum(dvTotals(0).Item("Slots"), 0)
            txtCountersinks.Text = NullCheckNum(dvTotals(0).Item("Countersinks"), 0)

            txtTop.Text = NullCheckNum(dvTotals(0).Item("Top"), 0)
            txtFront.Text = NullCheckNum(dvTotals(0).Item("Front"), 0)
            txtBottom.Text = NullCheckNum(dvTotals(0).Item("Bottom"), 0)
            txtBack.Text = NullCheckNum(dvTotals(0).Item("Back"), 0)

            ' Run time is shown only when no location and no type is checked and the stored value
            ' contains a colon. Otherwise the box is cleared.
            If lvLocations.CheckedItems.Count = 0 And lvTypes.CheckedItems.Count = 0 AndAlso NullCheckStr(dvTotals(0).Item("TotalTime")).Contains(":") Then
                txtRunTime.Text = NullCheckStr(dvTotals(0).Item("TotalTime"))
            Else : txtRunTime.Text = ""
            End If
        End If

        ' The flag comes from the worker thread, so the label can change only on the next tick.
        If bExporting Then
            btnExport.Text = "Exporting..."
            btnExport.Enabled = False
        Else
            btnExport.Text = "Export To Excel"
            btnExport.Enabled = True
        End If

    End Sub

    Private Sub lbOrders_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim positionString As String = ""
        Dim positionIndex = -1

        Dim checkedListBox As CheckedListBox = CType(sender, CheckedListBox)
        ' See if mouse pointer is over an item.
        positionIndex = checkedListBox.IndexFromPoint(e.Location)

        If positionIndex >= 0 And positionIndex < checkedListBox.Items.Count Then
            ' Get the checkbox item's caption and save in a string.
            positionString = checkedListBox.Items(positionIndex).ToString
            ToolTip1.SetToolTip(checkedListBox, positionString)
        End If

    End Sub

    Private Sub btnCheckAllOrders_Click(sender As Object, e As EventArgs) Handles btnCheckAllOrders.Click
        For i = 0 To lvOrders.Items.Count - 1
            lvOrders.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllParts_Click(sender As Object, e As EventArgs) Handles btnCheckAllParts.Click
        For i = 0 To lvParts.Items.Count - 1
            lvParts.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllFinishes_Click(sender As Object, e As EventArgs) Handles btnCheckAllFinishes.Click
        For i = 0 To lvFinishes.Items.Count - 1
            lvFinishes.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Checking each item raises lvTypes_ItemChecked once per item.
    ''' </summary>
    Private Sub btnCheckAllFabType_Click(sender As Object, e As EventArgs) Handles btnCheckAllFabType.Click
        For i = 0 To lvTypes.Items.Count - 1
            lvTypes.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnCheckAllFabLocation_Click(sender As Object, e As EventArgs) Handles btnCheckAllFabLocation.Click
        For i = 0 To lvLocations.Items.Count - 1
            lvLocations.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnExportLocation_Click(sender As Object, e As EventArgs) Handles btnExportLocation.Click
        Dim saveFileDialog1 As New SaveFileDialog
        Dim fbd As New FolderBrowserDialog
        ' Only a confirmed choice replaces the path; Cancel leaves the text box unchanged.
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtExportLocation.Text = fbd.SelectedPath
        End If
        fbd.Dispose()
        saveFileDialog1.Dispose()
    End Sub

    Private Sub lvTypes_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvTypes.ItemChecked
        ' Checking any type also checks LOAD STICK, matched without regard to case. Unchecking an
        ' item changes no other item, so LOAD STICK can still be unchecked on its own.
        If e.Item.Checked Then
            For i = 0 To lvTypes.Items.Count - 1
                If lvTypes.Items(i).Text.ToUpper = "LOAD STICK" Then
                    lvTypes.Items(i).Checked = True
                End If
            Next
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim question As String = "ARE YOU SURE YOU WOULD LIKE TO DELETE THE CURRENT RECORDS?"
        If OptYesNo(question, False) Then
            ' After the delete, LoadScreen reloads the screen from the database.
            ExecuteSQL("DELETE FROM FabLog " & sWhere, DataDB)
            LoadScreen()
        End If
    End Sub

    Private Sub ctlBackButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlBackButton1.MouseClickCustom
        ' When the path differs from the saved one, the user either saves it or sees the text box
        ' revert to the saved FabLogLocation.
        If txtExportLocation.Text <> FabLogLocation Then
            Dim question As String = "YOU HAVE CHANGED YOUR EXPORT LOCATION, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(question, False) Then
                FabLogLocation = txtExportLocation.Text
                Update_defaults()
            Else
                txtExportLocation.Text = FabLogLocation
            End If
        End If
    End Sub

    Private Sub ctlMainMenuButton1_MouseClickCustom(sender As Object, e As EventArgs) Handles ctlMainMenuButton1.MouseClickCustom
        ' Does the same as the back-button handler when the main-menu button is used.
        If txtExportLocation.Text <> FabLogLocation Then
            Dim question As String = "YOU HAVE CHANGED YOUR EXPORT LOCATION, WOULD YOU LIKE TO SAVE?"
            If OptYesNo(question, False) Then
                FabLogLocation = txtExportLocation.Text
                Update_defaults()
            Else
                txtExportLocation.Text = FabLogLocation
            End If
        End If
    End Sub

    Private Sub btnDeleteIncomplete_Click(sender As Object, e As EventArgs) Handles btnDeleteIncomplete.Click
        ' Unlike btnDelete_Click, this ignores sWhere, asks for no confirmation and does not
        ' reload the screen.
        ExecuteSQL("DELETE FROM FabLog WHERE IsComplete = 0", DataDB)
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter and GotFocus both select the text, so the text is selected however the box gets focus.
    ''' </summary>
    Private Sub txtFilter_GotFocus(sender As Object, e As EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        ' Filters again on each keystroke, with the text trimmed.
        FilterTool(txtFilter.Text.Trim, False)
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        ' Enter on a blank filter returns early, and no other key is handled here.
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If
        End If
    End Sub

End Class
