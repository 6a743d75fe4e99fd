' Turns rows read through GetDataView from DataDB into .xlsx workbooks with the C1Excel library,
' saving them by default under names built from the current date-time. The time log report and the
' generic DataView export do nothing unless bTimeLog is set. The fabrication log export tallies
' each row by type, stick end and location into one totals row plus one row per job and per part,
' then either returns the totals or writes summary, per-job, per-part and raw-data sheets. Save
' folders come from shared settings such as FabLogLocation, which CreateLogPath fills from a save
' dialog when the folder is missing. A single background thread, kept in tAutoExport, is started
' for scheduled exports when AutoExport asks for one. The export routines show their errors
' through SafelyDisplayError instead of raising them.
Imports C1.C1Excel
Imports System.Threading
Module modExcel
    ''' <summary>
    ''' Holds the auto-export thread once StartAutoExportThread has created it; while it is not
    ''' Nothing, no second thread is started.
    ''' </summary>
    Public tAutoExport As Thread
    ''' <summary>
    ''' Builds a two-sheet time log workbook from the JobTimeLog rows that match sWhere and saves it
    ''' to FabLogLocation. It returns Nothing on every path, so the saved file is its only result.
    ''' sWhere is an SQL condition without the WHERE keyword, or an empty string for all rows. Its
    ''' tokens are also re-read to build the date caption shown on both sheets.
    ''' </summary>
    Public Function GenerateTimeLogReport(sWhere As String)
        ' Any run-time error jumps to errHandler, which either retries the save under a -Copy name
        ' or shows the message; no error reaches the caller.
        On Error GoTo errHandler

        Dim totalRunningTime As Integer = 0
        Dim dv As DataView
        Dim dvTimeLogTotals As DataView
        Dim FileName As String = ""
        Dim book As C1.C1Excel.C1XLBook
        Dim style1 As XLStyle
        Dim rowIndex As Integer
        Dim i As Integer
        Dim sheetA As XLSheet
        Dim sheet1 As XLSheet
        Dim sDate As String
        Dim dateQueried As String
        Dim sSaveLocation As String = ""
        Dim strArray As String()
        Dim s As String
        Dim dt As Date
        Dim dtStartDate As Date
        Dim sDateposted As String
        Dim sTime As String
        Dim sEndTime As String

        'Create the new book
        book = New C1.C1Excel.C1XLBook

        'Set default Values
        sDate = ""
        ' dateQueried starts as " (" and collects caption text token by token in the loop below;
        ' it is closed with ")" after the loop.
        dateQueried = " ("
        sTime = ""
        sEndTime = ""

        ' When time logging is off (bTimeLog False), nothing is queried, built or saved.
        If bTimeLog = False Then
            Return Nothing
        End If

        'Create Excel

        book = New C1XLBook

        ' initialize cell styles
        book.Sheets.Clear()
        ' Two sheets are added after clearing, so index 0 is the totals sheet and index 1 is the
        ' per-cut sheet; every cell write below relies on both existing.
        book.Sheets.Add()
        book.Sheets.Add()
        sheetA = book.Sheets(0)
        sheet1 = book.Sheets(1)

        sheetA.Name = "Totals Over Time Period"
        sheet1.Name = "Cuts Per Job"

        ' One bold style is shared by every heading and caption cell on both sheets.
        style1 = New XLStyle(book)
        style1.Font = New Font("Microsoft Sans Serif", 8.5, FontStyle.Bold)

        'Collect Data
        If sWhere = "" Then
            ' Both branches call GetDataView with DataDB and the same trailing arguments; only the
            ' SQL text differs.
            dv = GetDataView("SELECT * FROM JobTimeLog", DataDB, "", True)
        Else
            ' sWhere is appended verbatim after WHERE, so it must be a complete condition on
            ' JobTimeLog columns.
            dv = GetDataView("SELECT * FROM JobTimeLog WHERE " & sWhere, DataDB, "", True)
        End If
        ' The totals view is derived from the same rows. Its rows must carry Seconds Taken, Part
        ' Name, Finish, Time Taken and Quantity, because the loop that fills the totals sheet
        ' reads those columns.
        dvTimeLogTotals = CALTENIX.GetTimeLogTotals(dv)
        ' Rebuilds a readable caption by splitting the condition on single spaces. Keywords and
        ' the fixed start-of-day and end-of-day time tokens are dropped, comparison operators
        ' become words, and date tokens get a "Date:" label. Example with date tokens D1 and D2:
        ' StartTime >= 'D1 12:00:00 AM' AND StartTime <= 'D2 11:59:59 PM' becomes " (From Date: D1
        ' To Date: D2 )" once quotes are removed.
        For Each s In sWhere.Split(" ")
            If s = "" Then Continue For
            If s = "AND" Then Continue For
            If s = "StartTime" Then Continue For
            If s = "12:00:00" Or s = "11:59:59" Or s = "AM'" Or s = "PM'" Then Continue For
            ' A token already in the caption means the same date was given twice, so the " To "
            ' added for the second bound is cut out. Example: D1 on both sides leaves " (From
            ' Date: 'D1", which ends as " (From Date: D1)".
            If dateQueried.Contains(s) Then
                dateQueried = dateQueried.Remove(dateQueried.IndexOf(" To "), 4)
            Else
                If s = "=" Then
                    dateQueried &= ": "
                ElseIf s = ">=" Then
                    dateQueried &= "From "
                ElseIf s = "<=" Then
                    dateQueried &= "To "
                ElseIf IsDate(s.Replace("'", "")) = True Then
                    dateQueried &= "Date: " & s & " "
                Else
                    ' Any other token, such as a column name or a non-date value, is copied into
                    ' the caption followed by a space.
                    dateQueried &= s & " "
                End If
            End If
        Next
        dateQueried &= ")"
        dateQueried = dateQueried.Replace("'", "")
        ' An empty sWhere splits into one empty element; in that case whatever the loop produced
        ' is replaced with " (All Time)".
        If sWhere.Split(" ").Count = 1 And sWhere.Split(" ")(0) = "" Then dateQueried = " (All Time)"

        ' Sheet coordinates are zero-based (row, column). Rows 0 and 2 hold the title and caption,
        ' row 3 the Up Time, row 4 the running time, row 6 the column headings, and data starts at
        ' row 7. The "Total Time: " text in row 4 is overwritten with the Time Running figure once
        ' the rows are read.
        sheetA(0, 0).Value = "RHINO FABRICATION REPORT"
        sheetA(2, 0).Value = "Totals" & dateQueried
        sheetA(4, 0).Value = "Total Time: "
        sheetA(6, 0).Value = "Part Name"
        sheetA(6, 1).Value = "Material Finish"
        sheetA(6, 2).Value = "Time Taken"
        sheetA(6, 3).Value = "Quantity"

        ' Row 3 is styled here, although its Up Time text is written only after both data loops.
        sheetA(0, 0).Style = style1
        sheetA(2, 0).Style = style1
        sheetA(3, 0).Style = style1
        sheetA(4, 0).Style = style1
        sheetA(6, 0).Style = style1
        sheetA(6, 1).Style = style1
        sheetA(6, 2).Style = style1
        sheetA(6, 3).Style = style1

        ' Each totals row goes to sheet row i + 7, directly under the headings. Seconds Taken is
        ' summed in the same pass to give Time Running. Example: rows of 60, 90 and 30 seconds
        ' give totalRunningTime 180.
        For i = 0 To dvTimeLogTotals.Count - 1
            totalRunningTime += dvTimeLogTotals(i)("Seconds Taken")
            sheetA(i + 7, 0).Value = dvTimeLogTotals(i)("Part Name")
            sheetA(i + 7, 1).Value = dvTimeLogTotals(i)("Finish")
            sheetA(i + 7, 2).Value = dvTimeLogTotals(i)("Time Taken")
            sheetA(i + 7, 3).Value = dvTimeLogTotals(i)("Quantity")
        Next

        ' Column widths are given as pixel counts passed through ConvertPixelsToTwipsX before
        ' assignment; the narrow fourth column holds Quantity.
        sheetA.Columns(0).Width = ConvertPixelsToTwipsX(300)
        sheetA.Columns(1).Width = ConvertPixelsToTwipsX(300)
        sheetA.Columns(2).Width = ConvertPixelsToTwipsX(300)
        sheetA.Columns(3).Width = ConvertPixelsToTwipsX(70)

        ' The per-cut sheet repeats the title and caption, then lists every JobTimeLog row under
        ' the seven headings in row 6.
        sheet1(0, 0).Value = "RHINO FABRICATION REPORT"
        sheet1(2, 0).Value = "Cuts Per Job" & dateQueried
        sheet1(6, 0).Value = "Order Name"
        sheet1(6, 1).Value = "Part Name"
        sheet1(6, 2).Value = "Material Finish"
        sheet1(6, 3).Value = "Start Time"
        sheet1(6, 4).Value = "End Time"
        sheet1(6, 5).Value = "Time Taken"
        sheet1(6, 6).Value = "Quantity"

        sheet1(0, 0).Style = style1
        sheet1(2, 0).Style = style1
        sheet1(3, 0).Style = style1
        sheet1(4, 0).Style = style1
        sheet1(6, 0).Style = style1
        sheet1(6, 1).Style = style1
        sheet1(6, 2).Style = style1
        sheet1(6, 3).Style = style1
        sheet1(6, 4).Style = style1
        sheet1(6, 5).Style = style1
        sheet1(6, 6).Style = style1

        ' Besides writing each input row to sheet row i + 7, the loop tracks the earliest
        ' StartTime and the latest EndTime across all rows for the Up Time figure. Both are kept
        ' as text, and the first row seeds each of them.
        For i = 0 To dv.Count - 1
            sheet1(i + 7, 0).Value = dv(i)("OrderName")
            sheet1(i + 7, 1).Value = dv(i)("PartName")
            sheet1(i + 7, 2).Value = dv(i)("Finish")
            ' Any "#" characters are removed from the StartTime text before it is written to the
            ' sheet and later parsed with CDate.
            sDateposted = dv(i)("StartTime").ToString.Replace("#", "")
            sheet1(i + 7, 3).Value = sDateposted
            ' The earliest start and latest end are compared as dates, not as text.
            If sTime = "" Then
                sTime = sDateposted
            ElseIf CDate(sTime) > CDate(sDateposted) Then
                sTime = sDateposted
            End If
            ' The EndTime text is cleaned the same way and used both for the latest-end check and
            ' for the cell in column 4.
            s = dv(i)("EndTime").ToString.Replace("#", "")
            If sEndTime = "" Then
                sEndTime = s
            ElseIf CDate(sEndTime) < CDate(s) Then
                sEndTime = s
            End If
            sheet1(i + 7, 4).Value = s
            sheet1(i + 7, 5).Value = dv(i)("TimeTaken")
            sheet1(i + 7, 6).Value = dv(i)("Quantity")
        Next

        ' With no rows, sTime is still empty, so the function ends here and no workbook is saved.
        If sTime = "" Then Exit Function
        ' dt gets the earliest start and dtStartDate gets the latest end; both are parsed from the
        ' text kept by the loop.
        dt = Convert.ToDateTime(sTime)
        dtStartDate = Convert.ToDateTime(sEndTime)
        ' Up Time is the span in seconds from the earliest start to the latest end, formatted by
        ' CALTENIX.SecondsToString. Example: a first start of 08:00:00 and a last end of 16:30:00
        ' on the same day give 30600 seconds. It counts wall-clock time, including gaps between
        ' rows, whereas Time Running sums Seconds Taken.
        sheetA(3, 0).Value = "Up Time: " & CALTENIX.SecondsToString(DateDiff(DateInterval.Second, dt, dtStartDate))
        sheet1(3, 0).Value = "Up Time: " & CALTENIX.SecondsToString(DateDiff(DateInterval.Second, dt, dtStartDate))
        ' Overwrites the "Total Time: " text placed in row 4 earlier.
        sheetA(4, 0).Value = "Time Running: " & CALTENIX.SecondsToString(totalRunningTime)
        sheet1(4, 0).Value = "Time Running: " & CALTENIX.SecondsToString(totalRunningTime)

        ' The per-cut column widths are set only on this path, after at least one row has been
        ' written.
        sheet1.Columns(0).Width = ConvertPixelsToTwipsX(300)
        sheet1.Columns(1).Width = ConvertPixelsToTwipsX(200)
        sheet1.Columns(2).Width = ConvertPixelsToTwipsX(300)
        sheet1.Columns(3).Width = ConvertPixelsToTwipsX(150)
        sheet1.Columns(4).Width = ConvertPixelsToTwipsX(150)
        sheet1.Columns(5).Width = ConvertPixelsToTwipsX(300)
        sheet1.Columns(6).Width = ConvertPixelsToTwipsX(70)

