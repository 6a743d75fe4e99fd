' Shares SQL Server connections and helpers across the program: opening connections, turning
' possibly-null database values into typed defaults, building in-memory DataViews from comma
' lists, printing tables to the debug output, running queries and statements, and exporting
' pattern rows to a workbook. Callers pass in a connection, usually one of the public connection
' fields, which OpenDatabase replaces by reference when it must reconnect. GetDataView and
' ExecuteSQL each hold their own module-level lock while they run. Most routines catch errors with
' On Error and report them through SafelyDisplayError, which logs through AppendError and shows a
' message box. Those routines then return Nothing, zero, empty text or False instead of raising.
Imports C1.C1Excel
Imports System.Data.SqlClient
Imports System.Text
Imports System.Net
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports System.IO
Imports System.ComponentModel

''' <summary>
''' Public fields here are shared by every caller, so a connection that OpenDatabase opens or
''' replaces through one of these fields is seen by all code that uses that field afterwards.
''' </summary>
Module modDbsUtils
    Public DataDB As SqlConnection                                      ' This is our Database Connection for TPS Application
    Public SLDB As SqlConnection
    Public RSMultiDataDB As SqlConnection                               ' This is our Database Connection for the Multi to PrideLix Applicaiton
    Public ExtDB As SqlConnection                                       ' This is our Database Connection for the Cut list and Frame Lenght lists connection to Extrusion Programming Home
    Public PPDB As SqlConnection

    Public dvDDPartList As DataView
    Public dvDDColorList As DataView
    ''' <summary>
    ''' Download progress fields, written as text by DownloadProgressCallback while
    ''' DownloadFileASync runs so other code can poll them; they start empty and keep the last
    ''' reported values.
    ''' </summary>
    Public dlBytesReceived As String = ""
    Public dlUserState As String = ""
    Public dlTotalBytes As String = ""
    Public dlProgress As String = ""

    ''' <summary>
    ''' GetDataView locks this object and ExecuteSQL locks the next one, so two queries exclude each
    ''' other and two statements exclude each other, but a query and a statement do not block one
    ''' another.
    ''' </summary>
    Public SyncObjectGetDataview As New Object          ' class level
    Public SyncObjectExecuteSQL As New Object          ' class level

#Region "-------------------EXECUTE SQL STATEMENTS AND GET DATAROWS AND DATAVIEWS---------------------------------------------"
#Region "------------------OPEN DBS, EXEC STATEMENTS AND GET DATAVIEWS/DATAROWS ----------------"

    ''' <summary>
    ''' Returns True at once when the passed connection already has the same connection string and
    ''' is open. Otherwise it closes and drops the old object, builds a new SqlConnection in its
    ''' place through ByRef and opens it. Because the caller's variable is swapped, the shared field
    ''' itself must be passed, not a copy of it. If the open fails, the error is shown, False is
    ''' returned, and the variable is left holding the new, unopened connection.
    ''' </summary>
    Public Function OpenDatabase(ByRef DataBaseObject As SqlConnection, ByVal ConnectionString As String) As Boolean

        On Error GoTo ErrHandler

        If Not DataBaseObject Is Nothing Then
            If DataBaseObject.ConnectionString = ConnectionString _
            AndAlso DataBaseObject.State = ConnectionState.Open Then Return True

            ' A connection open with another string, or in any state other than Closed, is closed
            ' before its reference is dropped.
            If DataBaseObject.State <> ConnectionState.Closed Then DataBaseObject.Close()
            DataBaseObject = Nothing
        End If

        DataBaseObject = New SqlConnection(ConnectionString)
        DataBaseObject.Open()
        Return True


ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return False
    End Function


    ''' <summary>
    ''' Starts the local SQL Server Express service named below when it is not running, then loops
    ''' while the controller reports StartPending, counting passes of the loop.
    ''' </summary>
    Public Sub CheckService()
        On Error GoTo ErrHandler

        Dim _timeout As Integer
        Dim sc As New System.ServiceProcess.ServiceController
        sc.MachineName = My.Computer.Name
        sc.ServiceName = "MSSQL$SQLEXPRESS2014"

        If Not sc.Status.Equals(ServiceProcess.ServiceControllerStatus.Running) Then
            sc.Start()
        End If

        While sc.Status.Equals(ServiceProcess.ServiceControllerStatus.StartPending)

            _timeout += 1
            ' End terminates the whole process at once when the count reaches 30, without running
            ' any further code in the application.
            If _timeout = 30 Then
                End
                Exit Sub
            End If
        End While

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Nothing and DBNull give False. Text is compared after ToUpper, so "y", "Y", "true" and
    ''' "TRUE" give True and every other string, including empty, gives False. Any other value goes
    ''' through VB's implicit conversion to Boolean, so a number is True when it is non-zero. A
    ''' value that cannot convert goes to the handler, which shows the error and returns Nothing,
    ''' which is False for a Boolean.
    ''' </summary>
    Public Function NullCheckBool(ByVal Item As Object) As Boolean
        On Error GoTo ErrHandler

        If Item Is Nothing OrElse IsDBNull(Item) Then Return False

        If TypeOf (Item) Is String Then
            Select Case Item.ToString.ToUpper
                Case ""
                    Return False
                Case "Y", "TRUE"
                    Return True
                Case "N", "FALSE"
                    Return False
                Case Else
                    Return False
            End Select
        End If

        Return Item

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' A missing value gives the current time minus one day rather than a minimum date. Anything
    ''' else is turned into text and parsed with the current culture's date rules. Text that does
    ''' not parse is shown as an error and returns Nothing, which is DateTime.MinValue.
    ''' </summary>
    Public Function NullCheckDateTime(ByVal Item As Object) As DateTime
        On Error GoTo ErrHandler
        If Item Is Nothing OrElse IsDBNull(Item) Then Return Date.Now.AddDays(-1)

        Return Date.Parse(Item.ToString)
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Works like NullCheckStr, but a failing ToString is reported through SafelyDisplayError and
    ''' yields Nothing instead of empty text.
    ''' </summary>
    Public Function NullCheckObj(ByVal Item As Object) As String
        On Error GoTo ErrHandler
        If Item Is Nothing OrElse IsDBNull(Item) Then Return ""
        Return Item.ToString
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' The result is a 32-bit Integer. Nothing, DBNull and empty text give 0. Other values use VB's
    ''' implicit conversion, which rounds to even, so "12.6" gives 13 and "12.5" gives 12.
    ''' Non-numeric text, or a value outside the Integer range, goes to the handler, which shows the
    ''' error and returns 0.
    ''' </summary>
    Public Function NullCheckLong(ByVal Item As Object) As Integer
        On Error GoTo ErrHandler

        If Item Is Nothing OrElse IsDBNull(Item) Then Return 0
        If Item.ToString = "" Then Return 0
        Return Item
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same rules as NullCheckLong but converts to Short, so anything outside -32768 to
    ''' 32767 fails into the handler and yields 0.
    ''' </summary>
    Public Function NullCheckShort(ByVal Item As Object) As Short
        On Error GoTo ErrHandler

        If Item Is Nothing OrElse IsDBNull(Item) Then Return 0
        If Item.ToString = "" Then Return 0
        Return Item

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Blank or all-space text counts as missing, as do Nothing and DBNull, and gives 0. Other
    ''' values go through CDbl, which reads text with the current culture. Digits acts as a
    ''' condition: 0 leaves the value unrounded, and any other value rounds to that many places with
    ''' Math.Round's default round-to-even rule, so 3.14159 with Digits 2 gives 3.14. A negative
    ''' Digits makes Math.Round throw, so the handler returns 0.
    ''' </summary>
    Public Function NullCheckNum(ByVal Item As Object,
                                Optional ByVal Digits As Integer = 0) As Double

        On Error GoTo ErrHandler

        Dim WriteValue As Double
        If Item Is Nothing OrElse IsDBNull(Item) OrElse Item.ToString.Trim = "" Then Item = Nothing
        If Item Is Nothing Then
            WriteValue = 0
        Else
            WriteValue = CDbl(Item)
        End If

        If Digits Then WriteValue = Math.Round(WriteValue, Digits)
        Return WriteValue

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Applies the same rules as NullCheckNum but converts with CSng. The rounding is done in
    ''' Double and narrowed back to Single, so the result is the nearest Single to the rounded
    ''' decimal value.
    ''' </summary>
    Public Function NullCheckSingle(ByVal Item As Object,
                                    Optional ByVal Digits As Integer = 0) As Single

        On Error GoTo ErrHandler

        Dim WriteValue As Single

        If Item Is Nothing OrElse IsDBNull(Item) OrElse Item.ToString.Trim = "" Then Item = Nothing
        If Item Is Nothing Then
            WriteValue = 0
        Else
            WriteValue = CSng(Item)
        End If

        If Digits Then WriteValue = Math.Round(WriteValue, Digits)
        Return WriteValue

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' This is the only converter here whose handler returns quietly instead of calling
    ''' SafelyDisplayError. SafelyDisplayError calls it while building its frame list, so a failure
    ''' here does not start a second error display.
    ''' </summary>
    Public Function NullCheckStr(ByVal Item As Object) As String
        On Error GoTo ErrHandler

        If Item Is Nothing Then Return ""
        If IsDBNull(Item) Then Return ""
        Return Item.ToString

