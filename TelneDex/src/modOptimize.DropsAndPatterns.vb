' Builds cutting patterns and plans the reuse of leftover drops for a fabrication run, writing
' results to the Patterns, PatternDetails, CutList and PullList tables through DataCls and
' ExecuteSQL. OptimizeDrops expands a part's cut list into a backslash-delimited list of lengths
' and hands it, with the drops, to CHEW_UP_DROPS. CHEW_UP_DROPS packs pieces greedily onto the
' smallest drop first, using MIN_RVECGRZERO to find it, and OptimizeDrops then counts the placed
' pieces back into CutList.Used. GetStockLengthsNeeded reruns the native linear optimizer, raising
' the stock count in its list each time, until the optimizer stops reporting out of stock.
' CreateFabOnlyPatterns rebuilds the pattern tables with one single-piece pattern per remaining
' fab-only piece, and SortByPriorityFrame renumbers the patterns so those holding priority frames
' come first. Every routine except MIN_RVECGRZERO shows its errors through SafelyDisplayError
' instead of raising them.
Partial Module modOptimize
#Region "Parts Optimization"


    'optimize globals


    'cannibal min yield in modMain

    Private OrigStockSizes As List(Of Single)

    ''' <summary>
    ''' Renumbers the patterns so that every pattern with at least one detail row in a
    ''' FabRun.lPriorityFrames frame comes first, then all others. Within each group the old
    ''' PatternNumber order is kept, because the view follows the query's ORDER BY. Returns True on
    ''' success and False after showing the error.
    ''' </summary>
    Private Function SortByPriorityFrame() As Object

        On Error GoTo ErrorHandler

        Dim PriorityDT As New DataCls("SELECT * FROM PatternDetails ORDER BY PatternNumber", DataDB, True, True, True)
        Dim dtSorted As New Dictionary(Of Integer, Integer)
        Dim intPatternNumber As Integer = 1

        ' sInList is placed directly after IN and NOT IN in the DataView RowFilter, so it must be
        ' a list in a form that the filter expression syntax accepts.
        Dim sInList As String = GetStringFromListOfString(FabRun.lPriorityFrames)

        'Step 1. set all patterns with priority frames to the top of the list
        PriorityDT.DT.DefaultView.RowFilter = "FrameName IN " & sInList
        ' A pattern can have several detail rows, so it is numbered and flagged only once; for
        ' example, priority rows for patterns 7, 7 and 3 give 7→1 and 3→2.
        For x As Integer = 0 To PriorityDT.DT.DefaultView.Count - 1
            If x = 0 Then
                'set the first record to have bin 1
                dtSorted.Add(PriorityDT.DT.DefaultView.Item(x).Item("PatternID"), intPatternNumber)
                ExecuteSQL("UPDATE Patterns SET IsPriority = 1 WHERE Pkey = " & PriorityDT.DT.DefaultView.Item(x).Item("PatternID"), DataDB)
            Else
                'only add to the dictionary if it's not already added
                If dtSorted.ContainsKey(PriorityDT.DT.DefaultView.Item(x).Item("PatternID")) = False Then
                    intPatternNumber += 1
                    dtSorted.Add(PriorityDT.DT.DefaultView.Item(x).Item("PatternID"), intPatternNumber)
                    ExecuteSQL("UPDATE Patterns SET IsPriority = 1 WHERE Pkey = " & PriorityDT.DT.DefaultView.Item(x).Item("PatternID"), DataDB)
                End If


            End If
        Next

        'Step 2
        PriorityDT.DT.DefaultView.RowFilter = "FrameName NOT IN " & sInList

        ' Patterns already numbered in step 1 are skipped even if they also hold non-priority
        ' frames, so a mixed pattern stays in the priority block; the rest continue counting after
        ' the last priority number.
        For x As Integer = 0 To PriorityDT.DT.DefaultView.Count - 1
            If dtSorted.ContainsKey(PriorityDT.DT.DefaultView.Item(x).Item("PatternID")) = False Then
                intPatternNumber += 1
                dtSorted.Add(PriorityDT.DT.DefaultView.Item(x).Item("PatternID"), intPatternNumber)
            End If
        Next


        'now update the database
        For Each kvp As KeyValuePair(Of Integer, Integer) In dtSorted
            ' The key is the Patterns PKey, which PatternDetails stores as PatternID, so writing
            ' both tables keeps each pattern and its details on the same number.
            ExecuteSQL("UPDATE Patterns SET PatternNumber = " & kvp.Value & " WHERE PKey = " & kvp.Key, DataDB)
            ExecuteSQL("UPDATE PatternDetails SET PatternNumber = " & kvp.Value & " WHERE PatternID = " & kvp.Key, DataDB)
        Next

        PriorityDT.Dispose()
        Return True

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If PriorityDT IsNot Nothing Then PriorityDT.Dispose()
        Return False

    End Function

    ''' <summary>
    ''' Packs cut pieces onto drops; DROP_LIST and CUT_SIZES are lengths with each field followed by
    ''' "\". Drops are taken smallest first, and for each drop the cut list is walked in its given
    ''' order, greedily taking every unused piece that still fits. Accepted drops produce a header
    ''' line and then one line per drop, while CUT_SIZES is reduced to the uncut pieces and
    ''' UsedPieces lists the cut ones. Every drop examined is removed from DROP_LIST, whether it was
    ''' accepted or not.
    ''' </summary>
    Private Function CHEW_UP_DROPS(ByRef DROP_LIST As String, ByRef CUT_SIZES As String,
        ByRef UsedPieces As String, ByRef SAW_BLADE As Single) As String

        On Error GoTo CHUP_ERROR:

        Dim CHUP_MSG As String

        ' These originals let the empty-result and error paths hand both ByRef lists back
        ' unchanged.
        Dim DROP_SAVE As String = DROP_LIST
        Dim CUT_SAVE As String = CUT_SIZES
        Dim TOT_RUN_YIELD As Single
        Dim TOT_RUN_LEN As Single
        Dim RUN_COUNT As Integer
        Dim I As Integer
        Dim MSG_ASCII As String = ""
        Dim SCRAP_SIZE As Single
        Dim SCR_ASCII As String

        Dim NO_USEABLE_CUTS As Boolean
        Dim PIECE_COUNT As Integer
        Dim PIECE_SIZE As Single
        Dim PIECE_TOT_LEN As Single
        Dim DROP_SIZE As Single
        Dim Ctr As Integer
        Dim X As Integer

        ' 92 is the backslash character code, so COUNT_ counts fields here. The vector has spare
        ' slots so that a zero always follows the last drop, which MIN_RVECGRZERO needs in order
        ' to stop.
        Dim DROP_COUNT As Integer = LargerOf(1, COUNT_(DROP_LIST, 92))
        Dim DROP_VEC1(DROP_COUNT + 2) As Single
        UsedPieces = ""
        Dim SAVE_UP_DROP As String = ""
        Dim SAVE_UP_CUT As String = ""

        Do While Len(DROP_LIST) > 0

            For Ctr = 1 To COUNT_(DROP_LIST, 92)
                DROP_VEC1(Ctr - 1) = Val(EXTRACT_(DROP_LIST, Ctr, "\"))
            Next

            ' Smallest positive drop; for example, "96\48\120\" gives 48.
            DROP_SIZE = MIN_RVECGRZERO(DROP_VEC1)
            SCR_ASCII = "\" & DROP_SIZE & "\"
            PIECE_TOT_LEN = 0
            PIECE_COUNT = 0
            NO_USEABLE_CUTS = True
            ' This snapshot is taken per drop, so a drop that fails the yield test gives back only
            ' its own pieces, and drops accepted earlier keep theirs.
            SAVE_UP_CUT = CUT_SIZES
            SAVE_UP_DROP = UsedPieces

            For X = 1 To COUNT_(CUT_SIZES, 92)
                PIECE_SIZE = Val(EXTRACT_(CUT_SIZES, X, "\"))
                ' -1 marks a piece already placed on this drop or an earlier one.
                If PIECE_SIZE = -1 Then Continue For

                NO_USEABLE_CUTS = False

                If PIECE_COUNT = 0 Then
                    ' The first piece carries no kerf and must be shorter than the drop or exactly
                    ' equal to it.
                    If PIECE_SIZE >= DROP_SIZE And Not (DROP_SIZE / PIECE_SIZE = 1) Then Continue For
                Else
                    ' Each later piece costs SAW_BLADE. Example: on drop 48 with blade 0.125 and a
                    ' first piece of 30, a 17.5 piece brings the total to 47.625 ≤ 48 and fits,
                    ' while an 18 piece would need 48.125 and is skipped.
                    If (PIECE_SIZE + SAW_BLADE) >= DROP_SIZE Then Continue For

                    If PIECE_SIZE + SAW_BLADE + PIECE_TOT_LEN > DROP_SIZE Then Continue For
                End If

                PIECE_COUNT += 1
                If PIECE_COUNT = 1 Then
                    PIECE_TOT_LEN += PIECE_SIZE
                Else
                    PIECE_TOT_LEN = PIECE_TOT_LEN + PIECE_SIZE + SAW_BLADE
                End If

                UsedPieces += PIECE_SIZE & "\"
                SCR_ASCII += PIECE_SIZE & "\"

                ' Writing -1 into field X is what the skip test above and the final rebuild look
                ' for, so a piece is never placed twice.
                INSERT("-1", CUT_SIZES, X, "\")
            Next X

            ' Yield is rounded to three decimals and compared with Cannibal_Min_Yield taken as a
            ' percentage; for example, 47.625/48 = 0.992 passes a minimum of 75. A failing drop
            ' returns its pieces and is discarded through CHUP_6.
            If Val(Format(PIECE_TOT_LEN / DROP_SIZE, "0.###")) < Cannibal_Min_Yield / 100 Then
                CUT_SIZES = SAVE_UP_CUT
                UsedPieces = SAVE_UP_DROP
                GoTo CHUP_6
            End If
            ' "\drop\" alone has two backslashes, so more than two means at least one piece was
            ' placed. The line then reads, for example, 0.992\1\48\30\17.5\0.375\ followed by a
            ' line feed.
            If COUNT_(SCR_ASCII, 92) > 2 Then
                SCR_ASCII += (DROP_SIZE - PIECE_TOT_LEN) & "\" & vbLf
                TOT_RUN_YIELD += Val(Format(PIECE_TOT_LEN / DROP_SIZE, "0.###"))
                TOT_RUN_LEN += PIECE_TOT_LEN
                RUN_COUNT += 1
                MSG_ASCII = MSG_ASCII + Format(PIECE_TOT_LEN / DROP_SIZE, "0.###") + "\1" + SCR_ASCII

            Else
                ' With a zero total the yield test above already jumps away unless
                ' Cannibal_Min_Yield is zero or below, so this branch is reached only in that
                ' case.
                If NO_USEABLE_CUTS Then Exit Do
                If Len(DROP_LIST) > 3 Then
                    GoTo CHUP_6
                Else
                    Exit Do
                End If
            End If

CHUP_6:
            ' Removes one occurrence of the current drop. The list is prefixed with "\" so that a
            ' whole field matches: "96\48\120\" becomes "\96\48\120\", then "\96\120\", then
            ' "96\120\". The match is textual, so the drop must be written in DROP_LIST the same
            ' way a Single converts to text.
            SCR_ASCII = DROP_SIZE
            DROP_LIST = "\" & DROP_LIST
            Dim SCR_LEN As Integer = Len(SCR_ASCII)

            Dim SCR_POS As Integer = MATCH(DROP_LIST, "\" & SCR_ASCII & "\", 1, -1, -1)
            DROP_LIST = Mid(DROP_LIST, 1, SCR_POS - 1) & Mid(DROP_LIST, SCR_POS + SCR_LEN + 1)
            DROP_LIST = Mid(DROP_LIST, 2)

            ' ReDim without Preserve zeroes the vector before the next parse.
            ReDim DROP_VEC1(DROP_COUNT)

            PIECE_TOT_LEN = 0
        Loop

        SCR_ASCII = ""

        If IsNothing(MSG_ASCII) Then MSG_ASCII = ""
        ' No drop was accepted, so the caller gets both lists and UsedPieces back as they were.
        If MSG_ASCII = "" OrElse RUN_COUNT <= 0 OrElse MSG_ASCII.Length <= 11 Then

            MSG_ASCII = ""
            UsedPieces = ""
            DROP_LIST = DROP_SAVE
            CUT_SIZES = CUT_SAVE
        Else
            ' The header holds the average of the rounded per-drop yields, the total cut length
            ' including kerfs, an empty field and the accepted drop count; for example, yields
            ' 0.992 and 0.8 average to 0.896.
            MSG_ASCII = TOT_RUN_YIELD / RUN_COUNT & "\" & TOT_RUN_LEN & "\" & "\" & RUN_COUNT & "\" & vbLf & MSG_ASCII
            'keep only the cut sizes that were not used up
            For I = 1 To COUNT_(CUT_SIZES, 92)
                Dim ExtractedValue As String = EXTRACT_(CUT_SIZES, I, "\")
                If ExtractedValue = "-1" Then
                    Continue For
                End If
                SCR_ASCII += ExtractedValue & "\"
            Next I
            CUT_SIZES = SCR_ASCII
        End If
        CHEW_UP_DROPS = MSG_ASCII

        Exit Function

' Restoring the ByRef lists here means an error leaves the caller with no partial placement.
CHUP_ERROR:

        SafelyDisplayError(Err.Description, "")
        UsedPieces = ""
        CHEW_UP_DROPS = ""
        DROP_LIST = DROP_SAVE
        CUT_SIZES = CUT_SAVE
        Exit Function

    End Function
    ''' <summary>
    ''' Reads from index 0 until it meets a value not above zero and returns the smallest nonzero
    ''' value seen; for example, {96, 48, 120, 0} gives 48. A leading 0 returns 0, and the array
    ''' must hold a zero or negative value after the data, or the read runs past its end.
    ''' </summary>
    Private Function MIN_RVECGRZERO(ByRef REAL_VEC1() As Single) As Single

        Dim I As Integer
        Dim TEMP_SINGLE As Single = REAL_VEC1(0)
        Dim TOT_SINGLE As Single

        TOT_SINGLE = TEMP_SINGLE

        I = 1
        Do While TEMP_SINGLE > 0

            TEMP_SINGLE = REAL_VEC1(I)

            If TOT_SINGLE > TEMP_SINGLE And Not (TEMP_SINGLE = 0) Then
                TOT_SINGLE = TEMP_SINGLE
            End If

            I += 1
        Loop

        MIN_RVECGRZERO = TOT_SINGLE

    End Function
    ''' <summary>
    ''' NOTE: REQUIRES Length to be sorted by length to work correctly!!!
    ''' </summary>
    Public Function GetStockLengthsNeeded(ByRef SORTED_STOCK_LIST As String, ByRef dDefaultSLSize As Single) As String
        ' Runs the native optimizer and, while its pattern text contains OUT OF STOCK, writes a
        ' rising count into the fourth field of SORTED_STOCK_LIST and reruns. Returns "" if the
        ' first run was enough. Otherwise it returns the number of retries and the first line's
        ' priority, separated by Chr(250) and ended by Chr(255); the list is ByRef, so the caller
        ' keeps the raised value.
        On Error GoTo ErrorHandler
        Dim LkupPriority As Single
        Dim LkupCount As Integer
        Dim LkupBin As Integer
        Dim LkupQTY() As Long
        Dim LkupSKU() As String
        Dim LkupType() As String
        Dim LkupLength() As Single
        Dim LkupStatus() As String
        Dim LkupVendor() As String
        Dim objectReturnMessage As String
        Dim sReturnMessage As String
        Dim StockStickLength As String
        Dim CrushPractical As Integer = 0
        Dim Count As Integer
        Dim SplitMsg() As String

        GetStockLengthsNeeded = ""

        ' StockStickLength is a String, so the optimizer receives the text "12".
        StockStickLength = 12

        sReturnMessage = ""

        objectReturnMessage = (".01\1.0\.90\S\5.5\10\" & dDefaultSLSize) & "\"
        C_LINEAR_OPTIMIZER(GetAppPath(True), 2, StockStickLength, 0.1, False, objectReturnMessage, SORTED_STOCK_LIST, False)
        ' After each run the result comes back as an ANSI string pointer from C_WINOPT_PATTERN.
        sReturnMessage = Runtime.InteropServices.Marshal.PtrToStringAnsi(C_WINOPT_PATTERN())

        If InStr(sReturnMessage, "OUT OF STOCK") > 0 Then 'add ONE stick to the pot

            SplitMsg = Split(SORTED_STOCK_LIST, vbCrLf)

            Count = COUNT_(SplitMsg(0), 92)  'Parse later, remains the same each time through loop so, place in here to save time
            ' Priority and bin are read once, before any change, so each retry writes the original
            ' bin plus the retry count; for example, bin 3 becomes 4, then 5.
            LkupPriority = Val(TEXTRACT(SplitMsg(0), 3, "\"))
            LkupBin = NullCheckLong(TEXTRACT(SplitMsg(0), 4, "\"))


            Do While InStr(sReturnMessage, "OUT OF STOCK") > 0
                ' DoEvents runs only at retries 1000 through 5000, in steps of 1000, letting the
                ' UI process messages during long searches; past 5000 it is not called again.
                If CrushPractical = 1000 Then
                    My.Application.DoEvents()
                End If
                If CrushPractical = 2000 Then
                    My.Application.DoEvents()
                End If
                If CrushPractical = 3000 Then
                    My.Application.DoEvents()
                End If
                If CrushPractical = 4000 Then
                    My.Application.DoEvents()
                End If
                If CrushPractical = 5000 Then
                    My.Application.DoEvents()
                End If
                CrushPractical += 1

                INSERT(CrushPractical + LkupBin, SORTED_STOCK_LIST, 4, "\") ' Add another stick of solid stock to the pot
                Dim sParameters As String = GetAppPath(True)
                C_LINEAR_OPTIMIZER(sParameters, 2, StockStickLength, 0.1, False, objectReturnMessage, SORTED_STOCK_LIST, False)
                sReturnMessage = Runtime.InteropServices.Marshal.PtrToStringAnsi(C_WINOPT_PATTERN())
            Loop
        End If 'If InStr(sReturnMessage, "OUT OF STOCK") > 0 Then 'add ONE stick to the pot

        ' For example, two retries with priority 1 return "2", Chr(250), "1", Chr(250), Chr(255).
        If CrushPractical > 0 Then
            'the string that should be returned is placed in this variable before a return statement gets wrapped around it.  Need to make this variable to prevent coupling to additional variables
            Dim sSortedStockListCoupled = CrushPractical & Chr(250) & LkupPriority & Chr(250) & Chr(255)
            GetStockLengthsNeeded = sSortedStockListCoupled
        End If

        Exit Function
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Function
    End Function



    ''' <summary>
    ''' Fits the cut list for one part and finish onto the drops in sDrops and records the consumed
    ''' pieces in CutList.Used. Lengths are listed longest first, so CHEW_UP_DROPS tries the longest
    ''' pieces first on each drop. sDrops is ByRef, so when a result comes back, the drops that were
    ''' examined are gone from it.
    ''' </summary>
    Public Sub OptimizeDrops(ByRef sDrops As String, ByRef sPartName As String, ByRef SFINISH As String)

        On Error GoTo ErrorHandler:

        Dim bRecordMatch As Boolean
        Dim CutListDT As DataCls
        Dim I As Integer
        Dim sSQL As String
        Dim K As Integer
        Dim X As Integer
        Dim Y As Integer

        Dim sLength As String
        Dim Q As Integer
        Dim MSG_ASCII As String
        Dim CUT_SIZES As String
        Dim flag As Boolean
        Dim iTries As Integer

        Dim UsedPieces As String


        sSQL = "SELECT * FROM CUTLIST WHERE NAME ='" & Replace(sPartName, "'", "''") & "' AND FINISH = '" & Replace(SFINISH, "'", "''") & "' ORDER BY [length] Desc, [bin_info] asc;"
        CutListDT = New DataCls(sSQL, DataDB, False, False, False)

        CUT_SIZES = ""

        ' Each row is repeated Qty times regardless of Used; for example, rows 40 x2 and 30 x1
        ' give "40\40\30\".
        For X = 0 To CutListDT.DT.Rows.Count - 1
            For I = 1 To CutListDT.DT.Rows(X)("Qty")
                CUT_SIZES = CUT_SIZES & NullCheckSingle(CutListDT.DT.Rows(X)("Length"), 0) & "\"
            Next I
        Next X

        MSG_ASCII = CHEW_UP_DROPS(sDrops, CUT_SIZES, UsedPieces, optSAW_KERF)

        If MSG_ASCII <> "" Then

            ' An empty CUT_SIZES means every listed piece was placed.
            If CUT_SIZES = "" Then
                'in this case the yield is 100 % and all Length are used up so mark this cutlist as fully cut
                ExecuteSQL("UPDATE CutList SET Used = Qty WHERE NAME ='" & Replace(sPartName, "'", "''") & "' AND FINISH = '" & Replace(SFINISH, "'", "''") & "'", DataDB)
            Else

                sSQL = "SELECT * FROM CUTLIST WHERE NAME ='" & Replace(sPartName, "'", "''") & "' AND FINISH = '" & Replace(SFINISH, "'", "''") & "' ORDER BY [length] asc, [bin_info] asc;"
                CutListDT.Dispose()
                CutListDT = New DataCls(sSQL, DataDB, True, False, False)

                For X = 0 To CutListDT.DT.Rows.Count - 1

                    ' Each used length is searched for starting at the row where the previous
                    ' match was found, wrapping round and checking each row at most once. A length
                    ' with no row that still has Used < Qty is skipped without notice.
                    For Y = 1 To COUNT_(UsedPieces, 92)

                        sLength = TEXTRACT(UsedPieces, Y, "\")
                        flag = False
                        iTries = 0

                        While flag = False
                            If NullCheckLong(CutListDT.DT.Rows(X)("Used")) < NullCheckLong(CutListDT.DT.Rows(X)("Qty")) And CSng(Val(sLength)) = NullCheckSingle(CutListDT.DT.Rows(X)("Length"), 0) Then
                                CutListDT.DT.Rows(X)("Used") = CDbl(CutListDT.DT.Rows(X)("Used")) + 1
                                ' Each increment is saved at once, so earlier matches stay
                                ' recorded even if a later step fails.
                                CutListDT.UpdateTable()
                                flag = True
                            Else
                                iTries += 1
                                If iTries >= CutListDT.DT.Rows.Count Then Exit While
                                X += 1
                                If X > CutListDT.DT.Rows.Count - 1 Then
                                    X = 0
                                End If
                            End If

                        End While
                    Next Y
                    ' The inner While moves X across all rows by itself, so the outer loop needs
                    ' only its first pass.
                    Exit For
                Next X
            End If
        End If

        CutListDT.Dispose()
        CutListDT = Nothing




        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")

    End Sub


    ''' <summary>
    ''' Rebuilds the pattern tables for the current FabRun's fab-only cut list rows, optionally
    ''' limited to one door. Each remaining piece (QTY - QTY_CUT) becomes its own pattern with one
    ''' detail row, a pattern length equal to the cut list LENGTH and a yield of 1, so nothing is
    ''' nested. One PullList row per saved pattern follows.
    ''' </summary>
    Public Sub CreateFabOnlyPatterns(Optional DoorGUID As String = "")

        On Error GoTo ErrorHandler

        'Nuke the Patterns, PatternDetails, and pulllist table entries for this run
        ExecuteSQL("TRUNCATE TABLE Patterns", DataDB)
        ExecuteSQL("TRUNCATE TABLE PatternDetails", DataDB)
        ExecuteSQL("TRUNCATE TABLE PullList", DataDB)

        'Define various datasets
        Dim PatternDT As New DataCls("SELECT * FROM Patterns", DataDB, True, True, True)
        ' The handler is attached before any AddRow, because PatternId is read from each new row's
        ' PKey right after it is added and every detail row links to that value.
        AddHandler PatternDT.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        Dim PatternDetailDT As New DataCls("SELECT * FROM PatternDetails", DataDB, True, True, True)
        Dim CutListDT As DataCls
        Dim PatternRow As DataRow
        Dim PatternDetailRow As DataRow
        Dim _PatternHoldSizeCutList As DataView
        Dim cutPatternIndex As Integer
        Dim PatternId As Integer
        Dim I As Integer 'counter for the cutlist rows
        Dim cutLoop As Integer
        Dim pieceLoop As Integer
        Dim StockLength As Single
        Dim minStockLength As Single
        Dim CurrentYield As Single
        Dim TotalYield As Single
        Dim x As Integer

        Dim LengthSQL As String
        If DoorGUID <> "" Then
            LengthSQL = "SELECT * FROM CUTLIST WHERE (FabOnly = 1) AND FabData <> '' AND (QTY - QTY_CUT > 0) AND (OrderID = " & FabRun.OrderID.ToString & ") AND (NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND DoorGUID = '" & Replace(DoorGUID, "'", "''") & "' ORDER BY Length"
        Else
            LengthSQL = "SELECT * FROM CUTLIST WHERE (FabOnly = 1) AND FabData <> '' AND (QTY - QTY_CUT > 0) AND (OrderID = " & FabRun.OrderID.ToString & ") AND (NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND (FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND (BATCH = '" & FabRun.Batch.Replace("'", "''") & "') ORDER BY Length"

        End If
        CutListDT = New DataCls(LengthSQL, DataDB, True, False, False)
        CutListDT.DT.DefaultView.Sort = "Length"



        cutPatternIndex = 0 '  keep track of the pattern index.  inits at zero let it increment it self to count the number of patterns
        TotalYield = 1
        minStockLength = 0

        ' Determine the datasets needed to hold given cutlist (this cutlist broke down into patterns and bins for each cutlinstock.stocksizes
        For I = 0 To CutListDT.DT.Rows.Count - 1  'all of the bins
            ' Pattern stores the 1-based position of the cut list row and is saved by UpdateTable
            ' once the loop ends.
            CutListDT.DT.Rows(I)("Pattern") = I + 1

            For pieceLoop = 1 To (CutListDT.DT.Rows(I)("QTY") - CutListDT.DT.Rows(I)("QTY_CUT"))
                x += 1
                CurrentYield = StockLength
                ' cutPatternIndex counts pieces across all rows, so a row with three remaining
                ' pieces gets three consecutive pattern numbers.
                cutPatternIndex += 1 ' increment the pattern index for this order.

                PatternRow = PatternDT.DT.NewRow
                PatternRow.Item("OrderID") = FabRun.OrderID
                PatternRow.Item("ORDER") = FabRun.OrderName
                PatternRow.Item("DateCreated") = Now.ToString
                PatternRow.Item("BATCH") = FabRun.Batch
                PatternRow.Item("MinLength") = 0
                PatternRow.Item("TotalYield") = Left(TotalYield, 5)

                PatternRow.Item("Trim") = sngTrim

                PatternRow.Item("Drop") = 0
                PatternRow.Item("SawKerf") = optSAW_KERF
                PatternRow.Item("PatternNumber") = cutPatternIndex
                PatternRow.Item("UsableDrop") = Useable_Drop

                StockLength = NullCheckSingle(CutListDT.DT.Rows(I)("LENGTH"), 0)
                PatternRow.Item("PatternLength") = StockLength
                PatternRow.Item("Yield") = 1


                If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS OrElse FabRun.DoorMachineMode = DoorMode.Door Then
                    PatternRow.Item("GUID") = CutListDT.DT.Rows(I)("DoorGUID")
                End If

                PatternDT.AddRow(PatternRow)

                PatternId = NullCheckLong(PatternRow.Item("PKey"))
                cutLoop = 0
                CurrentYield -= StockLength
                If CurrentYield <= 0 Then CurrentYield += optSAW_KERF
                cutLoop += 1 'increment the cutloop number on the pattern

                'create the pattern detail table
                PatternDetailRow = PatternDetailDT.DT.NewRow
                PatternDetailRow.Item("OrderID") = FabRun.OrderID
                PatternDetailRow.Item("NAME") = FabRun.PartName
                PatternDetailRow.Item("FINISH") = FabRun.Finish

                ' The detail LENGTH is the CutLength rounded to four decimals, while the pattern
                ' length comes from the cut list LENGTH.
                PatternDetailRow.Item("LENGTH") = CSng(FormatNumber(NullCheckSingle(CutListDT.DT.Rows(I)("CutLength"), 0), 4))
                PatternDetailRow.Item("QTY") = 1 ' defaulting to one always for every pattern detail added
                PatternDetailRow.Item("POSITION") = 0
                PatternDetailRow.Item("PatternID") = PatternId
                PatternDetailRow.Item("PatternNumber") = cutPatternIndex
                PatternDetailRow.Item("CutListID") = NullCheckLong(CutListDT.DT.Rows(I)("PKey"))
                PatternDetailRow.Item("PartFunction") = NullCheckStr(CutListDT.DT.Rows(I)("PartFunction"))
                PatternDetailRow.Item("FrameName") = NullCheckStr(CutListDT.DT.Rows(I)("FrameName"))
                PatternDetailRow.Item("FrameSetName") = NullCheckStr(CutListDT.DT.Rows(I)("FRAMESET"))
                PatternDetailRow.Item("StickID") = NullCheckStr(CutListDT.DT.Rows(I)("StickID"))
                PatternDetailRow.Item("LeadAngle") = NullCheckSingle(CutListDT.DT.Rows(I)("LeadAngle"), 0)
                PatternDetailRow.Item("TrailAngle") = NullCheckSingle(CutListDT.DT.Rows(I)("TrailAngle"), 0)
                PatternDetailRow.Item("LeadAngleType") = NullCheckStr(CutListDT.DT.Rows(I)("LeadAngleType"))
                PatternDetailRow.Item("TrailAngleType") = NullCheckStr(CutListDT.DT.Rows(I)("TrailAngleType"))
                PatternDetailRow.Item("PartDepth") = NullCheckSingle(CutListDT.DT.Rows(I)("PartDepth"), 0)
                PatternDetailRow.Item("PartHeight") = NullCheckSingle(CutListDT.DT.Rows(I)("PartHeight"), 0)
                PatternDetailRow.Item("BlockAdd") = NullCheckSingle(CutListDT.DT.Rows(I)("BlockAdd"), 0)
                PatternDetailRow.Item("CutLength") = NullCheckSingle(CutListDT.DT.Rows(I)("CutLength"), 0)
                PatternDetailRow.Item("Barcode") = NullCheckStr(CutListDT.DT.Rows(I)("Barcode"))
                PatternDetailDT.DT.Rows.Add(PatternDetailRow)
            Next

        Next
        CutListDT.UpdateTable() 'ensure the update to the cutlist datatable is saved
        CutListDT.Dispose()
        CutListDT = Nothing

        PatternDetailDT.UpdateTable()
        PatternDT.Dispose()
        PatternDT = Nothing

        'Adds only new rows for given frame group to the pull list
        PatternDetailDT.DT.DefaultView.Sort = "PatternID"

        ' Patterns are read back from the database, so each one carries the PKey assigned on
        ' insert, and after the truncate only the rows written above are present.
        Dim PullListDT As New DataCls("SELECT * FROM PullList", DataDB, False, True, False)

        Dim PatternDV As DataView = GetDataView("SELECT * FROM Patterns", DataDB, "", True)
        Dim FoundLoc As Integer
        Dim PullListRow As DataRow
        Dim qty As Integer

        For I = 0 To PatternDV.Count - 1
            qty = 1
            PullListRow = PullListDT.DT.NewRow
            PullListRow.Item("Name") = FabRun.PartName
            PullListRow.Item("FINISH") = FabRun.Finish
            PullListRow.Item("LENGTH") = NullCheckSingle(PatternDV(I).Item("PatternLength"), 0)
            PullListRow.Item("QTY") = qty
            PullListRow.Item("Rack") = "FAB ONLY"
            PullListRow.Item("BinNumber") = 0
            PullListRow.Item("RackType") = "FAB ONLY"
            PullListRow.Item("SourceID") = 0
            PullListRow.Item("OrderID") = FabRun.OrderID

            'get the CutlistID in the patterndetails table
            FoundLoc = PatternDetailDT.DT.DefaultView.Find(PatternDV(I).Item("PKey"))

            ' The PatternID sort set above is what DefaultView.Find searches; a pattern with no
            ' detail rows leaves CutlistID unset.
            If FoundLoc <> -1 Then
                PullListRow.Item("CutlistID") = PatternDetailDT.DT.DefaultView(FoundLoc).Item("CutlistID")
            End If
            PullListDT.DT.Rows.Add(PullListRow)

        Next

        PatternDetailDT.Dispose()
        PatternDetailDT = Nothing

        PullListDT.UpdateTable()
        PullListDT.Dispose()
        PullListDT = Nothing

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

#End Region
End Module
