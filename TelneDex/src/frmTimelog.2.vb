' Date-range presets in a combo box fill the from and to date pickers, and any later edit to a
' picker switches the combo to "Custom". A flag lets the picker handlers tell the combo's own
' writes apart from user edits. The constructor wires the Load, Apply and Export handlers. Clear
' removes the time-log row filter and recomputes the totals view.
Imports System.Data.Common
Public Class frmTimeLog

    ''' <summary>
    ''' Only "Any Date" sets this true and every other listed preset clears it, while an unlisted
    ''' combo text leaves it unchanged.
    ''' </summary>
    Dim bAnyDate As Boolean

    Dim dvTimeLog As DataView
    Dim dvTotals As DataView

    Dim sWhere As String = ""
    ''' <summary>
    ''' True only while cboDates_TextChanged runs, so the picker handlers skip forcing "Custom"
    ''' during preset writes.
    ''' </summary>
    Dim bDatecboChanged As Boolean = False

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmTimeLog_Load
        AddHandler btnApply.Click, AddressOf btnApply_Click
        AddHandler btnExport.Click, AddressOf btnExport_Click
    End Sub

    Private Sub cboDates_TextChanged(sender As Object, e As EventArgs) Handles cboDates.TextChanged
        bDatecboChanged = True
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        If cboDates.Text = "This Year" Then
            iYear = Now.Year
            dtFromDate.Text = "1/1/" & iYear.ToString
            bAnyDate = False
        ElseIf cboDates.Text = "Today" Then
            dtFromDate.Text = Now
            bAnyDate = False
        ElseIf cboDates.Text = "Yesterday" Then
            Dim dt As Date
            dt = Date.Today
            Dim dtYesterday As Date = dt.AddDays(-1)
            dtFromDate.Text = dtYesterday

            dtToDate.Text = dtYesterday
            bAnyDate = False
        ElseIf cboDates.Text = "This Week" Then
            Dim dt As Date
            Dim iDayOW As Integer
            dt = Date.Today
            ' DayOfWeek counts Sunday as 0, so this shift makes Monday 0 and Sunday 6; Wednesday
            ' (3) gives 2, putting dtMonday two days back.
            iDayOW = (dt.DayOfWeek + 6) Mod 7
            Dim dtMonday As Date = dt.AddDays(-iDayOW)
            dtFromDate.Text = dtMonday

            bAnyDate = False
        ElseIf cboDates.Text = "This Month" Then
            iDay = 1
            iMonth = Now.Month
            iYear = Now.Year
            dtFromDate.Text = New Date(iYear, iMonth, iDay)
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
        ' Every choice except Yesterday and Custom ends the range now. Yesterday sets both ends to the same
        ' day.
        If cboDates.Text <> "Yesterday" AndAlso cboDates.Text <> "Custom" Then
            dtToDate.Text = Now
        End If
        bDatecboChanged = False


    End Sub

    Private Sub dtFromDate_TextChanged(sender As Object, e As EventArgs) Handles dtFromDate.TextChanged
        If bDatecboChanged = False Then
            ' This re-enters cboDates_TextChanged with "Custom", which only clears bAnyDate and
            ' leaves both pickers as the user set them.
            cboDates.Text = "Custom"
        End If
    End Sub

    Private Sub dtToDate_TextChanged(sender As Object, e As EventArgs) Handles dtToDate.TextChanged
        If bDatecboChanged = False Then
            cboDates.Text = "Custom"
        End If
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' An empty filter shows every row, so the totals are rebuilt from the whole log; dvTimeLog
        ' must already be assigned.
        dvTimeLog.RowFilter = ""
        dvTotals = GetTimeLogTotals(dvTimeLog)
    End Sub
End Class
