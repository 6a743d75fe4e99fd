''' <summary>
''' Lets an operator gather order lines for recutting and then turns the rows flagged RECUT in
''' dvRecuts into a new recut order. On Done, one ORDERS row is saved first. Each flagged cutlist
''' row and its FabData rows are then copied under that order and linked by a temporary GUID. Both
''' tables are saved, the UPDATE rewrites FabData.CutListID to the real cutlist keys, and FabRun is
''' primed before the load screen is shown. sWhere and the shared OrderLineWindow carry state in
''' from other screens.
''' </summary>
Public Class ctlRecut
    Public Shared OrderLineWindow As String
    Private dvRecuts As DataView
    Public sWhere As String = ""

    Public Sub New()
        InitializeComponent()
        AddHandler btnRedoAll.Click, AddressOf btnRedoAll_Click
        AddHandler btnRedoSame.Click, AddressOf btnRedoSame_Click
        AddHandler btnRedoOne.Click, AddressOf btnRedoOne_Click
        AddHandler btnRemoveOrder.Click, AddressOf btnRemoveOrder_Click
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
    End Sub

    Private Sub ctlRecut_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Publishes this instance through the shared CurctlRecut variable so other code can reach
        ' the active recut screen.
        CurctlRecut = Me
        ' With the fence on the left, the label takes picDie's old Left and picDie moves to sit
        ' just right of the label.
        If bPlaceFenceOnLeft = True Then
            panFenceSideLabel.Left = picDie.Left
            picDie.Left = panFenceSideLabel.Left + panFenceSideLabel.Width
        End If
        LoadScreen()
    End Sub
    Public Sub LoadScreen()
        AddOrder(OrderLineWindow)
    End Sub
    Private Sub btnAddOrder_Click(sender As Object, e As EventArgs) Handles btnAddOrder.Click
        frmKeypad.sValue = ""
        frmKeypad.bPassCode = False
        frmKeypad.ctlKeypad21.bIsOrder = True
        frmKeypad.ShowDialog()
        If frmKeypad.sValue = "" Then Exit Sub
        AddOrder(frmKeypad.sValue)
    End Sub


    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Dim Cutlist As DataCls
        Dim FabData As DataCls
        Dim Orders As DataCls
        Dim OrderRow As DataRow
        Dim CutListRow As DataRow
        Dim FabDataRow As DataRow
        Dim dtNewCutLists As DataTable
        Dim dvNewCutList As DataView
        Dim CutlistTempID As Guid
        Dim DataIDList As New ArrayList
        Dim iCutList As Integer
        Dim iFabData As Integer
        Dim OrderNeedsCreated As Boolean

        OrderNeedsCreated = True
        If dvRecuts.Count < 1 Then Exit Sub

        ' The PKey = -1 filters load empty tables that only supply the schema for new rows.
        ' OnRowUpdated_PKey is attached so that saving these inserts runs that handler.
        Cutlist = New DataCls("SELECT * FROM Cutlist WHERE PKey = -1", modDbsUtils.DataDB, True, True, True)
        AddHandler Cutlist.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_PKey
        Orders = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", modDbsUtils.DataDB, True, True, False)
        AddHandler Orders.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_PKey
        ' The whole FabData table is loaded once and narrowed per cutlist row below through its
        ' DefaultView filter.
        FabData = New DataCls("SELECT * FROM FabData", modDbsUtils.DataDB, True, True, True)

        'Need to copy the DataView since modifiying RecutFilter modifies source
        dtNewCutLists = dvRecuts.ToTable.Copy
        'Get rid of RECUT field so DT structure matches cutlist
        dtNewCutLists.Columns.Remove("RECUT")

        ' The same index reads dvRecuts and dtNewCutLists. ToTable keeps the view's row order, so
        ' both refer to the same line.
        For iCutList = 0 To dvRecuts.Count - 1
            If dvRecuts(iCutList).Item("RECUT") = True Then
                ' The order is created lazily and only once, at the first flagged row, then saved
                ' at once so its PKey can be read for the child rows. Later code relies on it
                ' being Rows(0).
                If OrderNeedsCreated = True Then
                    'Create RECUT order
                    OrderRow = Orders.DT.NewRow
                    OrderRow("NAME") = "RECUT-" & Now().ToString
                    OrderRow("LoadDate") = Now().ToString
                    OrderRow.Item("IsCustom") = False
                    Orders.DT.Rows.Add(OrderRow)
                    Orders.UpdateTable()
                    OrderNeedsCreated = False
                End If

                CutListRow = dtNewCutLists.Rows(iCutList)
                CutListRow("OrderID") = NullCheckLong(Orders.DT.Rows(0).Item("PKey"))
                CutListRow("IsRecut") = True
                ' The GUID ties the new cutlist row to its copied FabData rows until real keys
                ' exist. The UPDATE after saving uses it to relink them.
                CutlistTempID = System.Guid.NewGuid
                DataIDList.Add(CutlistTempID)
                CutListRow("QTY_CUT") = 0 'zero this out for recuts
                CutListRow("TempID") = CutlistTempID.ToString
                CutListRow("PKEY") = -1
                'Because Pkey<0, Pkey "unchecked" column references, probably a problem, will be autofixed when updating DT
                Cutlist.DT.Rows.Add(CutListRow.ItemArray)

                'Use fabdata to find parts
                FabData.DT.DefaultView.RowFilter = "CutlistID = " & dvRecuts(iCutList).Item("PKey")

                ' Each FabData row of the original cutlist line is copied column by column, then
                ' pointed at the new order and the temporary cutlist GUID.
                For iFabData = 0 To FabData.DT.DefaultView.Count - 1
                    FabDataRow = FabData.DT.NewRow
                    For iCol As Integer = 0 To FabData.DT.Columns.Count - 1
                        FabDataRow.Item(iCol) = FabData.DT.DefaultView.Item(iFabData).Item(iCol)

                    Next
                    FabDataRow.Item("OrderID") = NullCheckLong(Orders.DT.Rows(0).Item("PKey"))
                    FabDataRow.Item("TempCutlistID") = CutlistTempID.ToString
                    FabData.DT.Rows.Add(FabDataRow)
                Next
            End If
        Next

        ' If no row was flagged, no order exists and nothing is saved.
        If OrderNeedsCreated = True Then Exit Sub
        ' Clears the filter left from the last cutlist row.
        FabData.DT.DefaultView.RowFilter = ""
        ' Cutlist is saved before FabData so the TempID join in the following UPDATE can find the
        ' new cutlist keys.
        Cutlist.UpdateTable()
        FabData.UpdateTable()

        'Fix relations
        ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & NullCheckLong(Orders.DT.Rows(0).Item("PKey")) & "')", DataDB)

        'Setup fabrun now so order name shows up in fablog
        FabRun.OrderID = NullCheckLong(Orders.DT.Rows(0).Item("PKey"))
        ' FabRun is marked as a non-custom recut of the new order before switching screens.
        FabRun.OrderName = NullCheckStr(Orders.DT.Rows(0).Item("NAME"))
        FabRun.IsCustom = False
        FabRun.IsRecut = True
        ShowScreen(ShowScreenTypes.LoadScreen, True)

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Leaving clears the filter and resets navigation so the screen stack holds only the main
        ' menu.
        sWhere = ""
        ScreenStack.Clear()
        ScreenStack.Push(ShowScreenTypes.MainMenu)
        ShowScreen(ShowScreenTypes.RecutScreen, True)
    End Sub

    Private Sub btnShowUnit_Click(sender As Object, e As EventArgs) Handles btnShowUnit.Click
        Dim rp As String
        Dim pos As Integer
        ' The OrderLineWindow cell ends in a dot-suffix, which is cut at the last dot, e.g.
        ' "A12.7.x" becomes "A12.7". A value without any dot gives pos = -1, and Substring then
        ' throws.
        rp = CStr(fg1(fg1.Row, "OrderLineWindow"))
        pos = rp.LastIndexOf(".")
        rp = rp.Substring(0, pos) 'this drops the .TempID

        AddOrder(rp)

    End Sub


End Class
