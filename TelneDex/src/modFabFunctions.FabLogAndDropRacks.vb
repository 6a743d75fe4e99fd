Imports Microsoft.VisualBasic
Imports System.drawing
Imports System.Math
Imports C1.C1Excel
Imports System.Text.RegularExpressions
Imports C1.Win.C1Zip
Imports System.Object
Imports System.Windows
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports Google.Apis.Sheets.v4.Data



Partial Module modFabFunctions


#Region " Simulation Functions"
    ''' <summary>
    ''' Computes three points on a circle of radius R around (CX, CY): the start at THET1, the
    ''' midpoint at (THET1+THET3)/2, and the end at THET3. Angles are in radians.
    ''' </summary>
    Public Sub ARCTANG(ByRef x1 As Integer, ByRef X2 As Integer, ByRef X3 As Integer, ByVal R As Double, ByVal CX As Double, ByVal CY As Double, _
                            ByVal THET1 As Double, ByVal THET2 As Double, ByVal THET3 As Double, Optional ByRef Y1 As Integer = 0, Optional ByRef Y2 As Integer = 0, Optional ByRef Y3 As Integer = 0)
        ' Results are converted to Integer on assignment. For example, R=10, centre (0,0),
        ' THET1=0, THET3=PI/2 gives a mid angle of PI/4, so X2 = Y2 = 7.07, stored as 7.
        Y1 = CY + R * Sin(THET1)
        x1 = CX + R * Cos(THET1)
        Y2 = CY + R * Sin((THET1 + THET3) / 2)
        X2 = CX + R * Cos((THET1 + THET3) / 2)
        Y3 = CY + R * Sin(THET3)
        X3 = CX + R * Cos(THET3)
    End Sub