ErrHandler:
        Return ""
    End Function

#End Region

#Region "-------------------UTILITY FUNCTIONS--------------------------------------------------------"


    ''' <summary>
    ''' Builds a message from the current thread's name, the error text and the names of the two
    ''' innermost calling methods, then logs it through AppendError and shows it in a message box.
    ''' The full list of frames is added to the log only when the message contains ComObject. Any
    ''' failure inside this routine is written to the debug output only, so it does not raise to its
    ''' caller.
    ''' </summary>
    Public Sub SafelyDisplayError(ByVal ErrDesc As String,
                                  Optional ByVal ProcName As String = "")

        On Error GoTo ErrHandler
        Dim ssMethod As String
        Dim ssPrevMethod As String
        Dim ssMethodList As String
        ' Skipping one frame drops this method itself, so frame 0 is the method that called
        ' SafelyDisplayError and frame 1 is that method's caller.
        Dim st As StackTrace = New StackTrace(1, True)

        ssMethod = ""
        ssPrevMethod = ""
        ssMethodList = ""

        If Not (ProcName Is Nothing AndAlso ProcName <> "") Then

            Dim stStack As New StackTrace(1, True)
            Dim sfStack As StackFrame = st.GetFrame(1)

            Dim sfCurFrame As StackFrame = st.GetFrame(2)
            Dim intCurLine As Integer = sfCurFrame.GetFileLineNumber()
            Dim intCurCol As Integer = sfCurFrame.GetFileColumnNumber()

            ProcName = "Unknown"
            If Not st Is Nothing AndAlso st.FrameCount > 0 Then

                ProcName = st.GetFrame(0).GetFileName
                Dim frames() As StackFrame = st.GetFrames()
                ProcName = frames(0).ToString
                If Not ProcName Is Nothing Then
                    ssMethod = frames(0).GetMethod.Name
                    ssPrevMethod = frames(1).GetMethod.Name

                    If frames.Count > 0 Then
                        For i As Integer = 0 To frames.Count - 1
                            ' Frames without symbol information have no file name and contribute
                            ' only their method name; the others also add line and column numbers.
                            If NullCheckStr(frames(i).GetFileName) = "" Then
                                ssMethodList = ssMethodList & frames(i).GetMethod.Name
                            Else
                                ' LastIndexOf returns -1 when the file path has no backslash.
                                ' Otherwise Substring keeps the text from the last backslash on,
                                ' so C:\src\mod.vb adds \mod.vb right after the method name.
                                If NullCheckNum(NullCheckStr(frames(i).GetFileName).LastIndexOf("\"), 0) = -1 Then
                                    ssMethodList = ssMethodList & frames(i).GetMethod.Name & " line:" & frames(i).GetFileLineNumber() & " col:" & frames(i).GetFileColumnNumber
                                Else
                                    ssMethodList = ssMethodList & frames(i).GetMethod.Name & NullCheckStr(frames(i).GetFileName).Substring(NullCheckNum(NullCheckStr(frames(i).GetFileName).LastIndexOf("\"), 0)) & " line:" & frames(i).GetFileLineNumber() & " col:" & frames(i).GetFileColumnNumber()
                                End If
                            End If
                            ' Frames are separated by CRLF, with no separator after the last one.
                            If i < frames.Count - 1 Then ssMethodList = ssMethodList & vbCrLf
                        Next
                    End If
                End If
            End If
            ' On a developer computer this single printer-settings message is dropped without
            ' being logged or shown.
            If bIsDeveloperComputer And ErrDesc = "Settings to access printer 'TPS1' are not valid." Then
                Exit Sub
            End If
        End If

        ' An unnamed thread contributes empty text, so the message then starts with " - Error: ".
        ErrDesc = Thread.CurrentThread.Name & " - Error: " & ErrDesc & vbCrLf &
                  "Method: " & ssMethod & vbCrLf &
                  "Previous Method: " & ssPrevMethod


        ' Only messages containing ComObject carry the stack listing into the log. The message box
        ' always shows the three-line text without the listing.
        If ErrDesc.Contains("ComObject") Then
            AppendError(ErrDesc & vbNewLine & ssMethodList)
        Else
            AppendError(ErrDesc)
        End If

        MessageBox.Show(ErrDesc)
        Exit Sub

ErrHandler:
        Debug.WriteLine(Err.Description)
        Exit Sub
    End Sub

    ''' <summary>
    ''' SafelyDisplayError for motion errors: the message names the motor unless Motor is -1.
    ''' </summary>
    Public Sub SafelyDisplayYasError(ByVal ErrDesc As String,
                                     Optional ByVal Motor As Integer = -1)
        If Motor <> -1 Then ErrDesc = GetMotorNameFromIndex(Motor) & " MOTOR - " & ErrDesc
        SafelyDisplayError(ErrDesc, "")
    End Sub

#End Region

