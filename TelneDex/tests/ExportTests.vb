' Exercises the report and time-log exports end to end through the running program. Each test
' seeds FabLog or JobTimeLog rows in the data database, drives the screen's controls with
' TestHost, lets the export write into a fresh temporary folder, and reads the .xlsx back with
' NPOI to check sheet names and contents. The tests share that database, the module settings in
' modFenveTra and the program's current screen. Each reports test enters from the main menu's
' Reports button and leaves through the screen's Back button, and changed module settings are put
' back afterwards.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports TelneDex
Imports TelneDex.modScreens
Imports NPOI.SS.UserModel

''' <summary>The report export: the fab log and its totals written to a workbook that reads back.</summary>
Public Class ExportTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so TestHost.Start runs before every
    ''' test.
    ''' </summary>
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>
    ''' Inserts one finished row (IsComplete 1, finish WHITE) whose EndTime is StartTime plus taken,
    ''' both as text; e.g. start 10:00:00 with taken 20 s gives EndTime 10:00:20.
    ''' </summary>
    Private Shared Sub AddFabLog(type As String, location As String, part As String, job As String, start As Date, taken As TimeSpan)
        Using cmd As New SqlCommand("INSERT INTO FabLog (Type, Location, PartName, PartFinish, JobName, StartTime, EndTime, TimeTaken, IsComplete) " &
                                    "VALUES (@Type, @Location, @PartName, @PartFinish, @JobName, @StartTime, @EndTime, @TimeTaken, 1)", modDbsUtils.DataDB)
            cmd.Parameters.AddWithValue("@Type", type)
            cmd.Parameters.AddWithValue("@Location", location)
            cmd.Parameters.AddWithValue("@PartName", part)
            cmd.Parameters.AddWithValue("@PartFinish", "WHITE")
            cmd.Parameters.AddWithValue("@JobName", job)
            cmd.Parameters.AddWithValue("@StartTime", start.ToString("MM/dd/yyyy HH:mm:ss"))
            cmd.Parameters.AddWithValue("@EndTime", (start + taken).ToString("MM/dd/yyyy HH:mm:ss"))
            cmd.Parameters.AddWithValue("@TimeTaken", taken)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Flattens a sheet to text, one line per existing row and each present cell followed by "|",
    ''' so tests can search it or count the lines that mention a job.
    ''' </summary>
    Private Shared Function SheetText(sheet As ISheet) As String
        Dim sb As New Text.StringBuilder
        For r As Integer = sheet.FirstRowNum To sheet.LastRowNum
            Dim row As IRow = sheet.GetRow(r)
            If row Is Nothing Then Continue For
            For Each c As ICell In row.Cells
                sb.Append(c.ToString()).Append("|")
            Next
            sb.AppendLine()
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' REPORTS, Export To Excel with the totals into a new folder: the one workbook written there, read
    ''' back once the totals thread is done; Back then leaves the screen.
    ''' </summary>
    Private Shared Function ExportWithTotals() As IWorkbook
        ' A GUID in the folder name keeps files from other runs out, which Assert.Single relies
        ' on.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "telnedex-export-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnReports)
            Assert.Equal(ShowScreenTypes.Reports, CurScreen)
            Dim scr As ctlReportsNew = TestHost.Current()
            scr.txtExportLocation.Text = dir
            ' Unchecked so the export adds the summary sheets and starts the totals thread.
            scr.chkRawOnly.Checked = False
            TestHost.Click(scr.btnExport)
            ' The totals are added to the same workbook by a background thread.
            Dim t As Threading.Thread = GetType(ctlReportsNew).GetField("tExportReport", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(scr)
            Assert.NotNull(t)
            ' The form keeps processing messages meanwhile, as the program does, for what the thread
            ' hands to it.
            Dim until As Date = Now.AddSeconds(60)
            While t.IsAlive AndAlso Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.False(t.IsAlive, "the totals export did not finish")

            Dim files As String() = Directory.GetFiles(dir, "*.xlsx")
            Assert.Single(files)
            ' Looks up the Back button by control name anywhere under the current screen and takes
            ' the first match.
            TestHost.Click(TestHost.Current().Controls.Find("ctlBackButton1", True).OfType(Of ctlBackButton).First().btnBack)
            ' The file is read fully into memory so the workbook holds no handle on it when the
            ' Finally block deletes the folder.
            Return WorkbookFactory.Create(New MemoryStream(File.ReadAllBytes(files(0))))
        Finally
            ' Runs even when an assertion fails, removing the folder and the workbook in it.
            Directory.Delete(dir, True)
        End Try
    End Function

    <Fact>
    Public Sub ReportsExportWritesTheFabLogAndItsTotalsToOneWorkbook()
        ' The job name is the prefix plus the first 8 hex digits of a GUID, uppercased, so its
        ' rows can be picked out of the exported text.
        Dim job As String = "EXPORT " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper
        Dim t0 As Date = Now.AddMinutes(-30)
        ' The totals are of the whole log: only this job's rows are in it.
        modDbsUtils.ExecuteSQL("DELETE FROM FabLog", modDbsUtils.DataDB)
        ' Four rows for one job, one stick load then three operations; the raw sheet must show all
        ' four.
        AddFabLog("LOAD STICK", "STOCK", "EXT-100", job, t0, TimeSpan.FromSeconds(20))
        AddFabLog("CUT", "LEAD", "EXT-100", job, t0.AddMinutes(1), TimeSpan.FromSeconds(5))
        AddFabLog("DRILL", "TOP", "EXT-100", job, t0.AddMinutes(2), TimeSpan.FromSeconds(7))
        AddFabLog("CUT", "TRAIL", "EXT-100", job, t0.AddMinutes(3), TimeSpan.FromSeconds(5))

        Dim wb As IWorkbook = ExportWithTotals()
        ' The sheet order is checked exactly, not just the set of names.
        Assert.Equal({"Summary", "Job Summary", "Part Summary", "Raw Data"},
                     Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetName(i)).ToArray())
        ' The raw sheet is the report grid: its header row, then one row per fab log row.
        Dim raw As String = SheetText(wb.GetSheet("Raw Data"))
        Assert.Contains("JobName", raw, StringComparison.OrdinalIgnoreCase)
        ' Splitting on either line ending and counting lines with the job gives 4, one per row
        ' inserted above.
        Assert.Equal(4, raw.Split({vbCrLf, vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains(job)))
        Assert.Contains(job, SheetText(wb.GetSheet("Job Summary")))
        Assert.Contains("EXT-100", SheetText(wb.GetSheet("Part Summary")))
    End Sub

    <Fact>
    Public Sub ReportsExportOfCutsWithNoStickLoadedStillWritesTheSummarySheets()
        Dim job As String = "NOSTICK " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper
        ' Only cuts: no stick load is in the log, so there is no stick count.
        modDbsUtils.ExecuteSQL("DELETE FROM FabLog", modDbsUtils.DataDB)
        ' Two cuts and no LOAD STICK row: the summary sheets must still come out with all four
        ' names.
        AddFabLog("CUT", "LEAD", "EXT-600", job, Now.AddMinutes(-10), TimeSpan.FromSeconds(5))
        AddFabLog("CUT", "TRAIL", "EXT-600", job, Now.AddMinutes(-9), TimeSpan.FromSeconds(5))

        Dim wb As IWorkbook = ExportWithTotals()
        Assert.Equal({"Summary", "Job Summary", "Part Summary", "Raw Data"},
                     Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetName(i)).ToArray())
        Assert.Contains(job, SheetText(wb.GetSheet("Job Summary")))
    End Sub

    <Fact>
    Public Sub ReportsExportWithRawDataOnlyWritesJustTheGrid()
        Dim job As String = "RAW " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper
        ' FabLog is not cleared here, so other rows may be exported too; only the lines holding
        ' this unique job are counted, giving 2.
        AddFabLog("CUT", "LEAD", "EXT-200", job, Now.AddMinutes(-20), TimeSpan.FromSeconds(4))
        AddFabLog("CUT", "TRAIL", "EXT-200", job, Now.AddMinutes(-19), TimeSpan.FromSeconds(4))

        Dim dir As String = Path.Combine(Path.GetTempPath(), "telnedex-export-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnReports)
            Dim scr As ctlReportsNew = TestHost.Current()
            scr.txtExportLocation.Text = dir
            scr.chkRawOnly.Checked = True
            ' With raw data only there is no thread to wait for: the folder is checked as soon as
            ' the click returns.
            TestHost.Click(scr.btnExport)

            Dim files As String() = Directory.GetFiles(dir, "*.xlsx")
            Assert.Single(files)
            ' The stream is closed by the Using block before the Finally block deletes the folder.
            Using fs As New FileStream(files(0), FileMode.Open, FileAccess.Read)
                Dim wb As IWorkbook = WorkbookFactory.Create(fs)
                Assert.Equal(1, wb.NumberOfSheets)
                Dim raw As String = SheetText(wb.GetSheetAt(0))
                Assert.Equal(2, raw.Split({vbCrLf, vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains(job)))
            End Using
            ' Cleared again before leaving the screen.
            scr.chkRawOnly.Checked = False
            TestHost.Click(TestHost.Current().Controls.Find("ctlBackButton1", True).OfType(Of ctlBackButton).First().btnBack)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ReportsKeepTheEndDatePickedInTheCalendarAndLeaveOutLaterFabs()
        Dim job As String = "SPAN " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper
        ' One row 10 days old and one now; with the span ending 5 days ago only the older row
        ' stays, so the count is 1.
        AddFabLog("CUT", "LEAD", "EXT-300", job, Now.AddDays(-10), TimeSpan.FromSeconds(4))
        AddFabLog("CUT", "TRAIL", "EXT-300", job, Now, TimeSpan.FromSeconds(4))
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnReports)
        Dim scr As ctlReportsNew = TestHost.Current()
        ' A preset is chosen first, then the end date is set, then Custom: the assertion checks
        ' that switching to Custom keeps the picked day instead of resetting it.
        scr.cboDates.Text = "Past Month"
        ' An end date picked in the calendar, and the span Custom: the span ends on the picked day.
        scr.dtToDate.Value = Today.AddDays(-5)
        scr.cboDates.Text = "Custom"
        Assert.Equal(Today.AddDays(-5), scr.dtToDate.Value.Date)
        TestHost.Click(scr.btnApply)
        ' The screen's private filtered view is read by reflection to see which rows Apply left
        ' visible.
        Dim shown As DataView = GetType(ctlReportsNew).GetField("dvFabLog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(scr)
        Assert.Equal(1, shown.Cast(Of DataRowView).Count(Function(r) r("JobName").ToString = job))
        TestHost.Click(TestHost.Current().Controls.Find("ctlBackButton1", True).OfType(Of ctlBackButton).First().btnBack)
    End Sub

    <Fact>
    Public Sub ReportsOfThisMonthPickedAfterAnyDateLeaveOutOlderFabs()
        Dim job As String = "MONTH " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper
        ' 40 days back always falls before the first of the current month, and Now falls within
        ' it, so "This Month" must keep exactly one of the two rows.
        AddFabLog("CUT", "LEAD", "EXT-400", job, Now.AddDays(-40), TimeSpan.FromSeconds(4))
        AddFabLog("CUT", "TRAIL", "EXT-400", job, Now, TimeSpan.FromSeconds(4))
        TestHost.Click(TestHost.MainForm().ctlMainMenu1.btnReports)
        Dim scr As ctlReportsNew = TestHost.Current()
        ' "Any Date" is picked first so the test checks that the later pick of "This Month"
        ' replaces its unbounded span.
        scr.cboDates.Text = "Any Date"
        scr.cboDates.Text = "This Month"
        TestHost.Click(scr.btnApply)
        Dim shown As DataView = GetType(ctlReportsNew).GetField("dvFabLog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(scr)
        Assert.Equal(1, shown.Cast(Of DataRowView).Count(Function(r) r("JobName").ToString = job))
        TestHost.Click(TestHost.Current().Controls.Find("ctlBackButton1", True).OfType(Of ctlBackButton).First().btnBack)
    End Sub

    <Fact>
    Public Sub TimeLogExportTakesTheUpTimeFromTheEarliestStartToTheLatestEnd()
        ' One part timed on 30 December and again on 2 January: up from 08:00 on the first day to 10:00 on the last.
        modDbsUtils.ExecuteSQL("DELETE FROM JobTimeLog", modDbsUtils.DataDB)
        ' The rows last 3600 s and 7200 s, 3 hours together, but from 08:00 on 30 December to
        ' 10:00 on 2 January is 3 days plus 2 hours, 74 hours; the expected text shows that span
        ' is measured across the year boundary, not the sum.
        TestHost.Sql("INSERT INTO JobTimeLog (OrderID, OrderName, PartName, Finish, StartTime, EndTime, TimeTaken, Quantity, SecondsTaken) VALUES (1, 'TL1', 'EXT-500', 'WHITE', @p0, @p1, '3600', 1, 3600)", #12/30/2023 8:00:00 AM#, #12/30/2023 9:00:00 AM#)
        TestHost.Sql("INSERT INTO JobTimeLog (OrderID, OrderName, PartName, Finish, StartTime, EndTime, TimeTaken, Quantity, SecondsTaken) VALUES (1, 'TL1', 'EXT-500', 'WHITE', @p0, @p1, '7200', 1, 7200)", #1/2/2024 8:00:00 AM#, #1/2/2024 10:00:00 AM#)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "telnedex-timelog-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' The module settings are saved here and restored in the Finally block, as other code
        ' reads them.
        Dim wasTimeLog As Boolean = modFenveTra.bTimeLog, wasLocation As String = modFenveTra.FabLogLocation
        Dim f As New frmTimeLog
        Try
            modFenveTra.bTimeLog = True
            ' Points the time-log export at the temporary folder, where the single .xlsx is then
            ' looked for.
            modFenveTra.FabLogLocation = dir
            f.Show()
            ' Lets the shown form finish loading before its Export button is clicked.
            Application.DoEvents()
            TestHost.Click(f.btnExport)
            Dim files As String() = Directory.GetFiles(dir, "*.xlsx")
            Assert.Single(files)
            Using fs As New FileStream(files(0), FileMode.Open, FileAccess.Read)
                Dim wb As IWorkbook = WorkbookFactory.Create(fs)
                Dim totals As String = SheetText(wb.GetSheetAt(0))
                ' The sheet text is passed as the failure message, so a mismatch shows what was
                ' written.
                Assert.True(totals.Contains("Up Time: 74 HOURS, 0 MINUTES and 0 SECONDS"), totals)
            End Using
        Finally
            ' The form is closed and the settings restored before the folder is deleted.
            f.Close()
            modFenveTra.bTimeLog = wasTimeLog
            modFenveTra.FabLogLocation = wasLocation
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
