' Moves orders between the local database DataDB and the RhinoOrderQueue table in the remote
' database RSMultiDataDB. ConnectToPrideLix opens RSMultiDataDB when needed and then calls
' UpdateRSTables. The other two subs call it when the connection is Nothing, and return without
' doing anything if it stays Nothing. SendOrderToRS packs one order's Orders, Cutlist and FabData
' rows into a compressed XML data set, queues it for a target UMID and marks the local order done.
' CheckForSentOrders unpacks each entry addressed to this UMID, inserts the order under a new key,
' bulk-copies its lines, re-keys them through GUID and TempID joins, and then deletes the entry.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports C1.C1Zip
Partial Module modPrideLixFunctions
    Public Sub ConnectToPrideLix()

        ' bRSNetwork picks the connection: either a login to the named server, or the database
        ' file at RSMultiDBLocation attached through a user instance of the local SQL Server.
        If bRSNetwork = True Then
            If sPrideLixServer = "" Then Exit Sub
            If RSMultiDataDB Is Nothing And bRSAttemptConnect = True Then 'update RS via network connection to SQL on server
                If Not OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<password>;Persist Security Info=True;User ID=AppUser;Initial Catalog=Multi\Multi_Data;Data Source=" & sPrideLixServer) Then
                    CALTENIX.OPTMSG("UNABLE TO CONNECT TO PRIDELIX, ONLY LOCAL DATABASE WILL BE USED", False)
                    ' Once bRSAttemptConnect is False, later calls skip the open attempt. The
                    ' success assignment is only reached through an attempt, so this sub never
                    ' sets it back to True.
                    bRSAttemptConnect = False
                    RSMultiDataDB = Nothing
                    Exit Sub
                End If
                bRSAttemptConnect = True
            End If
        Else
            If RSMultiDBLocation Is Nothing Then Exit Sub
            If RSMultiDataDB Is Nothing And bRSAttemptConnect = True Then 'update RS via local .mdf database on server
                If Not OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True") Then
                    CALTENIX.OPTMSG("UNABLE TO CONNECT TO PRIDELIX, ONLY LOCAL DATABASE WILL BE USED", False)
                    bRSAttemptConnect = False
                    RSMultiDataDB = Nothing
                    Exit Sub
                End If
                bRSAttemptConnect = True
            End If
        End If

        ' Reached with the connection open, and also with RSMultiDataDB still Nothing when
        ' attempts were turned off earlier; UpdateRSTables runs in both cases.
        UpdateRSTables()
    End Sub

    Public Sub SendOrderToRS(ByVal OrderID As Integer, ByVal TargetUMID As String)
        Dim zipWriter As C1ZStreamWriter
        Dim dcCutlist, dcFabData, dcOrder, dcQueue As DataCls
        Dim newRow As DataRow
        Dim dsOrder As DataSet
        Dim ms As MemoryStream
        Dim bytes() As Byte
        Dim newGuid As Guid

        If RSMultiDataDB Is Nothing Then ConnectToPrideLix()
        If RSMultiDataDB Is Nothing Then Exit Sub

        ms = New MemoryStream
        dsOrder = New DataSet
        dcOrder = New DataCls("SELECT * FROM Orders WHERE PKey = " & OrderID, DataDB, False, False, False)
        dcCutlist = New DataCls("SELECT * FROM Cutlist WHERE OrderID = " & OrderID, DataDB, False, False, False)
        dcFabData = New DataCls("SELECT * FROM FabData WHERE OrderID = " & OrderID, DataDB, False, False, False)
        ' An order without a GUID gets one, written to the order and to the OrderGUID of all its
        ' Cutlist rows, because the receiver re-keys cutlist lines by joining on it. Both tables
        ' are read again because their DataTables were filled before the UPDATE. FabData is not
        ' changed, so it is not reread.
        If NullCheckStr(dcOrder.DT.Rows(0)("GUID")) = "" Then
            newGuid = Guid.NewGuid
            ExecuteSQL("UPDATE Orders Set GUID = '" & newGuid.ToString & "' WHERE PKey = " & OrderID, DataDB)
            ExecuteSQL("UPDATE Cutlist Set OrderGUID = '" & newGuid.ToString & "' WHERE OrderID = " & OrderID, DataDB)
            dcOrder.Dispose()
            dcOrder = Nothing
            dcOrder = New DataCls("SELECT * FROM Orders WHERE PKey = " & OrderID, DataDB, False, False, False)
            dcCutlist.Dispose()
            dcCutlist = New DataCls("SELECT * FROM Cutlist WHERE OrderID = " & OrderID, DataDB, False, False, False)
        End If
        ' The table order is what the receiver relies on: CheckForSentOrders reads Tables(0) as
        ' Orders, Tables(1) as Cutlist and Tables(2) as FabData, by index.
        dsOrder.Tables.Add(dcOrder.DT)
        dsOrder.Tables.Add(dcCutlist.DT)
        dsOrder.Tables.Add(dcFabData.DT)
        zipWriter = New C1ZStreamWriter(ms)
        ' WriteSchema lets the reader rebuild columns and types with ReadSchema. Closing the
        ' writer before ToArray makes sure all compressed output is in ms.
        dsOrder.WriteXml(zipWriter, XmlWriteMode.WriteSchema)
        zipWriter.Close()
        bytes = ms.ToArray()
        ' ID = -1 matches no row and gives an empty table with the queue's columns, to which one
        ' new row is added.
        dcQueue = New DataCls("SELECT * FROM RhinoOrderQueue WHERE ID = -1", RSMultiDataDB, True, True, True)
        newRow = dcQueue.DT.NewRow
        newRow("AllOrderData") = bytes
        newRow("TargetUMID") = TargetUMID
        dcQueue.AddRow(newRow)
        ' The local order is marked complete, and every cutlist line's QTY_CUT is set to its QTY,
        ' only after the queue row has been added.
        ExecuteSQL("UPDATE ORDERS Set IsComplete = 1 WHERE PKey = " & OrderID, DataDB)
        ExecuteSQL("UPDATE Cutlist SET QTY_CUT = QTY WHERE OrderID = " & OrderID, DataDB)
        If dsOrder IsNot Nothing Then dsOrder.Dispose()
        dsOrder = Nothing
        dcQueue.Dispose()
        dcQueue = Nothing
        dcOrder.Dispose()
        dcOrder = Nothing
        dcCutlist.Dispose()
        dcCutlist = Nothing
        dcFabData.Dispose()
        dcFabData = Nothing
    End Sub

    Public Sub CheckForSentOrders()
        Dim dsOrder As DataSet = Nothing
        Dim dcOrders As DataCls
        Dim newRow As DataRow
        Dim dvQueue As DataView
        Dim oldOrderID, newOrderID As Integer
        Dim bytes() As Byte
        Dim bulkCutlist, bulkFabData As SqlBulkCopy

        If RSMultiDataDB Is Nothing Then ConnectToPrideLix()
        If RSMultiDataDB Is Nothing Then Exit Sub

        ' Single quotes in UMID are doubled so the value stays one SQL string literal.
        dvQueue = GetDataView("SELECT * FROM RhinoOrderQueue WHERE TargetUMID = '" & Replace(UMID, "'", "''") & "'", RSMultiDataDB, "", True)
        dcOrders = New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
        ' The handler is on the adapter before any row is added, and the new order's PKey is read
        ' from the row right after AddRow.
        AddHandler dcOrders.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        For i As Integer = 0 To dvQueue.Count - 1
            bytes = CType(dvQueue(i)("AllOrderData"), Byte())
            Using ms As New MemoryStream(bytes)
                Using zipReader As New C1ZStreamReader(ms)
                    dsOrder = New DataSet
                    Using xr As XmlReader = XmlReader.Create(zipReader, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit})
                        dsOrder.ReadXml(xr, XmlReadMode.ReadSchema)
                    End Using
                End Using
            End Using
            If dsOrder.Tables(0).Rows.Count > 0 Then
                newRow = dcOrders.DT.NewRow
                ' oldOrderID is the sender's key, and the unpacked cutlist and fab rows still
                ' point at it. PKey is not copied, so the local database gives the order a new
                ' key.
                oldOrderID = CInt(dsOrder.Tables(0).Rows(0)("PKey"))
                newRow("Name") = dsOrder.Tables(0).Rows(0)("Name")
                newRow("LoadDate") = dsOrder.Tables(0).Rows(0)("LoadDate")
                newRow("Machine") = NullCheckNum(dsOrder.Tables(0).Rows(0)("Machine"), 0)
                newRow("Remarks") = NullCheckStr(dsOrder.Tables(0).Rows(0)("Remarks"))
                newRow("IsCustom") = NullCheckBool(dsOrder.Tables(0).Rows(0)("IsCustom"))
                newRow("IsComplete") = NullCheckBool(dsOrder.Tables(0).Rows(0)("IsComplete"))
                newRow("EstimatedRunTime") = NullCheckStr(dsOrder.Tables(0).Rows(0)("EstimatedRunTime"))
                newRow("IsFrameJob") = NullCheckBool(dsOrder.Tables(0).Rows(0)("IsFrameJob"))
                newRow("GUID") = NullCheckStr(dsOrder.Tables(0).Rows(0)("GUID"))
                dcOrders.AddRow(newRow)
                newOrderID = CInt(newRow("PKey"))
                ' With no column mappings, SqlBulkCopy matches columns by position, so the
                ' unpacked Cutlist columns must be in the local table's order. The rows are
                ' inserted still carrying the sender's OrderID.
                bulkCutlist = New SqlBulkCopy(DataDB)
                bulkCutlist.DestinationTableName = "[Cutlist]"
                bulkCutlist.WriteToServer(dsOrder.Tables(1))
                bulkCutlist.Close()
                If dsOrder.Tables(2).Rows.Count > 0 Then
                    bulkFabData = New SqlBulkCopy(DataDB)
                    bulkFabData.DestinationTableName = "[FabData]"
                    bulkFabData.WriteToServer(dsOrder.Tables(2))
                    bulkFabData.Close()
                End If
                ' Cutlist rows holding the old ID take the PKey of the order whose GUID equals
                ' their OrderGUID. Example: an order sent as 12 and imported as 57 moves its lines
                ' from 12 to 57. A local order 12's own lines join to order 12 and keep that ID.
                ExecuteSQL("UPDATE Cutlist SET Cutlist.OrderID = Orders.PKey FROM Cutlist INNER JOIN Orders ON Cutlist.OrderGUID = Orders.GUID WHERE (Cutlist.OrderID = '" & oldOrderID.ToString & "')", DataDB)
                ' Must run after the cutlist update. Fab rows still on the old order ID find their
                ' line through TempCutListID = TempID, among lines already moved to the new order.
                ' They then take that line's PKey and the new order ID.
                ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey, FabData.OrderID = " & newOrderID & " FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & oldOrderID.ToString & "') AND (CutList.OrderID = " & newOrderID & ")", DataDB)
            End If
            ' The imported entry leaves the queue, so the next check does not import it again.
            Using cmdDelete As New SqlCommand("DELETE FROM RhinoOrderQueue WHERE ID = @ID", RSMultiDataDB)
                ' An entry whose Orders table was empty is deleted too. An exception earlier in
                ' the pass ends the loop and leaves this entry and the later ones queued.
                cmdDelete.Parameters.AddWithValue("@ID", dvQueue(i)("ID"))
                cmdDelete.ExecuteNonQuery()
            End Using
        Next
        If dsOrder IsNot Nothing Then
            dsOrder.Dispose()
            dsOrder = Nothing
        End If
        RemoveHandler dcOrders.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        dcOrders.Dispose()
        dcOrders = Nothing
    End Sub
End Module