#Region "-------------------CREATE AND WORK WITH DATAVIEW---------------------------------------------"
    ''' <summary>
    ''' Builds an empty table from two parallel comma lists, one name and one type code per
    ''' position, and returns a view over it. For example, "O4,Name,Qty" with "S,S,I" gives a String
    ''' key column, a String column of up to 200 characters and an Integer column. Column names are
    ''' trimmed but the type codes are not. If the type list is shorter than the name list, the
    ''' index fails into the handler and the function returns Nothing.
    ''' </summary>
    Public Function CreateDataView(ByVal FieldNames As String,
                                   ByVal DataTypes As String) As DataView
        On Error GoTo ErrHandler
        Dim TempDataColum As System.Data.DataColumn
        Dim PrimaryKeys(0) As DataColumn
        Dim FieldList() As String
        Dim DataTypeList() As String
        Dim i As Integer
        Dim TempDataTable As DataTable
        Dim TempDataView As New DataView

        FieldList = FieldNames.Split(CChar(","))
        DataTypeList = DataTypes.Split(CChar(","))

        TempDataTable = New DataTable
        For i = 0 To FieldList.Count - 1
            TempDataColum = New DataColumn(FieldList(i).ToString.Trim)
            ' Codes are upper-cased before matching. A code that matches no case, including SMAX
            ' after upper-casing, leaves DataColumn's default of String with no length limit.
            Select Case DataTypeList(i).ToUpper
                Case "I"
                    TempDataColum.DataType = GetType(Integer)
                Case "S"
                    TempDataColum.DataType = GetType(String)
                    TempDataColum.MaxLength = 200
                Case "SMax"
                    TempDataColum.DataType = GetType(String)
                    TempDataColum.MaxLength = -1
                Case "D"
                    TempDataColum.DataType = GetType(Double)
                Case "SINGLE"
                    TempDataColum.DataType = GetType(Single)
                Case "T"
                    TempDataColum.DataType = GetType(String)
                    TempDataColum.MaxLength = -1
                Case "DATE"
                    TempDataColum.DataType = GetType(DateTime)
                Case "DATETIME"
                    TempDataColum.DataType = GetType(DateTime)
                Case "B"
                    TempDataColum.DataType = GetType(Boolean)
                    TempDataColum.DefaultValue = False
            End Select

            ' A column named exactly O4 becomes the table's only primary key. The untrimmed list
            ' entry is compared, so " O4" written after ", " does not match.
            If FieldList(i) = "O4" Then
                PrimaryKeys(0) = TempDataColum
                TempDataColum.Unique = True
            Else
                TempDataColum.Unique = False
            End If
            TempDataColum.AllowDBNull = True
            TempDataColum.Caption = FieldList(i)
            TempDataTable.Columns.Add(TempDataColum)
        Next
        TempDataTable.PrimaryKey = PrimaryKeys

        TempDataView = New DataView(TempDataTable)
        ' The view keeps its own reference to the table, and the table's columns and rows remain
        ' readable through the view after this Dispose.
        TempDataTable.Dispose()
        TempDataTable = Nothing

        Return TempDataView

ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds columns to the table behind an existing view, using CreateDataView's list format plus
    ''' optional lists of target ordinals and default values matched by position. Unlike
    ''' CreateDataView, codes are matched case-sensitively and S columns allow 500 characters. A
    ''' list shorter than FieldNames, or a name that already exists, makes a step fail. The handler
    ''' then shows the error and returns Nothing, and any columns added earlier in the call stay on
    ''' the table.
    ''' </summary>
    Public Function AddDataViewColumns(ByRef dv As DataView,
                                       ByVal FieldNames As String,
                                       ByVal DataTypes As String,
                                       Optional ByVal Ordinals As String = "",
                                       Optional ByVal DefaultValues As String = "") As DataView
        On Error GoTo ErrHandler
        Dim TempDataColum As System.Data.DataColumn
        Dim PrimaryKeys(0) As DataColumn
        Dim FieldList() As String
        Dim DataTypeList() As String
        Dim DefaultList() As String
        Dim OrdinalList() As String
        Dim i As Integer
        Dim TempDataTable As DataTable

        FieldList = FieldNames.Split(CChar(","))
        DataTypeList = DataTypes.Split(CChar(","))

        If Ordinals <> "" Then
            OrdinalList = Ordinals.Split(CChar(","))
        End If

        If DefaultValues <> "" Then
            DefaultList = DefaultValues.Split(CChar(","))
        End If


        TempDataTable = New DataTable
        For i = 0 To FieldList.Count - 1
            TempDataColum = New DataColumn(FieldList(i).Trim)
            Select Case DataTypeList(i)
                Case "I"
                    TempDataColum.DataType = GetType(Integer)
                    ' An empty entry in the default list leaves that column with no default even
                    ' when other entries are given.
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        TempDataColum.DefaultValue = CInt(DefaultList(i))
                    End If
                Case "S"
                    TempDataColum.DataType = GetType(String)
                    TempDataColum.MaxLength = 500
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        TempDataColum.DefaultValue = DefaultList(i)
                    End If
                Case "D"
                    TempDataColum.DataType = GetType(Double)
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        ' Val reads the leading number with '.' as the decimal point whatever the
                        ' culture, so "2.5x" gives 2.5 and text with no leading digits gives 0.
                        TempDataColum.DefaultValue = Val(DefaultList(i))
                    End If
                Case "T"
                    TempDataColum.DataType = GetType(String)
                    TempDataColum.MaxLength = -1
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        TempDataColum.DefaultValue = DefaultList(i)
                    End If
                Case "B"
                    TempDataColum.DataType = GetType(Boolean)
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        ' The Boolean column is given CInt of the default text, or 0 when none is
                        ' listed.
                        TempDataColum.DefaultValue = CInt(DefaultList(i))
                    Else
                        TempDataColum.DefaultValue = 0
                    End If
                Case "DATETIME"
                    TempDataColum.DataType = GetType(DateTime)
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        TempDataColum.DefaultValue = CDate(DefaultList(i))
                    End If
                Case "DATE"
                    TempDataColum.DataType = GetType(DateTime)
                    If DefaultValues <> "" AndAlso DefaultList(i) <> "" Then
                        TempDataColum.DefaultValue = CDate(DefaultList(i))
                    End If
                Case "GUID"
                    TempDataColum.DataType = GetType(Guid)
            End Select

            If FieldList(i).Trim = "O4" Then
                PrimaryKeys(0) = TempDataColum
                TempDataColum.Unique = True
            Else
                TempDataColum.Unique = False
            End If
            TempDataColum.AllowDBNull = True
            TempDataColum.Caption = FieldList(i).Trim
            dv.Table.Columns.Add(TempDataColum)
            ' SetOrdinal runs right after each Add, so ordinals are applied in list order and a
            ' later move can shift an earlier column. For example, adding A at ordinal 0 and then
            ' B at ordinal 0 leaves B first and A second.
            If Ordinals <> "" Then TempDataColum.SetOrdinal(CInt(OrdinalList(i)))
        Next
        Return dv
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

#End Region

#Region "-------------------DISPLAY CONTENTS OF DATAVIEW ON SCREEN---------------------------------------------"
    ''' <summary>
    ''' Writes the view's rows as fixed-width text to the debug output. The header and every row are
    ''' first gathered into one string, with marker separators between fields and rows, while each
    ''' column's widest text is measured and then capped at 30. The string is then split back apart
    ''' and each cell is padded to its width plus two spaces. Byte-array columns print as "Byte
    ''' Field".
    ''' </summary>
    Public Sub PrintDataView(ByVal DV As DataView)
        On Error GoTo ErrHandler

        Dim i As Integer
        ' The array's upper bound is the column count, which gives one spare slot. The separator
        ' after each row's last field makes the split yield an empty final field, and that field
        ' uses this slot with width 0.
        Dim ColumnWidth(DV.Table.Columns.Count) As Integer
        Dim sReplaceText As String
        Dim sFieldSeparator As String
        Dim sEndRowSeparator As String
        Dim DerivedRow() As String
        Dim DerivedValue() As String
        Dim FieldValue As String
        Dim sb As System.Text.StringBuilder
        Dim sTempString As String

        sb = New System.Text.StringBuilder("")

        ' Three-character marker strings that delimit fields and rows inside the builder. A cell
        ' value that contains either sequence is split at that point.
        sFieldSeparator = Chr(200) & Chr(255) & Chr(251)
        sEndRowSeparator = Chr(201) & Chr(254) & Chr(253)

        For i = 0 To DV.Table.Columns.Count - 1
            If ColumnWidth(i) < DV.Table.Columns(i).ColumnName.Length Then
                ColumnWidth(i) = DV.Table.Columns(i).ColumnName.Length
            End If
            sb.Append(DV.Table.Columns(i).ColumnName & sFieldSeparator)
        Next

        sb.Append(sEndRowSeparator)

        For c = 0 To DV.Count - 1
            For i = 0 To DV.Table.Columns.Count - 1
                If ColumnWidth(i) < DV(c)(i).ToString.Length Then
                    ColumnWidth(i) = DV(c)(i).ToString.Length
                End If

                Select Case DV.Table.Columns(i).DataType.ToString.ToUpper
                    Case "SYSTEM.BYTE[]"
                        sb.Append("Byte Field" & sFieldSeparator)
                    Case "SYSTEM.GUID"
                        sb.Append(NullCheckStr(DV(c)(i).ToString) & sFieldSeparator)
                    Case Else
                        sb.Append(NullCheckStr(DV(c)(i)) & sFieldSeparator)
                End Select
            Next
            sb.Append(sEndRowSeparator)
        Next

        For i = 0 To ColumnWidth.Count - 2
            If ColumnWidth(i) > 30 Then ColumnWidth(i) = 30
        Next

        ' The row marker after the last row leaves an empty final piece, which prints as a blank
        ' line here.
        DerivedRow = sb.ToString.Split(New String() {sEndRowSeparator}, StringSplitOptions.None)

        For r = 0 To DerivedRow.Count - 1
            sb.Length = 0
            DerivedValue = DerivedRow(r).Split(New String() {sFieldSeparator}, StringSplitOptions.None)

            For c = 0 To DerivedValue.Count - 1
                ' Padding to a width already capped at 30 cannot push a short value past 30, so
                ' only values longer than 30 characters are cut. A 40-character value prints as
                ' its first 26 characters plus "..." and is then padded to width 32.
                If DerivedValue(c).PadRight(ColumnWidth(c)).Length > 30 Then
                    sTempString = DerivedValue(c).Substring(0, 26) & "..."
                    Debug.Write(sTempString.PadRight(ColumnWidth(c) + 2))
                    sb.Append(sTempString.PadRight(ColumnWidth(c) + 2))
                Else
                    sb.Append(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                    Debug.Write(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                End If
            Next
            Debug.WriteLine("")
        Next

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        ' Execution resumes at the statement after the one that failed, so a bad cell raises a
        ' message box but the rest of the output still prints.
        Resume Next
    End Sub

    ''' <summary>
    ''' Uses the same layout and rules as PrintDataView, but reads the table's rows directly in
    ''' stored order, without any view's filter or sort.
    ''' </summary>
    Public Sub PrintDataTable(ByVal DT As DataTable)
        On Error GoTo ErrHandler
        Dim i As Integer
        Dim ColumnWidth(DT.Columns.Count) As Integer
        Dim sReplaceText As String
        Dim sFieldSeparator As String
        Dim sEndRowSeparator As String
        Dim DerivedRow() As String
        Dim DerivedValue() As String
        Dim FieldValue As String
        Dim sb As System.Text.StringBuilder
        Dim sTempString As String

        sb = New System.Text.StringBuilder("")

        sFieldSeparator = Chr(200) & Chr(255) & Chr(251)
        sEndRowSeparator = Chr(201) & Chr(254) & Chr(253)

        For i = 0 To DT.Columns.Count - 1
            If ColumnWidth(i) < DT.Columns(i).ColumnName.Length Then
                ColumnWidth(i) = DT.Columns(i).ColumnName.Length
            End If
            sb.Append(DT.Columns(i).ColumnName & sFieldSeparator)
        Next

        sb.Append(sEndRowSeparator)

        For c = 0 To DT.Rows.Count - 1
            For i = 0 To DT.Columns.Count - 1
                If ColumnWidth(i) < DT.Rows(c)(i).ToString.Length Then
                    ColumnWidth(i) = DT.Rows(c)(i).ToString.Length
                End If

                Select Case DT.Columns(i).DataType.ToString.ToUpper
                    Case "SYSTEM.BYTE[]"
                        sb.Append("Byte Field" & sFieldSeparator)
                    Case "SYSTEM.GUID"
                        sb.Append(NullCheckStr(DT.Rows(c)(i).ToString) & sFieldSeparator)
                    Case Else
                        sb.Append(NullCheckStr(DT.Rows(c)(i)) & sFieldSeparator)
                End Select
            Next
            sb.Append(sEndRowSeparator)
        Next

        For i = 0 To ColumnWidth.Count - 2
            If ColumnWidth(i) > 30 Then ColumnWidth(i) = 30
        Next

        DerivedRow = sb.ToString.Split(New String() {sEndRowSeparator}, StringSplitOptions.None)

        For r = 0 To DerivedRow.Count - 1
            sb.Length = 0
            DerivedValue = DerivedRow(r).Split(New String() {sFieldSeparator}, StringSplitOptions.None)

            For c = 0 To DerivedValue.Count - 1
                If DerivedValue(c).PadRight(ColumnWidth(c)).Length > 30 Then
                    sTempString = DerivedValue(c).Substring(0, 26) & "..."
                    Debug.Write(sTempString.PadRight(ColumnWidth(c) + 2))
                    sb.Append(sTempString.PadRight(ColumnWidth(c) + 2))
                Else
                    sb.Append(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                    Debug.Write(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                End If
            Next
            Debug.WriteLine("")
        Next

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Prints a header line and one value line for a single row. GUID columns print as "Guid
    ''' Field", and the empty piece after the row marker is skipped, so no trailing blank line is
    ''' written.
    ''' </summary>
    Public Sub PrintDataRow(ByVal DR As DataRow)
        On Error GoTo ErrHandler

        If DR Is Nothing Then Exit Sub

        Dim i As Integer
        Dim ColumnWidth(DR.Table.Columns.Count) As Integer
        Dim sReplaceText As String
        Dim sFieldSeparator As String
        Dim sEndRowSeparator As String
        Dim DerivedRow() As String
        Dim DerivedValue() As String
        Dim FieldValue As String
        Dim sb As System.Text.StringBuilder
        Dim sTempString As String

        sb = New System.Text.StringBuilder("")

        sFieldSeparator = Chr(200) & Chr(255) & Chr(251)
        sEndRowSeparator = Chr(201) & Chr(254) & Chr(253)

        For i = 0 To DR.Table.Columns.Count - 1
            If ColumnWidth(i) < DR.Table.Columns(i).ColumnName.Length Then
                ColumnWidth(i) = DR.Table.Columns(i).ColumnName.Length
            End If
            sb.Append(DR.Table.Columns(i).ColumnName & sFieldSeparator)
        Next

        sb.Append(sEndRowSeparator)

        For i = 0 To DR.Table.Columns.Count - 1
            If ColumnWidth(i) < DR(i).ToString.Length Then
                ColumnWidth(i) = DR(i).ToString.Length
            End If

            Select Case DR.Table.Columns(i).DataType.ToString.ToUpper
                Case "SYSTEM.BYTE[]"
                    sb.Append("Byte Field" & sFieldSeparator)
                Case "SYSTEM.GUID"
                    sb.Append("Guid Field" & sFieldSeparator)
                Case Else
                    sb.Append(NullCheckStr(DR(i)) & sFieldSeparator)
            End Select
        Next
        sb.Append(sEndRowSeparator)

        For i = 0 To ColumnWidth.Count - 2
            If ColumnWidth(i) > 30 Then ColumnWidth(i) = 30
        Next

        DerivedRow = sb.ToString.Split(New String() {sEndRowSeparator}, StringSplitOptions.None)

        For r = 0 To DerivedRow.Count - 1
            If DerivedRow(r) = "" Then Continue For
            sb.Length = 0
            DerivedValue = DerivedRow(r).Split(New String() {sFieldSeparator}, StringSplitOptions.None)

            For c = 0 To DerivedValue.Count - 1
                If DerivedValue(c).PadRight(ColumnWidth(c)).Length > 30 Then
                    sTempString = DerivedValue(c).Substring(0, 26) & "..."
                    Debug.Write(sTempString.PadRight(ColumnWidth(c) + 2))
                    sb.Append(sTempString.PadRight(ColumnWidth(c) + 2))
                Else
                    sb.Append(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                    Debug.Write(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                End If
            Next
            Debug.WriteLine("")
        Next

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Uses the same layout as PrintDataRow for the row behind a DataRowView. Widths are measured
    ''' through NullCheckStr, so DBNull counts as zero width. GUID columns print their value, or
    ''' "NULL GUID" when empty.
    ''' </summary>
    Public Sub PrintDataRowView(ByVal DRV As DataRowView)
        On Error GoTo ErrHandler

        If DRV Is Nothing Then Exit Sub

        Dim i As Integer
        Dim ColumnWidth(DRV.DataView.Table.Columns.Count) As Integer
        Dim sReplaceText As String
        Dim sFieldSeparator As String
        Dim sEndRowSeparator As String
        Dim DerivedRow() As String
        Dim DerivedValue() As String
        Dim FieldValue As String
        Dim sb As System.Text.StringBuilder
        Dim sTempString As String

        sb = New System.Text.StringBuilder("")

        sFieldSeparator = Chr(200) & Chr(255) & Chr(251)
        sEndRowSeparator = Chr(201) & Chr(254) & Chr(253)

        For i = 0 To DRV.DataView.Table.Columns.Count - 1
            If ColumnWidth(i) < DRV.DataView.Table.Columns(i).ColumnName.Length Then
                ColumnWidth(i) = DRV.DataView.Table.Columns(i).ColumnName.Length
            End If
            sb.Append(DRV.DataView.Table.Columns(i).ColumnName & sFieldSeparator)
        Next

        sb.Append(sEndRowSeparator)

        For i = 0 To DRV.DataView.Table.Columns.Count - 1
            If ColumnWidth(i) < NullCheckStr(DRV(i)).Length Then
                ColumnWidth(i) = NullCheckStr(DRV(i)).Length
            End If

            Select Case DRV.DataView.Table.Columns(i).DataType.ToString.ToUpper
                Case "SYSTEM.BYTE[]"
                    sb.Append("Byte Field" & sFieldSeparator)
                Case "SYSTEM.GUID"
                    If IsDBNull(DRV(i)) Then
                        sb.Append("NULL GUID" & sFieldSeparator)
                    Else
                        sb.Append(CType(DRV(i), Guid).ToString & sFieldSeparator)
                    End If
                Case Else
                    sb.Append(NullCheckStr(DRV(i)) & sFieldSeparator)
            End Select
        Next
        sb.Append(sEndRowSeparator)

        For i = 0 To ColumnWidth.Count - 2
            If ColumnWidth(i) > 30 Then ColumnWidth(i) = 30
        Next

        DerivedRow = sb.ToString.Split(New String() {sEndRowSeparator}, StringSplitOptions.None)

        For r = 0 To DerivedRow.Count - 1
            If DerivedRow(r) = "" Then Continue For
            sb.Length = 0
            DerivedValue = DerivedRow(r).Split(New String() {sFieldSeparator}, StringSplitOptions.None)

            For c = 0 To DerivedValue.Count - 1
                If DerivedValue(c).PadRight(ColumnWidth(c)).Length > 30 Then
                    sTempString = DerivedValue(c).Substring(0, 26) & "..."
                    Debug.Write(sTempString.PadRight(ColumnWidth(c) + 2))
                    sb.Append(sTempString.PadRight(ColumnWidth(c) + 2))
                Else
                    sb.Append(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                    Debug.Write(DerivedValue(c).PadRight(ColumnWidth(c) + 2))
                End If
            Next
            Debug.WriteLine("")
        Next

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
    End Sub

#End Region

#Region "-------------------GENERAL PURPOSE FUNCTIONS----------------------------------------------------------------------------------"
    ''' <summary>
    ''' Reads an image from the stream and returns a copy that does not need the stream, so the
    ''' caller may close it (an image read from a stream needs it open as long as it is drawn).
    ''' </summary>
    Public Function ImageFromStreamCopy(ByVal s As IO.Stream) As Image
        Using streamImage As Image = Image.FromStream(s)
            ' The Bitmap copy is made before Using disposes the stream-bound image, so the
            ' returned image holds its own pixels.
            Return New Bitmap(streamImage)
        End Using
    End Function

    ''' <summary>
    ''' Text for a RowFilter LIKE literal: single quotes are doubled and [ ] * % go in brackets, so
    ''' LIKE takes them as text. "O'Neil 2*4" becomes "O''Neil 2[*]4".
    ''' </summary>
    Public Function EscapeLikeValue(ByVal Value As String) As String
        ' There is no error handler here, so a Nothing value raises to the caller.
        Return System.Text.RegularExpressions.Regex.Replace(Value.Replace("'", "''"), "[\[\]*%]", "[$0]")
    End Function

    ''' <summary>
    ''' When the executable's folder path contains \DEBUG or \RELEASE in any letter case, the last
    ''' two path segments are cut off, so C:\App\bin\Debug becomes C:\App. Two segments are cut
    ''' wherever in the path the match occurred. A path with too few backslashes fails in Substring,
    ''' and the handler shows the error and returns Nothing.
    ''' </summary>
    Public Function GetAppPath(Optional ByVal RemoveDebugFolder As Boolean = True) As String
        On Error GoTo ErrHandler

        Dim sFolderPath As String = My.Application.Info.DirectoryPath

        If RemoveDebugFolder Then
            If sFolderPath.ToString.ToUpper.Contains("\DEBUG") OrElse
               sFolderPath.ToString.ToUpper.Contains("\RELEASE") Then
                For i As Integer = 1 To 2
                    sFolderPath = sFolderPath.Substring(0, sFolderPath.LastIndexOf("\"))
                Next
            End If
        End If
        Return sFolderPath

ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Function

#End Region

#Region "----------------DATABASE LEVEL FUNCTIONS----------------------------------------------------------------------------------"

    'Purpose: to return a DataRow from a specified table for the item specified by TableName and ItemName
    'Receive: Reference to Connection to database
    '         TableName as string
    '         ItemName as string
    'Return:  A DataRow if successful or Nothing if there was an error

    Public Function GetDataRow(ByVal TableName As String,
                               ByVal ItemName As String,
                               ByVal DBase As SqlConnection) As DataRow
        ' Two table names are answered from views already in memory: CATALOG PARTS from DVCP and
        ' PP_EXTRU DESIGN PARAM from DVEPP, each sorted on NAME and searched with Find. A miss
        ' there leaves the result as Nothing. Every other table name, or PP_EXTRU when DVEPP is
        ' missing or empty, is looked up by querying the table on NAME.
        On Error GoTo ErrHandler

        Dim sQuery As String
        Dim RowNum As Integer
        Dim TempDRV As System.Data.DataRowView
        Dim DA As SqlDataAdapter
        Dim TableDT As DataTable
        Dim DR As DataRow

        ' A Nothing item is searched for as empty text.
        If ItemName Is Nothing Then ItemName = ""

        Select Case TableName
            Case "CATALOG PARTS"
                DVCP.Sort = "NAME"
                RowNum = DVCP.Find(ItemName)
                If RowNum = -1 Then
                    DVCP.Sort = "NAME"
                    RowNum = DVCP.Find(ItemName)
                End If

                If RowNum <> -1 Then
                    DR = DVCP.Item(RowNum).Row
                End If

            Case "PP_EXTRU DESIGN PARAM"
                If DVEPP Is Nothing OrElse
                   DVEPP.Count = 0 Then
                    GoTo RestOfProcess
                End If

                If DVEPP.Sort <> "NAME" Then DVEPP.Sort = "NAME"

                RowNum = DVEPP.Find(ItemName)

                If RowNum <> -1 Then
                    DR = DVEPP.Item(RowNum).Row
                End If

            Case Else
                GoTo RestOfProcess

        End Select

        GoTo ExitProcedure

RestOfProcess:
        ' SQL cannot take a table name as a parameter, so the name is bracketed into the text,
        ' while the item value is passed as @p0.
        sQuery = "SELECT * FROM [" & TableName & "] WHERE NAME = @p0"
        DA = New SqlDataAdapter(sQuery, DBase)
        DA.SelectCommand.Parameters.AddWithValue("@p0", ItemName)
        TableDT = New DataTable()
        ' The invariant locale makes the table's string comparison, sorting and filter parsing the
        ' same on every machine.
        TableDT.Locale = System.Globalization.CultureInfo.InvariantCulture
        DA.Fill(TableDT)

        If TableDT.Rows.Count > 0 Then
            DR = TableDT.Rows(0)
        Else
            ' When no row matches, NewRow returns a detached row with the table's columns, holding
            ' column defaults or DBNull. Callers therefore get a non-Nothing row that is not part
            ' of any table's Rows.
            DR = TableDT.NewRow()

            Select Case TableName.ToUpper
                Case "PROJECT"
                Case "FRAMES"

            End Select

        End If

        DA.Dispose()
        TableDT.Dispose()

ExitProcedure:
        Return DR

' Every error ends at ExitProcedure without any message, returning whatever DR holds at that
' point, which is Nothing when the failure happens before a row is assigned.
ErrHandler:
        Select Case Err.Number
            Case Else
        End Select

        Resume ExitProcedure
    End Function

    ''' <summary>
    ''' Runs a SELECT whose values are passed as parameters @p0, @p1, ... in order and returns its
    ''' rows as a DataView (Nothing after an error, as GetDataView does).
    ''' </summary>
    Public Function ParamView(ByVal sSQL As String, ByVal DBase As SqlClient.SqlConnection, ByVal ParamArray Values() As Object) As DataView
        On Error GoTo ErrHandler
        Dim cmd As New SqlClient.SqlCommand(sSQL, DBase)
        ' Parameter names follow position, so with SQL "... WHERE A = @p0 AND B = @p1" and values
        ' 5 and "x", 5 binds to @p0 and "x" to @p1. AddWithValue infers each SQL type from the
        ' .NET value.
        For i As Integer = 0 To Values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        cmd.Dispose()
        ' The view is the DefaultView of a new table. Unlike GetDataView, this call takes no lock,
        ' does not retry and cannot make the view read-only.
        Return dt.DefaultView
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills a new table from sQuery while holding SyncObjectGetDataview and returns a view over
    ''' it, made read-only when AllowChanges is False and sorted on OrderBy when that names an
    ''' existing column. On errors, two specific invalid-column messages return Nothing quietly. A
    ''' message naming FAB RULES LIBRARY reopens RSMultiDataDB and jumps back to run the query
    ''' again. Other failures are tried up to two more times before the error is shown and Nothing
    ''' is returned.
    ''' </summary>
    Public Function GetDataView(ByVal sQuery As String,
                                ByVal DBase As SqlConnection,
                                Optional ByVal OrderBy As String = "",
                                Optional ByVal AllowChanges As Boolean = True) As DataView
        On Error GoTo ErrHandler

        Dim TryCnt As Integer = 0
        Dim TempDataView As DataView
RetryQuery:
        SyncLock SyncObjectGetDataview
            Dim TempDataTable As DataTable

            Dim sqlCMD As SqlCommand = New SqlCommand(sQuery, DBase)
            ' The timeout is divided by the attempt number: with the default of 30 seconds, the
            ' tries get 30, 15 and then 10 seconds.
            sqlCMD.CommandTimeout /= (TryCnt + 1)

            Dim DA As SqlDataAdapter = New SqlDataAdapter(sqlCMD)
            TempDataTable = New DataTable
            TempDataTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            DA.Fill(TempDataTable)

            TempDataView = New DataView(TempDataTable)

            If AllowChanges = False Then
                TempDataView.AllowNew = False
                TempDataView.AllowEdit = False
                TempDataView.AllowDelete = False
            End If

            ' OrderBy must be one bare column name. A value such as "A, B" or "A DESC" fails
            ' Contains and leaves the view unsorted.
            If OrderBy <> "" AndAlso TempDataView.Table.Columns.Contains(OrderBy) Then
                TempDataView.Sort = OrderBy
            End If

            TempDataTable.Dispose()
            DA.Dispose()
            TempDataTable = Nothing
            DA = Nothing
        End SyncLock

ExitProcedure:
        Return TempDataView

ErrHandler:
        If Err.Description.ToUpper = "Invalid column name 'VertListCount'.".ToUpper Then
            Resume ExitProcedure
        End If

        If Err.Description.ToUpper.Contains("FAB RULES LIBRARY") Then

            ' The network flag chooses between the server connection and the local Express
            ' instance with an attached database file. If reconnecting fails, a message is shown
            ' and handling continues with the checks below.
            If bRSNetwork Then
                If Not OpenDatabase(RSMultiDataDB,
                                    "Data Source=SQLOLEDB.1;Password=YOUR_PASSWORD;Persist Security Info=True;User ID=" &
                                    "YOUR_USER_ID" & ";Initial Catalog=" &
                                    "Multi\Multi_Data;Data Source=" & sPrideLixServer) Then
                    OPTMSG("UNABLE TO CONNECT TO PRIDELIX DB", False)
                Else
                    GoTo RetryQuery
                End If
            Else
                If Not OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014" &
                                                   ";AttachDbFilename=" & RSMultiDBLocation &
                                                   ";Integrated Security=True;Connect Timeout=30;User Instance=True") Then
                    OPTMSG("UNABLE TO CONNECT TO PRIDELIX DB", False)
                Else
                    GoTo RetryQuery
                End If
            End If

        End If

        If Err.Description = "Invalid column name 'G1'." Then
            Resume ExitProcedure
        End If

        ' TryCnt counts retries, so a query runs at most three times through this branch, with
        ' Wait(0.5) before each retry.
        If TryCnt < 2 Then
            TryCnt += 1
            Wait(0.5)
            Resume RetryQuery
        End If

        ' This is reached only after the retries are used up. Resume runs the exact statement that
        ' failed again.
        If Err.Description.Contains("open DataReader associated") Then
            Resume
        End If

        SafelyDisplayError(Err.Description, "")
        Resume ExitProcedure
    End Function

    Public Sub OnRowUpdated_PKey(ByVal sender As Object,
                            ByVal args As SqlRowUpdatedEventArgs)

        On Error GoTo ErrHandler

        Dim PrimaryKey As Integer = 0
        Dim DBase As SqlConnection
        Dim CMD As SqlCommand = New SqlCommand("SELECT @@IDENTITY", DataDB)

        If args.StatementType = StatementType.Insert Then
            PrimaryKey = CMD.ExecuteScalar()
            args.Row("PKey") = PrimaryKey
        Else
            Exit Sub
        End If
ExitProcedure:
        Exit Sub

ErrHandler:
        ' A closed DataDB leaves the key unset and shows no message.
        If Err.Description = "ExecuteScalar requires an open and available Connection. The connection's current state is closed." Then
            Exit Sub
        End If

        Select Case Err.Number
            Case Else
        End Select

        SafelyDisplayError(Err.Description, "")
        Resume ExitProcedure

    End Sub

    ''' <summary>
    ''' Works the same way as OnRowUpdated_PKey, but writes the identity value into the row's ID
    ''' column.
    ''' </summary>
    Public Sub OnRowUpdated_ID(ByVal sender As Object,
                           ByVal args As SqlRowUpdatedEventArgs)

        On Error GoTo ErrHandler

        Dim PrimaryKey As Integer = 0
        Dim DBase As SqlConnection
        Dim CMD As SqlCommand = New SqlCommand("SELECT @@IDENTITY", DataDB)

        If args.StatementType = StatementType.Insert Then
            PrimaryKey = CMD.ExecuteScalar()
            args.Row("ID") = PrimaryKey
        Else
            Exit Sub
        End If
ExitProcedure:
        Exit Sub

ErrHandler:
        If Err.Description = "ExecuteScalar requires an open and available Connection. The connection's current state is closed." Then
            Exit Sub
        End If

        Select Case Err.Number
            Case Else
        End Select

        SafelyDisplayError(Err.Description, "")
        Resume ExitProcedure

    End Sub
#End Region

    ''' <summary>
    ''' Returns the pixel width TextRenderer gives for the text in this font with default flags,
    ''' which include its padding. An error shows a message and returns 0.
    ''' </summary>
    Public Function GetStringWidth(ByVal StringToMeasure As String,
                                   ByVal FontOfString As Font) As Integer
        On Error GoTo ErrHandler
        Dim StringSize As New SizeF
        Dim StringWidth As Integer

        StringSize = TextRenderer.MeasureText(StringToMeasure, FontOfString)
        StringWidth = CInt(StringSize.Width)

        Return StringWidth
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Return Nothing
        Resume Next
    End Function

    ''' <summary>
    ''' Returns True when the two values differ by at most 0.01 percent of value1's magnitude. For
    ''' example, 1000 and 1000.09 count as equal because the limit is 0.1, but 1000 and 1000.2 do
    ''' not. The tolerance scales with value1 only, so when value1 is 0 only an exact 0 matches.
    ''' Each call writes its verdict to the console.
    ''' </summary>
    Public Function HasMinimalDifference(ByVal value1 As Double, ByVal value2 As Double, ByVal units As Integer) As Boolean
        Dim Diff1 As Double = value1
        Dim Diff2 As Double = value2

        Dim minimal = Math.Abs((Diff1 * 0.0001))
        If Math.Abs(Diff1 - Diff2) <= minimal Then
            Console.WriteLine("double1 and double2 are equal.")
            Return True
        Else
            Console.WriteLine("double1 and double2 are unequal.")
            Return False
        End If
    End Function


    ''' <summary>
    ''' Exchanges the cells of two controls in the same panel. The first control's position is saved
    ''' before it is overwritten.
    ''' </summary>
    Public Sub tlpSwapControls(ByVal tlpParent As TableLayoutPanel, ByVal Control1 As Control, ByVal Control2 As Control)
        Dim c As TableLayoutPanelCellPosition = tlpParent.GetCellPosition(Control1)

        tlpParent.SetCellPosition(Control1, tlpParent.GetCellPosition(Control2))
        tlpParent.SetCellPosition(Control2, c)

    End Sub

    ''' <summary>
    ''' Swaps only the Left and Top values; sizes and parents stay as they were.
    ''' </summary>
    Sub SwapControlLocations(ByVal Control1 As Control, ByVal Control2 As Control)
        'Create a temporary location holder
        Dim tempX, tempY As Integer

        tempX = Control1.Left
        tempY = Control1.Top

        Control1.Left = Control2.Left
        Control1.Top = Control2.Top

        Control2.Left = tempX
        Control2.Top = tempY
    End Sub

    ''' <summary>
    ''' Writes one console line per upload progress event, with the user state, bytes sent, total
    ''' bytes and percentage.
    ''' </summary>
    Private Sub UploadProgressCallback(ByVal sender As Object, ByVal e As System.Net.UploadProgressChangedEventArgs)
        Console.WriteLine("{0}    uploaded {1} of {2} bytes. {3} % complete...",
        CType(e.UserState, String), e.BytesSent, e.TotalBytesToSend, e.ProgressPercentage)
    End Sub

    ''' <summary>
    ''' Runs on each progress event of the client started by DownloadFileASync and stores the latest
    ''' values as text in the dl fields. TotalBytesToReceive is -1 when the server sends no length.
    ''' </summary>
    Private Sub DownloadProgressCallback(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        dlUserState = NullCheckStr(e.UserState)
        dlBytesReceived = e.BytesReceived.ToString
        dlTotalBytes = e.TotalBytesToReceive.ToString
        dlProgress = e.ProgressPercentage.ToString
    End Sub

    ''' <summary>
    ''' Blocking download into the folder returned by GetAppPath, overwriting any file with the same
    ''' name. Failures show a plain MsgBox instead of going through SafelyDisplayError.
    ''' </summary>
    Public Sub DownloadFile(ByVal URL As String, ByVal FileName As String)
        On Error GoTo Errcode
        Dim x As System.Net.WebClient = New System.Net.WebClient

        x.DownloadFile(URL, GetAppPath() & "\" & FileName)


        Exit Sub

Errcode:
        MsgBox("Download File" & Err.Description)
    End Sub

    ''' <summary>
    ''' Starts the download and returns at once. Progress reaches the dl fields through
    ''' DownloadProgressCallback, and no completion event is handled here.
    ''' </summary>
    Public Sub DownloadFileASync(ByVal URL As String, ByVal FileName As String)
        On Error GoTo ErrHandler
        Dim Address As System.Uri
        Dim x As System.Net.WebClient = New System.Net.WebClient
        AddHandler x.DownloadProgressChanged,
        AddressOf DownloadProgressCallback

        Address = New System.Uri(URL)
        x.DownloadFileAsync(Address, GetAppPath() & "\" & FileName)
        Dim progress As New ProgressBar
        progress.Location = Control.MousePosition

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
    End Sub

#Region "-----------------------GET NEXT ID'S--------------------------------------------------"
    'Purpose: FETCHES THE FIRST RACK ID, STARTING AT 1, THAT IS NOT YET USED IN RACKNAMES
    'Return:  Integer as the next ID

    Public Function GetNextRackID() As Integer

        ' Walks the RACKID values in ascending order and returns the first number, counting from
        ' 1, that the walk does not find in its expected place. IDs 1, 2, 4 give 3; IDs 1, 2, 3
        ' give 4; an empty table gives 1.
        On Error GoTo ErrHandler

        Dim i As Integer
        Dim RackIDList As System.Data.DataView
        Dim NextID As Integer

        ' DoEvents lets pending window messages run before the query starts.
        My.Application.DoEvents()

        RackIDList = GetDataView("SELECT RACKID FROM RACKNAMES ORDER BY RACKID Asc",
                                 DataDB,
                                 "",
                                 True)

        If RackIDList.Count > 0 Then
            NextID = 1

            For i = 0 To RackIDList.Count - 1
                If Not NullCheckLong(RackIDList(i)("RACKID")) = NextID Then
                    GetNextRackID = NextID
                    If Not RackIDList Is Nothing Then RackIDList.Dispose() : RackIDList = Nothing
                    Exit Function
                End If
                NextID += 1
            Next

            GetNextRackID = NextID

        Else
            GetNextRackID = 1
        End If

        If Not RackIDList Is Nothing Then RackIDList.Dispose() : RackIDList = Nothing

        Exit Function
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Function

#End Region


    ''' <summary>
    ''' Returns False on a developer computer or when any of the four external settings is empty,
    ''' and True at once when ExtDB is already open. Otherwise it opens ExtDB and reads the column
    ''' set of cuts through a SELECT filtered on Qty = -1, adding FrameName when that column is
    ''' missing. Any error closes and clears ExtDB and returns False without a message.
    ''' </summary>
    Public Function OpenExternalDB() As Boolean

        'If you are on the developer computer Return false this keeps us from actually sending the files to home system
        'so you do not mess up the live version
        On Error GoTo ErrHandler
        If bIsDeveloperComputer Then Return False

        ' An existing ExtDB that is already open is reused.
        If ExtDB IsNot Nothing AndAlso ExtDB.State = ConnectionState.Open Then Return True

        If sExtServerName = "" Or sExtDatabaseName = "" Or sExtServerUserID = "" Or sExtServerPass = "" Then Return False

        Dim tmpDV As DataView

        If OpenDatabase(ExtDB, "Data Source=SQLOLEDB.1;Password=" & sExtServerPass & ";Persist Security Info=True;User ID=" &
                                     sExtServerUserID & ";Initial Catalog=" &
                                     sExtDatabaseName & ";Data Source=" & sExtServerName) Then
            'Check to see if the cut list has the FrameName column
            tmpDV = GetDataView("SELECT * FROM cuts WHERE Qty = -1", ExtDB, , True)
            If tmpDV.Table.Columns.Contains("FrameName") = False Then
                'Adding the FrameName column to the database
                AlterDatabaseTable("ALTER TABLE [cuts] ADD FrameName nvarchar(MAX)", ExtDB)
            End If
            tmpDV.Dispose() : tmpDV = Nothing
            Return True
        Else
            Return False
        End If


ErrHandler:
        If ExtDB IsNot Nothing Then ExtDB.Close()
        ExtDB = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Runs one statement that returns no rows, without the lock that ExecuteSQL takes. The
    ''' connection must already be open.
    ''' </summary>
    Public Sub AlterDatabaseTable(ByVal DBStatement As String,
                              ByVal DBase As SqlConnection)

        On Error GoTo ErrHandler

        Dim CMD As New SqlCommand(DBStatement, DBase)
        Dim RetValue As Integer

        CMD.CommandType = CommandType.Text
        RetValue = CMD.ExecuteNonQuery()
        CMD.Dispose() : CMD = Nothing

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Runs one statement (or batch) that returns no rows, under the same lock for all callers.
    ''' </summary>
    Public Sub ExecuteSQL(ByVal sSQL As String,
                          ByVal DBase As SqlConnection)

        On Error GoTo ErrHandler

        ' ExecuteNonQuery does not open the connection, so DBase must already be open.
        SyncLock SyncObjectExecuteSQL
            Dim CMD As New SqlCommand(sSQL, DBase)
            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()
            CMD.Dispose() : CMD = Nothing
        End SyncLock

        Exit Sub

ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Appends every row of Patterns to the STOCK sheet and every row of PatternDetails to the CUTS
    ''' sheet of a workbook in My Documents named after FabRun.OrderName. A missing workbook is
    ''' first copied from MasterPatternData.xlsx in the application folder, and writing then starts
    ''' at row index 1, the second row. For an existing workbook, each sheet starts at its first row
    ''' whose column A is empty. Every value is written as text through ToString.
    ''' </summary>
    Public Sub ExportPatternData()
        Dim xlBook As New C1XLBook
        On Error GoTo ErrHandler

        Dim xlSheet As XLSheet
        Dim xlCell As XLCell
        Dim StockDV As DataView
        Dim PatDetailsDV As DataView
        Dim r As Integer
        Dim c As Integer

        Dim sPatternDataFile As String

        sPatternDataFile = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/" & FabRun.OrderName & ".xlsx"

        Dim stockRow As Integer
        Dim CutsRow As Integer

        'Check to see if the pattern data file exists.  If not copy it from the backup file
        If My.Computer.FileSystem.FileExists(sPatternDataFile) = False Then
            xlBook.Clear()
            Dim sMasterPatternDataFile As String = GetAppPath(True) & "\MasterPatternData.xlsx"
            My.Computer.FileSystem.CopyFile(sMasterPatternDataFile, sPatternDataFile, True)
            stockRow = 1
            CutsRow = 1
        Else
            'Now find a start row
            xlBook.Clear()
            xlBook.Load(sPatternDataFile)

            xlSheet = xlBook.Sheets.Item("STOCK")

            ' Rows are zero-based, and scanning up to Rows.Count inclusive means a sheet with no
            ' gap in column A still yields the row after its last one.
            For r = 0 To xlSheet.Rows.Count
                xlCell = xlSheet.Item(r, 0)
                If xlCell.Text.ToString = "" Then
                    stockRow = r
                    Exit For
                End If
            Next

            xlSheet = xlBook.Sheets.Item("CUTS")

            For r = 0 To xlSheet.Rows.Count
                xlCell = xlSheet.Item(r, 0)
                If xlCell.Text.ToString = "" Then
                    CutsRow = r
                    Exit For
                End If
            Next
        End If

        ' The workbook is loaded again here, so both branches continue from the file on disk,
        ' including a template that was just copied.
        xlBook.Clear()

        xlBook.Load(sPatternDataFile)
        xlSheet = xlBook.Sheets.Item("STOCK")

        StockDV = GetDataView("Select * from Patterns", DataDB, , True)
        PatDetailsDV = GetDataView("Select * from PatternDetails", DataDB, , True)

        For r = 0 To StockDV.Count - 1
            For c = 0 To StockDV.Table.Columns.Count - 1
                xlCell = xlSheet.Item(r + stockRow, c)
                xlCell.Value = StockDV.Item(r).Item(c).ToString
            Next
        Next

        xlSheet = xlBook.Sheets.Item("CUTS")

        For r = 0 To PatDetailsDV.Count - 1
            For c = 0 To PatDetailsDV.Table.Columns.Count - 1
                xlCell = xlSheet.Item(r + CutsRow, c)
                xlCell.Value = PatDetailsDV.Item(r).Item(c).ToString
            Next
        Next

        ' Saving to the same path replaces the earlier file with the appended rows.
        xlBook.Save(sPatternDataFile)

        If Not xlBook Is Nothing Then xlBook.Dispose() : xlBook = Nothing
        xlSheet = Nothing
        xlCell = Nothing

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' The workbook is disposed on the error path too, after the message has been shown.
        If Not xlBook Is Nothing Then xlBook.Dispose() : xlBook = Nothing
    End Sub

#End Region


End Module
