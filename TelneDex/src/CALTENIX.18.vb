''' <summary>
''' Holds the program's shared global state and a set of helpers that work against the DataDB
''' database and the label printer. SortIntoBatches groups each order's Cutlist rows into
''' tool-compatible batches. SetInputTypes and SetOutputTypes number the Inputs and Outputs rows.
''' The Print routines build printer command strings and hand them to SendStringToPrinter with the
''' global PrinterName, gated by bPrintBarcode and Demo. Smaller helpers convert decimals to
''' fractions, scale acceleration by part profile, pick unique random fab names, and set up or tear
''' down the pattern views and motion log writers; InitializeGlobalPatterns must run again after
''' DisposeGlobalPatterns before those views are used.
''' </summary>
Module CALTENIX

    Public icount As Integer
    Public MBstate As String                ' SCANNING MOTION FOR SEQUENCE HANDLER
    Public W1 As String
    Public rc9 As Double
    '-----------------------------------------------------------------------------
    'GLOBAL VARIABLES DECLARED HERE - GLOBAL

    Public TPORT As Short
    Public II As Short
    Public GRAPH_DATA As String

    Public C7 As String
    Public C8 As String
    Public c9 As String

    Public K1 As Short
    Public K2 As Short
    Public K3 As Short
    Public CTEMP As Short

    Public TANSWER As String
    Public C6
    Public SPEED_COUNTER As Short
    ''' <summary>
    ''' No Stopwatch is created in this module, so this stays Nothing until some other code assigns
    ''' one.
    ''' </summary>
    Public stop_watch As Stopwatch
    Public mark As String



    Public OLD_POSx
    ''' <summary>
    ''' GetRandomFabName fills this from words.txt on its first call and keeps it for the rest of
    ''' the run, so edits to the file are not seen until the program restarts.
    ''' </summary>
    Public WordsList As List(Of String)

    ''''''''''''''''''''''''''''''''''PROJECT VARIABLES''''''''''''''''''''''''''''''''''

    'NOTCHER - DEPRECATED. USE CLASS variables instead.
    Public MiterOffsetDelay As Single      ' COMPENSATE FOR MITER SENSOR TO SHOP LINE OFFSET WHEN SENSOR APPROACHES FROM SAME DIRECTION

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'LITESAVER VARIABLES
    Public Number_of_lites As Short      ' NUMBER OF VERTICALS IN WINDOW
    Public Position1 As Single
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'NOTCH DATA
    Public Number_of_notches As Short
    Public Equal_spacing As Short
    Public Window_width As Single
    Public Window_height As Single
    Public Window_Name As String
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Old_POSITION1 As Single          ' TEMP OLD POS VARIABLES FOR COMPARISON
    Public TEMP_POSITION As Integer
    Public OLD_POSITION As Single

    Public OLD_STATUS As Integer            ' TEMP OLD status VALUE FOR COMPARISON
    Public POS_ERROR As Short
    Public iii As Short
    Public weld_length As Single
    Public Notch_spacing As Single
    Public Notch_angle As Single
    '---------------------------------------------------------------------------------

    Public msg As String            'USED AS GLOBAL FOR VB
    Public Msg_title As String
    Public Shift As Short
    Public Scale_factor_x As Single
    Public Scale_factor_y As Single
    Public Max_x As Single
    Public Max_y As Single
    Public Button As Short

    Public MIN_X_TWIP As Single
    Public MAX_X_TWIP As Single
    Public MIN_Y_TWIP As Single
    Public MAX_Y_TWIP As Single

    ''' <summary>
    ''' These values match the Windows ShowWindow commands: 0 hides a window and 5 shows it in its
    ''' current size and place.
    ''' </summary>
    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOW As Short = 5
    ''' <summary>
    ''' GWL_EXSTYLE is the extended-style index for GetWindowLong and SetWindowLong, and
    ''' WS_EX_TOOLWINDOW is the extended-style bit that marks a tool window.
    ''' </summary>
    Public Const GWL_EXSTYLE As Short = (-20)
    Public Const WS_EX_TOOLWINDOW As Integer = &H80

    ''' <summary>
    ''' These are ExitWindowsEx flags. EWX_FORCE is meant to be combined with Or, so 1 Or 4 gives 5,
    ''' which is a forced shutdown.
    ''' </summary>
    Public Const EWX_LOGOFF As Short = 0
    Public Const EWX_SHUTDOWN As Short = 1
    Public Const EWX_REBOOT As Short = 2
    Public Const EWX_FORCE As Short = 4

    ''' <summary>
    ''' Colours are small integer codes from 1 to 14, each distinct; they are codes only and carry
    ''' no RGB values.
    ''' </summary>
    Public Const WHITE As Integer = 1
    Public Const MAGENTA As Integer = 2
    Public Const CYAN As Integer = 3
    Public Const RED As Integer = 4
    Public Const BLUE As Integer = 5
    Public Const GREY As Integer = 6
    Public Const YELLOW As Integer = 7
    Public Const BROWN As Integer = 8
    Public Const HIGH_WHITE As Integer = 9
    Public Const BLACK As Integer = 10
    Public Const GREEN As Integer = 11
    Public Const LT_RED As Integer = 12
    Public Const LT_GREEN As Integer = 13
    Public Const LT_BLUE As Integer = 14

    'object: to look for the equal sign in a line of data
    ' returns 0 if =x is not found - returns -1 if the first data byte = x - othrwise returns a real value > 0
    'or returns the x_count where = is found this function zeros out x and counts the bytes in <or_string> until
    ' = is found, OR until x_count = Bv_no_of_bytes1
    '----------------------------------------------------------------------------------
    Private LINDEX_ As String
    Private REAL_X_COUNT As Integer                        'this variable holds the x_count after finding char
    Private NO_OF_BYTES2 As Integer
    ''' <summary>
    ''' Forwards to vbfindeq with the same values, except the search string moves from fifth place
    ''' to second. The result is whatever vbfindeq returns, so the return rules in the header
    ''' comment depend on that routine.
    ''' </summary>
    Public Function VB_FIND_EQ(ByRef OR_STRING_ As String, ByVal BV_FIRST_BYTE1 As Integer, ByVal BV_NO_OF_BYTES1 As Integer, ByVal BV_SEARCH_FOR_ As String, ByVal BV_STEP_BY As Integer, ByVal X_COUNT As Integer) As Integer

        VB_FIND_EQ = vbfindeq(OR_STRING_, BV_SEARCH_FOR_, BV_FIRST_BYTE1, BV_NO_OF_BYTES1, BV_STEP_BY, X_COUNT)

    End Function
    ''' <summary>
    ''' Returns the first K1 characters. Any K1 of zero or less gives "". Because Mid stops at the
    ''' end of the string, a K1 longer than the text returns the whole text.
    ''' </summary>
    Private Function lef_(ByRef C_ As String, ByVal K1 As Integer) As String

        lef_ = ""

        If K1 <= 0 Then

            Exit Function
        End If

        lef_ = Mid(C_, 1, K1)

    End Function
    ''' <summary>
    ''' Returns the last K1 characters by starting Mid at Len - K1 + 1, so rit_("ABCDE", 2) starts
    ''' at 4 and gives "DE". K1 must not exceed the length, since a start below 1 makes Mid raise an
    ''' error.
    ''' </summary>
    Private Function rit_(ByRef C_ As String, ByVal K1 As Integer) As String

        rit_ = ""

        If K1 <= 0 Then

            Exit Function
        End If

        rit_ = Mid(C_, Len(C_) - K1 + 1, K1)

    End Function

    ''' <summary>
    ''' Refreshes the input image through Yas1.Read_Inputs, but the result is False in every case
    ''' because nothing after the read changes it.
    ''' </summary>
    Public Function SawMotorON() As Boolean

        SawMotorON = False

        Yas1.Read_Inputs()

    End Function

    ''' <summary>
    ''' The sign chooses character or string comparison and the size chooses the mode: 1 and -1 are
    ''' binary, 2 and -2 are textual, and each Character member is the negation of its String
    ''' partner.
    ''' </summary>
    Public Enum OpMode
        StringBinaryCompare = 1 'Binary comparison mode, character by character.
        StringTextCompare = 2 'Textual comparison mode, where A = a.
        CharacterBinaryCompare = -StringBinaryCompare
        CharacterTextCompare = -StringTextCompare
    End Enum
    '=========================================================================================================
    '                                       GETFILEVERSIONINFO
    '=========================================================================================================
    '
    '   Returns a VBARRAY containing the ProductName, ProductVersion, FileDescription and FileVersion
    '   of an Executable File.
    '

    Public Structure VS_FIXEDFILEINFO
        ''' <summary>
        ''' Mirrors the Windows VS_FIXEDFILEINFO record as thirteen 32-bit fields in declaration
        ''' order, so field order must not change. Each MS/LS version pair packs two 16-bit parts
        ''' into the high and low words; for example, an MS value of &amp;H00010002 means 1.2.
        ''' </summary>
        Dim dwSignature As Integer
        Dim dwStrucVersion As Integer
        Dim dwFileVersionMS As Integer
        Dim dwFileVersionLS As Integer
        Dim dwProductVersionMS As Integer
        Dim dwProductVersionLS As Integer
        Dim dwFileFlagsMask As Integer
        Dim dwFileFlags As Integer
        Dim dwFileOS As Integer
        Dim dwFileType As Integer
        Dim dwFileSubtype As Integer
        Dim dwFileDateMS As Integer
        Dim dwFileDateLS As Integer
    End Structure

    ''' <summary>
    ''' Input flags for VerInstallFile, which may be combined with Or.
    ''' </summary>
    Public Const VIFF_FORCEINSTALL As Integer = &H1
    Public Const VIFF_DONTDELETEOLD As Integer = &H2

    ''' <summary>
    ''' Result bits from the version-install API. Each one is a distinct power of two, so a result
    ''' holding several of them is tested one bit at a time with And.
    ''' </summary>
    Public Const VIF_TEMPFILE As Integer = &H1 ' : file is in the %TEMP% directory. 
    Public Const VIF_MISMATCH As Integer = &H2 ' : private verification failed. 
    Public Const VIF_SRCOLD As Integer = &H4 ' : trying to install an older file. 
    Public Const VIF_DIFFLANG As Integer = &H8 ' : different language than system. 
    Public Const VIF_DIFFCODEPG As Integer = &H10 ' : different code page than system. 
    Public Const VIF_DIFFTYPE As Integer = &H20 ' : trying to update with a different file type. 
    Public Const VIF_WRITEPROT As Integer = &H40 ' : the file is write protected. 
    Public Const VIF_FILEINUSE As Integer = &H80 ' : the file is being used by another process. 
    Public Const VIF_OUTOFSPACE As Integer = &H100 ' : There is not enough space to install the file 
    Public Const VIF_ACCESSVIOLATION As Integer = &H200 ' : Acess denied trying to write to a file 
    Public Const VIF_SHARINGVIOLATION As Integer = &H400 ' : Trying to access a file that another thread currently has open with write access 
    Public Const VIF_CANNOTCREATE As Integer = &H800 ' : Couldn't create the file to be installed 
    Public Const VIF_CANNOTDELETE As Integer = &H1000 ' : Couldn't delete a file 
    Public Const VIF_CANNOTRENAME As Integer = &H2000 ' : Couldn't rename a file 
    Public Const VIF_CANNOTDELETECUR As Integer = &H4000 ' : Couldn't delete the obsolete version of a file 
    Public Const VIF_OUTOFMEMORY As Integer = &H8000 ' : Out of memory 
    Public Const VIF_CANNOTREADSRC As Integer = &H10000 ' : Couldn't read the source file 
    Public Const VIF_CANNOTREADDST As Integer = &H20000 ' : Couldn't read the destination file 
    Public Const VIF_BUFFTOOSMALL As Integer = &H40000 ' : the buffer is too small to read the entire version info 

    ''' <summary>
    ''' SetWindowPos flags; a call passes one of them to show or hide the window along with its
    ''' other position flags.
    ''' </summary>
    Public Const SWP_HIDEWINDOW As Integer = &H80
    Public Const SWP_SHOWWINDOW As Integer = &H40
    'gets information from Win2K, WinXP
    Private Declare Function GetVolumeInformation Lib "kernel32.dll" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Short, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
    'Exit Keyboard (for Fabmate)


    Public Const WM_QUIT As Integer = &H12


    'screen savers
    Private Const SPI_SCREENSAVERRUNNING As Short = 97

    Private Const HH_DISPLAY_TOPIC As Integer = 0
    Private Const HH_HELP_CONTEXT As Integer = 15
    Private Const HH_CLOSE_ALL As Integer = 18
    Public UserLanguage As String
    ''' <summary>
    ''' The DllImport attribute binds this empty-bodied function to the user32 export, so the body
    ''' is never run. The result's low byte is the virtual-key code and its high byte is the shift
    ''' state, and both are -1 when no key on the given layout produces ch.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll", CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Function VkKeyScanEx(ByVal ch As Char, ByVal dwhkl As IntPtr) As Short
    End Function

#Region "Motion Log"
    ''' <summary>
    ''' These data objects and views are declared but not created here; they are Nothing until other
    ''' code assigns them.
    ''' </summary>
    Public dcMotionLog As TelneDex.DataCls
    Public dcFabLog As TelneDex.DataCls
    Public dcFabLogExt As TelneDex.DataCls

    Public dvMotionLogMain As DataView
    Public dvMotionLogTop As DataView
    Public dvMotionLogFront As DataView
    Public dvMotionLogBottom As DataView
    Public dvMotionLogBack As DataView

    ''' <summary>
    ''' A private object meant to be locked with SyncLock; being private, only code in this module
    ''' can lock on it.
    ''' </summary>
    Private SyncObjectMotionLogDV As Object = New Object
    Public sbDiagnosticLog As System.Text.StringBuilder = New System.Text.StringBuilder
    ''' <summary>
    ''' Writers are keyed by string. DisposeAllMotionLogWriters disposes each writer and removes its
    ''' key in the same step.
    ''' </summary>
    Public MotionLogWriterList As New Dictionary(Of String, clsMotionLogWriter)

    ''' <summary>
    ''' Works one Name/Finish group at a time, in two passes: first the rows whose Batch is not 'Fab
    ''' Only', then the 'Fab Only' rows. Each pass builds a scratch list of batches, each with one
    ''' tool per side, then writes a batch name into every row it loads and saves it. Letters
    ''' restart at A for every group, so two groups can both have a batch A.
    ''' </summary>
    Public Sub SortIntoBatches(ByVal OrderID As Integer, Optional bUseCustomerBatches As Boolean = False)
        Try

            Dim dc As DataCls
            ' 65 is the character code of "A". Each new batch takes Chr(BatchChar) and advances
            ' it, giving A, B, C and so on.
            Dim BatchChar As Integer = 65

            ' The distinct Name/Finish pairs of the order drive the outer loop, and everything
            ' below runs once per pair.
            Dim dvCutlists = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & OrderID, DataDB, "", True)

            Dim rvBatchRecord As DataRowView
            Dim dvBatches As DataView
            Dim dvSortFields As DataView
            Dim sFilter As String

            For Each Rowz As DataRowView In dvCutlists
                ' Single quotes are doubled so the values can sit inside SQL string literals; for
                ' example, A'B becomes A''B.
                Dim sNameSql As String = Replace(Rowz.Item("Name").ToString, "'", "''")
                Dim sFinishSql As String = Replace(Rowz.Item("Finish").ToString, "'", "''")

                ' The rows are opened for update, so the Batch values set below are written back
                ' by dc.UpdateTable.
                dc = New DataCls("SELECT * FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & sNameSql & "' AND Finish = '" & sFinishSql & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)

                'find existing batches based upon unique toollists
                dvSortFields = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & sNameSql & "' AND Finish = '" & sFinishSql & "'", DataDB, "", True)

                'from these unique toollists, assign new batchs
                dvBatches = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")

                BatchChar = 65
                For Each rowzAlpha As DataRowView In dvSortFields
                    ' A combination with no tool on any side creates no batch; rows like that
                    ' later fall into whichever batch comes first.
                    If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Or NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Or NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Or NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then

                        ' Each side with a tool adds one clause that accepts a batch whose side is
                        ' empty, 'ANY' or the same tool, and the clauses are joined with AND. Top
                        ' T1 with Back K2 gives "(TopTool = '' OR TopTool = 'ANY' OR TopTool =
                        ' 'T1') AND (BackTool = ...'K2')". Blank sides add nothing.
                        sFilter = ""
                        dvBatches.RowFilter = ""

                        If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Then sFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(rowzAlpha.Item("TopTool"), "'", "''") & "')"

                        If NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(rowzAlpha.Item("FrontTool"), "'", "''") & "')"
                        End If

                        If NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(rowzAlpha.Item("BottomTool"), "'", "''") & "')"
                        End If

                        If NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(rowzAlpha.Item("BackTool"), "'", "''") & "')"
                        End If

                        ' DataView filter expressions use the same doubled-quote rule as SQL,
                        ' which is why the tool values are escaped above.
                        dvBatches.RowFilter = sFilter

                        ' When no batch is compatible, a new one is made. Its blank sides are
                        ' stored as 'ANY' so later combinations with a tool on that side can still
                        ' join it.
                        If dvBatches.Count = 0 Then
                            rvBatchRecord = dvBatches.AddNew()
                            rvBatchRecord.Item("Batch") = Chr(BatchChar)
                            BatchChar += 1
                            If NullCheckStr(rowzAlpha.Item("TopTool")) = "" Then
                                rvBatchRecord.Item("TopTool") = "ANY"
                            Else
                                rvBatchRecord.Item("TopTool") = NullCheckStr(rowzAlpha.Item("TopTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("FrontTool")) = "" Then
                                rvBatchRecord.Item("FrontTool") = "ANY"
                            Else
                                rvBatchRecord.Item("FrontTool") = NullCheckStr(rowzAlpha.Item("FrontTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BottomTool")) = "" Then
                                rvBatchRecord.Item("BottomTool") = "ANY"
                            Else
                                rvBatchRecord.Item("BottomTool") = NullCheckStr(rowzAlpha.Item("BottomTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BackTool")) = "" Then
                                rvBatchRecord.Item("BackTool") = "ANY"
                            Else
                                rvBatchRecord.Item("BackTool") = NullCheckStr(rowzAlpha.Item("BackTool"))
                            End If
                            ' EndEdit commits the AddNew row to the underlying table; until then
                            ' the row would not show up in the filters applied to later
                            ' combinations.
                            rvBatchRecord.EndEdit()
                        ElseIf dvBatches.Count = 1 Then
                            rvBatchRecord = dvBatches.Item(0)
                            If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Then
                                rvBatchRecord.Item("TopTool") = NullCheckStr(rowzAlpha.Item("TopTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Then
                                rvBatchRecord.Item("FrontTool") = NullCheckStr(rowzAlpha.Item("FrontTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Then
                                rvBatchRecord.Item("BottomTool") = NullCheckStr(rowzAlpha.Item("BottomTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then
                                rvBatchRecord.Item("BackTool") = NullCheckStr(rowzAlpha.Item("BackTool"))
                            End If
                        End If
                    End If
                Next

                ' The filter is cleared so the per-row assignment below starts from the full batch
                ' list.
                dvBatches.RowFilter = ""

                For i = 0 To dc.DT.Rows.Count - 1
                    ' With bUseCustomerBatches set, any row that already has a Batch keeps it
                    ' untouched.
                    If bUseCustomerBatches And NullCheckStr(dc.DT.Rows(i).Item("Batch")) <> "" Then
                        'this batch was determined by customer, don't sort it
                        Continue For
                    End If

                    ' Each row builds the same compatibility filter from its own tools. A row with
                    ' no tools builds an empty filter, which matches every batch.
                    sFilter = ""
                    If NullCheckStr(dc.DT.Rows(i).Item("TopTool")) <> "" Then sFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(dc.DT.Rows(i).Item("TopTool"), "'", "''") & "')"

                    If NullCheckStr(dc.DT.Rows(i).Item("FrontTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(dc.DT.Rows(i).Item("FrontTool"), "'", "''") & "')"
                    End If

                    If NullCheckStr(dc.DT.Rows(i).Item("BottomTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(dc.DT.Rows(i).Item("BottomTool"), "'", "''") & "')"
                    End If

                    If NullCheckStr(dc.DT.Rows(i).Item("BackTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(dc.DT.Rows(i).Item("BackTool"), "'", "''") & "')"
                    End If

                    dvBatches.RowFilter = sFilter

                    ' When no batch is compatible, the row goes to the first batch in the list, or
                    ' to "A" when this group produced no batches at all, for example when every
                    ' tool field is blank.
                    If dvBatches.Count = 0 Then
                        dvBatches.RowFilter = ""
                        If dvBatches.Count = 0 Then
                            dc.DT.Rows(i).Item("Batch") = "A"
                        Else
                            dc.DT.Rows(i).Item("Batch") = dvBatches.Item(0).Item("Batch")
                        End If
                    Else
                        dc.DT.Rows(i).Item("Batch") = dvBatches.Item(0).Item("Batch")
                    End If
                Next

                ' The group's changes are saved before the Fab Only pass, so groups already done
                ' stay saved even if a later group throws.
                dc.UpdateTable()
                dc.Dispose()

                '=======================now do fabs only, add a batch designation to do this, but must be spart
                dc = New DataCls("SELECT * FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & sNameSql & "' AND Finish = '" & sFinishSql & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)

                'find existing batches based upon unique toollists
                dvSortFields = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & sNameSql & "' AND Finish = '" & sFinishSql & "'", DataDB, "", True)

                'from these unique toollists, assign new batchs
                dvBatches = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")

                BatchChar = 65
                For Each rowzAlpha As DataRowView In dvSortFields
                    If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Or NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Or NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Or NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then

                        sFilter = ""
                        dvBatches.RowFilter = ""

                        If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Then sFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(rowzAlpha.Item("TopTool"), "'", "''") & "')"

                        If NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(rowzAlpha.Item("FrontTool"), "'", "''") & "')"
                        End If

                        If NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(rowzAlpha.Item("BottomTool"), "'", "''") & "')"
                        End If

                        If NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then
                            If sFilter.Length > 0 Then sFilter &= " AND "
                            sFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(rowzAlpha.Item("BackTool"), "'", "''") & "')"
                        End If

                        dvBatches.RowFilter = sFilter

                        If dvBatches.Count = 0 Then
                            rvBatchRecord = dvBatches.AddNew()
                            ' New Fab Only batch names depend on RhinoVersion. On RV.vDoorMachine,
                            ' a combination whose BATCH is not 'Fab Only' takes the current
                            ' letter, while a 'Fab Only' one skips a letter first. On other
                            ' versions the name is "Fab Only " plus the letter, giving "Fab Only
                            ' A", "Fab Only B" and so on.
                            If RhinoVersion = RV.vDoorMachine And rowzAlpha.Item("BATCH") <> "Fab Only" Then
                                'DOOR MACHINE: add Fab Only batch if borrowing from a saw only - we don't want to confuse saw batches
                                rvBatchRecord.Item("Batch") = Chr(BatchChar)
                            ElseIf RhinoVersion = RV.vDoorMachine Then
                                BatchChar += 1
                                'DOOR MACHINE: add Fab Only batch if borrowing from batch A, batches will be different as needed for fab only vs saw only
                                rvBatchRecord.Item("Batch") = Chr(BatchChar)
                            Else
                                'SCORPION 80: keep same batch for now until new program is developed for saw only
                                rvBatchRecord.Item("Batch") = "Fab Only " & Chr(BatchChar)
                            End If
                            BatchChar += 1
                            If NullCheckStr(rowzAlpha.Item("TopTool")) = "" Then
                                rvBatchRecord.Item("TopTool") = "ANY"
                            Else
                                rvBatchRecord.Item("TopTool") = NullCheckStr(rowzAlpha.Item("TopTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("FrontTool")) = "" Then
                                rvBatchRecord.Item("FrontTool") = "ANY"
                            Else
                                rvBatchRecord.Item("FrontTool") = NullCheckStr(rowzAlpha.Item("FrontTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BottomTool")) = "" Then
                                rvBatchRecord.Item("BottomTool") = "ANY"
                            Else
                                rvBatchRecord.Item("BottomTool") = NullCheckStr(rowzAlpha.Item("BottomTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BackTool")) = "" Then
                                rvBatchRecord.Item("BackTool") = "ANY"
                            Else
                                rvBatchRecord.Item("BackTool") = NullCheckStr(rowzAlpha.Item("BackTool"))
                            End If
                            rvBatchRecord.EndEdit()
                        ElseIf dvBatches.Count = 1 Then
                            rvBatchRecord = dvBatches.Item(0)
                            If NullCheckStr(rowzAlpha.Item("TopTool")) <> "" Then
                                rvBatchRecord.Item("TopTool") = NullCheckStr(rowzAlpha.Item("TopTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("FrontTool")) <> "" Then
                                rvBatchRecord.Item("FrontTool") = NullCheckStr(rowzAlpha.Item("FrontTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BottomTool")) <> "" Then
                                rvBatchRecord.Item("BottomTool") = NullCheckStr(rowzAlpha.Item("BottomTool"))
                            End If
                            If NullCheckStr(rowzAlpha.Item("BackTool")) <> "" Then
                                rvBatchRecord.Item("BackTool") = NullCheckStr(rowzAlpha.Item("BackTool"))
                            End If
                        End If
                    End If
                Next

                dvBatches.RowFilter = ""

                For i = 0 To dc.DT.Rows.Count - 1

                    If bUseCustomerBatches And NullCheckStr(dc.DT.Rows(i).Item("Batch")) <> "" Then
                        'this batch was determined by customer, don't sort it
                        Continue For
                    End If

                    sFilter = ""
                    If NullCheckStr(dc.DT.Rows(i).Item("TopTool")) <> "" Then sFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(dc.DT.Rows(i).Item("TopTool"), "'", "''") & "')"

                    If NullCheckStr(dc.DT.Rows(i).Item("FrontTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(dc.DT.Rows(i).Item("FrontTool"), "'", "''") & "')"
                    End If

                    If NullCheckStr(dc.DT.Rows(i).Item("BottomTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(dc.DT.Rows(i).Item("BottomTool"), "'", "''") & "')"
                    End If

                    If NullCheckStr(dc.DT.Rows(i).Item("BackTool")) <> "" Then
                        If sFilter.Length > 0 Then sFilter &= " AND "
                        sFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(dc.DT.Rows(i).Item("BackTool"), "'", "''") & "')"
                    End If

                    dvBatches.RowFilter = sFilter

                    ' Unlike the first pass, a row with no compatible batch gets a fixed name
                    ' without looking at the list: "A" on RV.vDoorMachine, otherwise "Fab Only A".
                    If dvBatches.Count = 0 Then
                        dvBatches.RowFilter = ""
                        If RhinoVersion = RV.vDoorMachine Then
                            dc.DT.Rows(i).Item("Batch") = "A"
                        Else
                            dc.DT.Rows(i).Item("Batch") = "Fab Only " & "A"
                        End If
                    Else
                        dc.DT.Rows(i).Item("Batch") = dvBatches.Item(0).Item("Batch")
                    End If
                Next

                dc.UpdateTable()
                dc.Dispose()
                ' The group's data object is released before the next Name/Finish pair reopens it.
                dc = Nothing
            Next
        Catch ex As Exception
            ' Any failure stops the remaining groups. The message shows the file line number of
            ' the top stack frame, which is 0 when no symbol file is available, followed by the
            ' exception text.
            SafelyDisplayError("Line: " & New System.Diagnostics.StackTrace(ex, True).GetFrame(0).GetFileLineNumber & " - " & ex.Message, "")
        End Try

    End Sub


    ''' <summary>
    ''' Searches for a numerator and denominator whose quotient lies within 0.000001 of f, starting
    ''' from 1/1. For 0.75 the steps are 1/1, 2/2, 2/3, 3/3 and then 3/4, which is returned as
    ''' "3/4"; 0.5 gives "1/2" and 2 gives "2/1".
    ''' </summary>
    Public Function Dec2Frac(ByVal f As Double) As String

        Dim l As Long = 1
        Dim m As Long = 1
        Dim n As Double

        'Setting intial decimal value to something different from original value

        n = l / m

        'simple algorithm that tests original decimal against
        'incrementally smaller fractions until it breaks even

        Do While Math.Abs(n - f) > 0.000001

            ' Below the target, the numerator grows. Otherwise the denominator grows and the
            ' numerator is reset to f * m rounded by CLng, which rounds halves to even, so 1.5
            ' becomes 2.
            If n < f Then

                l += 1

            Else

                m += 1
                l = CLng(f * m)

            End If
            n = l / m

        Loop

        'output

        Return l & "/" & m

    End Function
