''' <summary>
''' Loads the cut list rows for one or more orders into the grid fg1, lets the operator flag rows
''' for recutting, and turns the flagged rows into a new recut order. AddOrder builds up the WHERE
''' clause in sWhere, so each order added is ORed onto the earlier ones. It then reruns the whole
''' query into dvRecuts and binds it to the grid with a fixed set of visible columns. The Redo
''' buttons set the RECUT flag, btnRemoveOrder_Click deletes rows from the view, and btnDone_Click
''' copies the flagged rows and their FabData children under a new ORDERS record before opening the
''' cut list screen. btnExit_Click clears sWhere, so the next load starts a new clause.
''' </summary>
Public Class ctlRecut
    ''' <summary>
    ''' LoadScreen reads this shared value as the first order to show, so it must be set before the
    ''' control loads.
    ''' </summary>
    Public Shared OrderLineWindow As String
    Private dvRecuts As DataView
    ''' <summary>
    ''' An empty string means no order has been added yet. Only btnExit_Click resets it.
    ''' </summary>
    Public sWhere As String = ""
    Private Sub ctlRecut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CurctlRecut = Me

        ' Swaps the horizontal order: the label panel takes the picture box's old left edge, and
        ' the picture box moves to just past the panel's right edge.
        If bPlaceFenceOnLeft = True Then
            panFenceSideLabel.Left = picDie.Left
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If

        LoadScreen()
    End Sub

    Public Sub LoadScreen()
        AddOrder(OrderLineWindow)

    End Sub

    Public Sub AddOrder(ByVal OrderNumber As String)
        On Error GoTo EH


        frmMain.Cursor = Cursors.WaitCursor

        ' Single quotes are doubled so the value can sit inside the SQL string literal, e.g. O'12
        ' becomes O''12.
        OrderNumber = OrderNumber.Trim.Replace("'", "''")

        ' Example after adding 123 and then 456: "WHERE IsRecut = 0 AND OrderLineWindow LIKE
        ' '123%' OR (IsRecut = 0 AND OrderLineWindow LIKE '456%')". LIKE with a trailing % matches
        ' every line and window that starts with the number.
        If sWhere = "" Then
            sWhere = "WHERE IsRecut = 0 AND OrderLineWindow LIKE '" & OrderNumber & "%'"
        Else
            sWhere = sWhere & " OR (IsRecut = 0 AND OrderLineWindow LIKE '" & OrderNumber & "%')"
        End If

        ' The full query is rerun with the combined clause, so the old view is thrown away rather
        ' than appended to.
        If Not dvRecuts Is Nothing Then
            dvRecuts.Dispose()
            dvRecuts = Nothing
        End If

        dvRecuts = GetDataView("SELECT * FROM Cutlist " & sWhere, DataDB, "", True)
        AddDataViewColumns(dvRecuts, "RECUT", "B", "", "")

        ' btnExit_Click also clears sWhere, so the orders already on screen are dropped too.
        If dvRecuts.Count < 1 Then
            OPTMSG("ORDER NOT FOUND", False)
            btnExit_Click(Nothing, Nothing)
            Exit Sub
        End If

        fg1.DataSource = dvRecuts
        fg1.AllowAddNew = False
        ' The three arrays are parallel, giving column name, caption and width percent by index. A
        ' 17 on a 1000-pixel-wide grid gives 170 pixels.
        Dim sColumns() As String = Split("RECUT,NAME,FINISH,PartDescription,OrderLineWindow,QTY,QTY_CUT,LENGTH,BIN_INFO", ",")
        Dim sHeaders() As String = Split("RECUT,NAME,FINISH,PART DESCRIPTION,Order.Line.Window,QTY,CUT,LENGTH,BIN", ",")
        Dim sWidths() As String = Split("8,17,17,17,14,4,4,10,5", ",")
        Dim i As Integer


        For i = 0 To fg1.Cols.Count - 1
            fg1.Cols(i).Visible = False
        Next

        For i = 0 To sColumns.Count - 1
            ' RECUT is the only column the operator can edit.
            If fg1.Cols(sColumns(i)).Name <> "RECUT" Then
                fg1.Cols(sColumns(i)).AllowEditing = False
            End If

            fg1.Cols(sColumns(i)).Visible = True
            fg1.Cols(sColumns(i)).Caption = sHeaders(i)
            fg1.Cols(sColumns(i)).Width = fg1.Width * (CDbl(sWidths(i)) / 100)
        Next

        fg1.Cols("LENGTH").Move(3)


        fg1.ExtendLastCol = True

        frmMain.Cursor = Cursors.Default

        Exit Sub

