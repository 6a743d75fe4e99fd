Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.IO
Imports System.Math


Partial Module modOptimize

    Private MULTIPLES As Short              'The quanity of identical materials to cut
    Private Max_Patterns As Short           'the maximum number of times a material sizes can be repeated in any pattern

    Private Speed_Counter As Integer        'Time interval between calling for more data during optimization processing
    Private Max_Multiples As Short          'Maximum quanity of material to cut in one pattern
    Private No_Unique_Pieces As Integer     'Number of unique piece whose quanities where entered for this optimization
    Private SORTED_DROP_LIST As String      'to keep track of the drops available
    Private sPCandFinish As String          'used to indicate teh current ProofCenter and FINISH searched for to display
    Public sCurrentOptFinish As String      'used to track the scurset in modproofcenter

    Private sngStockDeduction As Single
    Private PART_NAME1 As String

    ''' <summary>
    ''' Length and Quan each hold 501 entries, indexed 0 to 500.
    ''' </summary>
    Private Length(500) As Single           'length of material in molding text file
    Private Quan(500) As Short              'quanity of matertial sizes with length and index being the same
    ''' <summary>
    ''' MaxPatterns has five slots, 0 to 4, and MinDropSize has three, 0 to 2.
    ''' </summary>
    Private MaxPatterns(4) As Short         '2 sizes can be repeated only twice otherwise up to 5 times it
                                            'can be repeated when possible
    Private MinDropSize(2) As Single       'Smallest size drop allowed to remain on the pull list-off other wise its trim
    Public bOptimizationFailed As Boolean = False  'to determine if we should retry our optimization with certain modifications.
    Public SelectedOptData As String        'detrmine which optimization level to use for fetching drops
    Private USER_LEVEL As Integer = 4       'default is 4 use previous
    Public TempLeadTrim As Double           'stores new lead trim from frlowinput flow as actual lead trim 

