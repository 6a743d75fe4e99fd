' Formats durations, buffers motion log entries per machine side, and saves motion and fabrication
' logs to SQL Server. MotionLogDataView picks a writer and DataView from the calling thread's
' name, and SaveMotionLog later merges the four side views into the main view. SaveMotionLog then
' bulk-copies that view into MotionLog through AddDataviewRecordsToDatabase and deletes rows older
' than 14 days. SaveFabLog turns a fab list into FabLog rows and copies them into an external
' database when that database has a FabLog table. Every routine except DisposeAllMotionLogWriters
' reports errors through SafelyDisplayError instead of raising them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Reflection.Assembly
Imports System.Configuration.ConfigurationSettings
Imports System.Threading

Partial Module CALTENIX

    'Function to convert seconds to String format
    Public Function SecondsToString(seconds As Integer) As String
        On Error GoTo ErrorHandler
        Dim hours As Integer, minutes As Integer, remainingSeconds As Integer
        Dim result As String

        ' Under a minute only seconds are shown, e.g. 45 gives "45 seconds"; negative input also
        ' lands here.
        If seconds < 60 Then
            result = $"{seconds} seconds"
        ElseIf seconds < 3600 Then
            ' For example, 125 gives 2 minutes and 5 seconds.
            minutes = seconds \ 60
            remainingSeconds = seconds Mod 60
            result = $"{minutes} minutes and {remainingSeconds} seconds"
        Else
            ' For example, 3725 gives hours 1, minutes Floor(125 / 60) = 2 and seconds 125 Mod 60
            ' = 5, so "1 HOURS, 2 MINUTES and 5 SECONDS".
            hours = CInt(Math.Floor(seconds / 3600))
            minutes = CInt(Math.Floor((seconds - hours * 3600) / 60))
            If minutes < 0 Then minutes = 60 + minutes
            remainingSeconds = (seconds - hours * 3600) Mod 60
            result = $"{hours} HOURS, {minutes} MINUTES and {remainingSeconds} SECONDS"
        End If

        Return result