#End Region
    ''' <summary>
    ''' Builds one part label from the given text, converting the length through FRAC first, and
    ''' sends it as a single command string. Barcode printing is gated by bPrintBarcode and a check
    ''' on the first four characters of sBarcodeInfo.
    ''' </summary>
    Public Sub PrintTorroLioRhino145(ByVal PartName As String, ByVal sPartLen As String, ByVal BinID As String, Optional ByVal CWBatch As String = "", Optional ByVal sProductSeries As String = "", Optional sBarcodeInfo As String = "", Optional ByVal sAssyInstructions As String = "", Optional ByVal sSpreaderBarLocation As String = "", Optional ByVal sOrderLineWindow As String = "")
        Dim C_, C1, C2, C3, C4, C5, C7, C8, C9, C10, C11 As String
        Dim c4p2 As String
        Dim K1, K2, K3 As Double
        Dim K97, K97p2 As Double
        Dim Method2 As Boolean
        Dim A, B, C As Double
        Dim A97, B97, C97 As Double
        Dim I As Integer
        Dim O1 As Integer
        Dim S1, S2 As String
        Dim D1, K As String
        Dim S3 As String
        Try
            Method2 = False

            B = 3.25
            ' C is a base added to every first number of an A or B line, so C + 15 gives 0 and C +
            ' 515 gives 500; changing C shifts every field by the same amount.
            C = -15

            D1 = ""

            Dim a2 As Single
            Dim b2 As Boolean
            ' Val reads only a leading number, so "12.5abc" gives 12.5 and non-numeric text gives
            ' 0. FRAC then turns the value back into the text that is printed.
            a2 = CSng(Val(sPartLen))
            b2 = False
            sPartLen = Trim(FRAC(a2, b2))

            ' These five header lines are the same on every part label in this module, and each
            ' field line is appended after them.
            C_ = "N" & vbCrLf
            C_ = C_ & "Q100,28" & vbCrLf
            C_ = C_ & "q650" & vbCrLf
            C_ = C_ & "D9" & vbCrLf
            C_ = C_ & "ZB" & vbCrLf
            C_ = C_ & "A" & C + 15 & ",1,0,4,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf
            ' A blank length becomes "0", so the field never prints an empty pair of quotes.
            If sPartLen.Trim = "" Then sPartLen = "0"
            C_ = C_ & "A" & C + 15 & ",28,0,4,1,1,N," & Chr(34) & sPartLen & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 515 & ",1,0,4,1,1,N," & Chr(34) & BinID & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 515 & ",28,0,3,1,1,N," & Chr(34) & sProductSeries & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 15 & ",65,0,3,1,1,N," & Chr(34) & sAssyInstructions & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 235 & ",65,0,3,1,1,N," & Chr(34) & sSpreaderBarLocation & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 325 & ",65,0,3,1,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf

            Dim strDate As String
            Dim d As Date = Now()
            ' The date is month/day/two-digit year, with no leading zeros on month or day.
            strDate = d.ToString("M/d/yy")

            C_ = C_ & "A" & C + 500 & ",65,0,2,1,1,N," & Chr(34) & strDate & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 580 & ",65,0,3,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf

            ' A barcode line is added only when sBarcodeInfo is longer than four characters and
            ' its first four read as 3800 or less; for example, "4000..." is skipped while
            ' "3800..." prints. Text that does not start with digits reads as 0 and also prints.
            If bPrintBarcode Then
                If sBarcodeInfo.Length > 4 Then
                    If Val(sBarcodeInfo.Substring(0, 4)) <= 3800 Then
                        If NullCheckStr(sBarcodeInfo) <> "" Then
                            C_ = C_ & "B" & C + 165 & ",2,0,1,3,1,40,N," & Chr(34) & sBarcodeInfo & Chr(34) & vbCrLf
                        End If
                    End If
                End If
            End If

            ' The text copy of sBarcodeInfo is printed whether or not the barcode line was added.
            C_ = C_ & "A" & C + 165 & ",45,0,3,2,1,N," & Chr(34) & sBarcodeInfo & Chr(34) & vbCrLf

            O1 = 1
            ' The last line asks for one copy; O1 is the count.
            C_ = C_ & "P" & O1 & vbCrLf
            Call SendStringToPrinter(PrinterName, C_)
        Catch ex As Exception
            ' This handler is the only one among the part labels that includes the exception text
            ' in its message.
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections. " & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same style of label as the one above, but it carries sOrderLineWindow, CWBatch,
    ''' BinID and a fixed "Screen Only" tag. A barcode of sOrderLineWindow is added under
    ''' bPrintBarcode.
    ''' </summary>
    Public Sub PrintTorroLioRhino145SO(ByVal PartName As String, ByVal sPartLen As String, ByVal BinID As String, Optional ByVal CWBatch As String = "", Optional ByVal sProductSeries As String = "", Optional sBarcodeInfo As String = "", Optional ByVal sAssyInstructions As String = "", Optional ByVal sSpreaderBarLocation As String = "", Optional ByVal sOrderLineWindow As String = "")
        Dim C_, C1, C2, C3, C4, C5, C7, C8, C9, C10, C11 As String
        Dim c4p2 As String
        Dim K1, K2, K3 As Double
        Dim K97, K97p2 As Double
        Dim Method2 As Boolean
        Dim A, B, C As Double
        Dim BarcodeInfoApostrophy As String
        Dim A97, B97, C97 As Double
        Dim I As Integer
        Dim O1 As Integer
        Dim S1, S2 As String
        Dim D1, K, S3 As String

        Try
            Method2 = False

            B = 3.25
            C = -15

            D1 = ""

            Dim a2 As Single
            Dim b2 As Boolean
            a2 = CSng(Val(sPartLen))
            b2 = False
            sPartLen = Trim(FRAC(a2, b2))

            C_ = "N" & vbCrLf
            C_ = C_ & "Q100,28" & vbCrLf
            C_ = C_ & "q650" & vbCrLf
            C_ = C_ & "D9" & vbCrLf
            C_ = C_ & "ZB" & vbCrLf
            C_ = C_ & "A" & C + 15 & ",1,0,4,1,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf
            If sPartLen.Trim = "" Then sPartLen = "0"
            C_ = C_ & "A" & C + 15 & ",28,0,4,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 575 & ",1,0,4,1,1,N," & Chr(34) & BinID & Chr(34) & vbCrLf

            C_ = C_ & "A" & C + 300 & ",1,0,3,1,1,N," & Chr(34) & "Screen Only" & Chr(34) & vbCrLf

            C_ = C_ & "A" & C + 580 & ",65,0,3,1,1,N," & Chr(34) & CWBatch & Chr(34) & vbCrLf

            If bPrintBarcode Then
                If sBarcodeInfo <> "" Then
                    ' The last character of sBarcodeInfo is dropped, and the barcode is added only
                    ' if something remains; "X" alone gives none. The barcode always encodes
                    ' sOrderLineWindow, not sBarcodeInfo.
                    BarcodeInfoApostrophy = sBarcodeInfo.Substring(0, sBarcodeInfo.Length - 1)
                    If NullCheckStr(BarcodeInfoApostrophy) <> "" Then
                        C_ = C_ & "B" & C + 100 & ",25,0,1,3,1,40,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf
                    End If
                End If
            End If

            C_ = C_ & "A" & C + 145 & ",70,0,3,2,1,N," & Chr(34) & sOrderLineWindow & Chr(34) & vbCrLf


            O1 = 1
            C_ = C_ & "P" & O1 & vbCrLf
            Call SendStringToPrinter(PrinterName, C_)
        Catch ex As Exception
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End Try

    End Sub

    ''' <summary>
    ''' Reads one Cutlist row by PKey and prints its name, length, series, part number, BIN_INFO,
    ''' ProductLine, QASetting1, date and ToolingCode.
    ''' </summary>
    Public Sub PrintTorroLioRhino245(ByVal CutlistID As Integer)
        Dim C_, C1, C2, C3, C4, C5, C7, C8, C9, C10, C11, c6 As String
        Dim c4p2 As String
        Dim K1, K2, K3 As Double
        Dim K97, K97p2 As Double
        Dim Method2 As Boolean
        Dim A, B, C As Double
        Dim A97, B97, C97 As Double
        Dim I As Integer
        Dim O1 As Integer
        Dim S1, S2, GlassIDType, GlassID, ProductSeries, PartLen, PartNumber, BarcodeInfo, PartName, StockNumber, Color, PartSN As String
        Dim D1, K, s3 As String
        Try
            Method2 = False

            B = 3.25
            C = -15

            D1 = ""

            Dim dv As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)

            ' An unknown ID shows a message through OPTMSG and returns without sending anything to
            ' the printer.
            If dv.Count = 0 Then
                OPTMSG("UNABLE TO PRINT LABEL. CUTLIST ID " & CutlistID & " NOT FOUND", False)
                Exit Sub
            End If

            PartName = (dv.Item(0)("Name"))
            PartLen = (dv.Item(0)("CutLength"))
            ' FrameName must contain a comma, and the trimmed second piece is the series, so
            ' "Frame, S100, x" gives "S100". Without a comma, s(1) throws, and the catch shows the
            ' printer error box.
            Dim s() As String = dv.Item(0)("FrameName").ToString.Split(",")
            ProductSeries = s(1).Trim
            PartSN = dv.Item(0)("BIN_INFO")
            StockNumber = dv.Item(0)("ToolingCode")
            Color = dv.Item(0)("ProductLine")
            BarcodeInfo = dv.Item(0)("QASetting1")
            ' The part number is the first space-separated token of Balance.
            Dim stuff() As String = dv.Item(0)("Balance").ToString.Split(" ")
            PartNumber = stuff(0).Trim

            Dim a2 As Single
            Dim b2 As Boolean
            a2 = CSng(Val(PartLen))
            b2 = False
            PartLen = Trim(FRAC(a2, b2))

            C_ = "N" & vbCrLf
            C_ = C_ & "Q100,28" & vbCrLf
            C_ = C_ & "q650" & vbCrLf
            C_ = C_ & "D9" & vbCrLf
            C_ = C_ & "ZB" & vbCrLf
            C_ = C_ & "A" & C + 15 & ",1,0,4,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf
            If PartLen.Trim = "" Then PartLen = "0"
            C_ = C_ & "A" & C + 250 & ",1,0,3,1,1,N," & Chr(34) & PartLen & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 15 & ",32,0,4,1,1,N," & Chr(34) & ProductSeries & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 15 & ",65,0,4,1,1,N," & Chr(34) & PartNumber & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 550 & ",1,0,4,1,1,N," & Chr(34) & PartSN & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 550 & ",28,0,3,1,1,N," & Chr(34) & Color & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 275 & ",65,0,3,1,1,N," & Chr(34) & BarcodeInfo & Chr(34) & vbCrLf

            If bPrintBarcode Then
                If NullCheckStr(BarcodeInfo) <> "" Then
                    C_ = C_ & "B" & C + 220 & ",22,0,1,2,1,40,N," & Chr(34) & BarcodeInfo & Chr(34) & vbCrLf
                End If
            End If

            Dim strDate As String
            Dim d As Date = Now()
            strDate = d.ToString("M/d/yy")
            C_ = C_ & "A" & C + 475 & ",65,0,2,1,1,N," & Chr(34) & strDate & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 600 & ",65,0,3,1,1,N," & Chr(34) & StockNumber & Chr(34) & vbCrLf

            O1 = 1
            C_ = C_ & "P" & O1 & vbCrLf
            Call SendStringToPrinter(PrinterName, C_)
        Catch ex As Exception
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End Try
    End Sub

    ''' <summary>
    ''' Prints a welder label from one Cutlist row: name, BIN_INFO, a fixed "Welder" tag,
    ''' ToolingCode, and the third ^-separated field of Remarks as both barcode and text.
    ''' </summary>
    Public Sub PrintTorroLioRhino245Welder(ByVal CutlistID As Integer)
        Dim C_, C1, C2, C3, C4, C5, C7, C8, C9, C10, C11, c6 As String
        Dim c4p2 As String
        Dim K1, K2, K3 As Double
        Dim K97, K97p2 As Double
        Dim Method2 As Boolean
        Dim A, B, C As Double
        Dim A97, B97, C97 As Double
        Dim I As Integer
        Dim O1 As Integer
        Dim S1, S2, GlassIDType, GlassID, ProductSeries, PartLen, PC, PartNumber, BarcodeInfo, PartName, StockNumber, PartSN, PartDimOrg, PartDimOrg2, PartDimOrgSuffix, WindEx As String
        Dim D1, K, s3 As String
        Dim StuffSplit As String()
        Try
            Method2 = False

            B = 3.25
            C = -15

            D1 = ""

            Dim dv As DataView = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & CutlistID, DataDB, "", True)

            If dv.Count = 0 Then
                OPTMSG("UNABLE TO PRINT LABEL. CUTLIST ID " & CutlistID & " NOT FOUND", False)
                Exit Sub
            End If

            PartName = (dv.Item(0)("Name"))
            PartLen = (dv.Item(0)("CutLength"))
            PartSN = dv.Item(0)("BIN_INFO")
            StockNumber = dv.Item(0)("ToolingCode")
            ' Remarks must hold at least two ^ separators, and its third field must be at least 15
            ' characters long. The code reads characters 1 to 6, 7 to 12, and 13 to 14 of that
            ' field, and skips character 0.
            WindEx = dv.Item(0)("Remarks").ToString.Split("^")(2)
            StuffSplit = dv.Item(0)("Remarks").Split("^")
            PartDimOrg = StuffSplit(2).Substring(1, 6)
            PartDimOrg2 = StuffSplit(2).Substring(7, 6)
            PartDimOrgSuffix = StuffSplit(2).Substring(13, 2)


            Dim PartDimOrgX As String
            Dim PartDimOrgZ As String
            Dim PartDimOrgSize As String

            Dim PartDimOrgFList As Single
            Dim b2 As Boolean
            ' Each six-digit block holds a three-digit whole part followed by three digits of
            ' thousandths. PadLeft keeps the thousandths scale: if the digits come back as 50, the
            ' text is ".050" and not ".50".
            PartDimOrgFList = CSng("." & CStr(NullCheckNum(PartDimOrg.Substring(3, 3), 0)).PadLeft(3, "0"c))
            b2 = False
            ' When FRAC's text for the thousandths is "0.0", only the whole part is kept;
            ' otherwise the fraction text is appended straight after the whole part.
            If FRAC(PartDimOrgFList, b2).ToString <> "0.0" Then
                PartDimOrgX = NullCheckNum(PartDimOrg.Substring(0, 3), 0) & FRAC(CSng("." & CStr(NullCheckNum(PartDimOrg.Substring(3, 3), 0)).PadLeft(3, "0"c)), False).ToString
            Else
                PartDimOrgX = NullCheckNum(PartDimOrg.Substring(0, 3), 0)
            End If


            PartDimOrgFList = CSng("." & CStr(NullCheckNum(PartDimOrg2.Substring(3, 3), 0)).PadLeft(3, "0"c))
            b2 = False
            If FRAC(PartDimOrgFList, b2).ToString <> "0.0" Then
                PartDimOrgZ = NullCheckNum(PartDimOrg2.Substring(0, 3), 0) & FRAC(CSng("." & CStr(NullCheckNum(PartDimOrg2.Substring(3, 3), 0)).PadLeft(3, "0"c)), False).ToString
            Else
                PartDimOrgZ = NullCheckNum(PartDimOrg2.Substring(0, 3), 0)
            End If

            ' The size text ends in a double-quote character and a line break.
            PartDimOrgSize = PartDimOrgX & " X " & PartDimOrgZ & Chr(34) & vbCrLf

            Dim a2 As Single

            a2 = CSng(Val(PartLen))
            b2 = False
            PartLen = Trim(FRAC(a2, b2))

            C_ = "N" & vbCrLf
            C_ = C_ & "Q100,28" & vbCrLf
            C_ = C_ & "q650" & vbCrLf
            C_ = C_ & "D9" & vbCrLf
            C_ = C_ & "ZB" & vbCrLf 'frame name
            C_ = C_ & "A" & C + 15 & ",28,0,4,1,1,N," & Chr(34) & PartName & Chr(34) & vbCrLf
            C_ = C_ & "A" & C + 575 & ",1,0,4,1,1,N," & Chr(34) & PartSN & Chr(34) & vbCrLf 'sequence
            C_ = C_ & "A" & C + 550 & ",65,0,3,1,1,N," & Chr(34) & "Welder" & Chr(34) & vbCrLf 'side
            C_ = C_ & "A" & C + 15 & ",65,0,3,1,1,N," & Chr(34) & StockNumber & Chr(34) & vbCrLf 'tooling code

            If bPrintBarcode Then
                If NullCheckStr(WindEx) <> "" Then
                    C_ = C_ & "B" & C + 220 & ",2,0,1,2,1,40,N," & Chr(34) & WindEx & Chr(34) & vbCrLf
                End If
            End If

            C_ = C_ & "A" & C + 245 & ",45,0,3,1,1,N," & Chr(34) & WindEx & Chr(34) & vbCrLf 'barcode


            O1 = 1
            C_ = C_ & "P" & O1 & vbCrLf
            Call SendStringToPrinter(PrinterName, C_)
        Catch ex As Exception
            MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        End Try
    End Sub


    ''' <summary>
    ''' Prints a drop label on the larger label settings (Q200, q800, D6). Unlike the part labels,
    ''' the command string starts with a blank line before N.
    ''' </summary>
    Public Sub PrintDropLabel(ByVal Material As String, ByVal Finish As String, ByVal DropLength As Single, ByVal Rack As String, ByVal Bin As Integer, Optional ProjectName As String = "")
        On Error GoTo PrintError

        Dim C_ As String
        C_ = vbCrLf
        C_ = C_ & "N" & vbCrLf
        C_ = C_ & "Q200,28" & vbCrLf
        C_ = C_ & "q800" & vbCrLf
        C_ = C_ & "D6" & vbCrLf
        C_ = C_ & "ZB" & vbCrLf

        C_ = C_ & "A20,7,0,3,2,2,N," & Chr(34) & "DROP - " & Rack & Chr(34) & vbCrLf
        C_ = C_ & "A20,65,0,2,2,2,N," & Chr(34) & Material & Chr(34) & vbCrLf
        C_ = C_ & "A20,115,0,1,2,2,N," & Chr(34) & Finish & Chr(34) & vbCrLf
        ' DropLength is turned into text by the default conversion, so 12.5 prints as "12.5". This
        ' field uses the R flag where the other fields use N.
        C_ = C_ & "A500,60,0,3,2,2,R," & Chr(34) & DropLength & Chr(34) & vbCrLf
        C_ = C_ & "A620,10,0,2,2,2,N," & Chr(34) & "BIN: " & Bin & Chr(34) & vbCrLf
        ' The project line is added only when a name is given.
        If ProjectName <> "" Then
            C_ = C_ & "A20,142,0,3,1,1,N," & Chr(34) & ProjectName & Chr(34) & vbCrLf
        End If
        ' The bottom line is Mfg, the date in the default short format, and the time in 24-hour
        ' form.
        Dim sLine As String = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        C_ = C_ & "A20,165,0,3,1,1,N," & Chr(34) & sLine & Chr(34) & vbCrLf
        C_ = C_ & "P1" & vbCrLf

        Call SendStringToPrinter(PrinterName, C_)
        Exit Sub
