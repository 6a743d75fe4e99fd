' Shows a three-level tree of incomplete orders, their frame sets and their frames that still have
' uncut parts. The user picks nodes and quantities in that tree and then builds a new cut list and
' fab job from the picks. fgJobs holds the tree, and its check and edit handlers keep
' dvCheckedNodes in step with one "Order\FrameSet[\Frame]" path and Qty per picked leaf.
' RefreshCutlist turns those paths into repeated Cutlist rows in dvNewCutlist for fgCutList, and
' selecting a row there loads its FabData into fgFabData. btnFabList saves dvNewCutlist and its
' fab rows under a new order. LoadScreen must run before any check event, because it creates
' dvCheckedNodes.
Imports C1.Win.C1FlexGrid
Public Class ctlRecutByFrame
    ''' <summary>
    ''' Unsaved copies of Cutlist rows built by RefreshCutlist and read by btnFabList. It is Nothing
    ''' until the first refresh.
    ''' </summary>
    Private dvNewCutlist As DataView
    ''' <summary>
    ''' Last WHERE clause built by RefreshCutlist, including the "WHERE " prefix.
    ''' </summary>
    Private sWhere As String
    ''' <summary>
    ''' Holds the same path strings as dvCheckedNodes, without quantities, and is updated at the
    ''' same points in fgJobs_CellChecked.
    ''' </summary>
    Private aCheckedNodes As New ArrayList
    ''' <summary>
    ''' Set to True while LoadScreen or RefreshCutlist is rebuilding a grid.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' FabData rows for the cut row selected in fgCutList, ordered by YLocation and then XLocation.
    ''' </summary>
    Private dvNewFabData As DataView
    ''' <summary>
    ''' One row per picked path (Path, Qty), sorted by Path so that Find can look up an exact path
    ''' string.
    ''' </summary>
    Private dvCheckedNodes As DataView

    Private Sub ctlRecutByFrame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stores this instance in a shared variable before the grids are built.
        CurctlRecutFrames = Me
        LoadScreen()
    End Sub

    Public Sub LoadScreen()
        On Error GoTo errHandler

        bLoading = True

        ' Only orders with IsComplete = 0 are listed. Each one gets a level-0 node even when it
        ' has no unfinished frame sets.
        Dim dvOrders As DataView = GetDataView("SELECT * FROM Orders WHERE IsComplete = 0", DataDB, "", True)
        ' Flat list of nodes in display order: level 0 is an order, level 1 a frame set and level
        ' 2 a frame. The grid nests each row under the nearest earlier row of a lower level, so
        ' this pre-order sequence must be kept.
        Dim dvNodeData As DataView = CreateDataView("Name,Level", "S,I")
        Dim drv As DataRowView

        For z As Int32 = 0 To dvOrders.Count - 1
            'add Order name
            drv = dvNodeData.AddNew
            drv("Name") = dvOrders.Item(z)("Name")
            drv("Level") = 0
            drv.EndEdit()

            'add frame sets
            Dim dvFrameSets As DataView = GetDataView("SELECT DISTINCT FrameSet FROM Cutlist WHERE OrderID = " & dvOrders.Item(z)("PKey") & " AND (QTY_CUT < QTY)", DataDB, "", True)

            ' The query above returns the distinct frame sets that have at least one row with
            ' QTY_CUT < QTY for this order's PKey.
            For y As Int32 = 0 To dvFrameSets.Count - 1
                drv = dvNodeData.AddNew
                drv("Name") = dvFrameSets.Item(y)("FrameSet")
                drv("Level") = 1
                drv.EndEdit()

                'add frames
                Dim dvFrames As DataView = GetDataView("SELECT DISTINCT FrameName FROM Cutlist WHERE OrderID = " & dvOrders.Item(z)("PKey") & " AND FrameSet = '" & dvFrameSets.Item(y)("FrameSet").ToString.Replace("'", "''") & "' AND (QTY_CUT < QTY)", DataDB, "", True)

                ' Frames are filtered by both the order and the frame set. Single quotes in the
                ' frame set name are doubled so that the SQL literal stays closed.
                For x As Int32 = 0 To dvFrames.Count - 1
                    drv = dvNodeData.AddNew
                    drv("Name") = dvFrames.Item(x)("FrameName")
                    drv("Level") = 2
                    drv.EndEdit()
                Next
            Next
        Next

        ' BeginUpdate and EndUpdate hold back repainting while the tree is rebuilt.
        fgJobs.BeginUpdate()
        fgJobs.Tree.Style = TreeStyleFlags.Simple Or TreeStyleFlags.Leaf
        fgJobs.AllowMerging = AllowMergingEnum.FixedOnly
        fgJobs.AutoSizeCols(fgJobs.Tree.Column)

        ' Clears all columns and leaves one row, so the node at dvNodeData position z ends up at
        ' grid row z + 1.
        fgJobs.Cols.Fixed = 0
        fgJobs.Cols.Count = 0
        fgJobs.Rows.Count = 1

        fgJobs.Cols.Add()
        fgJobs.Cols.Item(0).Name = "Name"
        fgJobs.Cols.Item(0).Caption = "Name"

        fgJobs.Cols.Add()
        fgJobs.Cols.Item(1).Name = "Qty"
        fgJobs.Cols.Item(1).Caption = "Qty"

        For z As Int32 = 0 To dvNodeData.Count - 1
            Dim index As Int32
            ' Rows.Count read before Add is the index of the row about to be added.
            index = fgJobs.Rows.Count
            fgJobs.Rows.Add()

            fgJobs.Item(index, "Name") = dvNodeData.Item(z)("Name")
            fgJobs.Item(index, "Qty") = 0
            ' IsNode together with Node.Level is what gives the row its place in the tree.
            fgJobs.Rows(index).IsNode = True
            fgJobs.Rows(index).Node.Level = dvNodeData.Item(z)("Level")
            ' z + 1 is the same row as index, because the data rows start after the single
            ' remaining row.
            fgJobs.SetCellCheck(z + 1, 0, CheckEnum.Unchecked)
        Next
        fgJobs.Tree.Column = 0
        ' Name takes 80% and Qty 10% of the grid width; ExtendLastCol stretches the last column
        ' over the rest.
        fgJobs.Cols("Name").Width = CInt(fgJobs.Width * 0.8)
        fgJobs.Cols("Qty").Width = CInt(fgJobs.Width * 0.1)
        fgJobs.ExtendLastCol = True
        ' Shows the outline down to level 0, so at first only orders are visible.
        fgJobs.Tree.Show(0)
        fgJobs.EndUpdate()

        'Create Dataview
        dvCheckedNodes = CreateDataView("Path,Qty", "S,I")
        ' A fresh view is made on each load, which discards earlier picks. The Path sort is
        ' required by the Find calls in fgJobs_CellChecked.
        dvCheckedNodes.Sort = "Path"


        bLoading = False
        Exit Sub