' On error the message is shown and the function returns Nothing, because result is never
' returned.
ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function

    Public Sub MotionLogDataView(Motor As Integer, Position As Double, Optional IsDual As Boolean = False)
        On Error GoTo ErrorHandler
        ' Logging is skipped entirely while motion logging is switched off.
        If Not bMotionLog Then Exit Sub
        ' The lock serializes access to the shared writer dictionary, so two threads cannot add
        ' the same key at once.
        SyncLock SyncObjectMotionLogDV
            ' Thread names are matched case-insensitively; any name other than the four sides,
            ' including an unnamed thread, logs to MAIN.
            Select Case NullCheckStr(Thread.CurrentThread.Name).ToUpper
                Case "TOP"
                    ' Writers are created on first use, one per key, and reused by later calls
                    ' from threads with the same name.
                    If Not MotionLogWriterList.ContainsKey("TOP") Then
                        MotionLogWriterList.Add("TOP", New clsMotionLogWriter)
                    End If
                    MotionLogWriterList.Item("TOP").LogMotion(dvMotionLogTop, Motor, Position, IsDual)
                Case "FRONT"
                    If Not MotionLogWriterList.ContainsKey("FRONT") Then
                        MotionLogWriterList.Add("FRONT", New clsMotionLogWriter)
                    End If
                    MotionLogWriterList.Item("FRONT").LogMotion(dvMotionLogFront, Motor, Position, IsDual)
                Case "BOTTOM"
                    If Not MotionLogWriterList.ContainsKey("BOTTOM") Then
                        MotionLogWriterList.Add("BOTTOM", New clsMotionLogWriter)
                    End If
                    MotionLogWriterList.Item("BOTTOM").LogMotion(dvMotionLogBottom, Motor, Position, IsDual)
                Case "BACK"
                    If Not MotionLogWriterList.ContainsKey("BACK") Then
                        MotionLogWriterList.Add("BACK", New clsMotionLogWriter)
                    End If
                    MotionLogWriterList.Item("BACK").LogMotion(dvMotionLogBack, Motor, Position, IsDual)
                Case Else
                    If Not MotionLogWriterList.ContainsKey("MAIN") Then
                        MotionLogWriterList.Add("MAIN", New clsMotionLogWriter)
                    End If
                    MotionLogWriterList.Item("MAIN").LogMotion(dvMotionLogMain, Motor, Position, IsDual)
            End Select
        End SyncLock
        Exit Sub

ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

    Public Sub SaveMotionLog()
        On Error GoTo ErrorHandler
        If Not bMotionLog Then Exit Sub
        ' Each non-empty side view's table is merged into the main table so that one bulk copy
        ' writes everything. If dvMotionLogMain is Nothing, the error handler runs and nothing is
        ' saved.
        If dvMotionLogTop IsNot Nothing AndAlso dvMotionLogTop.Count > 0 Then
            dvMotionLogMain.Table.Merge(dvMotionLogTop.Table)
        End If
        If dvMotionLogFront IsNot Nothing AndAlso dvMotionLogFront.Count > 0 Then
            dvMotionLogMain.Table.Merge(dvMotionLogFront.Table)
        End If
        If dvMotionLogBottom IsNot Nothing AndAlso dvMotionLogBottom.Count > 0 Then
            dvMotionLogMain.Table.Merge(dvMotionLogBottom.Table)
        End If
        If dvMotionLogBack IsNot Nothing AndAlso dvMotionLogBack.Count > 0 Then
            dvMotionLogMain.Table.Merge(dvMotionLogBack.Table)
        End If

        Call AddDataviewRecordsToDatabase("MotionLog", dvMotionLogMain, DataDB)

        ' Views are disposed and cleared only when they hold rows; empty views are kept for reuse.
        If dvMotionLogMain IsNot Nothing AndAlso dvMotionLogMain.Count > 0 Then
            dvMotionLogMain.Dispose()
            dvMotionLogMain = Nothing
        End If
        If dvMotionLogTop IsNot Nothing AndAlso dvMotionLogTop.Count > 0 Then
            dvMotionLogTop.Dispose()
            dvMotionLogTop = Nothing
        End If
        If dvMotionLogFront IsNot Nothing AndAlso dvMotionLogFront.Count > 0 Then
            dvMotionLogFront.Dispose()
            dvMotionLogFront = Nothing
        End If
        If dvMotionLogBottom IsNot Nothing AndAlso dvMotionLogBottom.Count > 0 Then
            dvMotionLogBottom.Dispose()
            dvMotionLogBottom = Nothing
        End If
        If dvMotionLogBack IsNot Nothing AndAlso dvMotionLogBack.Count > 0 Then
            dvMotionLogBack.Dispose()
            dvMotionLogBack = Nothing
        End If
        ' The cutoff uses an invariant-culture timestamp, so the text sent to SQL does not depend
        ' on the machine's regional settings.
        ExecuteSQL("DELETE FROM MotionLog WHERE TimeOfMove < '" & Now.AddDays(-14).ToString("yyyy-MM-dd'T'HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'", DataDB)
        Exit Sub

ErrorHandler:
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

    Public Sub DisposeAllMotionLogWriters()
        ' The loop runs from the last index down, so removing a key does not shift keys still to
        ' be visited. With no error handler, a failing Dispose raises to the caller.
        For i = (MotionLogWriterList.Keys.Count - 1) To 0 Step -1
            MotionLogWriterList.Item(MotionLogWriterList.Keys(i)).Dispose()
            MotionLogWriterList.Item(MotionLogWriterList.Keys(i)) = Nothing
            MotionLogWriterList.Remove(MotionLogWriterList.Keys(i))
        Next
    End Sub

    Public Sub SaveFabLog(dvFabList As DataView, PartName As String, PartFinish As String, JobName As String, Batch As String)
        On Error GoTo ErrorHandler
        Dim drFab As DataRow
        Dim drFabExt As DataRow

        ' The ID = -1 query gives a table with FabLog's columns to build new rows from. It is
        ' created once and kept for later calls.
        If dcFabLog Is Nothing Then dcFabLog = New DataCls("SELECT * FROM FabLog WHERE ID = -1", DataDB, False, True, False)
        ' The external copy is set up only if the external database opens and SYS.TABLES lists
        ' FabLog. Sorting by name is required for Find.
        If OpenExternalDB() Then
            Dim dvLookup As DataView = GetDataView("SELECT name FROM SYS.TABLES", ExtDB, "", True)
            dvLookup.Sort = "name"
            If dvLookup.Find("FabLog") > -1 Then
                If dcFabLogExt Is Nothing Then dcFabLogExt = New DataCls("SELECT * FROM FabLog WHERE ID = -1", ExtDB, False, True, False)
            End If
        End If

        ' Apostrophes are doubled so the part name stays a SQL string literal. Sorting by PKey
        ' lets Find below look up each CutlistID.
        Dim dvPartCutlist = GetDataView("SELECT * FROM Cutlist WHERE NAME = '" & Replace(PartName, "'", "''") & "'", DataDB, "", True)
        dvPartCutlist.Sort = "PKey"
        Dim row_index As Integer
        Dim col_index As Integer
        Dim Location As Integer

        For row_index = 0 To dvFabList.Count - 1
            drFab = dcFabLog.DT.NewRow()
            drFab("Sent") = False
            ' This skips the first column and the last five, and copies only columns that FabLog
            ' also has. Each value is converted to the FabLog column's type, with nulls replaced
            ' by NullCheck defaults.
            For col_index = 1 To dvFabList.Table.Columns.Count - 6
                If dcFabLog.DT.Columns.Contains(dvFabList.Table.Columns(col_index).ColumnName) Then
                    Select Case dcFabLog.DT.Columns(dvFabList.Table.Columns(col_index).ColumnName).DataType
                        Case GetType(String)
                            drFab(dvFabList.Table.Columns(col_index).ColumnName) = NullCheckStr(dvFabList(row_index)(col_index))
                        Case GetType(Integer), GetType(Double), GetType(Single)
                            drFab(dvFabList.Table.Columns(col_index).ColumnName) = NullCheckNum(dvFabList(row_index)(col_index), 0)
                        Case GetType(Boolean)
                            drFab(dvFabList.Table.Columns(col_index).ColumnName) = NullCheckBool(dvFabList(row_index)(col_index))
                        Case Else
                            drFab(dvFabList.Table.Columns(col_index).ColumnName) = dvFabList(row_index)(col_index)
                    End Select
                End If
            Next
            ' TimeTaken is set only for complete rows. A negative span, or one whose text is
            ' longer than hh:mm:ss (a day or more, or fractional seconds), is stored as
            ' "00:00:00". For example, 10:00:00 to 10:05:30 gives "00:05:30".
            If drFab("IsComplete") = True Then
                If (Date.Parse(drFab("EndTime")) - Date.Parse(drFab("StartTime"))).ToString.Contains("-") OrElse _
                    (Date.Parse(drFab("EndTime")) - Date.Parse(drFab("StartTime"))).ToString.Length > 8 Then
                    drFab("TimeTaken") = "00:00:00"
                Else
                    drFab("TimeTaken") = Date.Parse(drFab("EndTime")) - Date.Parse(drFab("StartTime"))
                End If
            End If
            drFab("CutlistID") = dvFabList(row_index)("CutlistID")
            drFab("PartName") = PartName
            drFab("PartFinish") = PartFinish
            drFab("JobName") = JobName
            drFab("Batch") = Batch
            ' Find returns -1 when no cutlist row matches, and Barcode is then left unset.
            Location = dvPartCutlist.Find(dvFabList(row_index)("CutlistID"))
            If Location <> -1 Then
                drFab("Barcode") = dvPartCutlist(Location)("Barcode")
            End If
            dcFabLog.DT.Rows.Add(drFab)
            If dcFabLogExt IsNot Nothing Then
                drFabExt = dcFabLogExt.DT.NewRow
                ' Values are copied by position, so the external FabLog must have the same column
                ' order and count.
                drFabExt.ItemArray = drFab.ItemArray
                dcFabLogExt.DT.Rows.Add(drFabExt)
            End If
        Next
        ' Both tables are written only after all rows have been added.
        If dcFabLog IsNot Nothing Then dcFabLog.UpdateTable()
        If dcFabLogExt IsNot Nothing Then dcFabLogExt.UpdateTable()
        Exit Sub

ErrorHandler:
        ' A Time overflow error resumes at the statement after the one that failed, so the
        ' remaining steps still run.
        If Err.Description.ToUpper.Contains("SQLDBTYPE.TIME OVERFLOW") Then Resume Next
        Call SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub

    Public Sub AddDataviewRecordsToDatabase(TableName As String, dv As Data.DataView, DBase As SqlClient.SqlConnection)
        On Error GoTo ErrorHandler
        ' A Nothing view is ignored without error.
        If dv Is Nothing Then Exit Sub
        If DBase.State = ConnectionState.Closed Then DBase.Open()
        Dim bulkCreate As SqlClient.SqlBulkCopy = New SqlClient.SqlBulkCopy(DataDB)
        ' The table name is bracketed so names with spaces or reserved words still work.
        bulkCreate.DestinationTableName = "[" & TableName & "]"
        ' ToTable copies only the rows visible through the view, in view order.
        bulkCreate.WriteToServer(dv.ToTable)
        bulkCreate.Close()
        bulkCreate = Nothing
ExitHandler:
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        ' On error the copier is closed and the routine leaves through ExitHandler.
        If bulkCreate IsNot Nothing Then bulkCreate.Close()
        Resume ExitHandler
        Resume
    End Sub

End Module
