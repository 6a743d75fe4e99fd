' Assigns letter batch codes to the Cutlist rows of one order, grouping rows that share a Name and
' Finish by their TopTool, FrontTool, BottomTool and BackTool values. Both routines query each
' distinct Name/Finish pair, load its rows through DataCls, rewrite the Batch column on DT and
' hand the rows back with UpdateTable. Ordinary rows and 'Fab Only' rows are handled separately,
' and the 'Fab Only' rows keep that text in front of their letter. SortIntoBatchesOLD2 first
' builds a table of tool combinations and then matches each row against it, while
' SortIntoBatchesOld walks the sorted rows and starts a new letter whenever a tool changes. An
' error stops either routine after showing a message, and groups already handed back keep their
' new batches.
Imports System.Data.OleDb
Imports C1.C1Excel

Partial Module CALTENIX

    ''' <summary>
    ''' Batches in two steps for each group: it builds the distinct tool combinations, giving each a
    ''' letter, and then maps every row onto a compatible combination.
    ''' </summary>
    Public Sub SortIntoBatchesOLD2(ByVal OrderID As Integer, Optional ByVal bUseCustomerBatches As Boolean = False)
        On Error GoTo ErrHandler
        Dim cutlist As DataCls
        Dim i As Integer
        Dim dv As DataView
        Dim rw As DataRowView
        Dim mdv As DataView
        Dim tdv As DataView
        Dim x As Integer
        Dim y As Integer

        Dim asciiCode As Integer = 65

        ' Each pair is processed twice, once for ordinary rows and once for 'Fab Only' rows.
        ' Quotes in Name and Finish are doubled so the values fit inside the SQL literals.
        dv = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & OrderID, DataDB, , True) 'Returns all the unique pieces
        For i = 0 To dv.Count - 1

            cutlist = New DataCls("SELECT * FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(i)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(i)("Finish").ToString().Replace("'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)
            ' Because BATCH is part of the DISTINCT, the same tools can appear more than once, and
            ' the compatibility check below merges them. The query has no ORDER BY, so the
            ' combination that gets A depends on the order the database returns.
            mdv = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(i)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(i)("Finish").ToString().Replace("'", "''") & "'", DataDB, , True)

            ' Holds one row per batch letter with the tools that define it. It is rebuilt for
            ' every group, so letters restart at A.
            tdv = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")
            asciiCode = 65
            For y = 0 To mdv.Count - 1
                ' A combination with no tools at all never gets its own letter. Rows like that
                ' reach the fallback in the assignment loop.
                If NullCheckStr(mdv(y)("TopTool")) <> "" Or NullCheckStr(mdv(y)("FrontTool")) <> "" Or NullCheckStr(mdv(y)("BottomTool")) <> "" Or NullCheckStr(mdv(y)("BackTool")) <> "" Then
                    ' An empty field in a stored combination acts as a wildcard, but an empty
                    ' field in the candidate matches only an empty stored field. Example: with A
                    ' stored as (T1,'','',''), the candidate (T1,F2,'','') matches A, while
                    ' (T2,'','','') does not and becomes B.
                    tdv.RowFilter = "(TopTool = '' OR TopTool = '" & NullCheckStr(mdv(y)("TopTool")).Replace("'", "''") & "') AND " & _
                                            " (FrontTool = '' OR FrontTool = '" & NullCheckStr(mdv(y)("FrontTool")).Replace("'", "''") & "') AND " & _
                                            " (BottomTool = '' OR BottomTool = '" & NullCheckStr(mdv(y)("BottomTool")).Replace("'", "''") & "') AND " & _
                                            " (BackTool = '' OR BackTool = '" & NullCheckStr(mdv(y)("BackTool")).Replace("'", "''") & "')"
                    ' No stored combination is compatible yet, so this one takes the next letter.
                    If tdv.Count = 0 Then
                        rw = tdv.AddNew()
                        ' Chr(65) is A, and each new combination moves on one character, so the
                        ' 27th combination in a group would get Chr(91), which comes after Z.
                        rw("Batch") = Chr(asciiCode)
                        asciiCode = asciiCode + 1
                        rw("TopTool") = NullCheckStr(mdv(y)("TopTool"))
                        rw("FrontTool") = NullCheckStr(mdv(y)("FrontTool"))
                        rw("BottomTool") = NullCheckStr(mdv(y)("BottomTool"))
                        rw("BackTool") = NullCheckStr(mdv(y)("BackTool"))
                        rw.EndEdit()
                    End If
                End If
            Next
            tdv.RowFilter = ""

            For x = 0 To cutlist.DT.Rows.Count - 1
                ' With customer batches on, a row that already has any Batch value keeps it.
                If bUseCustomerBatches = True And NullCheckStr(cutlist.DT.Rows(x)("Batch")) <> "" Then
                    Continue For 'skip rows that already have a batch
                End If

                ' Uses the same wildcard rule, now testing the row against the finished table. If
                ' several combinations are compatible, the first one in the view wins.
                tdv.RowFilter = "(TopTool = '' OR TopTool = '" & NullCheckStr(cutlist.DT.Rows(x)("TopTool")).Replace("'", "''") & "') AND " & _
                                        " (FrontTool = '' OR FrontTool = '" & NullCheckStr(cutlist.DT.Rows(x)("FrontTool")).Replace("'", "''") & "') AND " & _
                                        " (BottomTool = '' OR BottomTool = '" & NullCheckStr(cutlist.DT.Rows(x)("BottomTool")).Replace("'", "''") & "') AND " & _
                                        " (BackTool = '' OR BackTool = '" & NullCheckStr(cutlist.DT.Rows(x)("BackTool")).Replace("'", "''") & "')"
                ' A row with no tools matches only a combination whose four tools are all empty,
                ' and the table never holds one, so such a row always lands here.
                If tdv.Count = 0 Then
                    tdv.RowFilter = ""
                    ' The table is empty only when no row in the group had a tool, and then every
                    ' row gets A.
                    If tdv.Count = 0 Then
                        cutlist.DT.Rows(x)("Batch") = "A"
                    Else
                        ' Otherwise the row takes the first combination in the unfiltered view.
                        cutlist.DT.Rows(x)("Batch") = tdv(0)("Batch")
                    End If
                Else
                    cutlist.DT.Rows(x)("Batch") = tdv(0)("Batch")
                End If
            Next
            ' The Batch values were set only on DT's rows. UpdateTable is called before Dispose so
            ' the changes are passed back.
            cutlist.UpdateTable()
            cutlist.Dispose()

            ' This second pass for the same group covers rows whose Batch is exactly 'Fab Only'
            ' and uses the same combination logic.
            cutlist = New DataCls("SELECT * FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(i)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(i)("Finish").ToString().Replace("'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)
            mdv = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(i)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(i)("Finish").ToString().Replace("'", "''") & "'", DataDB, , True)

            tdv = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")
            asciiCode = 65
            For y = 0 To mdv.Count - 1
                If NullCheckStr(mdv(y)("TopTool")) <> "" Or NullCheckStr(mdv(y)("FrontTool")) <> "" Or NullCheckStr(mdv(y)("BottomTool")) <> "" Or NullCheckStr(mdv(y)("BackTool")) <> "" Then
                    tdv.RowFilter = "(TopTool = '' OR TopTool = '" & NullCheckStr(mdv(y)("TopTool")).Replace("'", "''") & "') AND " & _
                                            " (FrontTool = '' OR FrontTool = '" & NullCheckStr(mdv(y)("FrontTool")).Replace("'", "''") & "') AND " & _
                                            " (BottomTool = '' OR BottomTool = '" & NullCheckStr(mdv(y)("BottomTool")).Replace("'", "''") & "') AND " & _
                                            " (BackTool = '' OR BackTool = '" & NullCheckStr(mdv(y)("BackTool")).Replace("'", "''") & "')"
                    If tdv.Count = 0 Then
                        rw = tdv.AddNew()
                        ' Letters in this pass carry a prefix, giving 'Fab Only A', 'Fab Only B'
                        ' and so on.
                        rw("Batch") = "Fab Only " & Chr(asciiCode)
                        asciiCode = asciiCode + 1
                        rw("TopTool") = NullCheckStr(mdv(y)("TopTool"))
                        rw("FrontTool") = NullCheckStr(mdv(y)("FrontTool"))
                        rw("BottomTool") = NullCheckStr(mdv(y)("BottomTool"))
                        rw("BackTool") = NullCheckStr(mdv(y)("BackTool"))
                        rw.EndEdit()
                    End If
                End If
            Next
            tdv.RowFilter = ""

            For x = 0 To cutlist.DT.Rows.Count - 1
                ' Every row loaded here already holds 'Fab Only', so with customer batches on,
                ' none of them is reassigned.
                If bUseCustomerBatches = True And NullCheckStr(cutlist.DT.Rows(x)("Batch")) <> "" Then
                    Continue For 'skip rows that already have a batch
                End If

                tdv.RowFilter = "(TopTool = '' OR TopTool = '" & NullCheckStr(cutlist.DT.Rows(x)("TopTool")).Replace("'", "''") & "') AND " & _
                                        " (FrontTool = '' OR FrontTool = '" & NullCheckStr(cutlist.DT.Rows(x)("FrontTool")).Replace("'", "''") & "') AND " & _
                                        " (BottomTool = '' OR BottomTool = '" & NullCheckStr(cutlist.DT.Rows(x)("BottomTool")).Replace("'", "''") & "') AND " & _
                                        " (BackTool = '' OR BackTool = '" & NullCheckStr(cutlist.DT.Rows(x)("BackTool")).Replace("'", "''") & "')"
                If tdv.Count = 0 Then
                    tdv.RowFilter = ""
                    If tdv.Count = 0 Then
                        cutlist.DT.Rows(x)("Batch") = "Fab Only A"
                    Else
                        cutlist.DT.Rows(x)("Batch") = tdv(0)("Batch")
                    End If
                Else
                    cutlist.DT.Rows(x)("Batch") = tdv(0)("Batch")
                End If
            Next
            cutlist.UpdateTable()
            cutlist.Dispose()
            cutlist = Nothing

        Next

        Exit Sub
