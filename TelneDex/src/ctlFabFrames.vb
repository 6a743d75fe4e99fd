' Lets the user pick incomplete orders, frame sets and frame names from a checkable tree, view
' their uncut parts and each part's fabrication rows in two FlexGrid grids, and copy the selection
' into a new frame job. LoadScreen fills the tree from the Orders and Cutlist tables. Each check
' change records node paths in aCheckedNodes, and RefreshCutlist turns those paths into a WHERE
' clause for the cutlist grid. Selecting a cutlist row loads its FabData rows. btnFabList_Click
' reads dvCutlist, which RefreshCutlist sets, and copies its rows and their FabData under a newly
' inserted order before switching screens.
Imports C1.Win.C1FlexGrid

Public Class ctlFabFrames
  Private dvCutlist As DataView
  Private sWhere As String
  ''' <summary>
  ''' Holds TreeNode.FullPath strings such as "Order\FrameSet\FrameName". RefreshCutlist splits them
  ''' on the backslash, so that character must stay the tree's path separator.
  ''' </summary>
  Private aCheckedNodes As New ArrayList
  Private bLoading As Boolean
  Private dvFabData As DataView

  Private Sub ctlFabFrames_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    CurctlFabFrames = Me
    LoadScreen()
  End Sub

  Public Sub LoadScreen()
    On Error GoTo err_
    ' Builds a three-level tree of order, frame set and frame name. Frame sets and names appear
    ' only while some row has QTY_CUT < QTY. An order stays listed until IsComplete is set, even
    ' with no children left.
    bLoading = True
    tvJobs.Nodes.Clear()

    Dim dvOrders As DataView = GetDataView("SELECT * FROM Orders WHERE IsComplete = 0", DataDB, "", True)

    For iOrder As Integer = 0 To dvOrders.Count - 1
      Dim tnOrder As New TreeNode(NullCheckStr(dvOrders(iOrder)("Name")))
      tvJobs.Nodes.Add(tnOrder)
      Dim dvFrameSet As DataView = GetDataView("SELECT DISTINCT FrameSet FROM " _
                                             & "Cutlist WHERE OrderID = " _
                                             & dvOrders(iOrder)("PKey") _
                                             & " AND (QTY_CUT < QTY)", DataDB, "", True)

      For iFrameSet As Integer = 0 To dvFrameSet.Count - 1
        ' Children are reached by position (iOrder, iFrameSet). This works because the tree was
        ' just cleared and nodes are added in loop order.
        tvJobs.Nodes(iOrder).Nodes.Add(New TreeNode(NullCheckStr(dvFrameSet(iFrameSet)("FrameSet"))))

        Dim sFrameSet As String
        Dim dvFrameName As DataView
        ' Apostrophes are doubled so a frame set like A'1 stays inside the SQL literal. The Else
        ' branch embeds the value unchanged.
        If dvFrameSet(iFrameSet)("FrameSet").ToString().Contains("""") Or _
           dvFrameSet(iFrameSet)("FrameSet").ToString().Contains("'") Then
          sFrameSet = dvFrameSet(iFrameSet)("FrameSet").ToString().Replace("'", "''")
          dvFrameName = GetDataView("SELECT DISTINCT FrameName FROM " _
                                          & "Cutlist WHERE OrderID = " _
                                          & dvOrders(iOrder)("PKey") _
                                          & " AND FrameSet = '" & sFrameSet & "'" _
                                          & " AND (QTY_CUT < QTY)", DataDB, "", True)
        Else
          dvFrameName = GetDataView("SELECT DISTINCT FrameName FROM " _
                                          & "Cutlist WHERE OrderID = " _
                                          & dvOrders(iOrder)("PKey") _
                                          & " AND FrameSet = '" & dvFrameSet(iFrameSet)("FrameSet") & "'" _
                                          & " AND (QTY_CUT < QTY)", DataDB, "", True)
        End If

        For iFrameName As Integer = 0 To dvFrameName.Count - 1
          tvJobs.Nodes(iOrder).Nodes(iFrameSet).Nodes.Add(New TreeNode(NullCheckStr(dvFrameName(iFrameName)("FrameName"))))
        Next
      Next
    Next

    bLoading = False
    Exit Sub
err_:
    SafelyDisplayError(Err.Description, "")
  End Sub

  Private Sub tvJobs_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tvJobs.AfterCheck
    ' Pushes this node's state down two levels, which is enough for the three-level tree. Setting
    ' Checked in code raises AfterCheck again for each child, so the bookkeeping below also runs
    ' for every descendant.
    tvJobs.BeginUpdate()

    If e.Node.Nodes.Count > 0 Then
      For iNode As Integer = 0 To e.Node.Nodes.Count - 1
        e.Node.Nodes(iNode).Checked = e.Node.Checked
        If e.Node.Nodes(iNode).Nodes.Count > 0 Then
          For iSubNode As Integer = 0 To e.Node.Nodes(iNode).Nodes.Count - 1
            e.Node.Nodes(iNode).Nodes(iSubNode).Checked = e.Node.Checked
          Next
        End If
      Next
    End If

    tvJobs.EndUpdate()

    ' A checked node removes any ancestor path from the list, so a broad filter is not kept beside
    ' a narrower one. Checking an order adds nothing itself and relies on its children's events.
    ' Unchecking removes only the node's own path.
    If e.Node.Checked Then
      If e.Node.Level = 0 Then
        'child order/frameset/framemember
      ElseIf e.Node.Level = 1 Then
        If aCheckedNodes.Contains(e.Node.Parent.FullPath) Then
          aCheckedNodes.Remove(e.Node.Parent.FullPath)
        End If

        If Not aCheckedNodes.Contains(e.Node.FullPath) Then
          aCheckedNodes.Add(e.Node.FullPath)
        End If
      ElseIf e.Node.Level = 2 Then
        If aCheckedNodes.Contains(e.Node.Parent.Parent.FullPath) Then
          aCheckedNodes.Remove(e.Node.Parent.Parent.FullPath)
        End If

        If aCheckedNodes.Contains(e.Node.Parent.FullPath) Then
          aCheckedNodes.Remove(e.Node.Parent.FullPath)
        End If

        If Not aCheckedNodes.Contains(e.Node.FullPath) Then
          aCheckedNodes.Add(e.Node.FullPath)
        End If
      End If
    Else
      If aCheckedNodes.Contains(e.Node.FullPath) Then
        aCheckedNodes.Remove(e.Node.FullPath)
      End If
    End If
  End Sub

  Private Sub RefreshCutlist()
    Dim sSplit() As String
    Dim sCheckedNode As String
    On Error GoTo err_
    bLoading = True

    If dvCutlist IsNot Nothing Then
      dvCutlist.Dispose()
      dvCutlist = Nothing
    End If

    If dvFabData IsNot Nothing Then
      dvFabData.Dispose()
      dvFabData = Nothing
    End If

    ' With nothing checked, the query filters on PKey = -1, the same filter this file uses to open
    ' an empty table.
    If aCheckedNodes.Count = 0 Then
      sWhere = "WHERE PKey = -1"
    End If

    ' For example, paths "J1\S1\F2" and "J2" build WHERE ((OrderName = 'J1' AND FrameSet = 'S1'
    ' AND FrameName = 'F2') OR (OrderName = 'J2')). Each part adds one more condition.
    For iCheckedNode As Integer = 0 To aCheckedNodes.Count - 1
      sSplit = aCheckedNodes(iCheckedNode).ToString().Split("\"c)
      For iNode As Integer = 0 To sSplit.Count - 1
        If iNode = 0 Then
          sCheckedNode = "(OrderName = '" & sSplit(iNode).Replace("'", "''") & "'"
        End If
        If iNode = 1 Then
          sCheckedNode = sCheckedNode & " AND FrameSet = '" & sSplit(iNode).Replace("'", "''") & "'"
        End If
        If iNode = 2 Then
          sCheckedNode = sCheckedNode & " AND FrameName = '" & sSplit(iNode).Replace("'", "''") & "'"
        End If
      Next

      sCheckedNode = sCheckedNode & ")"
      If iCheckedNode = 0 Then
        sWhere = "WHERE (" & sCheckedNode
      Else
        sWhere = sWhere & " OR " & sCheckedNode
      End If
    Next

    If aCheckedNodes.Count > 0 Then sWhere = sWhere & ")"
    ' Appended after the closing parenthesis so it applies to every OR branch, and also to the
    ' empty-selection filter.
    sWhere = sWhere & " AND (QTY_CUT < QTY)"
    dvCutlist = GetDataView("SELECT * FROM Cutlist " & sWhere, DataDB, "", True)
    fgCutList.DataSource = dvCutlist

    Dim sCols() As String = _
        Split("OrderName,FrameSet,FrameName,Name,Finish,Qty,Length,Bin_Info,Batch,Barcode,StickID," _
        & "PartFunction,LeadAngle,LeadAngleType,TrailAngle,TrailAngleType,MaterialFlow,ProjectName", ",")

    ' Hides every column, then shows the listed ones in list order from position 1, leaving column
    ' 0 first. A name missing from the table raises an error, which jumps to err_.
    For iFab As Integer = 0 To fgCutList.Cols.Count - 1
      fgCutList.Cols(iFab).Visible = False
    Next

    For iSplit As Integer = 0 To sCols.Count - 1
      fgCutList.Cols(sCols(iSplit)).Visible = True
      fgCutList.Cols(sCols(iSplit)).Move(iSplit + 1)
    Next


    fgCutList.AutoSizeCols()
    bLoading = False
    Exit Sub
err_:
    bLoading = False
    SafelyDisplayError(Err.Description, "")
  End Sub

  Private Sub btnShowCutlist_Click(sender As Object, e As EventArgs) Handles btnShowCutlist.Click
    RefreshCutlist()
  End Sub

  Private Sub fgCutList_RowColChange(sender As Object, e As EventArgs) Handles fgCutList.RowColChange
    ' Row 0 is the header. The PKey check skips events raised before the grid is bound to the
    ' cutlist.
    If fgCutList.Row < 1 Then Exit Sub
    If fgCutList.Rows.Count < 1 Then Exit Sub
    If Not fgCutList.Cols.Contains("PKey") Then Exit Sub

    dvFabData = GetDataView("SELECT * FROM FabData WHERE CutListID = " _
                            & CStr(NullCheckLong(fgCutList(fgCutList.Row, "PKey"))) _
                            & " ORDER BY YLocation, XLocation", DataDB, "", True)

    With fgFabData
      .DataSource = dvFabData
      .AllowDelete = True

      ' Adding and editing rows are enabled only on the listed machine names. Elsewhere, fab rows
      ' can be deleted but not changed.
      If My.Computer.Name = "DEVPC-01" Or My.Computer.Name.ToUpper() = "DEVPC-02" _
         Or My.Computer.Name.ToUpper() = "DEVPC-03" _
         Or My.Computer.Name = "DEVPC-04" Or My.Computer.Name = "DEVPC-05" Or My.Computer.Name = "DEVPC-06" _
         Or My.Computer.Name.ToUpper() = "DEVPC-07" Then
        .AllowAddNew = True
        .AllowEditing = True
      Else
        .AllowAddNew = False
        .AllowEditing = False
      End If
      ' With no fixed column, Move(iSplit) puts the first listed column at position 0. sCaptions
      ' is matched to sCols by index, so both lists must stay the same length and order.
      .Cols.Fixed = 0
      .SelectionMode = SelectionModeEnum.Row
      .FocusRect = FocusRectEnum.None
      .ExtendLastCol = True

      .Cols("PKey").Visible = False
      Dim sCols() As String = _
          Split("FabLocation,ActionDescriptor,XLocation,YLocation,ZLocation,Tool,Depth,Width,Height,ToolDia,Diameter", ",")
      Dim sCaptions() As String = _
          Split("FAB SIDE,FAB TYPE,X,Y,Z,TOOL,Depth,Width,Height,T-DIA,C-DIA", ",")
      Dim sWidths() As String = _
          Split("8.5,10.5,8.5,8.5,8.5,9.5,8.5,8.5,8.5,8,8", ",")

      For iFab As Integer = 0 To .Cols.Count - 1
        .Cols(iFab).Visible = False
      Next

      For iSplit As Integer = 0 To sCols.Count - 1
        .Cols(sCols(iSplit)).Visible = True
        .Cols(sCols(iSplit)).Caption = sCaptions(iSplit)
        .Cols(sCols(iSplit)).Move(iSplit)
      Next
      .AutoSizeCols()

    End With
  End Sub

  Private Sub btnFabList_Click(sender As Object, e As EventArgs) Handles btnFabList.Click
    Dim dcRunList, dcRunCutlist, dcRunFabData As DataCls
    Dim sProj As String = ""
    Dim lOrderID, lCutlistID As Integer
    Dim dvTempTblData As DataView
    Dim dr As DataRow

    ' Both checks rerun RefreshCutlist, so a cutlist that was never shown, or shown empty, is
    ' rebuilt from the current checks before the user is told nothing was found.
    If dvCutlist Is Nothing Then
      btnShowCutlist_Click(Nothing, Nothing)
      If dvCutlist.Count = 0 Then
        CALTENIX.OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
        Exit Sub
      End If
    End If

    If dvCutlist.Count = 0 Then
      btnShowCutlist_Click(Nothing, Nothing)
      If dvCutlist.Count = 0 Then
        CALTENIX.OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
        Exit Sub
      End If
    End If

    ' InputBox returns an empty string on Cancel, so Cancel leaves without creating the job.
    Do While sProj = ""
      sProj = InputBox("PLEASE ENTER A NAME FOR THIS PROJECT")
      If sProj = "" Then Exit Sub
    Loop

    'create a row to add to Orders/Runlist table
    dcRunList = New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
    ' The PKey read from dr right after AddRow becomes OrderID for every copied row, so the order
    ' row must be saved before the loop.
    AddHandler dcRunList.DA.RowUpdated, AddressOf OnRowUpdated_PKey
    dr = dcRunList.DT.NewRow()
    dr("Name") = sProj
    dr("IsFrameJob") = True
    dr("LoadDate") = Now.ToString()
    dcRunList.AddRow(dr)
    lOrderID = dr("PKey")

    'create rows to add to cutlist table
    dcRunCutlist = New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, True, True, True)
    AddHandler dcRunCutlist.DA.RowUpdated, AddressOf OnRowUpdated_PKey
    'create rows to add to fabdata table
    dcRunFabData = New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, True)

    For iCutlist As Integer = 0 To dvCutlist.Count - 1
      'add cutlist row to new CUTLIST TABLE
      dr = dcRunCutlist.DT.NewRow()
      ' Copies by column position. Both tables come from SELECT * on Cutlist, so positions line
      ' up, and the columns set below then override the copied values.
      For iCol As Integer = 0 To dcRunCutlist.DT.Columns.Count - 1
        dr(iCol) = dvCutlist.Item(iCutlist)(iCol)
      Next

      ' LinkID keeps the source cutlist key. PKey is reset to -1 before AddRow, and the key read
      ' afterwards becomes CutlistID for this part's fab rows.
      dr("LinkID") = dvCutlist.Item(iCutlist)("PKey")
      ' Blank angle types default to MITER in the copy. The source rows are not changed.
      If NullCheckStr(dr("LeadAngleType")) = "" Then dr("LeadAngleType") = "MITER"
      If NullCheckStr(dr("TrailAngleType")) = "" Then dr("TrailAngleType") = "MITER"
      dr("OrderName") = sProj
      dr("PKey") = -1
      dr("OrderID") = lOrderID
      dcRunCutlist.AddRow(dr)
      lCutlistID = dr("PKey")

      'get fab data, add to new table
      dvTempTblData = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvCutlist.Item(iCutlist)("PKey"), DataDB, "", True)

      For iFabData As Integer = 0 To dvTempTblData.Count - 1
        'add fabdata row to new FABDATA TABLE
        dr = dcRunFabData.DT.NewRow()

        ' Copies by position like the cutlist copy, then re-points each fab row at the new order
        ' and the new cutlist row.
        For iCol As Integer = 0 To dcRunFabData.DT.Columns.Count - 1
          dr(iCol) = dvTempTblData.Item(iFabData)(iCol)
        Next

        dr("OrderID") = lOrderID
        dr("CutlistID") = lCutlistID

        dcRunFabData.AddRow(dr)
      Next
    Next

    'go to screen
    FabRun.OrderID = lOrderID
    ' Both FabRun values are set before ShowScreen opens the Fab2CutList screen.
    FabRun.IsFrameJob = True
    ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)

  End Sub

End Class