' Any failure in building or sending lands here; in Demo mode it passes silently, so demo runs
' without a printer show no box.
PrintError:
        If Not Demo Then MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
    End Sub

    ''' <summary>
    ''' Prints the same fields as PrintDropLabel with every horizontal value shifted by OffsetX, so
    ''' 20 becomes 115. The length and bin also move in closer, to 455 and 475.
    ''' </summary>
    Public Sub PrintCWDropLabel(ByVal Material As String, ByVal Finish As String, ByVal DropLength As Single, ByVal Rack As String, ByVal Bin As Integer, Optional ProjectName As String = "")
        Dim OffsetX As Double = 95
        On Error GoTo PrintError

        Dim C_ As String
        C_ = vbCrLf
        C_ = C_ & "N" & vbCrLf
        C_ = C_ & "Q200,28" & vbCrLf
        C_ = C_ & "q800" & vbCrLf
        C_ = C_ & "D6" & vbCrLf
        C_ = C_ & "ZB" & vbCrLf

        C_ = C_ & "A" & OffsetX + 20 & ",7,0,3,2,2,N," & Chr(34) & "DROP - " & Rack & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 20 & ",65,0,2,2,2,N," & Chr(34) & Material & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 20 & ",115,0,1,2,2,N," & Chr(34) & Finish & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 360 & ",60,0,3,2,2,R," & Chr(34) & DropLength & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 380 & ",10,0,2,2,2,N," & Chr(34) & "BIN: " & Bin & Chr(34) & vbCrLf
        If ProjectName <> "" Then
            C_ = C_ & "A" & OffsetX + 20 & ",142,0,3,1,1,N," & Chr(34) & ProjectName & Chr(34) & vbCrLf
        End If
        Dim sLine As String = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        C_ = C_ & "A" & OffsetX + 20 & ",165,0,3,1,1,N," & Chr(34) & sLine & Chr(34) & vbCrLf
        C_ = C_ & "P1" & vbCrLf

        Call SendStringToPrinter(PrinterName, C_)
        Exit Sub
