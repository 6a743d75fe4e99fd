' Builds frame fabrication jobs from a job tree of checkboxes. Checking nodes in tvJobs records
' tree paths in aCheckedNodes, and the Show Cutlist button refreshes dvCutlist from them.
' Selecting a cut row loads its FabData rows into fgFabData. The Fab List button then copies every
' listed cut and its fab rows into a new frame order, hands that order to FabRun and opens the fab
' job screen.
Option Explicit On
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient

Public Class ctlFabFrames
    Inherits BaseUC

    ''' <summary>
    ''' btnFabList_Click treats Nothing here as not yet loaded and runs the Show Cutlist handler
    ''' before reading it.
    ''' </summary>
    Dim dvCutlist As DataView
    Dim sWhere As String
    ''' <summary>
    ''' Holds the FullPath strings of checked tree nodes; a checked child's path replaces those of
    ''' its checked ancestors.
    ''' </summary>
    Dim aCheckedNodes As New ArrayList
    Dim bLoading As Boolean
    Dim dvFabData As DataView

    Private Sub ctlFabFrames_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CurctlFabFrames = Me
        LoadScreen()
    End Sub
  

    ''' <summary>
    ''' Setting Checked on each child and grandchild raises this handler again for that node, so the
    ''' list bookkeeping below runs for every node in the cascade.
    ''' </summary>
    Private Sub tvJobs_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tvJobs.AfterCheck
        ' BeginUpdate and EndUpdate keep the tree from repainting once per node while the check
        ' state spreads down two levels.
        tvJobs.BeginUpdate()

        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = e.Node.Checked
                If e.Node.Nodes(i).Nodes.Count > 0 Then
                    For j = 0 To e.Node.Nodes(i).Nodes.Count - 1
                        e.Node.Nodes(i).Nodes(j).Checked = e.Node.Checked
                    Next
                End If
            Next
        End If
        tvJobs.EndUpdate()

        If e.Node.Checked Then
            If e.Node.Level = 0 Then
                'did nothing keep this so we know what is going on

            ElseIf e.Node.Level = 1 Then
                'made a project name selection
                If aCheckedNodes.Contains(e.Node.Parent.FullPath) Then aCheckedNodes.Remove(e.Node.Parent.FullPath)
                ' A project choice is narrower than its job, so the job path is dropped and the
                ' project path is added only once.
                If Not aCheckedNodes.Contains(e.Node.FullPath) Then aCheckedNodes.Add(e.Node.FullPath)
            ElseIf e.Node.Level = 2 Then
                'made a drawing name selection
                If aCheckedNodes.Contains(e.Node.Parent.Parent.FullPath) Then aCheckedNodes.Remove(e.Node.Parent.Parent.FullPath)
                ' A drawing choice replaces both its project and its job paths.
                If aCheckedNodes.Contains(e.Node.Parent.FullPath) Then aCheckedNodes.Remove(e.Node.Parent.FullPath)
                If Not aCheckedNodes.Contains(e.Node.FullPath) Then aCheckedNodes.Add(e.Node.FullPath)

            End If
        Else
            ' Unchecking removes only this node's own path; ancestor paths are not added back.
            If aCheckedNodes.Contains(e.Node.FullPath) Then aCheckedNodes.Remove(e.Node.FullPath)
        End If
    End Sub
    Private Sub btnShowCutlist_Click(sender As Object, e As EventArgs) Handles btnShowCutlist.Click
        RefreshCutlist()
    End Sub
    Private Sub fgCutList_RowColChange(sender As Object, e As EventArgs) Handles fgCutList.RowColChange
        ' Row 0 is the header row, so a row below 1 loads nothing.
        If fgCutList.Row < 1 Then
        ElseIf fgCutList.Rows.Count < 1 Then
            Exit Sub
        ElseIf Not fgCutList.Cols.Contains("PKey") Then
            Exit Sub
        Else
            ' The cut's PKey, read as a Long, selects its fab rows, ordered by Y and then X.
            dvFabData = GetDataView("SELECT * FROM FabData WHERE CutListID = " & NullCheckLong(fgCutList(fgCutList.Row, "PKey")).ToString & " ORDER BY YLocation, XLocation", DataDB, "", True)

            With fgFabData
                .DataSource = dvFabData
                .AllowDelete = True
                ' Only a fixed set of computer names may add or edit rows here; deleting is
                ' allowed on every computer.
                If My.Computer.Name = "DEVPC-01" Or My.Computer.Name.ToUpper = "DEVPC-02" Or My.Computer.Name = "DEVPC-03" Or My.Computer.Name = "DEVPC-04" Or My.Computer.Name = "DEVPC-05" Then
                    .AllowAddNew = True
                    .AllowEditing = True
                Else
                    .AllowAddNew = False
                    .AllowEditing = False
                End If


                ' With no fixed column, column index 0 is the first data column, so Move(i) below
                ' puts each listed field at position i.
                .Cols.Fixed = 0
                .SelectionMode = SelectionModeEnum.Row
                .FocusRect = FocusRectEnum.None
                .ExtendLastCol = True
                .Cols("PKey").Visible = False
                Dim dataFields() = {"FabLocation", "ActionDescriptor", "XLocation", "YLocation", "ZLocation", "Tool", "Depth", "Width", "Height", "ToolDia", "Diameter"}
                Dim colCaptions() = {"FAB SIDE", "FAB TYPE", "X", "Y", "Z", "TOOL", "Depth", "Width", "Height", "T-DIA", "C-DIA"}
                Dim widths() = {"8.5", "10.5", "8.5", "8.5", "8.5", "9.5", "8.5", "8.5", "8.5", "8", "8"}
                ' All columns are hidden first, so only the eleven listed fields show, in array
                ' order and with the matching caption.
                For i = 0 To .Cols.Count - 1
                    .Cols(i).Visible = False
                Next


                For i = 0 To dataFields.Count - 1
                    .Cols(dataFields(i)).Visible = True
                    .Cols(dataFields(i)).Caption = colCaptions(i)
                    .Cols(dataFields(i)).Move(i)
                Next
                .AutoSizeCols()
            End With
        End If
    End Sub

    Private Sub btnFabList_Click(sender As Object, e As EventArgs) Handles btnFabList.Click
        Dim sOrderName = ""
        If dvCutlist Is Nothing Then
            btnShowCutlist_Click(Nothing, Nothing)
            ' After a refresh, an empty list means no cuts match the checked nodes, so no order is
            ' made.
            If dvCutlist.Count = 0 Then
                OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
                Exit Sub
            End If
        End If
        ' A list that is loaded but empty gets one more refresh before giving up.
        If dvCutlist.Count = 0 Then
            btnShowCutlist_Click(Nothing, Nothing)
            If dvCutlist.Count = 0 Then
                OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
                Exit Sub
            End If
        End If

        ' InputBox returns an empty string on Cancel, so Cancel leaves without creating the job;
        ' only a non-empty name gets past this loop.
        While sOrderName = ""
            sOrderName = InputBox("PLEASE ENTER A NAME FOR THIS PROJECT")
            If sOrderName = "" Then Exit Sub
        End While
    
        'need to make a new order
        Dim dcOrders As New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dcOrders.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        Dim drOrder As DataRow = dcOrders.DT.NewRow
        drOrder("Name") = sOrderName
        drOrder("IsFrameJob") = True
        drOrder("LoadDate") = Now.ToString
        dcOrders.AddRow(drOrder)
        ' The new order's PKey is read after AddRow and is stamped on every copied cut and fab
        ' row.
        Dim nOrderID As Integer = CInt(drOrder("PKey"))
        Dim dcCutlist As New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dcCutlist.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        Dim dfCutlist As New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, True)
        For i = 0 To dvCutlist.Count - 1

            drOrder = dcCutlist.DT.NewRow
            For j = 0 To dcCutlist.DT.Columns.Count - 1
                ' Values are copied by column index, so the cutlist view's columns must be in the
                ' same order as the Cutlist table's.
                drOrder(j) = dvCutlist(i)(j)
            Next
            ' LinkID keeps the source cut's PKey; PKey is then set to -1 so the copy saves as a
            ' new row.
            drOrder("LinkID") = dvCutlist(i)("PKey")
            ' A blank lead or trail angle type is saved as MITER.
            If NullCheckStr(drOrder("LeadAngleType")) = "" Then
                drOrder("LeadAngleType") = "MITER"
            End If
            If NullCheckStr(drOrder("TrailAngleType")) = "" Then
                drOrder("TrailAngleType") = "MITER"
            End If
            drOrder("OrderName") = sOrderName
            drOrder("PKey") = -1
            drOrder("OrderID") = nOrderID
            dcCutlist.AddRow(drOrder)

            ' The copied cut's new PKey becomes the CutlistID of its copied fab rows.
            Dim nCutlistLinkID As Integer = CInt(drOrder("PKey"))
            Dim dvFabDataTemp = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvCutlist(i)("PKey"), DataDB, "", True)
            For j = 0 To dvFabDataTemp.Count - 1
                drOrder = dfCutlist.DT.NewRow
                For k = 0 To dfCutlist.DT.Columns.Count - 1
                    drOrder(k) = dvFabDataTemp(j)(k)
                Next
                drOrder("OrderID") = nOrderID
                drOrder("CutlistID") = nCutlistLinkID
                dfCutlist.AddRow(drOrder)
            Next
        Next

        ' FabRun gets the new order's ID and the frame-job flag before the fab job screen opens.
        FabRun.OrderID = nOrderID
        FabRun.IsFrameJob = True


        ShowScreen(modScreens.ShowScreenTypes.FabJob, True, False, True)
    End Sub
   
End Class
