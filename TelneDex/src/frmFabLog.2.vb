''' <summary>
''' Form for viewing and exporting FabLog rows. Choosing a date preset in cboDates fills the From
''' and To pickers, while bSettingDates tells the pickers' change handlers that the change came from
''' code, so that only a user edit switches the combo to Custom. Clear unchecks every CheckedListBox
''' placed directly on the form and reloads all FabLog rows into dvFabLog, which Export then hands
''' to CreateFabLog. The auto-export choice shows the time picker only for Daily.
''' </summary>
Public Class frmFabLog
    Dim dvFabLog As DataView
    ''' <summary>
    ''' True only after Any Date is chosen. Every other listed preset sets it False, and text
    ''' matching no preset leaves it unchanged.
    ''' </summary>
    Dim bAnyDate As Boolean = True
    ''' <summary>
    ''' Raised only while cboDates_TextChanged writes the pickers.
    ''' </summary>
    Dim bSettingDates As Boolean = False

    Public Sub New()
        InitializeComponent()
        AddHandler btnApply.Click, AddressOf btnApply_Click
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Dim boxes As CheckedListBox
        For Each ctl As Control In Me.Controls
            boxes = TryCast(ctl, CheckedListBox)
            If boxes Is Nothing Then Continue For
            ' Yields each index from 0 to Count-1, so an empty list is skipped.
            For Each itm As Integer In Enumerable.Range(0, boxes.Items.Count)
                boxes.SetItemCheckState(itm, CheckState.Unchecked)
            Next
        Next

        ' Reloads every row with no filter, whatever the date controls show.
        dvFabLog = GetDataView("SELECT * FROM FabLog", DataDB, "", True)
        BindGrid()


    End Sub

    Private Sub cboDates_TextChanged(sender As Object, e As EventArgs) Handles cboDates.TextChanged
        Dim FirstOfMonth As Integer = 1
        Dim CurrentMonth As Integer
        Dim CurrentYear As Integer

        ' Set before any picker is written. Without it, each write would run a picker handler that
        ' sets the combo to Custom, and that would fire this handler again with the wrong preset.
        bSettingDates = True
        If cboDates.Text = "This Year" Then
            CurrentYear = Now.Year
            dtFromDate.Text = "1/1/" & CurrentYear.ToString
            bAnyDate = False
        ElseIf cboDates.Text = "Today" Then
            dtFromDate.Text = Now
            bAnyDate = False
        ElseIf cboDates.Text = "Yesterday" Then
            Dim DayPrev As Date = Date.Today.AddDays(-1)
            dtFromDate.Text = DayPrev
            dtToDate.Text = DayPrev
            bAnyDate = False
        ElseIf cboDates.Text = "This Week" Then
            Dim FirstOfWeek As Date
            Dim CurrentDayOfWeek As Integer
            FirstOfWeek = Date.Today
            ' Counts days back to Monday. For a Wednesday (3) the offset is 2, so the range starts
            ' on Monday. For a Sunday, 0-1 becomes 6, giving the previous Monday.
            CurrentDayOfWeek = FirstOfWeek.DayOfWeek - 1
            If CurrentDayOfWeek < 0 Then CurrentDayOfWeek = 6
            FirstOfWeek = FirstOfWeek.AddDays(-CurrentDayOfWeek)
            dtFromDate.Text = FirstOfWeek
            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            CurrentMonth = Now.Month
            CurrentYear = Now.Year
            dtFromDate.Text = New Date(CurrentYear, CurrentMonth, FirstOfMonth)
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
            bAnyDate = True
        ElseIf cboDates.Text = "Custom" Then
            bAnyDate = False
        End If
        ' Every preset except Yesterday and Custom ends the span now; Yesterday keeps both ends on
        ' the previous day.
        If cboDates.Text <> "Yesterday" AndAlso cboDates.Text <> "Custom" Then
            dtToDate.Text = Now
        End If
        bSettingDates = False
    End Sub

    Private Sub dtFromDate_TextChanged(sender As Object, e As EventArgs) Handles dtFromDate.TextChanged
        ' The Custom branch writes no picker, so this assignment re-enters cboDates_TextChanged
        ' just once.
        If Not bSettingDates Then cboDates.Text = "Custom"
    End Sub

    Private Sub dtToDate_TextChanged(sender As Object, e As EventArgs) Handles dtToDate.TextChanged
        If Not bSettingDates Then cboDates.Text = "Custom"
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        CreateFabLog(dvFabLog, "", "", True, "")
    End Sub

    Private Sub cboAutoExport_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAutoExport.SelectedValueChanged
        If cboAutoExport.Text = "Daily" Then
            dtExportTime.Visible = True
        Else
            dtExportTime.Visible = False
        End If
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        PID_TPS.Update_defaults()
    End Sub
End Class