errHandler:
        ' After an error, bLoading stays True and the rest of the grid setup is skipped.
        SafelyDisplayError(Err.Description, "LoadScreen")
        Exit Sub
        Resume
    End Sub


    ''' <summary>
    ''' When Qty is edited, the new value is copied to the checked children and grandchildren, and
    ''' the row's check box is then synced. Example: setting 3 on a frame set gives 3 to its checked
    ''' frames. The check then runs fgJobs_CellChecked, which also checks the unchecked frames and
    ''' raises their 0 to 1.
    ''' </summary>
    Private Sub fgJobs_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgJobs.AfterEdit
        If e.Col = fgJobs.Cols.IndexOf("Qty") Then
            If fgJobs.Rows(e.Row).Node.Children > 0 Then
                ' Node.Nodes is zero-based, hence j - 1.
                For j As Int32 = 1 To fgJobs.Rows(e.Row).Node.Children
                    Dim iChild As Int32 = fgJobs.Rows(e.Row).Node.Nodes(j - 1).Row.Index

                    If fgJobs.GetCellCheck(iChild, 0) = CheckEnum.Checked Then
                        fgJobs.Item(iChild, "Qty") = fgJobs.Item(e.Row, "Qty")
                    End If

                    ' Only two levels below the edited row are walked, which covers the full depth
                    ' of the order tree.
                    If fgJobs.Rows(iChild).Node.Children > 0 Then
                        For k As Int32 = 1 To fgJobs.Rows(iChild).Node.Children
                            Dim iGrand As Int32 = fgJobs.Rows(iChild).Node.Nodes(k - 1).Row.Index
                            If fgJobs.GetCellCheck(iGrand, 0) = CheckEnum.Checked Then
                                fgJobs.Item(iGrand, "Qty") = fgJobs.Item(e.Row, "Qty")
                            End If
                        Next
                    End If
                Next
            End If
            ' A negative value matches neither test, so the check box is left as it was.
            If fgJobs.Item(e.Row, e.Col) > 0 Then
                fgJobs.SetCellCheck(e.Row, 0, CheckEnum.Checked)
                Dim evt = New RowColEventArgs(e.Row, 0)
                fgJobs_CellChecked(sender, evt)
            End If

            ' A quantity of 0 unchecks the row, and fgJobs_CellChecked then removes its path.
            If fgJobs.Item(e.Row, e.Col) = 0 Then
                fgJobs.SetCellCheck(e.Row, 0, CheckEnum.Unchecked)
                Dim evt = New RowColEventArgs(e.Row, 0)
                fgJobs_CellChecked(sender, evt)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on user checks, from fgJobs_AfterEdit and recursively for every descendant. It first
    ''' sets Qty (checked with 0 becomes 1, unchecked becomes 0), then pushes the check state down
    ''' the tree. Finally it adds or removes this row's path in dvCheckedNodes and aCheckedNodes.
    ''' </summary>
    Private Sub fgJobs_CellChecked(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgJobs.CellChecked
        On Error GoTo errHandler
        fgJobs.BeginUpdate()
        Dim z As CheckEnum = fgJobs.GetCellCheck(e.Row, e.Col)
        'check for children
        If z = CheckEnum.Checked Then
            If fgJobs.Item(e.Row, "Qty") = 0 Then
                fgJobs.Item(e.Row, "Qty") = 1
            End If
        Else
            fgJobs.Item(e.Row, "Qty") = 0
        End If
        ' Each recursive call walks its own children as well, so grandchildren are handled both by
        ' the child's call and by the inner loop below.
        If fgJobs.Rows(e.Row).Node.Children > 0 Then

            For q As Int32 = 1 To fgJobs.Rows(e.Row).Node.Children
                Dim iChild As Int32 = fgJobs.Rows(e.Row).Node.Nodes(q - 1).Row.Index
                ' The child takes the parent's state before its own handler runs, so the handler
                ' sees the new state.
                fgJobs.SetCellCheck(iChild, 0, z)
                Dim evt = New RowColEventArgs(iChild, 0)
                fgJobs_CellChecked(fgJobs, evt)

                If z = CheckEnum.Checked Then
                    If fgJobs.Item(iChild, "Qty") = 0 Then
                        fgJobs.Item(iChild, "Qty") = 1
                    End If
                Else
                    fgJobs.Item(iChild, "Qty") = 0
                End If

                If fgJobs.Rows(iChild).Node.Children > 0 Then


                    For r As Int32 = 1 To fgJobs.Rows(iChild).Node.Children
                        Dim iGrand As Int32 = fgJobs.Rows(iChild).Node.Nodes(r - 1).Row.Index
                        fgJobs.SetCellCheck(iGrand, 0, z)
                        Dim evt2 = New RowColEventArgs(iGrand, 0)
                        fgJobs_CellChecked(fgJobs, evt2)

                        If z = CheckEnum.Checked Then
                            If fgJobs.Item(iGrand, "Qty") = 0 Then
                                fgJobs.Item(iGrand, "Qty") = 1
                            End If
                        Else
                            fgJobs.Item(iGrand, "Qty") = 0
                        End If


                    Next
                End If


            Next
        End If

        fgJobs.EndUpdate()

        Dim sFullpath As String = ""
        Dim sLevel2Path As String = ""
        Dim sLevel1Path As String = ""
        Dim drv As DataRowView

        ' Descendants have already been processed by the recursion above at this point. A checked
        ' order is therefore represented by its frame set and frame paths, and needs no entry of
        ' its own.
        If fgJobs.GetCellCheck(e.Row, e.Col) = CheckEnum.Checked Then
            If fgJobs.Rows(e.Row).Node.Level = 0 Then
                Exit Sub
            ElseIf fgJobs.Rows(e.Row).Node.Level = 1 Then

                ' At level 1 the parent is the order, and its name is kept in sLevel2Path.
                ' Example: order "A1" and set "S2" give "A1\S2".
                sLevel2Path = fgJobs.Rows(e.Row).Node.Parent.Row("Name")
                sFullpath = sLevel2Path & "\" & fgJobs.Item(e.Row, "Name")

                ' Any entry for the order alone and any existing entry for this path are deleted
                ' before re-adding, so a path is never listed twice.
                Dim y As Int32 = dvCheckedNodes.Find(sLevel2Path)
                If y <> -1 Then
                    dvCheckedNodes.Delete(y)
                End If

                y = dvCheckedNodes.Find(sFullpath)
                If y <> -1 Then
                    dvCheckedNodes.Delete(y)
                End If

                ' A frame set gets its own entry only when it has no frames. Otherwise its level-2
                ' children, which were recorded during the recursion, carry the selection.
                If fgJobs.Rows(e.Row).Node.Children = 0 Then
                    drv = dvCheckedNodes.AddNew
                    drv("Path") = sFullpath
                    ' Qty is read from the grid now, so a later Qty edit re-runs this handler to
                    ' refresh the entry.
                    drv("Qty") = fgJobs.Item(e.Row, "Qty")
                    drv.EndEdit()
                End If

                If aCheckedNodes.Contains(sLevel2Path) Then aCheckedNodes.Remove(sLevel2Path)
                If Not aCheckedNodes.Contains(sFullpath) Then aCheckedNodes.Add(sFullpath)


            ElseIf fgJobs.Rows(e.Row).Node.Level = 2 Then

                ' A frame path has three parts, e.g. "A1\S2\F3". The entries for "A1" and "A1\S2"
                ' are removed, so the frame entry replaces any broader one.
                sLevel1Path = fgJobs.Rows(e.Row).Node.Parent.Parent.Row("Name")
                sLevel2Path = sLevel1Path & "\" & fgJobs.Rows(e.Row).Node.Parent.Row("Name")
                sFullpath = sLevel2Path & "\" & fgJobs.Item(e.Row, "Name")

                Dim y As Int32 = dvCheckedNodes.Find(sLevel1Path)
                If y <> -1 Then
                    dvCheckedNodes.Delete(y)
                End If
                y = dvCheckedNodes.Find(sLevel2Path)
                If y <> -1 Then
                    dvCheckedNodes.Delete(y)
                End If
                y = dvCheckedNodes.Find(sFullpath)
                If y <> -1 Then
                    dvCheckedNodes.Delete(y)
                End If

                ' Always re-added with the current Qty, which is how Qty edits reach
                ' dvCheckedNodes.
                drv = dvCheckedNodes.AddNew
                drv("Path") = sFullpath
                drv("Qty") = fgJobs.Item(e.Row, "Qty")
                drv.EndEdit()

                If aCheckedNodes.Contains(sLevel1Path) Then aCheckedNodes.Remove(sLevel1Path)
                If aCheckedNodes.Contains(sLevel2Path) Then aCheckedNodes.Remove(sLevel2Path)
                If Not aCheckedNodes.Contains(sFullpath) Then aCheckedNodes.Add(sFullpath)

            End If

        Else
            ' Unchecking any node also unchecks its ancestors and sets their Qty to 0, because
            ' they are no longer fully picked. For an order, only sFullpath is set.
            If fgJobs.Rows(e.Row).Node.Level = 0 Then
                sFullpath = fgJobs.Item(e.Row, "Name")
            ElseIf fgJobs.Rows(e.Row).Node.Level = 1 Then
                fgJobs.SetCellCheck(fgJobs.Rows(e.Row).Node.Parent.Row.Index, 0, CheckEnum.Unchecked)
                fgJobs.Item(fgJobs.Rows(e.Row).Node.Parent.Row.Index, "Qty") = 0

                sLevel2Path = fgJobs.Rows(e.Row).Node.Parent.Row("Name")
                sFullpath = sLevel2Path & "\" & fgJobs.Item(e.Row, "Name")
            ElseIf fgJobs.Rows(e.Row).Node.Level = 2 Then
                fgJobs.SetCellCheck(fgJobs.Rows(e.Row).Node.Parent.Row.Index, 0, CheckEnum.Unchecked)
                fgJobs.SetCellCheck(fgJobs.Rows(e.Row).Node.Parent.Parent.Row.Index, 0, CheckEnum.Unchecked)
                fgJobs.Item(fgJobs.Rows(e.Row).Node.Parent.Row.Index, "Qty") = 0
                fgJobs.Item(fgJobs.Rows(e.Row).Node.Parent.Parent.Row.Index, "Qty") = 0

                sLevel1Path = fgJobs.Rows(e.Row).Node.Parent.Parent.Row("Name")
                sLevel2Path = sLevel1Path & "\" & fgJobs.Rows(e.Row).Node.Parent.Row("Name")
                sFullpath = sLevel2Path & "\" & fgJobs.Item(e.Row, "Name")

            End If

            ' Removes the entries for this node's own path and its ancestors' paths. Entries for
            ' child frames were already removed by the recursive calls above, and sibling frames
            ' keep theirs.
            Dim y As Int32 = dvCheckedNodes.Find(sLevel1Path)
            If y <> -1 Then
                dvCheckedNodes.Delete(y)
            End If
            y = dvCheckedNodes.Find(sLevel2Path)
            If y <> -1 Then
                dvCheckedNodes.Delete(y)
            End If
            y = dvCheckedNodes.Find(sFullpath)
            If y <> -1 Then
                dvCheckedNodes.Delete(y)
            End If

            If aCheckedNodes.Contains(sLevel1Path) Then aCheckedNodes.Remove(sLevel1Path)
            If aCheckedNodes.Contains(sLevel2Path) Then aCheckedNodes.Remove(sLevel2Path)
            If aCheckedNodes.Contains(sFullpath) Then aCheckedNodes.Remove(sFullpath)
        End If


        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description, "fgJobs_DoubleClick")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Rebuilds dvNewCutlist from dvCheckedNodes and binds it to fgCutList. Each path becomes a
    ''' WHERE clause on OrderName, FrameSet and FrameName, and every matching Cutlist row is added
    ''' Qty times. Example: "A1\S2" with Qty 2 gives "(OrderName = 'A1' AND FrameSet = 'S2')", and
    ''' each matching row appears twice.
    ''' </summary>
    Private Sub RefreshCutlist()

        bLoading = True

        If dvNewCutlist IsNot Nothing Then
            dvNewCutlist.Dispose()
            dvNewCutlist = Nothing
        End If

        If dvNewFabData IsNot Nothing Then
            dvNewFabData.Dispose()
            dvNewFabData = Nothing
        End If

        Dim Path As String()
        Dim drv As DataRowView
        ' This local shadows the field, which is reached as Me.sWhere below.
        Dim sWhere As String

        Dim dvOpts As DataView = Nothing
        If dvNewCutlist IsNot Nothing Then
            dvOpts.Dispose()
            dvOpts = Nothing
        End If
        ' The query on Pkey = -1 serves as the empty table that receives the copied rows, with
        ' Cutlist's columns.
        dvNewCutlist = GetDataView("SELECT * FROM Cutlist WHERE Pkey = -1", DataDB, "", True)

        If dvCheckedNodes.Count > 0 Then
            For x As Int32 = 0 To dvCheckedNodes.Count - 1
                ' The path is split on backslashes, and only parts 0 to 2 add conditions.
                Path = dvCheckedNodes.Item(x)("Path").ToString.Split("\"c)
                For j As Int32 = 0 To Path.Count - 1
                    ' Each part leaves its quoted literal open; the next part, or the closing
                    ' "')", ends it.
                    If j = 0 Then
                        sWhere = "(OrderName = '" & Path(j).Replace("'", "''")
                    End If
                    If j = 1 Then
                        sWhere = sWhere & "' AND FrameSet = '" & Path(j).Replace("'", "''")
                    End If
                    If j = 2 Then
                        sWhere = sWhere & "' AND FrameName = '" & Path(j).Replace("'", "''")
                    End If
                Next
                sWhere = sWhere & "')"
                Me.sWhere = "WHERE " & sWhere

                dvOpts = GetDataView("SELECT * FROM Cutlist " & Me.sWhere, DataDB, "", True)
                ' A Qty of 0 adds no rows for that path.
                For i As Int32 = 0 To dvCheckedNodes.Item(x)("Qty") - 1
                    For y As Int32 = 0 To dvOpts.Count - 1
                        drv = dvNewCutlist.AddNew
                        ' Columns are copied by position, which lines up because both views select
                        ' all Cutlist columns. This includes the source PKey, which btnFabList and
                        ' fgCutList_RowColChange use to find FabData.
                        For z As Int32 = 0 To dvOpts.Table.Columns.Count - 1
                            drv(z) = dvOpts.Item(y)(z)
                        Next
                        drv.EndEdit()
                    Next
                Next
            Next
        End If

        fgCutList.DataSource = dvNewCutlist

        ' Every column is hidden, then the listed ones are shown in this order from position 1
        ' onward. Each listed name must exist in Cutlist.
        Dim arrCols As String() = Split("OrderName,FrameSet,FrameName,Name,Finish,Qty,Length,Bin_Info,Batch,Barcode,StickID,PartFunction,LeadAngle,LeadAngleType,TrailAngle,TrailAngleType,MaterialFlow,ProjectName", ",")
        For i As Int32 = 0 To fgCutList.Cols.Count - 1
            fgCutList.Cols(i).Visible = False
        Next
        For i As Int32 = 0 To arrCols.Count - 1
            fgCutList.Cols(arrCols(i)).Visible = True
            fgCutList.Cols(arrCols(i)).Move(i + 1)
        Next

        fgCutList.AutoSizeCols()
        bLoading = False

        Exit Sub


errhandler:
        SafelyDisplayError(Err.Description, "fgCutList_RefreshCutlist")
        Exit Sub
        Resume
    End Sub

    Private Sub btnShowCutlist_Click(sender As Object, e As EventArgs) Handles btnShowCutlist.Click
        RefreshCutlist()
    End Sub

    ''' <summary>
    ''' Loads the fab operations of the selected cut row, using the source Cutlist PKey that was
    ''' carried into dvNewCutlist.
    ''' </summary>
    Private Sub fgCutList_RowColChange(sender As Object, e As EventArgs) Handles fgCutList.RowColChange

        Dim arrShownColumns As String()

        ' Row 0 is the header row, so there is nothing to load until a data row is selected.
        If fgCutList.Row < 1 Then
            Exit Sub
        End If

        If fgCutList.Rows.Count < 1 Then
            Exit Sub
        End If

        ' The PKey column exists only after RefreshCutlist has bound dvNewCutlist.
        If Not fgCutList.Cols.Contains("PKey") Then
            Exit Sub
        End If

        ' NullCheckLong turns the selected PKey cell into the number used in the query.
        dvNewFabData = GetDataView("SELECT * FROM FabData WHERE CutListID = " & NullCheckLong(fgCutList.Item(fgCutList.Row, "PKey")).ToString & " ORDER BY YLocation, XLocation", DataDB, "", True)
        With fgFabData

            .DataSource = dvNewFabData
            .AllowDelete = True

            ' Adding and editing are allowed only on this fixed list of computer names; on all
            ' other computers the grid is read-only. Deleting is allowed everywhere.
            If My.Computer.Name = "DEV-PC-01" Or My.Computer.Name.ToUpper = "DEV-PC-02" Or My.Computer.Name.ToUpper = "DEV-PC-03" _
                 Or My.Computer.Name = "DEV-PC-04" Or My.Computer.Name = "DEV-PC-05" Or My.Computer.Name = "DEV-PC-06" Or My.Computer.Name.ToUpper = "DEV-PC-07" _
                 Or My.Computer.Name.ToUpper = "DEV-PC-08" Then
                .AllowAddNew = True
                .AllowEditing = True
            Else
                .AllowAddNew = False
                .AllowEditing = False
            End If

            .Cols.Fixed = 0

            .SelectionMode = SelectionModeEnum.Row

            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True
            .Cols("PKey").Visible = False

            arrShownColumns = Split("FabLocation,ActionDescriptor,XLocation,YLocation,ZLocation,Tool,Depth,Width,Height,ToolDia,Diameter", ",")
            For j As Int32 = 0 To .Cols.Count - 1
                .Cols(j).Visible = False
            Next

            ' Captions match arrShownColumns by position, so the two lists must stay the same
            ' length and in the same order.
            Dim arrHeaderNames As String() = Split("FAB SIDE,FAB TYPE,X,Y,Z,TOOL,Depth,Width,Height,T-DIA,C-DIA", ",")
            For j = 0 To arrShownColumns.Count - 1
                .Cols(arrShownColumns(j)).Visible = True
                .Cols(arrShownColumns(j)).Caption = arrHeaderNames(j)
                .Cols(arrShownColumns(j)).Move(j)
            Next

            Dim arrColumnWidth As String() = Split("8.5,10.5,8.5,8.5,8.5,9.5,8.5,8.5,8.5,8,8", ",")

            ' Column widths come from the cell contents here.
            .AutoSizeCols()

        End With
    End Sub

    ''' <summary>
    ''' Ensures a non-empty cut list, asks for a project name, creates a new Orders row, and copies
    ''' every dvNewCutlist row and its FabData rows under that new order. It then opens the fab
    ''' cut-list screen for the new order.
    ''' </summary>
    Private Sub btnFabList_Click(sender As Object, e As EventArgs) Handles btnFabList.Click

        ' Whether the cut list was never built or is empty, it is rebuilt once; if it is still
        ' empty the user is told and nothing is saved.
        If dvNewCutlist Is Nothing Then
            btnShowCutlist_Click(Nothing, Nothing)
            If dvNewCutlist.Count = 0 Then
                Dim s As String = "NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON."
                CALTENIX.OPTMSG(s, False)
                Exit Sub
            End If
        ElseIf dvNewCutlist.Count = 0 Then
            btnShowCutlist_Click(Nothing, Nothing)
            If dvNewCutlist.Count = 0 Then
                Dim s As String = "NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON."
                CALTENIX.OPTMSG(s, False)
                Exit Sub
            End If
        End If


        Dim sOrderName As String = ""
        ' InputBox returns an empty string on Cancel as well, so the prompt repeats until a name
        ' is typed.
        Do While sOrderName = ""
            sOrderName = InputBox("PLEASE ENTER A NAME FOR THIS PROJECT")
        Loop

        Dim dsOrder As New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dsOrder.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        Dim dr As DataRow = dsOrder.DT.NewRow
        dr.Item("Name") = sOrderName
        dr.Item("IsFrameJob") = False
        dr.Item("LoadDate") = Now.ToString
        dsOrder.AddRow(dr)
        ' The new order's key is read from the row after AddRow, with OnRowUpdated_PKey attached
        ' to the adapter's RowUpdated event.
        Dim lNewOrderID As Int32 = dr.Item("PKey")

        Dim dsCutlist As New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dsCutlist.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        Dim dsFabData As New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, True)

        For i As Int32 = 0 To dvNewCutlist.Count - 1
            dr = dsCutlist.DT.NewRow
            For x As Int32 = 0 To dsCutlist.DT.Columns.Count - 1
                dr.Item(x) = dvNewCutlist.Item(i).Item(x)
            Next
            ' Blank or null lead and trail angle types default to "MITER".
            If NullCheckStr(dr("LeadAngleType")) = "" Then
                dr("LeadAngleType") = "MITER"
            End If
            If NullCheckStr(dr("TrailAngleType")) = "" Then
                dr("TrailAngleType") = "MITER"
            End If

            dr("OrderName") = sOrderName
            ' PKey is reset so the copy gets its own key after AddRow. The source key stays in
            ' dvNewCutlist for the FabData lookup below.
            dr("PKey") = -1
            dr("OrderID") = lNewOrderID
            dsCutlist.AddRow(dr)
            Dim lNewcutlistID As Int32 = dr.Item("PKey")

            ' A cut repeated Qty times by RefreshCutlist gets its own copy of the source fab rows
            ' for each repeat.
            Dim dvFabData As DataView = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvNewCutlist.Item(i).Item("PKey"), DataDB, "", True)

            For j As Int32 = 0 To dvFabData.Count - 1
                dr = dsFabData.DT.NewRow
                ' Fab columns are copied by position, and then OrderID and CutlistID are pointed
                ' at the new order and cut row.
                For y As Int32 = 0 To dsFabData.DT.Columns.Count - 1
                    dr.Item(y) = dvFabData.Item(j).Item(y)
                Next
                dr.Item("OrderID") = lNewOrderID
                dr.Item("CutlistID") = lNewcutlistID
                dsFabData.AddRow(dr)
            Next
        Next

        ' FabRun.OrderID is set before ShowScreen so the opened screen works on the new order.
        FabRun.OrderID = lNewOrderID
        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
    End Sub

    ''' <summary>
    ''' Visits each sibling of currentNode and each of their children. When a grandparent exists, it
    ''' also visits the grandparent's children and their children, comparing every row's Qty with
    ''' highestQty.
    ''' </summary>
    Private Sub CheckForUniformChildren(ByVal currentNode As Node)

        Dim highestQty As Int32 = 0
        If currentNode.Parent IsNot Nothing Then
            For j As Int32 = 0 To currentNode.Parent.Children - 1
                If highestQty > currentNode.Parent.GetNode(j).Row("Qty") Then
                    highestQty = currentNode.Parent.GetNode(j).Row("Qty")
                End If
                For k As Int32 = 0 To currentNode.Parent.GetNode(j).Children - 1
                    With currentNode.Parent.GetNode(j)
                        If highestQty > .Nodes(k).Row("Qty") Then
                            highestQty = .Nodes(k).Row("Qty")
                        End If
                    End With
                Next
            Next

            If currentNode.Parent.Parent IsNot Nothing Then
                For j As Int32 = 0 To currentNode.Parent.Parent.Children - 1
                    With currentNode.Parent.Parent
                        If highestQty > .Nodes(j).Row("Qty") Then
                            highestQty = .Nodes(j).Row("Qty")
                        End If
                        For k As Int32 = 0 To currentNode.Parent.Parent.GetNode(j).Children - 1
                            If highestQty > currentNode.Parent.Parent.GetNode(j).GetNode(k).Row("Qty") Then
                                highestQty = currentNode.Parent.Parent.GetNode(j).GetNode(k).Row("Qty")
                            End If
                        Next
                    End With
                Next
            End If
        End If
    End Sub
End Class