#End Region


    ' Stamps the FabJobs_Log table when a part starts or stops fabrication on a cart
    Public Sub UpdateFabLog(ByVal FabID As Integer, Optional ByVal StartTime As String = "", Optional ByVal EndTime As String = "")
        Dim vl As Integer
        Dim bFound As Boolean

        ' using this as a place saver instead of using it as a sync object.
        SyncLock modScreens.CurctlFab6FabJob.dvFabList

            'Find row in JobNames corresponding to FabID
            vl = modScreens.CurctlFab6FabJob.dvFabList.Find(FabID)


            'Check if ID was found
            If vl <> -1 Then

                ' Update Start time...
                bFound = (StartTime <> "")
                ' When both times are passed, only StartTime is written. If both are empty, the
                ' row is left unchanged.
                If bFound Then
                    modScreens.CurctlFab6FabJob.dvFabList(vl)("StartTime") = StartTime
                    modScreens.CurctlFab6FabJob.dvFabList(vl).EndEdit()
                Else
                    ' update End time
                    bFound = (EndTime <> "")
                    If bFound Then
                        ' Setting EndTime also marks the job complete in the same edit, before
                        ' EndEdit commits it.
                        modScreens.CurctlFab6FabJob.dvFabList(vl)("IsComplete") = True
                        modScreens.CurctlFab6FabJob.dvFabList(vl)("EndTime") = EndTime
                        modScreens.CurctlFab6FabJob.dvFabList(vl).EndEdit()
                    End If
                End If

            End If

        End SyncLock


    End Sub


    Public Function MarkFabTestFabComplete(ByVal drv As DataRowView)

        SyncLock drv
            drv("IsComplete") = True
        End SyncLock

    End Function


    Public Function CheckForUsableDrop(ByVal DropLength As Single, ByVal PartName As String, ByVal Finish As String) As Boolean

        ' Any runtime error goes to Err_Handler, which shows the message and returns the default
        ' False.
        On Error GoTo Err_Handler

        Dim i As Integer, j As Integer, k As Integer, m As Integer, TotalCapacity As Integer
        Dim rstItemRacks As DataView
        Dim FilteredRackList As List(Of Integer), rstDrop As DataView
        Dim RackID As Integer, DropIndex As Integer, aRackList As ArrayList
        Dim AcceptItems() As DataRowView = New DataRowView() {}, AcceptItemsAll() As DataRowView = New DataRowView() {}
        Dim AcceptFinishes() As DataRowView = New DataRowView() {}, AcceptFinishesAll() As DataRowView = New DataRowView() {}
        Dim AcceptItemsList As ArrayList, AcceptItemsAllList As ArrayList, bReturn As Boolean = False
        Dim AcceptFinishesList As ArrayList, AcceptFinishesAllList As ArrayList, bFound As Boolean
        Dim RackList As New List(Of Integer)

        ' Get accept-racks
        Dim rstAcceptRacks As DataView = modDbsUtils.GetDataView("SELECT * FROM AcceptRackItems", modDbsUtils.DataDB, "", True)
        Dim arrKey(1) As Object


        ' First, see if any racks are large enough to hold this drop
        aRackList = New ArrayList
        ' Only DROP racks whose MinSize to MaxSize range includes the drop length are candidates.
        ' Every later match must also appear in aRackList.
        rstDrop = modDbsUtils.GetDataView("SELECT * FROM RackNames WHERE RackType = 'DROP' AND MinSize <= " & DropLength.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND MaxSize >= " & DropLength.ToString(System.Globalization.CultureInfo.InvariantCulture), modDbsUtils.DataDB, "", True)
        For i = 0 To rstDrop.Count - 1
            aRackList.Add(rstDrop.Item(i)("RackID"))
            If DropLength < rstDrop.Item(i)("MINSIZE") Then
                Continue For
            End If
            bFound = True
        Next

        ' With no size-fitting DROP rack, the accept lists are never consulted.
        If Not bFound Then
            Return False
        End If


        If rstAcceptRacks.Count > 0 Then

            ' Init array to the item racks data for the specified item
            rstAcceptRacks.Sort = "ACCEPTCATEGORY, ACCEPTITEM"

            ' specific items
            arrKey(0) = "PARTS" : arrKey(1) = PartName

            AcceptItems = rstAcceptRacks.FindRows(arrKey)

            ' all items
            arrKey(1) = "ALL"

            ' arrKey(0) is still "PARTS" here; only the item value changes to "ALL".
            AcceptItemsAll = rstAcceptRacks.FindRows(arrKey)

            ' Specific finishes
            arrKey(0) = "FINISH" : arrKey(1) = Finish

            AcceptFinishes = rstAcceptRacks.FindRows(arrKey)

            ' All finishes
            arrKey(1) = "ALL"
            ' arrKey(0) is still "FINISH" here, so this finds racks that accept every finish.
            AcceptFinishesAll = rstAcceptRacks.FindRows(arrKey)

        End If

        rstAcceptRacks.Dispose()
        rstAcceptRacks = Nothing

        ' First, anything specifically accepted is a fit?!
        AcceptItemsList = New ArrayList
        For i = 0 To AcceptItems.Count - 1
            AcceptItemsList.Add(AcceptItems(i)("RackID"))
        Next


        ' Now, anything matching All parts must be a fit?!
        AcceptItemsAllList = New ArrayList
        For i = 0 To AcceptItemsAll.Count - 1
            AcceptItemsAllList.Add(AcceptItemsAll(i)("RackID"))
        Next


        ' Get finishes that work
        AcceptFinishesList = New ArrayList
        For i = 0 To AcceptFinishes.Count - 1
            AcceptFinishesList.Add(AcceptFinishes(i)("RackID"))
        Next

        ' Get racks that accept all finishes
        AcceptFinishesAllList = New ArrayList
        For i = 0 To AcceptFinishesAll.Count - 1
            AcceptFinishesAllList.Add(AcceptFinishesAll(i)("RackID"))
        Next

        ' At this point, you have:
        '       1. Racks that accept the specific part
        '       2. Racks that accept all parts
        '       3. Racks that accept the specific finish
        '       4. Racks that accept all finishes
        ' now, create a list of possible racks to use and loop the results...
        ' Need to take the intersection of lists: (racks that accept all, OR the required part) AND (racks that accept all, OR the required finish)


        ' First, intersect the specific part with the specific finish and with all finishes
        For i = 0 To AcceptItems.Count - 1
            ' The three passes below cover specific part with specific or all finishes, specific
            ' finish with all parts, and all parts with all finishes. A rack can enter RackList
            ' more than once, which does not change the result because the first rack with room
            ' returns True.
            RackID = modDbsUtils.NullCheckLong(AcceptItems(i)("RackID"))
            If aRackList.Contains(RackID) Then
                For j = 0 To AcceptFinishes.Count - 1
                    If RackID = modDbsUtils.NullCheckLong(AcceptFinishes(j)("RackID")) Then
                        RackList.Add(modDbsUtils.NullCheckLong(AcceptFinishes(j)("RackID")))
                    End If

                Next
                For k = 0 To AcceptFinishesAll.Count - 1
                    If RackID = modDbsUtils.NullCheckLong(AcceptFinishesAll(k)("RackID")) Then
                        RackList.Add(modDbsUtils.NullCheckLong(AcceptFinishesAll(k)("RackID")))
                    End If
                Next

            End If
        Next

        ' Second, intersect the specific finish with all items
        For i = 0 To AcceptFinishes.Count - 1
            RackID = modDbsUtils.NullCheckLong(AcceptFinishes(i)("RackID"))
            If aRackList.Contains(RackID) Then
                For j = 0 To AcceptItemsAll.Count - 1
                    If RackID = modDbsUtils.NullCheckLong(AcceptItemsAll(j)("RackID")) Then
                        RackList.Add(modDbsUtils.NullCheckLong(AcceptItemsAll(j)("RackID")))
                    End If
                Next

            End If
        Next

        ' Third, intersect all items with all finishes
        For i = 0 To AcceptItemsAll.Count - 1
            RackID = modDbsUtils.NullCheckLong(AcceptItemsAll(i)("RackID"))
            If aRackList.Contains(RackID) Then
                For k = 0 To AcceptFinishesAll.Count - 1
                    If RackID = modDbsUtils.NullCheckLong(AcceptFinishesAll(k)("RackID")) Then
                        RackList.Add(modDbsUtils.NullCheckLong(AcceptFinishesAll(k)("RackID")))
                    End If
                Next

            End If
        Next

        FilteredRackList = New List(Of Integer)

        ' Now, use the filter set list of ItemRack racks to check if there is enough room in any of the racks...
        rstDrop = modDbsUtils.GetDataView("SELECT * FROM RackNames WHERE (RackType = 'DROP')", modDbsUtils.DataDB, "", True)

        ' Find below searches by RackID, so the view must be sorted on that column.
        rstDrop.Sort = "RackID"

        ' Racks are tried in RackList order, and the first one with free capacity ends the search.
        For m = 0 To RackList.Count - 1

            DropIndex = rstDrop.Find(RackList(m))
            If DropIndex > -1 Then
                ' A null MinSize or MaxSize is read as 0.
                If DropLength >= modDbsUtils.NullCheckSingle(rstDrop.Item(DropIndex)("MINSIZE"), 0) And DropLength <= modDbsUtils.NullCheckSingle(rstDrop.Item(DropIndex)("MAXSIZE"), 0) Then
                    ' Capacity is bins times parts per bin. For example, 4 bins × 6 parts = 24, so
                    ' a rack already holding 23 still has room and one holding 24 does not.
                    TotalCapacity = modDbsUtils.NullCheckLong(rstDrop.Item(DropIndex)("NOBINS")) * modDbsUtils.NullCheckLong(rstDrop.Item(DropIndex)("PARTSPERBIN"))
                    rstItemRacks = modDbsUtils.GetDataView("SELECT RACKID, SUM(QTY) AS TotalQty FROM DROPS WHERE RACKID = " & RackList(m).ToString & " GROUP BY RACKID", modDbsUtils.DataDB, "", True)
                    ' A rack with no DROPS rows holds nothing yet, so it has room and is accepted
                    ' at once.
                    If rstItemRacks.Count > 0 Then
                        If modDbsUtils.NullCheckLong(rstItemRacks.Item(0)("TotalQty")) < TotalCapacity Then
                            rstItemRacks.Dispose()
                            rstItemRacks = Nothing
                            rstDrop.Dispose()
                            rstDrop = Nothing
                            Return True ' Success case
                        End If
                    Else
                        Return True
                    End If
                    rstItemRacks.Dispose()
                    rstItemRacks = Nothing
                End If
            End If
        Next

        rstDrop.Dispose()
        rstDrop = Nothing


        ' No candidate rack passed both the size and capacity checks.
        CheckForUsableDrop = False

        Exit Function

Err_Handler:

        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume

    End Function

    ''' <summary>
    ''' The racks of Racks and RackDetails. Returns the first rack of RackType ("DROP" or "STOCK")
    ''' with a RackDetails row that takes PartName, Finish and PieceLength ("ANY" takes every part,
    ''' finish or order) and, for a drop rack, still has room as CheckForUsableDrop counts it:
    ''' empty, or holding fewer DROPS pieces than its Capacity. Nothing when none does.
    ''' </summary>
    Private Function FindNewRack(ByVal RackType As String, ByVal PieceLength As Single, ByVal PartName As String, ByVal Finish As String) As DataRowView
        Dim dvRacks As DataView = modDbsUtils.GetDataView("SELECT * FROM Racks", modDbsUtils.DataDB, "", True)
        Dim dvDetails As DataView = modDbsUtils.GetDataView("SELECT * FROM RackDetails", modDbsUtils.DataDB, "", True)
        Dim dvDrops As DataView = modDbsUtils.GetDataView("SELECT * FROM DROPS", modDbsUtils.DataDB, "", True)
        Dim i As Integer, j As Integer, RackID As Integer, Held As Integer, bTakes As Boolean
        Dim sPart As String, sFinish As String, sOrder As String

        For i = 0 To dvRacks.Count - 1
            If NullCheckStr(dvRacks(i)("Type")).ToUpper <> RackType Then Continue For
            RackID = NullCheckLong(dvRacks(i)("ID"))
            bTakes = False
            For j = 0 To dvDetails.Count - 1
                If NullCheckLong(dvDetails(j)("RackID")) <> RackID Then Continue For
                sPart = NullCheckStr(dvDetails(j)("PartName"))
                sFinish = NullCheckStr(dvDetails(j)("Finish"))
                sOrder = ""
                If dvDetails.Table.Columns.Contains("OrderName") Then sOrder = NullCheckStr(dvDetails(j)("OrderName"))
                If sPart.ToUpper <> "ANY" AndAlso sPart <> PartName Then Continue For
                If sFinish.ToUpper <> "ANY" AndAlso sFinish <> Finish Then Continue For
                If sOrder <> "" AndAlso sOrder.ToUpper <> "ANY" AndAlso sOrder <> FabRun.OrderName Then Continue For
                If PieceLength < NullCheckSingle(dvDetails(j)("MinLength"), 0) OrElse PieceLength > NullCheckSingle(dvDetails(j)("MaxLength"), 0) Then Continue For
                bTakes = True
                Exit For
            Next
            If Not bTakes Then Continue For
            If RackType = "DROP" Then
                Held = 0
                For j = 0 To dvDrops.Count - 1
                    If NullCheckLong(dvDrops(j)("RACKID")) = RackID Then Held += NullCheckLong(dvDrops(j)("QTY"))
                Next
                If Held > 0 AndAlso Held >= NullCheckLong(dvRacks(i)("Capacity")) Then Continue For
            End If
            Return dvRacks(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' True when a drop rack of Racks takes a drop of this length, part and finish.
    ''' </summary>
    Public Function CheckForUsableDropNewRacks(ByVal DropLength As Single, ByVal Qty As Integer, ByVal PartName As String, ByVal Finish As String) As Boolean
        On Error GoTo Err_Handler
        Return FindNewRack("DROP", DropLength, PartName, Finish) IsNot Nothing
Err_Handler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' Puts Qty drops of DropLength into the first drop rack that takes them: adds them to the
    ''' DROPS row of that rack, part, finish and length, or adds that row. An empty PartName or
    ''' Finish means the part or finish of the current run. False when no rack takes them.
    ''' </summary>
    Public Function StoreDropNewRacks(ByVal DropLength As Single, ByVal Qty As Integer, ByVal PartName As String, ByVal Finish As String) As Boolean
        On Error GoTo Err_Handler
        Dim drvRack As DataRowView, dcDrops As DataCls, drDrop As DataRow, i As Integer

        If PartName = "" Then PartName = FabRun.PartName
        If Finish = "" Then Finish = FabRun.Finish
        drvRack = FindNewRack("DROP", DropLength, PartName, Finish)
        If drvRack Is Nothing Then Return False

        dcDrops = New DataCls("SELECT * FROM DROPS", modDbsUtils.DataDB, True, True, False)
        For i = 0 To dcDrops.DT.Rows.Count - 1
            drDrop = dcDrops.DT.Rows(i)
            If NullCheckLong(drDrop("RACKID")) = NullCheckLong(drvRack("ID")) AndAlso NullCheckStr(drDrop("PARTNAME")) = PartName AndAlso NullCheckStr(drDrop("FINISH")) = Finish AndAlso NullCheckSingle(drDrop("LENGTH"), 0).ToString("#.####") = DropLength.ToString("#.####") Then
                drDrop("QTY") = NullCheckLong(drDrop("QTY")) + Qty
                dcDrops.UpdateTable()
                dcDrops.Dispose()
                Return True
            End If
        Next
        drDrop = dcDrops.DT.NewRow
        drDrop("PARTNAME") = PartName
        drDrop("FINISH") = Finish
        drDrop("LENGTH") = CSng(DropLength.ToString("#.####"))
        drDrop("QTY") = Qty
        drDrop("RACKID") = NullCheckLong(drvRack("ID"))
        drDrop("RACKNAME") = NullCheckStr(drvRack("Name"))
        drDrop("BINNO") = 1
        drDrop("QtyReserved") = 0
        drDrop("DontUseFor") = ""
        dcDrops.AddRow(drDrop)
        dcDrops.Dispose()
        Return True
Err_Handler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' The name of the first stock rack of Racks that takes stock of this length, part and finish,
    ''' or "" when none does.
    ''' </summary>
    Public Function GetStockRack(ByVal StockLength As Single, ByVal Qty As Integer, ByVal PartName As String, ByVal Finish As String) As String
        On Error GoTo Err_Handler
        Dim drvRack As DataRowView = FindNewRack("STOCK", StockLength, PartName, Finish)
        If drvRack Is Nothing Then Return ""
        Return NullCheckStr(drvRack("Name"))
Err_Handler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        Return ""
    End Function


End Module