PrintError:
        If Not Demo Then MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
    End Sub

    ''' <summary>
    ''' Prints the drop label on the smaller part-label settings (Q100, q650) with OffsetX -15, so
    ''' 25 becomes 10. The project name is printed even when empty, and the bin is printed as a bare
    ''' number with the R flag.
    ''' </summary>
    Public Sub PrintCW100DropLabel(ByVal Material As String, ByVal Finish As String, ByVal DropLength As Single, ByVal Rack As String, ByVal Bin As Integer, Optional ProjectName As String = "")
        Dim OffsetX As Double = -15
        On Error GoTo PrintError

        Dim C_ As String
        C_ = vbCrLf
        C_ = C_ & "N" & vbCrLf
        C_ = C_ & "Q100,28" & vbCrLf
        C_ = C_ & "q650" & vbCrLf
        C_ = C_ & "D6" & vbCrLf
        C_ = C_ & "ZB" & vbCrLf


        C_ = C_ & "A" & OffsetX + 25 & ",28,0,4,1,1,N," & Chr(34) & Material & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 25 & ",55,0,4,1,1,N," & Chr(34) & DropLength & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 330 & ",1,0,3,1,1,N," & Chr(34) & ProjectName & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 210 & ",28,0,4,1,1,N," & Chr(34) & Finish & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 25 & ",1,0,3,1,1,N," & Chr(34) & "DROP - " & Rack & Chr(34) & vbCrLf
        C_ = C_ & "A" & OffsetX + 450 & ",25,0,4,1,1,R," & Chr(34) & Bin & Chr(34) & vbCrLf

        Dim sLine As String = Mfg & " " & Format(Today, "") & "  " & Format(TimeOfDay, "HH:mm")
        C_ = C_ & "A" & OffsetX + 175 & ",55,0,3,1,1,N," & Chr(34) & sLine & Chr(34) & vbCrLf
        C_ = C_ & "P1" & vbCrLf

        Call SendStringToPrinter(PrinterName, C_)
        Exit Sub
PrintError:
        If Not Demo Then MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
    End Sub
    ''' <summary>
    ''' Scales acceleration by the area of the part profile, depth times height. Any area of 9 or
    ''' less, or any non-positive dimension, gives 1.0; any area of 50 or more gives 0.5; on
    ''' RV.vDoorMachine the result is always 1.0.
    ''' </summary>
    Public Function GetAccelMultiplier(ByVal PartDepth As Double, ByVal PartHeight As Double) As Double
        'trying to see what effect, if any, the part profile (height X depth) has on saw vibration and part quality
        'speeds will need to be adjusted based upon size because acceleration profiles as written are for an average part
        'thinking limits would be 50 and 5 (pretty small part) 15% is average, with 9 y min available, .5 being slowest multiplier (50%)

        If RhinoVersion = RV.vDoorMachine Then
            Return 1.0
        End If

        Dim dBaseProfileArea As Double = 50.0
        Dim dMinProfileArea As Double = 9.0
        Dim dMinAccelDrop As Double = 0.5
        Dim dRunningProfileArea As Double = 0.0
        Dim dPercentSize As Double = 0.0
        Dim dPercentDrop As Double = 0.0
        Dim dFinalMultiplier As Double = 0.0

        If PartDepth <= 0 Or PartHeight <= 0 Then
            Return 1.0
        End If

        dRunningProfileArea = PartDepth * PartHeight
        If dRunningProfileArea <= 9.0 Then
            Return 1.0
        End If
        If dRunningProfileArea >= dBaseProfileArea Then
            Return dMinAccelDrop
        End If

        dPercentSize = (dBaseProfileArea - dMinProfileArea) / dBaseProfileArea
        ' In between, the result is 1 - 0.5 * area / 59, rounded to three places. An area of 20
        ' gives 20/59 = 0.3390, so 1 - 0.1695 = 0.831; 49 gives 0.585. Just above 9 it is about
        ' 0.924, and at 50 it drops to the fixed 0.5.
        dPercentDrop = dRunningProfileArea / (dBaseProfileArea + dMinProfileArea)
        dFinalMultiplier = 1.0 - (dPercentDrop * dMinAccelDrop)

        Return Math.Round(dFinalMultiplier, 3)
    End Function

    ''' <summary>
    ''' Fills in missing InputType values, then renumbers Rev3Number for every Inputs row by machine
    ''' and type, and saves the table.
    ''' </summary>
    Public Sub SetInputTypes()
        Dim dc As DataCls
        Dim dv As DataView
        Dim iStartingType As Integer

        dc = New DataCls("SELECT * FROM Inputs", DataDB, True, True, True)

        For i = 0 To dc.DT.Rows.Count - 1
            ' Rows that already have a type keep it; only blank types are guessed from the name.
            If NullCheckStr(dc.DT.Rows(i).Item("InputType")) <> "" Then Continue For

            If dc.DT.Rows(i).Item("InputName") = "CONTINUE" Or dc.DT.Rows(i).Item("InputName") = "ADVANCE" Or dc.DT.Rows(i).Item("InputName") = "CONVEYOR" Then
                dc.DT.Rows(i).Item("InputType") = "YC"
            Else
                dc.DT.Rows(i).Item("InputType") = "WM"
            End If
        Next

        ' The sort groups rows by machine and then by type, so each run of equal MachineNumber and
        ' InputType is consecutive. Rev3Number is not a sort key, so writing it does not reorder
        ' the view mid-loop.
        dc.DT.DefaultView.Sort = "MachineNumber,InputType,InputNumber"
        iStartingType = 1
        For i = 0 To dc.DT.DefaultView.Count - 1
            ' The counter restarts at 1 whenever the type or the machine differs from the previous
            ' row.
            If i > 0 AndAlso dc.DT.DefaultView.Item(i).Item("InputType") <> dc.DT.DefaultView.Item(i - 1).Item("InputType") Then iStartingType = 1
            If i > 0 AndAlso dc.DT.DefaultView.Item(i).Item("MachineNumber") <> dc.DT.DefaultView.Item(i - 1).Item("MachineNumber") Then iStartingType = 1
            Select Case dc.DT.DefaultView.Item(i).Item("InputType")
                Case "YC"
                    ' YC rows copy InputNumber. WM rows count from 69, OS from 129 and SMC from
                    ' 257 within each machine-and-type run, so three WM inputs on a machine get
                    ' 69, 70 and 71, and the next machine starts again at 69.
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = dc.DT.DefaultView.Item(i).Item("InputNumber")
                Case "WM"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 68
                    iStartingType += 1
                Case "OS"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 128
                    iStartingType += 1
                Case "SMC"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 256   'GREEN and Other MSI Modular I/O
                    iStartingType += 1
            End Select
        Next
        ' All changes are written back in one update after the loop.
        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

    End Sub
    ''' <summary>
    ''' Does for the Outputs table what SetInputTypes does for Inputs, except that the default type
    ''' is guessed from substrings of the upper-cased name.
    ''' </summary>
    Public Sub SetOutputTypes()
        Dim dc As DataCls
        Dim dv As DataView
        Dim iStartingType As Integer

        'initial creation: either define by looking at name, or put all rhino boards output number
        '                  OR, and let's actually required the user to set the type/number
        dc = New DataCls("SELECT * FROM Outputs", DataDB, True, True, True)

        Dim sName As String
        For i = 0 To dc.DT.Rows.Count - 1
            sName = dc.DT.Rows(i).Item("OutputName").ToString.ToUpper
            If NullCheckStr(dc.DT.Rows(i).Item("OutputType")) <> "" Then
                Continue For
            End If

            ' And binds tighter than Or, so this reads LIGHT or CONVEYOR or (V and SAW). "MOVE
            ' SAW" becomes WM, while "SAW MOTOR" has no V and becomes SMC.
            If sName.Contains("LIGHT") Or sName.Contains("CONVEYOR") Or sName.Contains("V") And sName.Contains("SAW") Then
                dc.DT.Rows(i).Item("OutputType") = "WM"
            Else
                dc.DT.Rows(i).Item("OutputType") = "SMC"
            End If
        Next

        dc.DT.DefaultView.Sort = "MachineNumber,OutputType,OutputNumber"

        iStartingType = 1
        For i = 0 To dc.DT.DefaultView.Count - 1
            If i > 0 AndAlso dc.DT.DefaultView.Item(i).Item("OutputType") <> dc.DT.DefaultView.Item(i - 1).Item("OutputType") Then iStartingType = 1
            If i > 0 AndAlso dc.DT.DefaultView.Item(i).Item("MachineNumber") <> dc.DT.DefaultView.Item(i - 1).Item("MachineNumber") Then iStartingType = 1

            ' There is no YC case here, so an output of any type not listed keeps its Rev3Number
            ' and does not advance the counter.
            Select Case dc.DT.DefaultView.Item(i).Item("OutputType")
                Case "WM"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 68
                    iStartingType += 1
                Case "OS"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 128
                    iStartingType += 1
                Case "SMC"
                    dc.DT.DefaultView.Item(i).Item("Rev3Number") = iStartingType + 256
                    iStartingType += 1
            End Select
        Next

        dc.UpdateTable()
        dc.Dispose()
        dc = Nothing

    End Sub
    Public Sub DiagnosticLog()

    End Sub