ErrHandler:
        ' Any failure shows the message and leaves the sub. Groups already passed to UpdateTable
        ' keep their new batches.
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Batches in a single walk over the sorted rows: a new letter starts whenever one of the four
    ''' tools differs from the value last remembered for that slot. The Do loop runs twice, first
    ''' for ordinary rows and then for 'Fab Only' rows.
    ''' </summary>
    Public Sub SortIntoBatchesOld(ByVal OrderID As Integer, Optional ByVal bUseCustomerBatches As Boolean = False)
        Dim bFabOnly As Boolean
        On Error GoTo ErrHandler
        Dim cutlist As DataCls
        Dim i As Integer
        Dim dv As DataView
        Dim tdv As DataView
        Dim ndx As Integer
        ' LastName and LastFinish carry across groups and across both passes. A change in either
        ' one resets the letter and the remembered tools.
        Dim LastName As String = ""
        Dim LastFinish As String = ""
        Dim LastBatch As String = ""
        Dim asciiCode As Integer = 65
        ' Holds the remembered tool for each slot: 0 is Top, 1 Front, 2 Bottom and 3 Back.
        Dim ToolList(0 To 4) As String

        ' bFabOnly starts False, so the first pass handles rows not marked 'Fab Only', and the
        ' loop exits after the second pass.
        Do

            dv = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & OrderID, DataDB, , True) 'Returns all the unique pieces
            tdv = CreateDataView("PartName, Finish, Batch, TopTool, FrontTool, BottomTool, BackTool", "S,S,S,S,S,S,S")

            For ndx = 0 To dv.Count - 1
                If bFabOnly Then
                    cutlist = New DataCls("SELECT * FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(ndx)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(ndx)("Finish").ToString().Replace("'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)
                Else
                    ' The rows are ordered by Orientation before the tools, so rows with equal
                    ' tools can be separated by rows with other tools and then receive different
                    ' letters.
                    cutlist = New DataCls("SELECT * FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & dv(ndx)("Name").ToString().Replace("'", "''") & "' AND Finish = '" & dv(ndx)("Finish").ToString().Replace("'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)
                End If
                ' The letter and the remembered tools restart for each Name/Finish group.
                asciiCode = 65
                ToolList(0) = ""
                ToolList(1) = ""
                ToolList(2) = ""
                ToolList(3) = ""

                For i = 0 To cutlist.DT.Rows.Count - 1
                    If bUseCustomerBatches = True And NullCheckStr(cutlist.DT.Rows(i)("Batch")) <> "" Then
                        Continue For 'skip rows that already have a batch
                    End If

                    ' The first processed row of a group gets A and seeds all four remembered
                    ' tools.
                    If LastName <> cutlist.DT.Rows(i)("NAME") Or LastFinish <> cutlist.DT.Rows(i)("FINISH") Then  'If the name or finish has changed then reset the tools
                        ToolList(0) = NullCheckStr(cutlist.DT.Rows(i)("TopTool"))
                        ToolList(1) = NullCheckStr(cutlist.DT.Rows(i)("FrontTool"))
                        ToolList(2) = NullCheckStr(cutlist.DT.Rows(i)("BottomTool"))
                        ToolList(3) = NullCheckStr(cutlist.DT.Rows(i)("BackTool"))
                        LastName = cutlist.DT.Rows(i)("NAME")
                        LastFinish = cutlist.DT.Rows(i)("FINISH")
                        asciiCode = 65
                        If bFabOnly Then
                            ' In the Fab Only pass the letter is appended to the existing value,
                            ' giving 'Fab Only A'.
                            cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                        Else
                            cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                        End If
                    Else
                        LastName = cutlist.DT.Rows(i)("NAME")
                        LastFinish = cutlist.DT.Rows(i)("FINISH")


                        ' The slots are checked in the order Top, Front, Bottom, Back. An empty
                        ' tool on the row never changes the batch, and an empty remembered slot
                        ' simply takes on the row's tool.
                        If NullCheckStr(cutlist.DT.Rows(i)("TopTool")) <> "" Then
                            If ToolList(0) = "" Then
                                ToolList(0) = NullCheckStr(cutlist.DT.Rows(i)("TopTool"))
                            ElseIf NullCheckStr(cutlist.DT.Rows(i)("TopTool")) = "" OrElse ToolList(0) = NullCheckStr(cutlist.DT.Rows(i)("TopTool")) Then
                                '.. keep same batch...
                            Else
                                ' A different tool moves on one letter, and Continue For skips the
                                ' later slots, so their remembered values are not updated for this
                                ' row. Example: rows (T1,F1), (T1,F1), (T1,F2), (T2,F2) get A, A,
                                ' B and C.
                                ToolList(0) = NullCheckStr(cutlist.DT.Rows(i)("TopTool"))
                                asciiCode = asciiCode + 1
                                If bFabOnly Then
                                    cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                                Else
                                    cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                                End If
                                Continue For
                            End If
                        End If
                        If NullCheckStr(cutlist.DT.Rows(i)("FrontTool")) <> "" Then
                            If ToolList(1) = "" Then
                                ToolList(1) = NullCheckStr(cutlist.DT.Rows(i)("FrontTool"))
                            ElseIf NullCheckStr(cutlist.DT.Rows(i)("FrontTool")) = "" OrElse ToolList(1) = NullCheckStr(cutlist.DT.Rows(i)("FrontTool")) Then
                                '.. keep same batch...
                            Else
                                ToolList(1) = NullCheckStr(cutlist.DT.Rows(i)("FrontTool"))
                                asciiCode = asciiCode + 1
                                If bFabOnly Then
                                    cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                                Else
                                    cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                                End If
                                Continue For
                            End If
                        End If
                        If NullCheckStr(cutlist.DT.Rows(i)("BottomTool")) <> "" Then
                            If ToolList(2) = "" Then
                                ToolList(2) = NullCheckStr(cutlist.DT.Rows(i)("BottomTool"))
                            ElseIf NullCheckStr(cutlist.DT.Rows(i)("BottomTool")) = "" OrElse ToolList(2) = NullCheckStr(cutlist.DT.Rows(i)("BottomTool")) Then
                                '.. keep same batch...
                            Else
                                ToolList(2) = NullCheckStr(cutlist.DT.Rows(i)("BottomTool"))
                                asciiCode = asciiCode + 1
                                If bFabOnly Then
                                    cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                                Else
                                    cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                                End If
                                Continue For
                            End If
                        End If
                        If NullCheckStr(cutlist.DT.Rows(i)("BackTool")) <> "" Then
                            If ToolList(3) = "" Then
                                ToolList(3) = NullCheckStr(cutlist.DT.Rows(i)("BackTool"))
                            ElseIf NullCheckStr(cutlist.DT.Rows(i)("BackTool")) = "" OrElse ToolList(3) = NullCheckStr(cutlist.DT.Rows(i)("BackTool")) Then
                                '.. keep same batch...
                            Else
                                ToolList(3) = NullCheckStr(cutlist.DT.Rows(i)("BackTool"))
                                asciiCode = asciiCode + 1
                                If bFabOnly Then
                                    cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                                Else
                                    cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                                End If
                                Continue For
                            End If
                        End If

                        'No tools???  Keep same batch letter
                        If bFabOnly Then
                            ' Reached when no slot changed, so the row keeps the current letter.
                            cutlist.DT.Rows(i)("Batch") = cutlist.DT.Rows(i)("Batch") & " " & Chr(asciiCode)
                        Else
                            cutlist.DT.Rows(i)("Batch") = Chr(asciiCode)
                        End If

                    End If
                Next
                ' Each group's rows are passed back before the DataCls object is disposed.
                cutlist.UpdateTable()
                cutlist.Dispose()
                cutlist = Nothing
            Next
            ' Switches to the Fab Only pass once; the second time through, the loop exits.
            If bFabOnly = False Then
                bFabOnly = True
            Else
                Exit Do
            End If
        Loop

        Exit Sub
ErrHandler:
        ' Any failure shows the message and leaves the sub, and groups already updated keep their
        ' batches.
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

End Module