' The normal path falls through to this label. The file name is built here from sDate, and
' errHandler reuses the same sDate for its retry name.
SaveFile:
        ' The file name is the current date-time text with "/" replaced by "-" and ":" replaced by
        ' ChrW(&HA789), since Windows file names cannot contain either original character.
        sDate = Now.ToString
        sDate = sDate.Replace("/", "-")
        sDate = sDate.Replace(":", ChrW(&HA789))
        ' If the FabLogLocation folder does not exist, CreateLogPath asks the user for a location
        ' and resets FabLogLocation before the save is attempted.
        If My.Computer.FileSystem.DirectoryExists(FabLogLocation) = True Then
            book.Save(FabLogLocation & "\" & sDate & ".xlsx")
        Else
            CreateLogPath(sDate)
            book.Save(FabLogLocation & "\" & sDate & ".xlsx")
        End If

        Exit Function
errHandler:
        ' A save that fails because the file is open in another process is retried once, with
        ' "-Copy" added to the name; any other error is only shown to the user.
        If Err.Description.Contains("because it is being used by another process") Then
            book.Save(FabLogLocation & "\" & sDate & "-Copy.xlsx")
            Exit Function
        End If
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
        Resume Next
    End Function
    ''' <summary>
    ''' Asks the user for a file location through a save dialog and keeps only the folder part of
    ''' the chosen path in FabLogLocation. The FileName argument only pre-fills the dialog.
    ''' </summary>
    Private Sub CreateLogPath(FileName As String)
        On Error GoTo errHandler
        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog()
        Dim sHold As String
        Dim myArray As String()
        Dim i As Integer

        SaveFileDialog1.FileName = FileName
        ' The dialog is set up for CSV names, but only the folder of the chosen path is kept, so
        ' the extension has no effect on the workbook the caller saves.
        SaveFileDialog1.DefaultExt = ".csv"
        SaveFileDialog1.Filter = "CSV Files (*.CSV)|*.csv"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.Title = "Set Time Log Location:"
        SaveFileDialog1.InitialDirectory = "C:\"
        ' When the dialog is cancelled, FileName keeps the preset value, which holds no backslash.
        ' The loop below then runs zero times and FabLogLocation is left empty.
        SaveFileDialog1.ShowDialog()
        sHold = SaveFileDialog1.FileName
        ' Splitting on "\" and rejoining every element except the last drops the file name.
        ' Example: C:\Logs\x.csv splits into C:, Logs and x.csv, and yields C:\Logs.
        myArray = sHold.Split("\")

        FabLogLocation = ""
        For i = 0 To myArray.Count - 2
            If i = 0 Then
                ' For a network path the first two split elements are empty. Starting from an
                ' empty string lets the later "\" joins rebuild the leading double backslash.
                ' Example: \\srv\share\x.csv gives "\", then "\\srv", then "\\srv\share".
                If sHold.Substring(0, 2) = "\\" Then
                    FabLogLocation = ""
                Else
                    FabLogLocation = myArray(i)
                End If
            Else
                FabLogLocation &= "\" & myArray(i)
            End If
        Next
        ' PID_TPS.Update_defaults is called only after FabLogLocation holds its new value.
        PID_TPS.Update_defaults()
        SaveFileDialog1.Dispose()
        Exit Sub

errHandler:
        ' Errors are shown and the sub returns normally, so the caller continues straight on to
        ' its own save.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Writes a DataView to one sheet of a new workbook and saves it as .xlsx; it does nothing when
    ''' time logging is off. Column names go in row 0 with the rows below them, and each column is
    ''' sized to its widest text. FileName defaults to a cleaned timestamp. SaveLocation is used
    ''' only when that folder exists, otherwise GetAppPath(True) is used.
    ''' </summary>
    Public Sub DataViewToExcel(dv As DataView, Optional FileName As String = "", Optional SaveLocation As String = "")
        On Error GoTo errHandler

        Dim book As C1.C1Excel.C1XLBook
        Dim style1 As XLStyle
        Dim style2 As XLStyle
        Dim strFileName As String = ""
        Dim maxLength As Integer()
        Dim rowIndex As Integer
        Dim i As Integer
        Dim sheetA As XLSheet
        Dim sDate As String = ""
        Dim sDateposted As String = ""

        'Create the new book
        book = New C1.C1Excel.C1XLBook

        'Set default Values
        strFileName = ""
        sDate = ""
        ' maxLength gets one slot per column of the view's table; ReDim takes an upper bound, so
        ' Count - 1 gives exactly Count elements.
        ReDim maxLength(dv.ToTable.Columns.Count - 1)

        If bTimeLog = False Then
            Exit Sub
        End If

        'Create Excel
        book = New C1XLBook

        ' initialize cell styles
        book.Sheets.Clear()
        book.Sheets.Add()
        book.Sheets.Add()
        sheetA = book.Sheets(0)
        ' The sheet takes the table's name, or "Sheet1" when the table has no name.
        If dv.Table.TableName = "" Then
            sheetA.Name = "Sheet1"
        Else
            sheetA.Name = dv.Table.TableName
        End If

        style1 = New XLStyle(book)
        style1.Font = New Font("Arial", 10, FontStyle.Bold)

        style2 = New XLStyle(book)
        style2.Font = New Font("Arial", 10)

        ' Headings are written during the first pass over the rows, so a view with no rows gives a
        ' sheet with no headings, and every width stays 0.
        For rowIndex = 0 To dv.Count - 1
            For i = 0 To dv.ToTable.Columns.Count - 1
                'Creates The First Row of Column Labels
                If rowIndex = 0 Then
                    sheetA(rowIndex, i).Value = dv.ToTable.Columns(i).ColumnName
                    sheetA(rowIndex, i).Style = style1
                    maxLength(i) = GetStringWidth(dv.ToTable.Columns(i).ColumnName, style1.Font)
                End If
                ' Data row r goes to sheet row r + 1, under the headings. A value's measured width
                ' replaces maxLength(i) only when it is larger, so each column ends at its widest
                ' entry.
                sheetA(rowIndex + 1, i).Value = dv(rowIndex)(i)
                If GetStringWidth(NullCheckStr(dv(rowIndex)(i)), style2.Font) > maxLength(i) Then
                    maxLength(i) = GetStringWidth(dv(rowIndex)(i), style2.Font)
                End If
            Next
        Next

        ' Each column is set to the widest text measured for it, converted by
        ' ConvertPixelsToTwipsX.
        For i = 0 To maxLength.Count - 1
            sheetA.Columns(i).Width = ConvertPixelsToTwipsX(maxLength(i))
        Next

        ' With no FileName, the current date-time is cleaned of "/" and ":" so it can serve as a
        ' file name.
        If FileName = "" Then
            sDate = Now.ToString
            sDate = sDate.Replace("/", "-")
            sDate = sDate.Replace(":", ChrW(&HA789))
        Else
            sDate = FileName
        End If
SaveFile:
        ' The workbook goes to SaveLocation when that folder exists, otherwise to the folder
        ' returned by GetAppPath(True).
        If My.Computer.FileSystem.DirectoryExists(SaveLocation) = True Then
            book.Save(SaveLocation & "\" & sDate & ".xlsx")
        Else
            book.Save(GetAppPath(True) & "\" & sDate & ".xlsx")
        End If

        Exit Sub
errHandler:
        ' An "already exists" error appends a space and the current date-time to the name, cleans
        ' it the same way, and jumps back to SaveFile to try again; any other error is shown and
        ' the sub ends.
        If Err.Description.ToUpper.Contains("ALREADY EXISTS") Then
            sDate = sDate & " " & Now.ToString
            sDate = sDate.Replace("/", "-")
            sDate = sDate.Replace(":", ChrW(&HA789))
            GoTo SaveFile
        Else
            SafelyDisplayError(Err.Description, "")
            Exit Sub
        End If
        Resume
    End Sub
    ''' <summary>
    ''' Tallies fabrication log rows into one totals row, one row per job and one row per part, then
    ''' writes Summary, Job Summary, Part Summary and Raw Data sheets. When bExport is False it
    ''' returns the one-row totals view after the counting pass and writes nothing; every other path
    ''' returns Nothing. A non-empty sRawDataLocation loads that workbook, adds the summary sheets
    ''' in front of its sheets, and saves it back in place.
    ''' </summary>
    Public Function CreateFabLog(dv As DataView, Optional FileName As String = "", Optional SaveLocation As String = "", Optional bExport As Boolean = True, Optional sRawDataLocation As String = "") As DataView
        On Error GoTo errHandler

        Dim book As C1.C1Excel.C1XLBook
        Dim style1 As C1.C1Excel.XLStyle
        Dim style2 As C1.C1Excel.XLStyle
        Dim strFileName As String = ""
        Dim sDate As String
        Dim maxLength As Integer()
        Dim rowIndex As Integer
        Dim i As Integer
        Dim sheetA As C1.C1Excel.XLSheet
        Dim dvFabPerPartSummary As DataView
        Dim dvFabPerJobSummary As DataView
        Dim lastFabType As String = ""
        Dim drvFabLogLastJob As DataRowView
        Dim drvFabLogLastPart As DataRowView
        Dim dtPreviousStartTime As Date
        Dim dtPreviousEndTime As Date
        Dim FabTime As TimeSpan
        Dim dtStartTime As Date
        Dim dtEndTime As Date
        Dim drv As DataRowView
        Dim drvTotals As DataRowView
        Dim drvLastPart As DataRowView
        Dim drvLastJob As DataRowView
        Dim drvFabLogDistinctPart As DataRowView
        Dim drvFabLogDistinctJob As DataRowView
        Dim dtLast As DataTable
        Dim dtDistinctParts As DataTable
        Dim dtDistinctJobs As DataTable
        Dim dvJobs As DataView
        Dim dvParts As DataView
        Dim dvTotals As DataView
        Dim iNewRow As Integer
        Dim iNewRowSummary As Integer
        Dim sCurrentValue As String
        Dim bIsOnStock As Boolean
        Dim dvCheck As DataView
        Dim sSQL As String
        Dim iPartIndex As Integer
        Dim iLastPartIndex As Integer
        Dim iJobIndex As Integer
        Dim iLastJobIndex As Integer
        Dim iRow As Integer
        Dim iCol As Integer
        Dim sSheetName As String
        Dim dCount As Double
        Dim dblPartNames As Double
        Dim sheetJobSummary As XLSheet
        Dim sheetPartSummary As XLSheet
        Dim sheetRaw As XLSheet
        Dim sheetSummary As XLSheet
        Dim dictTimeTotals As Dictionary(Of String, TimeSpan)

        book = New C1XLBook
        strFileName = ""
        sDate = ""
        ' maxLength has one slot per input column and is read only when widths are applied to the
        ' raw-data sheet.
        ReDim maxLength(dv.ToTable.Columns.Count - 1)


        'create dictionary for totals
        dictTimeTotals = New Dictionary(Of String, TimeSpan)
        dictTimeTotals.Add("FABS", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("DRILLS", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("CIRCLES", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("RECTANGLES", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("SLOTS", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("COUNTERSINKS", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("TOP", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("FRONT", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("BOTTOM", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("BACK", TimeSpan.Parse("00:00:00"))
        dictTimeTotals.Add("CUTS", TimeSpan.Parse("00:00:00"))

        ' An empty input view ends the function before any sheet or totals are built, returning
        ' Nothing.
        If dv.Count < 1 Then Exit Function

        'create dataview for totals
        dvTotals = CreateDataView("Cuts,Parts,Sticks,Fabs,Drills,Circles,Rectangles,Slots,Countersinks,Top,Front,Bottom,Back,TotalTime,TotalDesc,TotalStock,TotalDrops", "I,I,I,I,I,I,I,I,I,I,I,I,I,S,S,I,I")
        drvTotals = dvTotals.AddNew()


        '*******************************************Create Summary Dataview***********************************************
        dtLast = dv.ToTable(True, "PartName")
        dvParts = CreateDataView("Cuts,Parts,Sticks,Fabs,Drills,Circles,Rectangles,Slots,Countersinks,Top,Front,Bottom,Back,TotalTime,PartName,TotalStock,TotalDrops", "I,I,I,I,I,I,I,I,I,I,I,I,I,S,S,I,I")
        dvParts.Sort = "PartName"

        For iRow = 0 To dtLast.Rows.Count - 1
            drvLastPart = dvParts.AddNew
            drvLastPart("PartName") = dtLast.Rows(iRow)("PartName")
            drvLastPart.EndEdit()
        Next

        ' dvJobs is built the same way, keyed and sorted by JobName, so dvJobs.Find maps each
        ' input row to its job's row.
        dtDistinctJobs = dv.ToTable(True, "JobName")
        dvJobs = CreateDataView("Cuts,Parts,Sticks,Fabs,Drills,Circles,Rectangles,Slots,Countersinks,Top,Front,Bottom,Back,TotalTime,JobName,TotalStock,TotalDrops", "I,I,I,I,I,I,I,I,I,I,I,I,I,S,S,I,I")
        dvJobs.Sort = "JobName"

        For iRow = 0 To dtDistinctJobs.Rows.Count - 1
            drvLastJob = dvJobs.AddNew
            drvLastJob("JobName") = dtDistinctJobs.Rows(iRow)("JobName")
            drvLastJob.EndEdit()
        Next

        ' Without a raw-data file, or when not exporting, a fresh book gets four sheets. Otherwise
        ' the raw-data workbook is loaded and three sheets are inserted in front, so its first
        ' existing sheet moves to index 3 and is renamed "Raw Data".
        If sRawDataLocation = "" Or bExport = False Then
            book = New C1XLBook
            book.Sheets.Clear()
            book.Sheets.Add()
            book.Sheets.Add()
            book.Sheets.Add()
            book.Sheets.Add()
        Else
            book.Load(sRawDataLocation)
            book.Sheets.Insert(0)
            book.Sheets.Insert(0)
            book.Sheets.Insert(0)
        End If

        sheetSummary = book.Sheets(0)
        sheetJobSummary = book.Sheets(1)
        sheetPartSummary = book.Sheets(2)
        sheetRaw = book.Sheets(3)
        sheetSummary.Name = "Summary"
        sheetJobSummary.Name = "Job Summary"
        sheetPartSummary.Name = "Part Summary"
        sheetRaw.Name = "Raw Data"

        style1 = New C1.C1Excel.XLStyle(book)
        style1.Font = New Font("Arial", 10, FontStyle.Bold)

        style2 = New C1.C1Excel.XLStyle(book)
        style2.Font = New Font("Arial", 10)

        ' -1 means no row has been seen yet. From the second row on, iLastPartIndex and
        ' iLastJobIndex hold the previous row's indexes, which the time steps use to credit the
        ' job whose span is closing. iLastJobIndex starts at 0, the default for an Integer local.
        iPartIndex = -1
        iLastPartIndex = -1
        iJobIndex = -1

        For i = 0 To dv.Count - 1

            ' create summary iPartIndex
            If iPartIndex <> -1 Then iLastPartIndex = iPartIndex
            ' Find returns the row's position in the sorted dvParts; the lookup relies on the part
            ' rows created above.
            iPartIndex = dvParts.Find(dv(i)("PartName"))

            If iJobIndex <> -1 Then iLastJobIndex = iJobIndex
            iJobIndex = dvJobs.Find(dv(i)("JobName"))
            ' create summary iRow
            Select Case dv(i)("Type").ToString.ToUpper
                ' TRIM and CUT rows both count as cuts; their TimeTaken adds to the CUTS time only
                ' when it is not DBNull.
                Case "TRIM", "CUT"
                    ' create job summary iRow
                    If bExport = True Then
                        dvParts(iPartIndex)("Cuts") = NullCheckNum(dvParts(iPartIndex)("Cuts"), 0) + 1
                        dvJobs(iJobIndex)("Cuts") = NullCheckNum(dvJobs(iJobIndex)("Cuts"), 0) + 1

                        If IsDBNull(dv(i)("TimeTaken")) = False Then
                            dictTimeTotals("CUTS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        End If

                    End If
                    ' create totals iRow
                    drvTotals("Cuts") = NullCheckNum(drvTotals("Cuts"), 0) + 1
                    ' A STICKEND of "TRAIL" marks the cut that finishes a part. It counts one part
                    ' and closes the part's time span, from dtStartTime to this row's EndTime.
                    ' Example: dtStartTime 10:00:00 and EndTime 10:04:30 add 00:04:30 to that
                    ' part's TotalTime.
                    If dv(i)("STICKEND").ToString.ToUpper = "TRAIL" Then

                        drvTotals("Parts") = NullCheckNum(drvTotals("Parts"), 0) + 1
                        If bExport = True Then
                            dvParts(iPartIndex)("Parts") = NullCheckNum(dvParts(iPartIndex)("Parts"), 0) + 1
                            dvJobs(iJobIndex)("Parts") = NullCheckNum(dvJobs(iJobIndex)("Parts"), 0) + 1
                        End If
                        ' calculate time for part summary
                        If NullCheckStr(dv(i)("EndTime")) <> "" Then
                            dtEndTime = Date.Parse(NullCheckStr(dv(i)("EndTime")))
                            ' TotalTime is stored as text, so an existing value is parsed back
                            ' with TimeSpan.Parse before adding; an empty value means this is the
                            ' part's first span.
                            If NullCheckStr(dvParts(iPartIndex)("TotalTime")) <> "" Then
                                dvParts(iPartIndex)("TotalTime") = (dtEndTime - dtStartTime) + TimeSpan.Parse(dvParts(iPartIndex)("TotalTime"))
                            Else
                                dvParts(iPartIndex)("TotalTime") = dtEndTime - dtStartTime
                            End If
                        End If

                        ' The next row's StartTime starts the next part's span. On the last row
                        ' there is no next row, and dtStartTime is left unchanged.
                        If i < dv.Count - 1 Then
                            If NullCheckStr(dv(i + 1)("StartTime")) <> "" Then
                                If i < dv.Count - 1 Then
                                    dtStartTime = Date.Parse(dv(i + 1)("StartTime"))
                                End If
                            End If
                        End If

                    End If

                ' DRILL, CIRCLE, RECTANGLE, SLOT and CTSK rows each count once under Fabs and once
                ' under their own column. Their TimeTaken adds to both the FABS time and their own
                ' time total.
                Case "DRILL"
                    If bExport = True Then
                        dvParts(iPartIndex)("Fabs") = NullCheckNum(dvParts(iPartIndex)("Fabs"), 0) + 1
                        dvJobs(iJobIndex)("Fabs") = NullCheckNum(dvJobs(iJobIndex)("Fabs"), 0) + 1
                        dvParts(iPartIndex)("Drills") = NullCheckNum(dvParts(iPartIndex)("Drills"), 0) + 1
                        dvJobs(iJobIndex)("Drills") = NullCheckNum(dvJobs(iJobIndex)("Drills"), 0) + 1
                        dictTimeTotals("FABS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        dictTimeTotals("DRILLS") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Fabs") = NullCheckNum(drvTotals("Fabs"), 0) + 1
                    drvTotals("Drills") = NullCheckNum(drvTotals("Drills"), 0) + 1

                Case "CIRCLE"
                    If bExport = True Then
                        dvParts(iPartIndex)("Fabs") = NullCheckNum(dvParts(iPartIndex)("Fabs"), 0) + 1
                        dvJobs(iJobIndex)("Fabs") = NullCheckNum(dvJobs(iJobIndex)("Fabs"), 0) + 1
                        dvParts(iPartIndex)("Circles") = NullCheckNum(dvParts(iPartIndex)("Circles"), 0) + 1
                        dvJobs(iJobIndex)("Circles") = NullCheckNum(dvJobs(iJobIndex)("Circles"), 0) + 1
                        dictTimeTotals("FABS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        dictTimeTotals("CIRCLES") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Fabs") = NullCheckNum(drvTotals("Fabs"), 0) + 1
                    drvTotals("Circles") = NullCheckNum(drvTotals("Circles"), 0) + 1

                Case "RECTANGLE"
                    If bExport = True Then
                        dvParts(iPartIndex)("Fabs") = NullCheckNum(dvParts(iPartIndex)("Fabs"), 0) + 1
                        dvJobs(iJobIndex)("Fabs") = NullCheckNum(dvJobs(iJobIndex)("Fabs"), 0) + 1
                        dvParts(iPartIndex)("Rectangles") = NullCheckNum(dvParts(iPartIndex)("Rectangles"), 0) + 1
                        dvJobs(iJobIndex)("Rectangles") = NullCheckNum(dvJobs(iJobIndex)("Rectangles"), 0) + 1
                        dictTimeTotals("FABS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        dictTimeTotals("RECTANGLES") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Fabs") = NullCheckNum(drvTotals("Fabs"), 0) + 1
                    drvTotals("RECTANGLEs") = NullCheckNum(drvTotals("RECTANGLEs"), 0) + 1

                Case "SLOT"
                    If bExport = True Then
                        dvParts(iPartIndex)("Fabs") = NullCheckNum(dvParts(iPartIndex)("Fabs"), 0) + 1
                        dvJobs(iJobIndex)("Fabs") = NullCheckNum(dvJobs(iJobIndex)("Fabs"), 0) + 1
                        dvParts(iPartIndex)("Slots") = NullCheckNum(dvParts(iPartIndex)("Slots"), 0) + 1
                        dvJobs(iJobIndex)("Slots") = NullCheckNum(dvJobs(iJobIndex)("Slots"), 0) + 1
                        dictTimeTotals("FABS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        dictTimeTotals("SLOTS") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Fabs") = NullCheckNum(drvTotals("Fabs"), 0) + 1
                    drvTotals("Slots") = NullCheckNum(drvTotals("Slots"), 0) + 1

                Case "CTSK"
                    If bExport = True Then
                        dvParts(iPartIndex)("Fabs") = NullCheckNum(dvParts(iPartIndex)("Fabs"), 0) + 1
                        dvJobs(iJobIndex)("Fabs") = NullCheckNum(dvJobs(iJobIndex)("Fabs"), 0) + 1
                        dvParts(iPartIndex)("Countersinks") = NullCheckNum(dvParts(iPartIndex)("Countersinks"), 0) + 1
                        dvJobs(iJobIndex)("Countersinks") = NullCheckNum(dvJobs(iJobIndex)("Countersinks"), 0) + 1
                        dictTimeTotals("FABS") += CType(dv(i)("TimeTaken"), TimeSpan)
                        dictTimeTotals("COUNTERSINKS") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Fabs") = NullCheckNum(drvTotals("Fabs"), 0) + 1
                    drvTotals("Countersinks") = NullCheckNum(drvTotals("Countersinks"), 0) + 1

                ' LOAD STICK rows classify the loaded stick as stock or drop. A Location of
                ' "STOCK" counts as stock directly. A completed load is looked up in the STOCK
                ' table by length, part name, finish and a positive quantity: a match counts as
                ' stock, no match counts as a drop.
                Case "LOAD STICK"
                    If dv(i)("Location").ToString.ToUpper = "STOCK" Then
                        bIsOnStock = True
                        drvTotals("TotalStock") = NullCheckNum(drvTotals("TotalStock"), 0) + 1
                    ElseIf dv(i)("isComplete") = True Then
                        ' The length looked up is the row's Pusher Position minus Backup. Single
                        ' quotes in the part name and finish are doubled so they stay inside the
                        ' SQL string literals.
                        sSQL = "SELECT * FROM STOCK WHERE (LENGTH = " & dv(i)("Pusher Position") - Backup & ") AND " & _
                        "(PARTNAME = '" & NullCheckStr(dv(i)("PartName")).Replace("'", "''") & "') AND " & _
                        "(FINISH = '" & NullCheckStr(dv(i)("PartFinish")).Replace("'", "''") & "') AND " & _
                        "(QTY > 0)"
                        dvCheck = GetDataView(sSQL, DataDB, "", True)
                        If dvCheck.Count > 0 Then
                            bIsOnStock = True
                            drvTotals("TotalStock") = NullCheckNum(drvTotals("TotalStock"), 0) + 1
                        Else
                            bIsOnStock = False
                            drvTotals("TotalDrops") = NullCheckNum(drvTotals("TotalDrops"), 0) + 1
                        End If
                    Else
                        ' An incomplete load not from stock is skipped with Continue For: it adds
                        ' no stick, no time span and no location count. If it is the last row, the
                        ' closing job-time step below does not run either.
                        Continue For
                    End If

                    ' Sticks, stock and drops are counted per part and per job only when
                    ' exporting; drvTotals counts the stick either way.
                    If bExport = True Then
                        dvParts(iPartIndex)("Sticks") = NullCheckNum(dvParts(iPartIndex)("Sticks"), 0) + 1
                        dvJobs(iJobIndex)("Sticks") = NullCheckNum(dvJobs(iJobIndex)("Sticks"), 0) + 1
                        If bIsOnStock = True Then
                            dvParts(iPartIndex)("TotalStock") = NullCheckNum(dvParts(iPartIndex)("TotalStock"), 0) + 1
                            dvJobs(iJobIndex)("TotalStock") = NullCheckNum(dvJobs(iJobIndex)("TotalStock"), 0) + 1
                        Else
                            dvParts(iPartIndex)("TotalDrops") = NullCheckNum(dvParts(iPartIndex)("TotalDrops"), 0) + 1
                            dvJobs(iJobIndex)("TotalDrops") = NullCheckNum(dvJobs(iJobIndex)("TotalDrops"), 0) + 1
                        End If
                    End If
                    drvTotals("Sticks") = NullCheckNum(drvTotals("Sticks"), 0) + 1
                    ' Loading a new stick closes the previous span: the previous row's EndTime
                    ' minus dtPreviousStartTime, which is the previous stick load's start, is
                    ' added to the previous row's job. Example: a stick loaded at 09:00:00 whose
                    ' last row ended at 09:20:00 adds 00:20:00 to that job. The step is skipped
                    ' while i is 0 or 1.
                    If i > 1 Then
                        If NullCheckStr(dv(i - 1)("EndTime")) <> "" Then
                            dtPreviousEndTime = Date.Parse(dv(i - 1)("EndTime"))
                            If NullCheckStr(dvJobs(iLastJobIndex)("TotalTime")) <> "" Then
                                dvJobs(iLastJobIndex)("TotalTime") = dtPreviousEndTime - dtPreviousStartTime + TimeSpan.Parse(dvJobs(iLastJobIndex)("TotalTime"))
                            Else
                                dvJobs(iLastJobIndex)("TotalTime") = dtPreviousEndTime - dtPreviousStartTime
                            End If
                        End If
                    End If
                    ' This load's StartTime opens both the new job span and the new part span.
                    dtPreviousStartTime = Date.Parse(dv(i)("StartTime"))
                    dtStartTime = Date.Parse(dv(i)("StartTime"))
            End Select
            ' Location is compared exactly as stored, without upper-casing. TOP, FRONT, BOTTOM and
            ' BACK each count one fab on that side and add TimeTaken to that side's time total.
            ' Any other value counts nothing here.
            Select Case NullCheckStr(dv(i)("Location"))
                Case "TOP"
                    If bExport = True Then
                        dvParts(iPartIndex)("Top") = NullCheckNum(dvParts(iPartIndex)("Top"), 0) + 1
                        dvJobs(iJobIndex)("Top") = NullCheckNum(dvJobs(iJobIndex)("Top"), 0) + 1
                        dictTimeTotals("TOP") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Top") = NullCheckNum(drvTotals("Top"), 0) + 1
                Case "FRONT"
                    If bExport = True Then
                        dvParts(iPartIndex)("Front") = NullCheckNum(dvParts(iPartIndex)("Front"), 0) + 1
                        dvJobs(iJobIndex)("Front") = NullCheckNum(dvJobs(iJobIndex)("Front"), 0) + 1
                        dictTimeTotals("FRONT") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Front") = NullCheckNum(drvTotals("Front"), 0) + 1
                Case "BOTTOM"
                    If bExport = True Then
                        dvParts(iPartIndex)("Bottom") = NullCheckNum(dvParts(iPartIndex)("Bottom"), 0) + 1
                        dvJobs(iJobIndex)("Bottom") = NullCheckNum(dvJobs(iJobIndex)("Bottom"), 0) + 1
                        dictTimeTotals("BOTTOM") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Bottom") = NullCheckNum(drvTotals("Bottom"), 0) + 1
                Case "BACK"
                    If bExport = True Then
                        dvParts(iPartIndex)("Back") = NullCheckNum(dvParts(iPartIndex)("Back"), 0) + 1
                        dvJobs(iJobIndex)("Back") = NullCheckNum(dvJobs(iJobIndex)("Back"), 0) + 1
                        dictTimeTotals("BACK") += CType(dv(i)("TimeTaken"), TimeSpan)
                    End If
                    drvTotals("Back") = NullCheckNum(drvTotals("Back"), 0) + 1
                Case Else
            End Select
            ' On the last row the open job span is closed. The end is the row's EndTime, or its
            ' StartTime when EndTime is empty, minus dtPreviousStartTime, and the result is
            ' credited to the previous row's job.
            If i = dv.Count - 1 Then
                If NullCheckStr(dv(i)("EndTime")) = "" Then
                    dtEndTime = Date.Parse(dv(i)("StartTime"))
                Else
                    dtEndTime = Date.Parse(dv(i)("EndTime"))
                End If
                If NullCheckStr(dvJobs(iLastJobIndex)("TotalTime")) <> "" Then
                    dvJobs(iLastJobIndex)("TotalTime") = dtEndTime - dtPreviousStartTime + TimeSpan.Parse(dvJobs(iLastJobIndex)("TotalTime"))
                Else
                    dvJobs(iLastJobIndex)("TotalTime") = dtEndTime - dtPreviousStartTime
                End If
            End If
        Next

        ' Total time is the sum of every job's TotalTime in JobName order: the first job's value
        ' is copied and later ones are parsed and added. If the first value is DBNull, the total
        ' stays DBNull, since each addition needs both sides to be non-null.
        For i = 0 To dvJobs.Count - 1
            If i = 0 Then
                dvTotals(0)("TotalTime") = dvJobs(i)("TotalTime")
            Else
                If IsDBNull(dvTotals(0)("TotalTime")) = False And IsDBNull(dvJobs(i)("TotalTime")) = False Then dvTotals(0)("TotalTime") = TimeSpan.Parse(dvTotals(0)("TotalTime")) + TimeSpan.Parse(dvJobs(i)("TotalTime"))
            End If
        Next

        For i = 0 To dvParts.Count - 1
            ' Parts that never got a span are set to 00:00:00; the part sheet later shows error
            ' text instead of averages for them.
            If NullCheckStr(dvParts(i)("TotalTime")) = "" Then dvParts(i)("TotalTime") = "00:00:00"
        Next
        ' With bExport False, only drvTotals and the job times have been filled. The one-row
        ' totals view is returned, and no sheet is written or saved.
        If bExport = False Then
            Return dvTotals
        End If

        ' Summary layout: title in row 0, total time at row 1 column 1, and stock, drops, sticks,
        ' parts and cuts in rows 2 to 6 of column 0. Fab counts are in rows 9 to 15, and side
        ' counts are in columns 3 and 4 of rows 11 to 14.
        sheetSummary(0, 0).Value = "RHINO FABRICATION REPORT"
        sheetSummary(1, 1).Value = "Total Time: " & dvTotals(0)("TotalTime")
        sheetSummary(2, 0).Value = "Total Stock: " & dvTotals(0)("TotalStock")
        sheetSummary(3, 0).Value = "Total Drops: " & dvTotals(0)("TotalDrops")
        sheetSummary(4, 0).Value = "Total Sticks: " & dvTotals(0)("Sticks")
        ' When no TRAIL rows were counted, the part count falls back to the stick count, for both
        ' the displayed figure and the per-part average.
        dblPartNames = NullCheckNum(dvTotals(0)("Parts"), 0)
        If dblPartNames = 0 Then dblPartNames = NullCheckNum(dvTotals(0)("Sticks"), 0)
        sheetSummary(5, 0).Value = "Total Parts: " & dblPartNames
        sheetSummary(6, 0).Value = "Total Cuts: " & NullCheckNum(dvTotals(0)("Cuts"), 0)
        ' Average is total ticks over the count, computed as a floating-point division and
        ' converted back to whole ticks. Example: 01:30:00 over 6 sticks gives 00:15:00. The
        ' averages are written only when there is a TotalTime; with no sticks or parts the divisor
        ' is 1.
        If IsDBNull(dvTotals(0)("TotalTime")) = False Then
            FabTime = New TimeSpan(TimeSpan.Parse(dvTotals(0)("TotalTime")).Ticks / Math.Max(NullCheckNum(dvTotals(0)("Sticks"), 0), 1))
            sheetSummary(4, 1).Value = "Time Per Stick: " & FabTime.ToString
            FabTime = New TimeSpan(TimeSpan.Parse(dvTotals(0)("TotalTime")).Ticks / Math.Max(dblPartNames, 1))
            sheetSummary(5, 1).Value = "Time Per Part: " & FabTime.ToString
            dCount = NullCheckNum(dvTotals(0)("Cuts"), 0)
            If dCount = 0 Then dCount = 1
            FabTime = New TimeSpan(TimeSpan.Parse(dvTotals(0)("TotalTime")).Ticks / dCount)
            sheetSummary(6, 1).Value = "Time Per Cut: " & FabTime.ToString
        End If
        sheetSummary(9, 0).Value = "Total Fabs: "
        sheetSummary(9, 1).Value = dvTotals(0)("Fabs")
        sheetSummary(11, 0).Value = "Total Standard Drills: "
        sheetSummary(11, 1).Value = dvTotals(0)("Drills")
        sheetSummary(12, 0).Value = "Total Circles: "
        sheetSummary(12, 1).Value = dvTotals(0)("Circles")
        sheetSummary(13, 0).Value = "Total Rectangles: "
        sheetSummary(13, 1).Value = dvTotals(0)("Rectangles")
        sheetSummary(14, 0).Value = "Total Slots: "
        sheetSummary(14, 1).Value = dvTotals(0)("Slots")
        sheetSummary(15, 0).Value = "Total Countersinks: "
        sheetSummary(15, 1).Value = dvTotals(0)("Countersinks")
        sheetSummary(11, 3).Value = "Total Top Fabs: "
        sheetSummary(11, 4).Value = dvTotals(0)("Top")
        sheetSummary(12, 3).Value = "Total Front Fabs: "
        sheetSummary(12, 4).Value = dvTotals(0)("Front")
        sheetSummary(13, 3).Value = "Total Bottom Fabs: "
        sheetSummary(13, 4).Value = dvTotals(0)("Bottom")
        sheetSummary(14, 3).Value = "Total Back Fabs: "
        sheetSummary(14, 4).Value = dvTotals(0)("Back")


        sheetSummary(0, 0).Style = style1
        sheetSummary(1, 1).Style = style1
        sheetSummary(2, 0).Style = style1
        sheetSummary(3, 0).Style = style1
        sheetSummary(4, 0).Style = style1
        sheetSummary(5, 0).Style = style1
        sheetSummary(6, 0).Style = style1
        sheetSummary(7, 0).Style = style1
        'left column
        sheetSummary(9, 0).Style = style1
        sheetSummary(11, 0).Style = style1
        sheetSummary(12, 0).Style = style1
        sheetSummary(13, 0).Style = style1
        sheetSummary(14, 0).Style = style1
        sheetSummary(15, 0).Style = style1
        'right column
        sheetSummary(11, 3).Style = style1
        sheetSummary(12, 3).Style = style1
        sheetSummary(13, 3).Style = style1
        sheetSummary(14, 3).Style = style1

        ' Per-category average times go in column 2, or column 5 for sides, only when that
        ' category's count is above zero; each is the dictionary's ticks divided by the count.
        ' Example: 00:01:00 of drill time over 4 drills writes 00:00:15.
        If NullCheckNum(dvTotals(0)("Cuts"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("CUTS").Ticks / NullCheckNum(dvTotals(0)("Cuts"), 0))
            sheetSummary(6, 2).Value = FabTime.ToString
        End If
        If NullCheckNum(dvTotals(0)("Fabs"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("FABS").Ticks / NullCheckNum(dvTotals(0)("Fabs"), 0))
            sheetSummary(9, 2).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Drills"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("DRILLS").Ticks / NullCheckNum(dvTotals(0)("Drills"), 0))
            sheetSummary(11, 2).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Circles"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("CIRCLES").Ticks / NullCheckNum(dvTotals(0)("Circles"), 0))
            sheetSummary(12, 2).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Rectangles"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("RECTANGLES").Ticks / NullCheckNum(dvTotals(0)("Rectangles"), 0))
            sheetSummary(13, 2).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Slots"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("SLOTS").Ticks / NullCheckNum(dvTotals(0)("Slots"), 0))
            sheetSummary(14, 2).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Countersinks"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("COUNTERSINKS").Ticks / NullCheckNum(dvTotals(0)("Countersinks"), 0))
            sheetSummary(15, 2).Value = FabTime.ToString
        End If

        'top right
        If NullCheckNum(dvTotals(0)("Top"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("TOP").Ticks / NullCheckNum(dvTotals(0)("Top"), 0))
            sheetSummary(11, 5).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Front"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("FRONT").Ticks / NullCheckNum(dvTotals(0)("Front"), 0))
            sheetSummary(12, 5).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Bottom"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("BOTTOM").Ticks / NullCheckNum(dvTotals(0)("Bottom"), 0))
            sheetSummary(13, 5).Value = FabTime.ToString
        End If

        If NullCheckNum(dvTotals(0)("Back"), 0) > 0 Then
            FabTime = New TimeSpan(dictTimeTotals("BACK").Ticks / NullCheckNum(dvTotals(0)("Back"), 0))
            sheetSummary(14, 5).Value = FabTime.ToString
        End If

        ' Each job takes a 17-row block starting at iRow, with the same offsets as the summary
        ' sheet. The title sits in row 0 and the first job's name in row 1. Example: the second
        ' job's name goes to row 18.
        iRow = 0

        sheetJobSummary(iRow, 0).Value = "RHINO FABRICATION REPORT - PER JOB"
        For i = 0 To dvJobs.Count - 1
            sheetJobSummary(iRow + 1, 0).Value = "Job Name: " & dvJobs(i)("JobName")
            sheetJobSummary(iRow + 1, 1).Value = "Total Time: " & dvJobs(i)("TotalTime")
            sheetJobSummary(iRow + 2, 0).Value = "Total Stock: " & NullCheckNum(dvJobs(i)("TotalStock"), 0)
            sheetJobSummary(iRow + 3, 0).Value = "Total Drops: " & NullCheckNum(dvJobs(i)("TotalDrops"), 0)
            sheetJobSummary(iRow + 4, 0).Value = "Total Sticks: " & NullCheckNum(dvJobs(i)("Sticks"), 0)
            dblPartNames = NullCheckNum(dvJobs(i)("Parts"), 0)
            ' Same fallback as the totals: a job with zero parts uses its stick count.
            If dblPartNames = 0 Then dblPartNames = NullCheckNum(dvJobs(i)("Sticks"), 0)
            sheetJobSummary(iRow + 5, 0).Value = "Total Parts: " & dblPartNames
            sheetJobSummary(iRow + 6, 0).Value = "Total Cuts: " & NullCheckNum(dvJobs(i)("Cuts"), 0)
            ' Per-job averages are written only when the job has a TotalTime; with no sticks or
            ' parts the divisor is 1.
            If IsDBNull(dvJobs(i)("TotalTime")) = False Then
                ' The per-job averages divide the job's TotalTime ticks by its sticks, parts
                ' (after the fallback) and cuts. A zero count becomes 1, so a job with no cuts
                ' shows its whole time as the time per cut.
                FabTime = New TimeSpan(TimeSpan.Parse(dvJobs(i)("TotalTime")).Ticks / Math.Max(NullCheckNum(dvJobs(i)("Sticks"), 0), 1))
                sheetJobSummary(iRow + 4, 1).Value = "Time Per Stick: " & FabTime.ToString
                FabTime = New TimeSpan(TimeSpan.Parse(dvJobs(i)("TotalTime")).Ticks / Math.Max(dblPartNames, 1))
                sheetJobSummary(iRow + 5, 1).Value = "Time Per Part: " & FabTime.ToString
                dCount = NullCheckNum(dvJobs(i)("Cuts"), 0)
                If dCount = 0 Then dCount = 1
                FabTime = New TimeSpan(TimeSpan.Parse(dvJobs(i)("TotalTime")).Ticks / dCount)
                sheetJobSummary(iRow + 6, 1).Value = "Time Per Cut: " & FabTime.ToString
            End If

            sheetJobSummary(iRow + 9, 0).Value = "Total Fabs: "
            sheetJobSummary(iRow + 9, 1).Value = dvJobs(i)("Fabs")
            sheetJobSummary(iRow + 11, 0).Value = "Total Standard Drills: "
            sheetJobSummary(iRow + 11, 1).Value = dvJobs(i)("Drills")
            sheetJobSummary(iRow + 12, 0).Value = "Total Circles: "
            sheetJobSummary(iRow + 12, 1).Value = dvJobs(i)("Circles")
            sheetJobSummary(iRow + 13, 0).Value = "Total Rectangles: "
            sheetJobSummary(iRow + 13, 1).Value = dvJobs(i)("Rectangles")
            sheetJobSummary(iRow + 14, 0).Value = "Total Slots: "
            sheetJobSummary(iRow + 14, 1).Value = dvJobs(i)("Slots")
            sheetJobSummary(iRow + 15, 0).Value = "Total Countersinks: "
            sheetJobSummary(iRow + 15, 1).Value = dvJobs(i)("Countersinks")
            sheetJobSummary(iRow + 11, 3).Value = "Total Top Fabs: "
            sheetJobSummary(iRow + 11, 4).Value = dvJobs(i)("Top")
            sheetJobSummary(iRow + 12, 3).Value = "Total Front Fabs: "
            sheetJobSummary(iRow + 12, 4).Value = dvJobs(i)("Front")
            sheetJobSummary(iRow + 13, 3).Value = "Total Bottom Fabs: "
            sheetJobSummary(iRow + 13, 4).Value = dvJobs(i)("Bottom")
            sheetJobSummary(iRow + 14, 3).Value = "Total Back Fabs: "
            sheetJobSummary(iRow + 14, 4).Value = dvJobs(i)("Back")


            sheetJobSummary(iRow + 0, 0).Style = style1
            sheetJobSummary(iRow + 1, 1).Style = style1
            sheetJobSummary(iRow + 1, 0).Style = style1
            sheetJobSummary(iRow + 2, 0).Style = style1
            sheetJobSummary(iRow + 3, 0).Style = style1
            sheetJobSummary(iRow + 4, 0).Style = style1
            sheetJobSummary(iRow + 5, 0).Style = style1
            sheetJobSummary(iRow + 6, 0).Style = style1
            sheetJobSummary(iRow + 7, 0).Style = style1
            'left column
            sheetJobSummary(iRow + 9, 0).Style = style1
            sheetJobSummary(iRow + 11, 0).Style = style1
            sheetJobSummary(iRow + 12, 0).Style = style1
            sheetJobSummary(iRow + 13, 0).Style = style1
            sheetJobSummary(iRow + 14, 0).Style = style1
            sheetJobSummary(iRow + 15, 0).Style = style1
            'right column
            sheetJobSummary(iRow + 11, 3).Style = style1
            sheetJobSummary(iRow + 12, 3).Style = style1
            sheetJobSummary(iRow + 13, 3).Style = style1
            sheetJobSummary(iRow + 14, 3).Style = style1
            'increment
            iRow = iRow + 17
        Next

        iRow = 0

        sheetPartSummary(iRow, 0).Value = "RHINO FABRICATION REPORT - PER PART"
        ' Parts use the same 17-row blocks and layout, starting below the title in row 0.
        For i = 0 To dvParts.Count - 1
            sheetPartSummary(iRow + 1, 0).Value = "Part Name: " & dvParts(i)("PartName")
            sheetPartSummary(iRow + 1, 1).Value = "Total Time: " & dvParts(i)("TotalTime")
            sheetPartSummary(iRow + 2, 0).Value = "Total Stock: " & dvParts(i)("TotalStock")
            sheetPartSummary(iRow + 3, 0).Value = "Total Drops: " & dvParts(i)("TotalDrops")
            sheetPartSummary(iRow + 4, 0).Value = "Total Sticks: " & dvParts(i)("Sticks")
            sheetPartSummary(iRow + 5, 0).Value = "Total Parts: " & dvParts(i)("Parts")
            sheetPartSummary(iRow + 6, 0).Value = "Total Cuts: " & dvParts(i)("Cuts")
            ' A TotalTime of 00:00:00, set above for parts with no span, writes error text in all
            ' three average cells. Otherwise each average is written when its count is above zero,
            ' with error text in its place when the count is zero.
            If dvParts(i)("TotalTime") = "00:00:00" Then
                sheetPartSummary(iRow + 4, 1).Value = "Time Per Stick: ERROR - may have been caused by an e-stop mid job"
                sheetPartSummary(iRow + 5, 1).Value = "Time Per Part: ERROR - may have been caused by an e-stop mid job"
                sheetPartSummary(iRow + 6, 1).Value = "Time Per Cut: ERROR - may have been caused by an e-stop mid job"
            Else
                If NullCheckNum(dvParts(i)("Sticks"), 0) > 0 Then
                    FabTime = New TimeSpan(TimeSpan.Parse(dvParts(i)("TotalTime")).Ticks / dvParts(i)("Sticks"))
                    sheetPartSummary(iRow + 4, 1).Value = "Time Per Stick: " & FabTime.ToString
                Else
                    sheetPartSummary(iRow + 4, 1).Value = "Time Per Stick: ERROR - may have been caused by an e-stop mid job"
                End If
                If NullCheckNum(dvParts(i)("Parts"), 0) > 0 Then
                    FabTime = New TimeSpan(TimeSpan.Parse(dvParts(i)("TotalTime")).Ticks / dvParts(i)("Parts"))
                    sheetPartSummary(iRow + 5, 1).Value = "Time Per Part: " & FabTime.ToString
                Else
                    sheetPartSummary(iRow + 5, 1).Value = "Time Per Part: ERROR - may have been caused by an e-stop mid job"
                End If
                If NullCheckNum(dvParts(i)("Cuts"), 0) > 0 Then
                    FabTime = New TimeSpan(TimeSpan.Parse(dvParts(i)("TotalTime")).Ticks / dvParts(i)("Cuts"))
                    sheetPartSummary(iRow + 6, 1).Value = "Time Per Cut: " & FabTime.ToString
                Else
                    sheetPartSummary(iRow + 6, 1).Value = "Time Per Cut: ERROR - may have been caused by an e-stop mid job"
                End If
            End If

            sheetPartSummary(iRow + 9, 0).Value = "Total Fabs: "
            sheetPartSummary(iRow + 9, 1).Value = dvParts(i)("Fabs")
            sheetPartSummary(iRow + 11, 0).Value = "Total Standard Drills: "
            sheetPartSummary(iRow + 11, 1).Value = dvParts(i)("Drills")
            sheetPartSummary(iRow + 12, 0).Value = "Total Circles: "
            sheetPartSummary(iRow + 12, 1).Value = dvParts(i)("Circles")
            sheetPartSummary(iRow + 13, 0).Value = "Total Rectangles: "
            sheetPartSummary(iRow + 13, 1).Value = dvParts(i)("Rectangles")
            sheetPartSummary(iRow + 14, 0).Value = "Total Slots: "
            sheetPartSummary(iRow + 14, 1).Value = dvParts(i)("Slots")
            sheetPartSummary(iRow + 15, 0).Value = "Total Countersinks: "
            sheetPartSummary(iRow + 15, 1).Value = dvParts(i)("Countersinks")
            sheetPartSummary(iRow + 11, 3).Value = "Total Top Fabs: "
            sheetPartSummary(iRow + 11, 4).Value = dvParts(i)("Top")
            sheetPartSummary(iRow + 12, 3).Value = "Total Front Fabs: "
            sheetPartSummary(iRow + 12, 4).Value = dvParts(i)("Front")
            sheetPartSummary(iRow + 13, 3).Value = "Total Bottom Fabs: "
            sheetPartSummary(iRow + 13, 4).Value = dvParts(i)("Bottom")
            sheetPartSummary(iRow + 14, 3).Value = "Total Back Fabs: "
            sheetPartSummary(iRow + 14, 4).Value = dvParts(i)("Back")

            sheetPartSummary(iRow + 0, 0).Style = style1
            sheetPartSummary(iRow + 1, 0).Style = style1
            sheetPartSummary(iRow + 1, 1).Style = style1
            sheetPartSummary(iRow + 2, 0).Style = style1
            sheetPartSummary(iRow + 3, 0).Style = style1
            sheetPartSummary(iRow + 4, 0).Style = style1
            sheetPartSummary(iRow + 5, 0).Style = style1
            sheetPartSummary(iRow + 6, 0).Style = style1
            sheetPartSummary(iRow + 7, 0).Style = style1
            'left column
            sheetPartSummary(iRow + 9, 0).Style = style1
            sheetPartSummary(iRow + 11, 0).Style = style1
            sheetPartSummary(iRow + 12, 0).Style = style1
            sheetPartSummary(iRow + 13, 0).Style = style1
            sheetPartSummary(iRow + 14, 0).Style = style1
            sheetPartSummary(iRow + 15, 0).Style = style1
            'right column
            sheetPartSummary(iRow + 11, 3).Style = style1
            sheetPartSummary(iRow + 12, 3).Style = style1
            sheetPartSummary(iRow + 13, 3).Style = style1
            sheetPartSummary(iRow + 14, 3).Style = style1
            'increment
            iRow = iRow + 17
        Next

        ' Summary, part and job sheet widths are set after all cells are filled; the widths go
        ' through ConvertPixelsToTwipsX.
        sheetSummary.Columns(0).Width = ConvertPixelsToTwipsX(300)
        sheetSummary.Columns(1).Width = ConvertPixelsToTwipsX(300)
        sheetSummary.Columns(2).Width = ConvertPixelsToTwipsX(100)
        sheetSummary.Columns(3).Width = ConvertPixelsToTwipsX(300)
        sheetSummary.Columns(5).Width = ConvertPixelsToTwipsX(100)

        sheetPartSummary.Columns(0).Width = ConvertPixelsToTwipsX(300)
        sheetPartSummary.Columns(1).Width = ConvertPixelsToTwipsX(300)
        sheetPartSummary.Columns(3).Width = ConvertPixelsToTwipsX(300)

        sheetJobSummary.Columns(0).Width = ConvertPixelsToTwipsX(300)
        sheetJobSummary.Columns(1).Width = ConvertPixelsToTwipsX(300)
        sheetJobSummary.Columns(3).Width = ConvertPixelsToTwipsX(300)

        ' With a raw-data file, the summary sheets are saved back into that same file. Otherwise
        ' the name is FileName or, when that is empty, the cleaned current date-time.
        If sRawDataLocation = "" Then
            If FileName = "" Then
                strFileName = Now.ToString
                strFileName = strFileName.Replace("/", "-")
                strFileName = strFileName.Replace(":", ChrW(&HA789))
            Else
                strFileName = FileName
            End If
        Else
            GoTo SaveRawData
        End If
SaveFile:
        ' The save folder is chosen in order: SaveLocation if it exists, then FabLogLocation if it
        ' exists, then GetAppPath(True).
        If My.Computer.FileSystem.DirectoryExists(SaveLocation) = True Then
            book.Save(SaveLocation & "\" & strFileName & ".xlsx")
        Else
            If My.Computer.FileSystem.DirectoryExists(FabLogLocation) = True Then
                book.Save(FabLogLocation & "\" & strFileName & ".xlsx")
            Else
                book.Save(GetAppPath(True) & "\" & strFileName & ".xlsx")
            End If
        End If

        For i = 0 To maxLength.Count - 1
            sheetRaw.Columns(i).Width = ConvertPixelsToTwipsX(maxLength(i))
        Next
        GoTo ExitHere

SaveRawData:
        ' Overwrites the loaded raw-data workbook in place, which now has Summary, Job Summary and
        ' Part Summary in front of the renamed Raw Data sheet.
        book.Save(sRawDataLocation)
ExitHere:
        Exit Function
errHandler:
        ' An "already exists" error appends the current date-time to strFileName and retries at
        ' SaveFile; all other errors are shown, and the function returns Nothing.
        If Err.Description.ToUpper.Contains("ALREADY EXISTS") Then
            strFileName = strFileName & " " & Now.ToString
            strFileName = strFileName.Replace("/", "-")
            strFileName = strFileName.Replace(":", ChrW(&HA789))
            GoTo SaveFile
        Else
            SafelyDisplayError(Err.Description, "")
            Exit Function
        End If
        Resume
    End Function
    ''' <summary>
    ''' Starts the export thread at most once, and only when AutoExport is neither "None" nor "Every
    ''' Job". tAutoExport keeps the thread, so later calls see it and do nothing.
    ''' </summary>
    Public Sub StartAutoExportThread()
        If AutoExport <> "None" And AutoExport <> "Every Job" Then
            If tAutoExport Is Nothing Then
                tAutoExport = New Thread(AddressOf AutoExportFabLog)
                tAutoExport.Name = "Auto Export"
                ' As a background thread, it does not keep the process running after the
                ' foreground threads end.
                tAutoExport.IsBackground = True
                tAutoExport.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on the thread started by StartAutoExportThread; any error is reported through
    ''' SafelyDisplayError and ends the sub.
    ''' </summary>
    Public Sub AutoExportFabLog()
        On Error GoTo errHandler
        Return
        Dim dv As DataView
        Dim iDayOfWeek As Integer
        Dim dt As Date
        Dim strTime As String()
        Dim dtStartDate As Date
        Dim sWhere As String = ""

        If AutoExportTime Is Nothing Then
            Exit Sub
        End If
        strTime = AutoExportTime.Split(":")
        iDayOfWeek = Today.DayOfWeek - 1
        dtStartDate = Today.AddDays(-iDayOfWeek)
        If AutoExport = "None" Then Exit Sub
RestartLoop:
        Select Case AutoExport
            Case "Daily"
                dt = New Date(Now.Year, Now.Month, Now.Day, Val(strTime(0)), Val(strTime(1)), 0)
                If dt.ToString.Substring(0, 2).Contains("/") Then
                    dt = dt.ToString.Insert(0, "0")
                End If
                Dim sDate As String = FormatDateTime(Now, DateFormat.ShortDate)
                If sDate.Substring(0, 2).Contains("/") Then sDate = sDate.Insert(0, "0")
                sDate &= " 00:00:00"
                sWhere = "WHERE StartTime >= '" & sDate & "' AND StartTime <= '" & FormatDateTime(Now, DateFormat.ShortDate) & " 11:59:59 PM'"
            Case "Weekly"
                dt = New Date(Now.Year, Now.Month, dtStartDate.Day, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                sWhere = "WHERE StartTime >= '" & dt.AddDays(-7) & "' AND StartTime < '" & dt & "'"
            Case "Biweekly"
                dt = New Date(Now.Year, Now.Month, dtStartDate.Day, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                sWhere = "WHERE StartTime >= '" & dt.AddDays(-14) & "' AND StartTime < '" & dt & "'"
            Case "Monthly"
                dt = New Date(Now.Year, Now.Month, 1, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                sWhere = "WHERE StartTime >= '" & dt.AddMonths(-1) & "' AND StartTime < '" & dt & "'"
        End Select

        If LastAutoExport = "" Then LastAutoExport = "1/1/" & Now.ToString("yyyy")
        While Date.Compare(Date.Parse(LastAutoExport), dt) > 0
            Select Case AutoExport 'reset time to catch up
                Case "Daily"
                    dt = New Date(Now.Year, Now.Month, Now.Day, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                    sWhere = "WHERE StartTime >= '" & FormatDateTime(Now, DateFormat.ShortDate) & " 12:00:00 AM' AND StartTime <= '" & FormatDateTime(Now, DateFormat.ShortDate) & " 11:59:59 PM'"
                Case "Weekly"
                    dt = New Date(Now.Year, Now.Month, dtStartDate.Day, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                    sWhere = "WHERE StartTime >= '" & dt.AddDays(-7) & "' AND StartTime < '" & dt & "'"
                Case "Biweekly"
                    dt = New Date(Now.Year, Now.Month, dtStartDate.Day, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                    sWhere = "WHERE StartTime >= '" & dt.AddDays(-14) & "' AND StartTime < '" & dt & "'"
                Case "Monthly"
                    dt = New Date(Now.Year, Now.Month, 1, Val(strTime(0)), Val(strTime(1)), Val(strTime(2)))
                    sWhere = "WHERE StartTime >= '" & dt.AddMonths(-1) & "' AND StartTime < '" & dt & "'"
            End Select
            Thread.Sleep(60000)
        End While
        While Date.Compare(Now(), dt) < 0
            Thread.Sleep(60000)
        End While
        dv = GetDataView("SELECT * FROM FabLog " & NullCheckStr(sWhere), DataDB, "", True)
        CreateFabLog(dv, AutoExport & " Fab Report - " & Now.ToShortDateString, FabLogLocation, True, "")
        LastAutoExport = Now.ToString("MM/dd/yyyy HH:mm:ss")
        GoTo RestartLoop

errHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
End Module
