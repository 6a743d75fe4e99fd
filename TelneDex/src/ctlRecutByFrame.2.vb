' Lets the user pick frames in a job tree, review the cut list and fab operations behind them, and
' copy those cuts into a new order. Editing a Qty in fgJobs pushes the value down the tree and
' syncs the row's check box through the check handler. Choosing a cut-list row fills fgFabData
' from FabData for that cut. The fab-list button needs a non-empty dvNewCutlist, fills it through
' the Show Cutlist handler if needed, then saves the order, its cut lists and their fab rows
' before opening the cuts screen.
Imports C1.Win.C1FlexGrid

Partial Public Class ctlRecutByFrame
    Dim aCheckedNodes As ArrayList = New ArrayList

    Private Sub ctlFabFrames_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The shared CurctlRecutFrames reference is set before LoadScreen runs, so anything
        ' LoadScreen reaches through it sees this instance.
        CurctlRecutFrames = Me
        LoadScreen()
    End Sub

    Private Sub fgJobs_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgJobs.AfterEdit
        ' Copies the edited Qty into every checked row under this one, down to grandchildren, by
        ' walking its child nodes.
        If e.Col = fgJobs.Cols.IndexOf("Qty") Then
            ' Only children and grandchildren of the edited row are reached, and unchecked ones
            ' keep their own Qty.
            If fgJobs.Rows(e.Row).Node.Children > 0 Then
                For i = 0 To fgJobs.Rows(e.Row).Node.Children - 1
                    Dim iChildRow As Integer = fgJobs.Rows(e.Row).Node.Nodes(i).Row.Index
                    If fgJobs.GetCellCheck(iChildRow, 0) = CheckEnum.Checked Then
                        fgJobs.Item(iChildRow, "Qty") = fgJobs.Item(e.Row, "Qty")
                    End If
                    If fgJobs.Rows(iChildRow).Node.Children > 0 Then
                        For j = 0 To fgJobs.Rows(iChildRow).Node.Children - 1
                            Dim iGrandRow As Integer = fgJobs.Rows(iChildRow).Node.Nodes(j).Row.Index
                            If fgJobs.GetCellCheck(iGrandRow, 0) = CheckEnum.Checked Then
                                fgJobs.Item(iGrandRow, "Qty") = fgJobs.Item(e.Row, "Qty")
                            End If
                        Next
                    End If
                Next
            End If
            ' After the copy, the row's check box follows its Qty and the check handler is run by
            ' hand with column 0. For example, Qty 3 checks the row and 0 unchecks it, while a
            ' negative Qty matches neither test and leaves the box as it was.
            If fgJobs.Item(e.Row, e.Col) > 0 Then
                fgJobs.SetCellCheck(e.Row, 0, CheckEnum.Checked)
                Dim args As New RowColEventArgs(e.Row, 0)
                fgJobs_CellChecked(sender, args)
            End If
            If fgJobs.Item(e.Row, e.Col) = 0 Then
                fgJobs.SetCellCheck(e.Row, 0, CheckEnum.Unchecked)
                Dim args As New RowColEventArgs(e.Row, 0)
                fgJobs_CellChecked(sender, args)
            End If
        End If
    End Sub

    Private Sub btnShowCutlist_Click(sender As Object, e As EventArgs) Handles btnShowCutlist.Click
        RefreshCutlist()
    End Sub
    Private Sub fgCutList_RowColChange(sender As Object, e As EventArgs) Handles fgCutList.RowColChange
        ' Stops on the header row, on an empty grid, or when the bound data has no PKey column,
        ' since the FabData query needs that key.
        If fgCutList.Row < 1 Then
            Exit Sub
        End If
        If fgCutList.Rows.Count < 1 Then Exit Sub
        If Not fgCutList.Cols.Contains("PKey") Then Exit Sub

        ' A null PKey goes through NullCheckLong before being put into the SQL. Rows come back in
        ' Y then X order.
        dvNewFabData = GetDataView("SELECT * FROM FabData WHERE CutListID = " + NullCheckLong(fgCutList.Item(fgCutList.Row, "PKey")).ToString + " ORDER BY YLocation, XLocation", DataDB, "", True)

        With fgFabData
            .DataSource = dvNewFabData
            .AllowDelete = True
            ' Adding and editing fab rows is switched on only when the computer name is one of
            ' those listed. Every other machine gets a read-only grid.
            If My.Computer.Name = "DEV-PC-A" Or My.Computer.Name.ToUpper = "DEV-PC-B" Or My.Computer.Name = "DEV-PC-C" Or My.Computer.Name = "DEV-PC-D" Or My.Computer.Name = "DEV-PC-E" Then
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

            Dim sColList As String() = Split("FabLocation,ActionDescriptor,XLocation,YLocation,ZLocation,Tool,Depth,Width,Height,ToolDia,Diameter", ",")
            Dim sColCaptions As String() = Split("FAB SIDE,FAB TYPE,X,Y,Z,TOOL,Depth,Width,Height,T-DIA,C-DIA", ",")
            Dim iColWidths As String() = Split("8.5,10.5,8.5,8.5,8.5,9.5,8.5,8.5,8.5,8,8", ",")

            ' Every column is hidden first, so only the listed ones show. Each one is moved to its
            ' index in the list, which gives the displayed order. sColList and sColCaptions are
            ' paired by index, so they must stay the same length.
            For iCurCol = 0 To .Cols.Count - 1
                .Cols(iCurCol).Visible = False
            Next

            For iCol = 0 To sColList.Count - 1
                .Cols(sColList(iCol)).Visible = True
                .Cols(sColList(iCol)).Caption = sColCaptions(iCol)
                .Cols(sColList(iCol)).Move(iCol)
            Next
            .AutoSizeCols()
        End With
    End Sub

    Private Sub btnFabList_Click(sender As Object, e As EventArgs) Handles btnFabList.Click
        ' Both a Nothing view and an empty view trigger one reload through the Show Cutlist
        ' handler. If it is still empty, the user is told and nothing is saved.
        If dvNewCutlist Is Nothing Then
            btnShowCutlist_Click(Nothing, Nothing)
            If dvNewCutlist.Count = 0 Then
                OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
                Exit Sub
            End If
        End If
        If dvNewCutlist.Count = 0 Then
            btnShowCutlist_Click(Nothing, Nothing)
            If dvNewCutlist.Count = 0 Then
                OPTMSG("NO CUTS WERE FOUND. TRY CHECKING THE FRAMES YOU SELECTED WITH THE SHOW CUTLIST BUTTON.", False)
                Exit Sub
            End If
        End If
        'CREATE NEW ORDER, CUTLIST RECORDS
        'SAVE FAB RECORDS
        Dim sOrderName As String = ""
        ' An empty reply, including a cancelled InputBox, prompts again, so the loop ends only on
        ' a non-empty name.
        While sOrderName = ""
            sOrderName = InputBox("PLEASE ENTER A NAME FOR THIS PROJECT")
        End While
        ' Querying PKey = -1 yields an empty table that carries the Orders schema for the new row.
        ' The new order's key is read from the row after AddRow, with OnRowUpdated_PKey attached
        ' to the adapter first.
        Dim dcOrders As DataCls = New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dcOrders.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_PKey
        Dim dr As DataRow = dcOrders.DT.NewRow
        dr("Name") = sOrderName
        dr("IsFrameJob") = False
        dr("LoadDate") = Now.ToString
        dcOrders.AddRow(dr)

        Dim iOrderID As Integer
        iOrderID = dr("PKey")


        Dim dcCutlist As DataCls = New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, True, True, True)
        AddHandler dcCutlist.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_PKey
        Dim dcFabData As DataCls = New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, True)

        For iCutlist = 0 To dvNewCutlist.Count - 1
            dr = dcCutlist.DT.NewRow
            ' Values are copied by column position, so dvNewCutlist's columns must match the
            ' Cutlist table's column order.
            For iCol = 0 To dcCutlist.DT.Columns.Count - 1
                dr(iCol) = dvNewCutlist(iCutlist)(iCol)
            Next
            If NullCheckStr(dr("LeadAngleType")) = "" Then dr("LeadAngleType") = "MITER"
            If NullCheckStr(dr("TrailAngleType")) = "" Then dr("TrailAngleType") = "MITER"

            dr("OrderName") = sOrderName
            ' PKey is reset after the copy so the row is stored as new. Its saved key then becomes
            ' the CutlistID for the copied fab rows.
            dr("PKey") = -1
            dr("OrderID") = iOrderID
            dcCutlist.AddRow(dr)
            Dim iCutlistID As Integer
            iCutlistID = dr("PKey")
            'ADD FABDATA TO DTB
            Dim dvFabData As DataView = GetDataView("SELECT * FROM FabData WHERE CutlistID = " & dvNewCutlist(iCutlist)("PKey"), DataDB, "", True)
            For iFabData = 0 To dvFabData.Count - 1
                dr = dcFabData.DT.NewRow
                For iCol = 0 To dcFabData.DT.Columns.Count - 1
                    dr(iCol) = dvFabData(iFabData)(iCol)
                Next
                dr("OrderID") = iOrderID
                dr("CutlistID") = iCutlistID
                dcFabData.AddRow(dr)
            Next
        Next

        ' FabRun.OrderID is set before the cuts screen opens.
        FabRun.OrderID = iOrderID
        ShowScreen(ShowScreenTypes.frmCuts, True, False, True)
    End Sub

    ''' <summary>
    ''' Returns at once for a root node. Otherwise it walks the node's siblings and their children,
    ''' then the parent's siblings and their children. iMaxQty is lowered to any Qty below it, and
    ''' because it starts at 0, only negative Qty values change it.
    ''' </summary>
    Private Sub CheckForUniformChildren(currentNode As Node)
        Dim iMaxQty As Integer = 0
        'CHECK SIBLINGS FIRST
        If currentNode.Parent Is Nothing Then
            Exit Sub
        End If
        For iChild = 0 To currentNode.Parent.Children - 1
            If iMaxQty > currentNode.Parent.GetNode(iChild).Row.Item("Qty") Then
                iMaxQty = currentNode.Parent.GetNode(iChild).Row.Item("Qty")
            End If

            For iGreatChild = 0 To currentNode.Parent.GetNode(iChild).Children - 1
                If iMaxQty > currentNode.Parent.GetNode(iChild).Nodes(iGreatChild).Row.Item("Qty") Then
                    iMaxQty = currentNode.Parent.GetNode(iChild).Nodes(iGreatChild).Row.Item("Qty")
                End If
            Next
        Next
        If currentNode.Parent.Parent IsNot Nothing Then
            For iChild = 0 To currentNode.Parent.Parent.Children - 1
                If iMaxQty > currentNode.Parent.Parent.Nodes(iChild).Row.Item("Qty") Then
                    iMaxQty = currentNode.Parent.Parent.Nodes(iChild).Row.Item("Qty")
                End If

                For iGreatChild = 0 To currentNode.Parent.Parent.GetNode(iChild).Children - 1
                    If iMaxQty > currentNode.Parent.Parent.GetNode(iChild).GetNode(iGreatChild).Row.Item("Qty") Then
                        iMaxQty = currentNode.Parent.Parent.GetNode(iChild).GetNode(iGreatChild).Row.Item("Qty")
                    End If
                Next
            Next

        End If


    End Sub
End Class