#Region "Helper Functions"
    ''' <summary>
    ''' Builds a parenthesised list of quoted items for a SQL IN clause, so ["A","B"] gives
    ''' "('A','B')". The trailing comma is cut off before the closing bracket, and an empty list
    ''' gives "".
    ''' </summary>
    Public Function GetStringFromListOfString(ByVal l As List(Of String)) As String
        On Error GoTo errlbl
        Dim s As String
        Dim i As Integer

        If l.Count = 0 Then Return ""

        s = "("
        For i = 0 To l.Count - 1
            s &= "'" & l(i) & "',"
        Next
        s = s.Substring(0, s.Length - 1)
        s &= ")"
        Return s

' Any error, such as a Nothing list, shows a message and returns "".
errlbl:
        SafelyDisplayError(Err.Description, "")
        Return ""
    End Function
    ''' <summary>
    ''' Joins three random words, each with its first letter capitalised, and retries until no
    ''' FabData row has that UniqueFabName. Every retry costs one database query.
    ''' </summary>
    Public Function GetRandomFabName() As String
        On Error GoTo errlbl
        Dim s As String
        Dim dv As DataView
        Dim i As Integer

        If WordsList Is Nothing Then WordsList = System.IO.File.ReadAllLines(GetAppPath(True) & "\words.txt").ToList

        Do
            s = ""
            For ctr As Integer = 1 To 3
                ' Rnd returns a value at least 0 and below 1, so Floor gives an index from 0 to
                ' Count - 1.
                i = Math.Floor(Rnd() * WordsList.Count)
                s &= UppercaseFirstLetter(WordsList.Item(i))
            Next
            dv = GetDataView("SELECT * FROM FabData WHERE UniqueFabName = '" & Replace(s, "'", "''") & "'", DataDB, "", True)
        Loop Until dv.Count = 0

        Return s

' Errors such as a missing words.txt or an empty word list end up here; they show a message and
' return "".
errlbl:
        SafelyDisplayError(Err.Description, "")
        Return ""
    End Function
    ''' <summary>
    ''' Only the first character changes, so "bLUE" becomes "BLUE"; Nothing and "" come back
    ''' unchanged.
    ''' </summary>
    Public Function UppercaseFirstLetter(ByVal val As String) As String
        ' Test for nothing or empty.
        If String.IsNullOrEmpty(val) Then
            Return val
        End If
        ' Convert to character array.
        Dim array() As Char = val.ToCharArray
        ' Uppercase first character.
        array(0) = Char.ToUpper(array(0))
        ' Return new string.
        Return New String(array)
    End Function

#End Region

#Region "Reset Graphics"
    ''' <summary>
    ''' The Pkey = -1 filter loads each table's columns with no rows, unless a row has that key,
    ''' giving empty views that are ready for new pattern rows.
    ''' </summary>
    Public Sub InitializeGlobalPatterns()
        dvGlobalPatterns = GetDataView("SELECT * FROM Patterns WHERE Pkey = -1", DataDB, "", True)
        dvGlobalPatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE Pkey = -1", DataDB, "", True)
    End Sub
    ''' <summary>
    ''' Besides freeing both views and setting them to Nothing, this sets bResetPLD, zeroes
    ''' iPLDPatternsCompleted and clears DontUseFor on every Drops row. InitializeGlobalPatterns
    ''' must run again before the views are used.
    ''' </summary>
    Public Sub DisposeGlobalPatterns()
        If Not dvGlobalPatterns Is Nothing Then
            dvGlobalPatterns.Dispose()
            dvGlobalPatterns = Nothing
        End If

        If Not dvGlobalPatternDetails Is Nothing Then
            dvGlobalPatternDetails.Dispose()
            dvGlobalPatternDetails = Nothing
        End If
        bResetPLD = True
        iPLDPatternsCompleted = 0
        ExecuteSQL("UPDATE Drops SET DontUseFor = ''", DataDB)
    End Sub
    ''' <summary>
    ''' Counts down so each index stays within the key count as keys are removed. Each writer is
    ''' disposed, its entry set to Nothing, and then its key removed, which leaves the list empty.
    ''' </summary>
    Public Sub DisposeAllMotionLogWriters()
        For i = MotionLogWriterList.Keys.Count - 1 To 0 Step -1
            MotionLogWriterList.Item(MotionLogWriterList.Keys(i)).Dispose()
            MotionLogWriterList.Item(MotionLogWriterList.Keys(i)) = Nothing
            MotionLogWriterList.Remove(MotionLogWriterList.Keys(i))
        Next
    End Sub
#End Region


End Module
