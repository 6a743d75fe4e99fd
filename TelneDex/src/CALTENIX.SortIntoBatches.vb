' Assigns a Batch value to every Cutlist row of one order, handling one Name and Finish pair at a
' time. Each pair gets two passes: first the parts whose Batch is not 'Fab Only', then the 'Fab
' Only' parts. A pass reads the distinct tool combinations from the database and folds them into a
' small in-memory batch table, where an empty tool slot holds 'ANY'. It then gives each part the
' first batch whose tools agree with its own. The part rows are loaded into a DataCls, edited in
' C.DT and passed to UpdateTable before the next pass starts.
Option Explicit On

Imports TelneDex.modDbsUtils
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports ClipperLib
Imports System.Math
Imports System.Environment
Imports System.Drawing.Drawing2D

Partial Module CALTENIX


#Region "PartialReworked"

    ''' <summary>
    ''' OrderID is concatenated into each query as a number, while Name and Finish have single
    ''' quotes doubled before being embedded in SQL text and DataView filters.
    ''' </summary>
    Public Sub SortIntoBatches(OrderID As Integer, Optional bUseCustomerBatches As Boolean = False)
        Dim i As DataRowView
        Dim C As DataCls
        Dim CListDV As DataView
        Dim CListDVFabOnly As DataView
        Dim BTDV As DataView
        Dim BTDVFabOnly As DataView

        Try
            ' Batch names come from Chr(ASCINum), so 65 gives "A" and 66 gives "B"; the counter is
            ' reset to 65 before each pass, so every Name and Finish pair numbers its batches from
            ' the start.
            Dim ASCINum As Integer = 65
            ' Each distinct Name and Finish pair is batched on its own, so the same letter can
            ' appear under different pairs.
            Dim CListList As DataView = GetDataView("SELECT DISTINCT Name, Finish FROM Cutlist WHERE OrderID = " & OrderID, DataDB, "", True)

            For n = 0 To CListList.Count - 1
                ' Get dataview for this orders list of jobs
                C = New DataCls("SELECT * FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & Replace(CListList(n)("Name").ToString(), "'", "''") & "' AND Finish = '" & Replace(CListList(n)("Finish").ToString(), "'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)

                ' Get dataview for this orders batch list
                BTDV = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch <> 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & Replace(CListList(n)("Name").ToString(), "'", "''") & "' AND Finish = '" & Replace(CListList(n)("Finish").ToString(), "'", "''") & "'", DataDB, "", True)
                ' Add all possible tool combinations for this job to the batch dataview
                BTDVFabOnly = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")
                ' Get distinct tool combos from parts. If parts have no tools then just assign to ANY 
                ASCINum = 65
                ' The filter selects batches that could take the current combination: for each
                ' slot the combination fills, a batch must hold an empty value, 'ANY' or the same
                ' tool, and the slot tests are joined with AND; empty slots add no test.
                Dim ToolFilter As String
                ' Letters depend on the order BTDV yields rows in, and its query has no ORDER BY.
                ' BATCH is part of the DISTINCT, so one tool combination stored under two batch
                ' values arrives twice; the second time it matches the batch it already formed and
                ' leaves it unchanged.
                For j As Integer = 0 To BTDV.Count - 1
                    ' Combinations with no tool at all never create a batch; parts without tools
                    ' are placed by the assignment loop below.
                    If NullCheckStr(BTDV(j)("TopTool")) <> "" Or NullCheckStr(BTDV(j)("FrontTool")) <> "" Or NullCheckStr(BTDV(j)("BottomTool")) <> "" Or NullCheckStr(BTDV(j)("BackTool")) <> "" Then
                        ToolFilter = ""
                        BTDVFabOnly.RowFilter = ""
                        If NullCheckStr(BTDV(j)("TopTool")) <> "" Then
                            ToolFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(BTDV(j)("TopTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("FrontTool")) <> "" Then
                            If ToolFilter.Length > 0 Then ToolFilter &= " AND "
                            ToolFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(BTDV(j)("FrontTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("BottomTool")) <> "" Then
                            If ToolFilter.Length > 0 Then ToolFilter &= " AND "
                            ToolFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(BTDV(j)("BottomTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("BackTool")) <> "" Then
                            If ToolFilter.Length > 0 Then ToolFilter &= " AND "
                            ToolFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(BTDV(j)("BackTool"), "'", "''") & "')"
                        End If
                        BTDVFabOnly.RowFilter = ToolFilter
                        ' No compatible batch exists, so a new one opens with the next letter,
                        ' with empty slots stored as 'ANY' so later combinations can fill them.
                        ' Example: (T1, -, -, -) on an empty table becomes A = (T1, ANY, ANY,
                        ' ANY).
                        If BTDVFabOnly.Count = 0 Then
                            i = BTDVFabOnly.AddNew
                            i("Batch") = Chr(ASCINum)
                            ASCINum += 1
                            If NullCheckStr(BTDV(j)("TopTool")) = "" Then i("TopTool") = "ANY" Else i("TopTool") = NullCheckStr(BTDV(j)("TopTool"))
                            If NullCheckStr(BTDV(j)("FrontTool")) = "" Then i("FrontTool") = "ANY" Else i("FrontTool") = NullCheckStr(BTDV(j)("FrontTool"))
                            If NullCheckStr(BTDV(j)("BottomTool")) = "" Then i("BottomTool") = "ANY" Else i("BottomTool") = NullCheckStr(BTDV(j)("BottomTool"))
                            If NullCheckStr(BTDV(j)("BackTool")) = "" Then i("BackTool") = "ANY" Else i("BackTool") = NullCheckStr(BTDV(j)("BackTool"))
                            i.EndEdit()
                        ElseIf BTDVFabOnly.Count = 1 Then
                            i = BTDVFabOnly(0)
                            If NullCheckStr(BTDV(j)("TopTool")) <> "" Then i("TopTool") = NullCheckStr(BTDV(j)("TopTool"))
                            If NullCheckStr(BTDV(j)("FrontTool")) <> "" Then i("FrontTool") = NullCheckStr(BTDV(j)("FrontTool"))
                            If NullCheckStr(BTDV(j)("BottomTool")) <> "" Then i("BottomTool") = NullCheckStr(BTDV(j)("BottomTool"))
                            If NullCheckStr(BTDV(j)("BackTool")) <> "" Then i("BackTool") = NullCheckStr(BTDV(j)("BackTool"))
                        End If
                    End If
                Next

                BTDVFabOnly.RowFilter = ""

                ' Reassign all parts in this Cut List according to the batch table
                For k As Integer = 0 To C.DT.Rows.Count - 1
                    ' With bUseCustomerBatches set, a part that already carries a Batch value
                    ' keeps it; otherwise every part in this pass is reassigned.
                    If bUseCustomerBatches And NullCheckStr(C.DT.Rows(k)("Batch")) <> "" Then
                        Continue For
                    End If

                    ' The part's filter is built like the batch filter above; a part with no tools
                    ' gets an empty filter, which matches every batch, so it takes the first one.
                    Dim CListFilter As String = ""
                    If NullCheckStr(C.DT.Rows(k)("TopTool")) <> "" Then CListFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(C.DT.Rows(k)("TopTool"), "'", "''") & "')"
                    If NullCheckStr(C.DT.Rows(k)("FrontTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(C.DT.Rows(k)("FrontTool"), "'", "''") & "')"
                    End If
                    If NullCheckStr(C.DT.Rows(k)("BottomTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(C.DT.Rows(k)("BottomTool"), "'", "''") & "')"
                    End If
                    If NullCheckStr(C.DT.Rows(k)("BackTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(C.DT.Rows(k)("BackTool"), "'", "''") & "')"
                    End If
                    BTDVFabOnly.RowFilter = CListFilter
                    ' When no batch fits, the filter is cleared and the part goes to the first
                    ' batch, or to "A" if the table is empty because none of this pass's
                    ' combinations had a tool. A fit can be lost when a batch that matched among
                    ' several is later narrowed to another tool.
                    If BTDVFabOnly.Count = 0 Then
                        BTDVFabOnly.RowFilter = ""
                        If BTDVFabOnly.Count = 0 Then
                            C.DT.Rows(k)("Batch") = "A"
                        Else
                            C.DT.Rows(k)("Batch") = BTDVFabOnly(0)("Batch")
                        End If
                    Else
                        ' With several fitting batches, the first row in the unsorted view, the
                        ' earliest created, is used.
                        C.DT.Rows(k)("Batch") = BTDVFabOnly(0)("Batch")
                    End If
                Next

                ' The Batch edits are sent through UpdateTable once, after every part is set, so
                ' the 'Fab Only' query that follows reads the updated rows.
                C.UpdateTable()
                C.Dispose()

                ' Get dataview for this orders list of jobs
                C = New DataCls("SELECT * FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & Replace(CListList(n)("Name").ToString(), "'", "''") & "' AND Finish = '" & Replace(CListList(n)("Finish").ToString(), "'", "''") & "' ORDER BY NAME, FINISH, Orientation, TopTool, FrontTool, BottomTool, BackTool", DataDB, True, True, True)

                ' Get dataview for this orders batch list
                BTDV = GetDataView("SELECT DISTINCT BATCH, TopTool, FrontTool, BottomTool, BackTool FROM Cutlist WHERE Batch = 'Fab Only' AND OrderID = " & OrderID & " AND Name = '" & Replace(CListList(n)("Name").ToString(), "'", "''") & "' AND Finish = '" & Replace(CListList(n)("Finish").ToString(), "'", "''") & "'", DataDB, "", True)
                ' Add all possible tool combinations for this job to the batch dataview
                BTDVFabOnly = CreateDataView("Batch,TopTool,FrontTool,BottomTool,BackTool", "S,S,S,S,S")

                ' Get distinct tool combos from parts. If parts have no tools then just assign to ANY 
                ASCINum = 65
                For j As Integer = 0 To BTDV.Count - 1
                    If NullCheckStr(BTDV(j)("TopTool")) <> "" Or NullCheckStr(BTDV(j)("FrontTool")) <> "" Or NullCheckStr(BTDV(j)("BottomTool")) <> "" Or NullCheckStr(BTDV(j)("BackTool")) <> "" Then
                        Dim ToolFilterFab As String = ""
                        BTDVFabOnly.RowFilter = ""
                        If NullCheckStr(BTDV(j)("TopTool")) <> "" Then
                            ToolFilterFab &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(BTDV(j)("TopTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("FrontTool")) <> "" Then
                            If ToolFilterFab.Length > 0 Then ToolFilterFab &= " AND "
                            ToolFilterFab &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(BTDV(j)("FrontTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("BottomTool")) <> "" Then
                            If ToolFilterFab.Length > 0 Then ToolFilterFab &= " AND "
                            ToolFilterFab &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(BTDV(j)("BottomTool"), "'", "''") & "')"
                        End If
                        If NullCheckStr(BTDV(j)("BackTool")) <> "" Then
                            If ToolFilterFab.Length > 0 Then ToolFilterFab &= " AND "
                            ToolFilterFab &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(BTDV(j)("BackTool"), "'", "''") & "')"
                        End If
                        BTDVFabOnly.RowFilter = ToolFilterFab
                        If BTDVFabOnly.Count = 0 Then
                            i = BTDVFabOnly.AddNew
                            ' Door-machine versions get plain letters, and when BATCH reads "Fab
                            ' Only" the counter is advanced first: 65 becomes 66 for "B", then 67
                            ' below, then 68 for "D" on the next batch. Other versions get "Fab
                            ' Only A", "Fab Only B" and so on.
                            If (RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS) AndAlso BTDV(j)("BATCH") <> "Fab Only" Then
                                i("Batch") = Chr(ASCINum)
                            ElseIf (RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS) Then
                                ASCINum += 1
                                i("Batch") = Chr(ASCINum)
                            Else
                                i("Batch") = "Fab Only " & Chr(ASCINum)
                            End If
                            ' Once ASCINum passes 90, Chr yields characters other than capital
                            ' letters.
                            ASCINum += 1
                            If NullCheckStr(BTDV(j)("TopTool")) = "" Then i("TopTool") = "ANY" Else i("TopTool") = NullCheckStr(BTDV(j)("TopTool"))
                            If NullCheckStr(BTDV(j)("FrontTool")) = "" Then i("FrontTool") = "ANY" Else i("FrontTool") = NullCheckStr(BTDV(j)("FrontTool"))
                            If NullCheckStr(BTDV(j)("BottomTool")) = "" Then i("BottomTool") = "ANY" Else i("BottomTool") = NullCheckStr(BTDV(j)("BottomTool"))
                            If NullCheckStr(BTDV(j)("BackTool")) = "" Then i("BackTool") = "ANY" Else i("BackTool") = NullCheckStr(BTDV(j)("BackTool"))
                            i.EndEdit()
                        ElseIf BTDVFabOnly.Count = 1 Then
                            i = BTDVFabOnly(0)
                            If NullCheckStr(BTDV(j)("TopTool")) <> "" Then i("TopTool") = NullCheckStr(BTDV(j)("TopTool"))
                            If NullCheckStr(BTDV(j)("FrontTool")) <> "" Then i("FrontTool") = NullCheckStr(BTDV(j)("FrontTool"))
                            If NullCheckStr(BTDV(j)("BottomTool")) <> "" Then i("BottomTool") = NullCheckStr(BTDV(j)("BottomTool"))
                            If NullCheckStr(BTDV(j)("BackTool")) <> "" Then i("BackTool") = NullCheckStr(BTDV(j)("BackTool"))
                        End If
                    End If
                Next

                BTDVFabOnly.RowFilter = ""

                ' Reassign all parts in this Cut List according to the batch table
                For k As Integer = 0 To C.DT.Rows.Count - 1
                    ' Every row loaded for this pass has Batch 'Fab Only', so with
                    ' bUseCustomerBatches set each is skipped and keeps that value.
                    If bUseCustomerBatches And NullCheckStr(C.DT.Rows(k)("Batch")) <> "" Then
                        Continue For
                    End If
                    Dim CListFilter As String = ""
                    If NullCheckStr(C.DT.Rows(k)("TopTool")) <> "" Then CListFilter &= "(TopTool = '' OR TopTool = 'ANY' OR TopTool = '" & Replace(C.DT.Rows(k)("TopTool"), "'", "''") & "')"
                    If NullCheckStr(C.DT.Rows(k)("FrontTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(FrontTool = '' OR FrontTool = 'ANY' OR FrontTool = '" & Replace(C.DT.Rows(k)("FrontTool"), "'", "''") & "')"
                    End If
                    If NullCheckStr(C.DT.Rows(k)("BottomTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(BottomTool = '' OR BottomTool = 'ANY' OR BottomTool = '" & Replace(C.DT.Rows(k)("BottomTool"), "'", "''") & "')"
                    End If
                    If NullCheckStr(C.DT.Rows(k)("BackTool")) <> "" Then
                        If CListFilter.Length > 0 Then CListFilter &= " AND "
                        CListFilter &= "(BackTool = '' OR BackTool = 'ANY' OR BackTool = '" & Replace(C.DT.Rows(k)("BackTool"), "'", "''") & "')"
                    End If
                    BTDVFabOnly.RowFilter = CListFilter
                    ' Unlike the first pass, the existing batches are not consulted; a fixed name
                    ' is written even when the table holds batches.
                    If BTDVFabOnly.Count = 0 Then
                        BTDVFabOnly.RowFilter = ""
                        If RhinoVersion = RV.vDoorMachine Or RhinoVersion = RV.vDoorMachineFS Then
                            C.DT.Rows(k)("Batch") = "A"
                        Else
                            C.DT.Rows(k)("Batch") = "Fab Only A"
                        End If
                    Else
                        C.DT.Rows(k)("Batch") = BTDVFabOnly(0)("Batch")
                    End If
                Next

                ' Each Name and Finish pair is saved before the next begins, so an exception later
                ' in the loop leaves earlier pairs already updated.
                C.UpdateTable()
                C.Dispose()
                C = Nothing
            Next

        Catch ex As Exception
            ' Frame 0 is where the exception was thrown, which may be inside a called routine such
            ' as GetDataView; GetFileLineNumber returns 0 when no debug symbols are available.
            Dim st As New StackTrace(ex, True)
            Dim frame As StackFrame = st.GetFrame(0)
            Dim lineNum As Integer = frame.GetFileLineNumber()
            ' The exception is handled here and not rethrown, so the remaining pairs are not
            ' processed.
            SafelyDisplayError("Line: " & lineNum & " - " & ex.Message, "")
        End Try
    End Sub

#End Region

End Module