#Region "WrapperProcs"

    Private Structure RemoteHeader
        'Contains the production run information to be added to line1 of the remote file
        'used as a remote command to switch file names on the processor
        Dim Run_Name As String          'run name to be executed refrenced to safetyText.ttr file
        Dim Product_Color As String      'three color product number and color
        Dim Stock_Name As String        'stock type for this optimization
        Dim Stock_Color As String        'stock color for this optimization
        Dim Machine_Number As String    'served as an identifier on the printouts and order files and stuff
        Dim SAW_KERF As String               'The linear saw kerf specified for this optimization = sawth + etch
    End Structure : Private hdrREMOTE As RemoteHeader

    ''' <summary>
    ''' Returns one backslash-delimited string made of a count followed by a length\qty\flag\kerf\
    ''' group per entry. The stock size comes first with qty 999 and flag 99, and drops follow with
    ''' flag 0.
    ''' </summary>
    Function Get_Available_Drops(ByRef PART_NAMES As String, ByRef PART_FINISH As String, ByRef Index As Short, Optional ByRef intSTOCK_FLAG As Short = 0) As String
        'return the list of available drops as one delimited list
        Dim dropBin, locStr2, cTempDropStr As String
        Dim dropLength As Single

        Dim nDropQty As Integer
        Dim index2 As Integer
        Dim dvRows As DataView
        Dim sDropList As String
        Dim boolSearchTemp As Boolean
        Dim sStr As String
        Dim dTempDropList As Double
        Dim i As Integer


        ' Index is ByRef, so resetting it here also resets the caller's variable. Stock_Size and
        ' Offset are then read from slot 0.
        Index = 0

        If intSTOCK_FLAG = 100 Then
            boolSearchTemp = True
        Else
            boolSearchTemp = False
        End If

        sStr = "select * from DROPBINS WHERE NAME='" & Replace(PART_NAMES, "'", "''") & "' AND FINISH='" & Replace(PART_FINISH, "'", "''") & "' AND QTY > 0  AND LENGTH > 0"
        dvRows = modDbsUtils.GetDataView(sStr, DataDB, "", True)
        dvRows.Sort = "BIN_NAME"
        dTempDropList = 0
        ' Stock_LIST is module state rebuilt on every call. Each stock length is followed by a
        ' comma, so 144 and 168 read "144,168,".
        Stock_LIST = ""

        locStr2 = ""
        For i = 0 To dvRows.Count - 1
            dropLength = NullCheckSingle(dvRows.Item(i)("LENGTH"))
            nDropQty = NullCheckLong(dvRows.Item(i)("qty"))
            dropBin = NullCheckStr(dvRows.Item(i)("BIN_NAME"))
            If dropBin = "STOCK" Then
                'if this is a stock bin put it on a list of stock sizes to handle if necessary during manual mode
                Stock_LIST = Stock_LIST & CSng(dropLength) & ","
            Else
                ' The kerf field is Saw_Kerf plus this slot's Offset. A value of 0.125 is written
                ' as ".125" because "##.###" prints no leading zero.
                locStr2 = locStr2 & Format(dropLength, "##.###") & "\" & Format(nDropQty, "#0") & "\" & "0" & "\" & Format(Saw_Kerf + Offset(Index), "##.###") & "\"
                index2 = index2 + 1
                dTempDropList = dTempDropList + dropLength
                sDropList = Str(i + 1) & "\" & locStr2
            End If
        Next i

        ' With no matching rows, only the stock entry is returned. Stock_Size 144, STrim 0.5 and
        ' Saw_Kerf 0.125 give "1\143.5\999\99\.125\".
        If dvRows.Count = 0 Then
            'meaning no drops so use stock
            locStr2 = Format(Stock_Size(Index) - STrim, "##.###") & "\" & Format(999, "#0") & "\" & 99 & "\" & Format(Saw_Kerf + Offset(Index), "##.###") & "\"
            sDropList = "1" & "\" & locStr2
        Else
            ' Str pads a positive number with a leading space, so this count field starts with a
            ' space. The count is the stock entry plus one per drop row.
            sDropList = Str(index2 + 1) & "\" & Format(Stock_Size(Index) - STrim, "##.###") & "\" & Format(999, "#0") & "\" & 99 & "\" & Format(Saw_Kerf + Offset(Index), "##.###") & "\" & locStr2
        End If
        Get_Available_Drops = sDropList
    End Function

    Function GET_STOCK_SIZES(ByRef PART_NAMES As String, ByRef PART_FINISH As String, Index As Short) As String
        'This data is passed to the six sawsprocesses for nesting and cutting from stock size
        Dim Ret As String
        Dim LocStr As String
        Dim SQLstr As String
        Dim LocStr2 As String
        Dim dropBin As String
        Dim dropLength As Single
        Dim nDropQty, i As Integer
        Dim dvRows As DataView
        Dim dvRows1 As DataView
        Dim sStr As String
        Dim sCount As String
        Dim sName As String
        Dim sLength As String
        Dim n, dQty As Short
        Dim bln1, bln2, bln3, bln4, bln5 As Boolean
        Dim CNCFinish As String
        Dim sSize As Single
        Dim dTempDropList As Double

        bln1 = True
        sSize = 0
        Dim strStockList(100) As String
        ' Index is ByVal here, so setting it to 0 affects only this call.
        Index = 0
        Stock_LIST = ""
        LocStr2 = ""

        ' The query keeps only STOCK bin rows for this part and finish, and each of their lengths
        ' is appended to Stock_LIST with a trailing comma.
        sStr = "select * from DROPBINS WHERE PART_NAME='" & Replace(PART_NAMES, "'", "''") & "' AND FINISH='" & Replace(PART_FINISH, "'", "''") & "' AND QTY>0 AND LENGTH>0 AND BIN_NAME='STOCK'"
        dvRows = modDbsUtils.GetDataView(sStr, DataDB, "", True)
        dvRows.Sort = "BIN_NAME"
        sSize = 99

        For i = 0 To dvRows.Count - 1
            dropLength = NullCheckSingle(dvRows.Item(i)("LENGTH"))
            nDropQty = NullCheckLong(dvRows.Item(i)("qty"))
            dropBin = NullCheckStr(dvRows.Item(i)("BIN_NAME"))
            If dropBin = "STOCK" Then
                'if this is a stock bin put it on a list of stock sizes to handle if necessary during manual mode
                Stock_LIST = Stock_LIST & CSng(dropLength) & ","
            Else
                LocStr2 = LocStr2 & Format(dropLength, "##.###") & "\" & Format(nDropQty, "#0") & "\" & sSize & "\" & Format(Saw_Kerf + Offset(Index), "##.###") & "\"
                dTempDropList = dTempDropList + dropLength
                Ret = Str(i + 1) & "\" & LocStr2
            End If
        Next i
        Return Ret
    End Function
    Function Find_Drop_Location(ByRef Drop As String, Index As Short, Drop_QTY As Short, PART_FINISH As String) As String
        'at this point we have identified a drop bin location
        'so select and finish
        Dim strArr(), strArr2 As String
        Dim NOT_FOUND As Short, i As Short
        Dim NUM_SEARCHES As Short
        Dim LOCATION As Single, cOutMsg, sTemp As String
        Dim SPACE As Single
        Dim CFrom As String, CPos As Integer, CLength As Integer
        Dim LAT4 As Single
        Dim sStrSearch As String
        Dim dvRows As DataView
        Dim dvRows1 As DataView
        Dim sStrSearch1 As String
        Dim bln1 As Boolean
        Dim bln2 As Boolean
        Dim lat5, sFound As Single
        Dim NotUsed1 As Boolean = False
        Dim nSpace5 As Single = 0
        Dim sRet As String
        Dim sNote As String
        Dim nCtr As Integer
        Dim strArr1(10) As String


        ' With a pusher, the drop must also hold the pusher's minimum dimension plus one kerf and
        ' this slot's offset, so that space is added to every length looked up.
        If Pusher Then
            nSpace5 = MinDim(mPusher) + Saw_Kerf + Offset(Index)
        End If

        locate_Drop:

        NOT_FOUND = 0

        ' With no pusher, Drop "30" and STrim 0.25 give LAT4 30.25. When Saw_Kerf is over 0.5,
        ' LOCATION adds STrim again and rounds to 30.5.
        LAT4 = CSng(Val(Drop)) + nSpace5 + STrim
        If Pusher = 0 And Saw_Kerf > 0.5 Then
            LOCATION = Round(LAT4 + STrim, 1)
        Else
            LOCATION = Round(Val(Drop) + nSpace5, 1)
        End If


        Do
            If InStr(1, sTemp, "STOCK") <> 0 Or Pusher = 1 Then
                sStrSearch = "Length =" & CStr(LAT4) & " AND NAME = '" & Part_Name(Index) & "' AND FINISH = '" & PART_FINISH & "'"
            Else
                sStrSearch = "Length =" & CStr(LOCATION) & " AND NAME = '" & Part_Name(Index) & "' AND FINISH = '" & PART_FINISH & "'"
            End If


            ' Drop is ByRef, so this trim reaches the caller: "30" becomes "29.75" when STrim is
            ' 0.25.
            If InStr(1, sTemp, "STOCK") = 0 And Pusher = 0 Then Drop = (CSng(Val(Drop)) - STrim).ToString()
            NOT_FOUND = 1
            If NOT_FOUND <> 0 Then GoTo Check_Unknown

            If Not bln2 And lat5 > 150 Then
                lat5 = Round(Val(Drop) + Saw_Kerf + nSpace5 + STrim, 1)
                bln2 = True
            Else
                Exit Do
            End If
        Loop
        If lat5 = Stock_Size(Index) Then
            sNote = "STOCK"
        Else
            sNote = "UNKNOWN"
        End If
        NOT_FOUND = 1
Check_Unknown:
        ' NotUsed1 allows one retry only. The drop is shortened by twice STrim times UNITS, and
        ' the search restarts at locate_Drop.
        If sNote = "UNKNOWN" And Not NotUsed1 Then
            NotUsed1 = True
            Drop = Val(Drop) - 2 * STrim * UNITS
            GoTo locate_Drop

        End If
        ' Once the longer lat5 search has been tried, the kerf times UNITS is given back to Drop.
        If sNote <> "STOCK" And sNote <> "UNKNOWN" And bln2 = True Then Drop = Val(Drop) + (Saw_Kerf * UNITS)
        Find_Drop_Location = sNote
    End Function

    Private Sub PRE_SORT_WINOPT()
        Dim DIRCT As Object
        Dim NoStock As Object
        Dim si, sjj As Integer
        Dim Derror As Object
        Dim IN_STR(5000) As String
        Dim IN_FILE_NUM As Integer        ' input file number
        Dim OUT_FILE_NUM As Integer       ' output file number
        Dim INDEX As Integer
        Dim INDEX1 As Integer
        Dim LENGTHA, quan As Single             ' length of N pieces
        Dim TEMP As String
        Dim COMPS As String
        Dim ilen As Integer
        Dim cTemp1 As String
        Dim cTemp2 As String
        Dim sVal1 As String
        Dim sVal2 As String
        Dim cPatQty As Integer

        Dim sTemp3 As Integer

        'wait until the cut file is available
        Do While Dir$(My.Application.Info.DirectoryPath & "\winopt.cut", vbNormal) = ""
            FileCopy(My.Application.Info.DirectoryPath & "\canopt.cut", My.Application.Info.DirectoryPath & "\WinOPT.cut")
            Wait(0.1)
            Application.DoEvents()
        Loop

        'at this point we know we can read cutfile so lets open and put conts into memory
        INDEX = 0 ' Initialize the 1st file index

        ' FileClose with no arguments closes every file opened with FileOpen, so no earlier handle
        ' stays on the cut file while it is read and then rewritten.
        FileClose()
        IN_FILE_NUM = FreeFile()
        FileOpen(IN_FILE_NUM, My.Application.Info.DirectoryPath & "\" & "winopt.cut", OpenMode.Input, OpenAccess.Default)
        Try
            ' get first line (header information handled by TPS.TTR file here)
            IN_STR(INDEX) = LineInput(IN_FILE_NUM)
            ' The header must yield a nonzero value; otherwise the sub exits and the file is left as
            ' copied.
            ilen = NullCheckLong(IN_STR(INDEX))
            If ilen = 0 Then Exit Sub

            ' loop until END OF RUN is read
            Do
                INDEX = INDEX + 1
                IN_STR(INDEX) = LineInput(IN_FILE_NUM)
            Loop Until InStr(1, IN_STR(INDEX), "END OF RUN") <> 0 Or (InStr(1, IN_STR(INDEX), "OUT OF STOCK") <> 0)
        Finally
            'close open file
            FileClose(IN_FILE_NUM)
        End Try
        'sort contents of cut file order to inches of drop to select for next pattern
        If Not Drops_First Then
            ' Only entries 1 to INDEX-1 of IN_STR are reordered, so the header at 0 and the end
            ' marker at INDEX keep their places. Resetting INDEX1 after a swap restarts the scan,
            ' and the outer loop repeats the whole scan twice.
            For si = 1 To 2
                For INDEX1 = 2 To INDEX - 1
                    If Val(CALTENIX.TEXTRACT(IN_STR(INDEX1), 2, "\")) > Val(CALTENIX.TEXTRACT(IN_STR(INDEX1 - 1), 2, "\")) Then
                        TEMP = IN_STR(INDEX1)
                        IN_STR(INDEX1) = IN_STR(INDEX1 - 1)
                        IN_STR(INDEX1 - 1) = TEMP
                        INDEX1 = 2
                    End If
                Next
            Next

            ' The sort swaps only on a strict difference, so equal keys keep their order. Sorting
            ' by field 2 first and field 1 second leaves field 1 as the main key, with field 2
            ' breaking ties within equal field 1 values. Both passes here run in descending order.
            For si = 1 To 2
                For INDEX1 = 2 To INDEX - 1
                    If Val(CALTENIX.TEXTRACT(IN_STR(INDEX1), 1, "\")) > Val(CALTENIX.TEXTRACT(IN_STR(INDEX1 - 1), 1, "\")) Then
                        TEMP = IN_STR(INDEX1)
                        IN_STR(INDEX1) = IN_STR(INDEX1 - 1)
                        IN_STR(INDEX1 - 1) = TEMP
                        INDEX1 = 2
                    End If
                Next
            Next
        Else
            ' This is the same two-key sort as above, but ascending, and it is used when
            ' Drops_First is set.
            For si = 1 To 2
                For INDEX1 = 2 To INDEX - 1
                    If Val(CALTENIX.TEXTRACT(IN_STR(INDEX1), 2, "\")) < Val(CALTENIX.TEXTRACT(IN_STR(INDEX1 - 1), 2, "\")) Then
                        TEMP = IN_STR(INDEX1)
                        IN_STR(INDEX1) = IN_STR(INDEX1 - 1)
                        IN_STR(INDEX1 - 1) = TEMP
                        INDEX1 = 2
                    End If
                Next
            Next
            For si = 1 To 2
                For INDEX1 = 2 To INDEX - 1
                    If Val(CALTENIX.TEXTRACT(IN_STR(INDEX1), 1, "\")) < Val(CALTENIX.TEXTRACT(IN_STR(INDEX1 - 1), 1, "\")) Then
                        TEMP = IN_STR(INDEX1)
                        IN_STR(INDEX1) = IN_STR(INDEX1 - 1)
                        IN_STR(INDEX1 - 1) = TEMP
                        INDEX1 = 2
                    End If
                Next
            Next

        End If

        ' write optimized list to WINOPT file
        ' open OUT file for WINOPT.CUT file to write to for cut optimization screens
        OUT_FILE_NUM = FreeFile()
        ' Opening for Output truncates winopt.cut, and the header, sorted lines and end marker are
        ' written back in array order.
        FileOpen(OUT_FILE_NUM, My.Application.Info.DirectoryPath & "\" & "winopt.cut", OpenMode.Output, OpenAccess.Default)
        For INDEX1 = 0 To INDEX
            PrintLine(OUT_FILE_NUM, IN_STR(INDEX1))
        Next
        FileClose(OUT_FILE_NUM)
        Application.DoEvents()

End Sub

    ''' <summary>
    ''' Returns Value unchanged when OrigStockSizes is Nothing or empty. When the list holds one
    ''' size, that size is returned however far it is from Value.
    ''' </summary>
    Private Function FindNearestMatch(Value As Single) As Single
        Dim NearestValue As Single = 100
        Dim Index As Integer = 0
        Dim UseOriginal As Integer
        If OrigStockSizes IsNot Nothing AndAlso OrigStockSizes.Count <> 0 Then
            UseOriginal = 0
        Else
            UseOriginal = 1
        End If
        If UseOriginal Then
            Return Value
        Else
            If OrigStockSizes.Count = 1 Then
                Return OrigStockSizes(0)
            End If

            For i As Integer = 0 To OrigStockSizes.Count - 1
                ' Using ">=" lets a later entry win a tie. With sizes 144 and 168 and a Value of
                ' 156, both are 12 away and 168 is returned.
                If Math.Abs(OrigStockSizes(Index) - Value) >= Math.Abs(OrigStockSizes(i) - Value) Then
                    Index = i
                End If
            Next i

            Dim nearestMatch As Single = OrigStockSizes(Index)

            'Format the nearest match to the least significant figure of the orginal length
            nearestMatch = nearestMatch.ToString("##.####")

            Return nearestMatch
        End If

    End Function

#End Region

#Region "CutPositions"

#End Region


#Region "Pulllist"

    ''' <summary>
    ''' Builds pull rows for each distinct PatternLength, taking stock first and using drops only
    ''' for what stock leaves uncovered. All patterns are taken to share the part and finish of the
    ''' first row. An empty dvPatterns fails at dvPatterns(0), and the error is shown and Nothing is
    ''' returned.
    ''' </summary>
    Public Function GetPullList(dvPatterns As DataView) As DataView
        Dim iHandle As Integer
        Dim strs() As String
        Dim rowCounter As Integer
        Dim numberItems As Integer
        Dim dvStock, dvDrop, dvPullList As DataView
        Dim drvNewRow As DataRowView
        Dim piecenum As Integer
        Dim q1, q2, QuantityRemaining As Integer
        Dim qStock As Integer
        Dim qDrop As Integer
        Dim selleng As Single
        Dim DictQtys As Dictionary(Of Double, Integer)

        Try

            'Get all the unique lengths for this pattern
            DictQtys = New Dictionary(Of Double, Integer)
            ' The quantity for a length is the number of pattern rows that carry it. Three rows of
            ' 120 and one of 96 give {120: 3, 96: 1}.
            For i As Integer = 0 To dvPatterns.Count - 1
                If Not DictQtys.ContainsKey(dvPatterns(i)("PatternLength")) Then
                    DictQtys.Add(dvPatterns(i)("PatternLength"), 1)
                Else
                    DictQtys.Item(dvPatterns(i)("PatternLength")) += 1
                End If
            Next

            Dim sStr As String = "SELECT * FROM STOCK WHERE PARTNAME = ('" & dvPatterns(0)("PartName").ToString.Replace("'", "''") & "') AND (FINISH = '" & dvPatterns(0)("Finish").ToString.Replace("'", "''") & "') AND (QTY > 0)"
            dvStock = GetDataView(sStr, DataDB, "", True)
            dvStock.Sort = "LENGTH"
            sStr = "SELECT * FROM DROPS WHERE PARTNAME = ('" & dvPatterns(0)("PartName").ToString.Replace("'", "''") & "') AND (FINISH = '" & dvPatterns(0)("Finish").ToString.Replace("'", "''") & "') AND (QTY > 0)"
            dvDrop = GetDataView(sStr, DataDB, "", True)
            dvDrop.Sort = "LENGTH"

            '//Set up a DataView and clear contents to write pulllist to table PullList in DataDB database file

            dvPullList = GetDataView("SELECT * FROM PullList WHERE PKey = -1", DataDB, False, True) 'NOTE PULLLIST MUST BE ABLE TO BE EMPRY NOT -2

            'Start at the length that uses the most sticks.
            'Each iteration will check if there is a match agaisnt an existing stock or drop.
            'If there is then the length will be marked as found
            'and the search will be for the next longest length

            For z As Integer = 0 To DictQtys.Count - 1

                'Get the current length
                q1 = NullCheckLong(DictQtys(DictQtys.Keys(z)))
                ' QuantityRemaining counts down as stock and drop rows are taken for this length.
                QuantityRemaining = q1
                selleng = CSng(DictQtys.Keys(z))

                'Look for current length in stock
                For i As Integer = 0 To dvStock.Count - 1

                    ' Lengths are compared as strings at four decimals so that Single rounding
                    ' does not block a match; 120.00001 and 120 both format as "120".
                    If NullCheckSingle(selleng).ToString("#.####") = NullCheckSingle(dvStock(i)("LENGTH")).ToString("#.####") Then

                        'Get the quantity of this stock item
                        qStock = NullCheckLong(dvStock(i)("QTY"))

                        'If 0 in stock then skip this record
                        If qStock < 1 Then
                            Continue For
                        End If

                        'If Enough in stock then capture all of them
                        'Else capture 
                        If qStock < QuantityRemaining Then
                            ' Needing 5 against stock rows of 2 and 4 gives a pull row of 2, then
                            ' a row of 3, and the search stops.
                            QuantityRemaining -= qStock
                        Else
                            qStock = QuantityRemaining
                            QuantityRemaining = 0
                        End If

                        drvNewRow = dvPullList.AddNew

                        drvNewRow("Name") = dvPatterns(0)("PartName").ToString
                        drvNewRow("FINISH") = dvPatterns(0)("Finish").ToString
                        drvNewRow("LENGTH") = CSng(NullCheckSingle(selleng).ToString("#.####"))
                        drvNewRow("QTY") = qStock
                        drvNewRow("Rack") = NullCheckStr(dvStock(i)("RACKNAME"))
                        drvNewRow("BinNumber") = NullCheckLong(dvStock(i)("BINNO"))
                        drvNewRow("RackType") = "STOCK"
                        drvNewRow("SourceID") = NullCheckLong(dvStock(i)("PKey"))
                        drvNewRow("OrderID") = FabRun.OrderID
                        drvNewRow.EndEdit()


                        'Exit loop now that we've found the length for the current pattern length
                        If QuantityRemaining <= 0 Then
                            Exit For
                        End If

                    End If

                Next

                ' Drops are searched only for the quantity stock left uncovered. If drops also
                ' fall short, the remainder gets no row.
                If QuantityRemaining > 0 Then
                    'Need to try finding some of the necessary length in drops

                    For i As Integer = 0 To dvDrop.Count - 1

                        If NullCheckSingle(selleng).ToString("#.####") = NullCheckSingle(dvDrop(i)("LENGTH")).ToString("#.####") Then

                            'Get the quantity of this stock item
                            qDrop = NullCheckLong(dvDrop(i)("QTY"))

                            'If 0 in stock then skip this record
                            If qDrop < 1 Then
                                Continue For
                            End If

                            'If Enough in stock then capture all of them
                            'Else capture 
                            If qDrop < QuantityRemaining Then
                                'do we need only 2, we have 5 in a drop so just subtract it.
                                QuantityRemaining -= qDrop

                            Else
                                'do we need 5 we have 2 grab just 2. Say we have 0 but
                                'need 2 so qty = 2 and qtyremaining = 0
                                qDrop = QuantityRemaining
                                QuantityRemaining = 0
                            End If

                            drvNewRow = dvPullList.AddNew

                            drvNewRow("Name") = dvPatterns(0)("PartName").ToString
                            drvNewRow("FINISH") = dvPatterns(0)("Finish").ToString
                            drvNewRow("LENGTH") = CSng(NullCheckSingle(selleng).ToString("#.####"))
                            drvNewRow("QTY") = qDrop
                            drvNewRow("Rack") = NullCheckStr(dvDrop(i)("RACKNAME"))
                            drvNewRow("BinNumber") = NullCheckLong(dvDrop(i)("BINNO"))
                            drvNewRow("RackType") = "DROP"
                            drvNewRow("SourceID") = NullCheckLong(dvDrop(i)("PKey"))
                            drvNewRow("OrderID") = FabRun.OrderID
                            drvNewRow.EndEdit()


                            'Exit loop now that we've found the length for the current pattern length
                            If QuantityRemaining <= 0 Then
                                Exit For
                            End If

                        End If

                    Next
                End If

            Next

            ' This message appears only when no row at all was added, so a partial shortfall
            ' produces no message.
            If dvPullList.Count = 0 Then
                Dim str As String = "NOT ENOUGH STOCK FOR " & dvPatterns(0)("PartName")
                OPTMSG(str, False)
            End If

            ' Only the source views are disposed; dvPullList is returned and the caller owns it
            ' from here.
            dvStock.Dispose()
            dvStock = Nothing
            dvDrop.Dispose()
            dvDrop = Nothing

            Return dvPullList

        Catch ex As Exception
            Dim trace As StackTrace = New StackTrace(ex, True)
            Dim sf As StackFrame = trace.GetFrame(0)
            Dim lineNumber As Integer = sf.GetFileLineNumber
            SafelyDisplayError("Line: " & lineNumber & " - " & ex.Message, "")
        End Try
    End Function

#End Region

End Module