EH:
        frmMain.Cursor = Cursors.Default
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnRedoOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedoOne.Click
        ' Errors are ignored, so with no usable current row the click does nothing.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        fg1.Item(fg1.Row, "RECUT") = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnRedoSame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedoSame.Click
        On Error Resume Next
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        ' The loop starts at 1, treating row 0 as the header row. Every row with the same NAME is
        ' flagged, the current row included.
        For i = 1 To fg1.Rows.Count - 1
            If fg1.Item(i, "NAME") = fg1.Item(fg1.Row, "NAME") Then
                fg1.Item(i, "RECUT") = True
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnRedoAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedoAll.Click
        On Error Resume Next
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor

        For i = 1 To fg1.Rows.Count - 1
            fg1.Item(i, "RECUT") = True
        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub fg1_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.RowColChange
        On Error GoTo EH

        ' A negative row means no row is selected.
        If fg1.Row < 0 Then Exit Sub
        txtPartNumber.Text = fg1.Item(fg1.Row, "NAME")
        txtFinish.Text = fg1.Item(fg1.Row, "FINISH")

        ' The die picture is looked up as DIES\<NAME>.jpg under the application path. If no such
        ' file exists, the picture box is cleared.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & fg1.Item(fg1.Row, "NAME") & ".jpg") Then
            Dim imgDie As Image
            Using objImage As IO.Stream = IO.File.OpenRead(GetAppPath(True) & "\DIES\" & fg1.Item(fg1.Row, "NAME") & ".jpg")
                imgDie = ImageFromStreamCopy(objImage)
                objImage.Close()
            End Using
            picDie.Image = imgDie
        Else
            picDie.Image = Nothing
        End If

        Exit Sub
EH:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnAddOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOrder.Click


        ' The keypad is reset before it is shown, so an empty sValue afterwards means nothing was
        ' entered and no order is added.
        frmKeypad.sValue = ""
        frmKeypad.bPassCode = False
        frmKeypad.ctlKeypad21.bIsOrder = True
        frmKeypad.ShowDialog()
        If frmKeypad.sValue = "" Then
            Return
        End If
        AddOrder(frmKeypad.sValue)
        Return
    End Sub

    Private Sub btnRemoveOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveOrder.Click
        On Error GoTo EH

        Dim i As Integer
        Dim arDeleteIndexes As New ArrayList
        Dim arIndex As Integer

        ' Collects the view positions of every row sharing the current grid row's OrderLineWindow.
        For i = 0 To dvRecuts.Count - 1
            If dvRecuts(i)("OrderLineWindow") = fg1.Item(fg1.Row, "OrderLineWindow") Then
                arDeleteIndexes.Add(i)
            End If
        Next

        ' Deletes from the highest position down, because deleting a row shifts the rows after it.
        ' With positions 2 and 5, deleting 5 first leaves 2 still valid.
        Do Until arDeleteIndexes.Count <= 0
            arIndex = arDeleteIndexes.Count - 1
            dvRecuts.Delete(arDeleteIndexes(arIndex))
            arDeleteIndexes.RemoveAt(arIndex)
        Loop

        Exit Sub

EH:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Dim myDa As DataCls
        Dim myOrders As DataCls
        Dim myFab As DataCls
        Dim dOrders As DataRow
        Dim dCutlist As DataRow
        Dim dFabData As DataRow
        Dim dt As DataTable
        Dim dv As DataView
        Dim bCreate As Boolean
        Dim arNewCutListIDs As New ArrayList
        Dim gTempID As System.Guid
        Dim i As Integer
        Dim j As Integer

        If dvRecuts.Count < 1 Then
            Exit Sub
        End If

        ' The PKey = -1 filter gives empty tables that carry the table's columns, so only the new
        ' rows are added to them.
        myDa = New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, True, True, True)
        AddHandler myDa.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        myOrders = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        AddHandler myOrders.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        ' All FabData is loaded so each flagged row's children can be picked out with a RowFilter.
        myFab = New DataCls("SELECT * FROM FabData", DataDB, True, True, True)

        ' dt lines up with dvRecuts row for row, so dt.Rows(i) matches dvRecuts(i). RECUT is
        ' removed so the ItemArray fits the Cutlist columns.
        dt = dvRecuts.ToTable.Copy


        dt.Columns.Remove("RECUT")


        For i = 0 To dvRecuts.Count - 1
            If dvRecuts.Item(i)("RECUT") = True Then
                'Create a new Order
                If bCreate = False Then
                    dOrders = myOrders.DT.NewRow
                    dOrders("NAME") = "RECUT-" & Now.ToString
                    dOrders("LoadDate") = Now.ToString
                    dOrders("IsCustom") = False
                    myOrders.DT.Rows.Add(dOrders)
                    myOrders.UpdateTable()
                    bCreate = True
                End If

                'Make a copy of current row
                dCutlist = dt.Rows(i)
                dCutlist("OrderID") = NullCheckLong(myOrders.DT.Rows(0)("PKey"))
                dCutlist("IsRecut") = True
                gTempID = System.Guid.NewGuid
                arNewCutListIDs.Add(gTempID)
                dCutlist("QTY_CUT") = 0
                dCutlist("TempID") = gTempID.ToString
                dCutlist("PKEY") = -1
                myDa.DT.Rows.Add(dCutlist.ItemArray)

                'Add fabdata child
                myFab.DT.DefaultView.RowFilter = "CutlistID = " & dvRecuts(i)("PKey")
                For j = 0 To myFab.DT.DefaultView.Count - 1
                    dFabData = myFab.DT.NewRow
                    ' Every column is copied by position, then OrderID and TempCutlistID are
                    ' overwritten.
                    For c As Integer = 0 To myFab.DT.Columns.Count - 1
                        dFabData(c) = myFab.DT.DefaultView(j)(c)
                    Next
                    dFabData("OrderID") = NullCheckLong(myOrders.DT.Rows(0)("PKey"))
                    dFabData("TempCutlistID") = gTempID.ToString
                    myFab.DT.Rows.Add(dFabData)
                Next


            End If
        Next
        ' If no row was flagged, nothing is saved and the screen stays open.
        If bCreate = False Then
            Exit Sub
        End If

        myFab.DT.DefaultView.RowFilter = ""

        ' The cut list rows are saved first. The UPDATE then joins TempCutListID to TempID to give
        ' each new FabData row its real CutListID, limited to the new order.
        myDa.UpdateTable()
        myFab.UpdateTable()

        ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & NullCheckLong(myOrders.DT.Rows(0)("PKey")) & "')", DataDB)

        ' These FabRun values tell the next screen which order to open and that it is a recut.
        FabRun.OrderID = NullCheckLong(myOrders.DT.Rows(0)("PKey"))
        FabRun.OrderName = NullCheckStr(myOrders.DT.Rows(0)("NAME"))
        FabRun.IsCustom = False
        FabRun.IsRecut = True
        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)


    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The stack is reset so that it holds only MainMenu before the Fab1Job screen is shown.
        sWhere = ""
        ScreenStack.Clear()
        ScreenStack.Push(ShowScreenTypes.MainMenu)
        ShowScreen(ShowScreenTypes.Fab1Job, True, False, True)
    End Sub

    Private Sub btnShowUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowUnit.Click
        Dim s As String
        Dim i As Integer
        ' The last dotted segment is dropped, e.g. 1234.2.3 becomes 1234.2. AddOrder then matches
        ' every window of that line by prefix.
        s = fg1.Item(fg1.Row, "OrderLineWindow")

        i = s.LastIndexOf(".")
        s = s.Substring(0, i)
        AddOrder(s)
    End Sub

End Class
