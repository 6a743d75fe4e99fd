''' <summary>
''' Keeps a local database (DataDB) in step with a shared database held in RSMultiDataDB, which is
''' opened once by ConnectToPrideLix and given any missing tables by UpdateRSTables. A machine
''' identity (UMID) is read from SystemSettings or generated and stored there, and AddMachineInfo
''' registers this machine under it in RhinoMachines. CheckForCancelledOrders removes local Cutlist
''' rows whose project names start with a cancelled order name and records per-machine deletion
''' counts. SendOrderToRS packs one order, its cutlist and its fab data into a compressed XML blob
''' in RhinoOrderQueue. CheckForSentOrders imports and dequeues the blobs addressed to this
''' machine's UMID, rewiring keys as it goes. RSMultiDataDB, bRSAttemptConnect and UMID are the
''' state these routines share.
''' </summary>
Module modPrideLixFunctions
    Sub CheckForCancelledOrders()
        ' Any runtime error in this routine jumps to CheckCancelError, which shows the message and
        ' ends the sub, so the loop stops at the failing order.
        On Error GoTo CheckCancelError
        ConnectToPrideLix()
        AddMachineInfo()

        ' If the shared database could not be opened, there is no cancellation list to act on and
        ' local data is left untouched.
        If RSMultiDataDB Is Nothing Then Exit Sub

        Dim OrderExistsInRS As Boolean
        Dim RS As DataCls, NewRow As DataRow, MasterRow As DataRowView, MasterIdx As Integer
        Dim MasterDV As DataView, CutlistDV As DataView, OrdersDV As DataView, I As Integer, OrderRowsDeleted As Integer

        'check for an updated UMID
        If UMID = "" Then
            ' Rows(0) assumes a SystemSettings row exists whose MachineNumber equals RhinoVersion;
            ' a newly generated GUID is written back so the machine keeps the same UMID on later
            ' runs.
            Dim RSS As New DataCls("SELECT * FROM SystemSettings WHERE MachineNumber = " & RhinoVersion, DataDB, True, True, True)
            If NullCheckStr(RSS.DT.Rows(0)("UMID")) = "" Then
                Dim NewUMID As Guid = Guid.NewGuid
                UMID = NewUMID.ToString
                RSS.DT.Rows(0)("UMID") = NewUMID
                RSS.UpdateTable()
            Else
                UMID = NullCheckStr(RSS.DT.Rows(0)("UMID"))
            End If
        End If


        If RSMultiDataDB Is Nothing Then Exit Sub

        ' MasterDV lists every cancelled order. RS holds only this machine's detail rows, sorted
        ' by OrderName so DefaultView.Find can look them up by name.
        MasterDV = GetDataView("SELECT * FROM RhinoCancelledOrders", RSMultiDataDB, "", True)
        RS = New DataCls("SELECT * FROM RhinoCancelledOrdersDetails WHERE UMID = '" & Replace(UMID, "'", "''") & "'", RSMultiDataDB, True, True, True)
        RS.DT.DefaultView.Sort = "OrderName"

        CutlistDV = GetDataView("SELECT * FROM Cutlist", DataDB, "", True)
        MasterIdx = -1
        OrderExistsInRS = False

        For I = 0 To MasterDV.Count - 1
            ' This is a prefix match with apostrophes doubled, so the order name ABC selects
            ' project names such as ABC and ABC-2.
            CutlistDV.RowFilter = "ProjectName LIKE '" & Replace(NullCheckStr(MasterDV(I)("OrderName")), "'", "''") & "%'"
            If CutlistDV.Count > 0 Then
                ' The number of matching local rows becomes the count that is added to the detail
                ' record.
                OrderRowsDeleted = CutlistDV.Count
                OrdersDV = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & CutlistDV(0)("OrderID"), DataDB, "", True)
                If CutlistDV.Count = OrdersDV.Count Then
                    OrderExistsInRS = True
                End If
                ' If a detail row already exists for this order, it is updated and its count
                ' grows; for example, a stored 5 plus 3 newly matched rows gives 8. Otherwise a
                ' new detail row is added.
                If RS.DT.Rows.Count > 0 AndAlso RS.DT.DefaultView.Find(MasterDV(I)("OrderName")) <> -1 Then
                    If OrderRowsDeleted = 0 Then Continue For
                    MasterIdx = RS.DT.DefaultView.Find(MasterDV(I)("OrderName"))
                    MasterRow = RS.DT.DefaultView(MasterIdx)

                    MasterRow("CancelledID") = MasterDV(I)("ID")
                    MasterRow("OrderName") = MasterDV(I)("OrderName")
                    MasterRow("MachineIdentifier") = MachineIdentifier
                    MasterRow("RecordsDeleted") = MasterRow("RecordsDeleted") + OrderRowsDeleted
                    MasterRow("UMID") = UMID
                Else
                    NewRow = RS.DT.NewRow
                    NewRow("CancelledID") = MasterDV(I)("ID")
                    NewRow("OrderName") = MasterDV(I)("OrderName")
                    NewRow("MachineIdentifier") = MachineIdentifier
                    NewRow("RecordsDeleted") = OrderRowsDeleted
                    NewRow("UMID") = UMID
                    RS.DT.Rows.Add(NewRow)
                End If
                ' The detail record is saved before the local rows are deleted, so the count is
                ' written even if the delete then fails.
                RS.UpdateTable()
                If OrderExistsInRS Then
                End If
                ' This uses the same prefix pattern as the filter, so the rows just counted are
                ' the ones removed. On later checks they no longer match, and the count does not
                ' grow again.
                ExecuteSQL("DELETE FROM Cutlist WHERE ProjectName LIKE '" & Replace(NullCheckStr(MasterDV(I)("OrderName")), "'", "''") & "%'", DataDB)
            End If
        Next
        Exit Sub
CheckCancelError:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Inserts or updates the RhinoMachines row keyed by this machine's UMID and writes its current
    ''' identifier, type, feed direction and application version. Errors go to AddMachineInfoError.
    ''' </summary>
    Sub AddMachineInfo()
        On Error GoTo AddMachineInfoError
        ConnectToPrideLix()
        Dim RS As DataCls
        Dim NewRow As DataRow

        'check for an updated UMID
        If UMID = "" Then
            Dim RSS As New DataCls("SELECT * FROM SystemSettings WHERE MachineNumber = " & RhinoVersion, DataDB, True, True, True)
            If NullCheckStr(RSS.DT.Rows(0)("UMID")) = "" Then
                Dim NewUMID As Guid = Guid.NewGuid
                UMID = NewUMID.ToString
                RSS.DT.Rows(0)("UMID") = NewUMID
                RSS.UpdateTable()
            Else
                UMID = NullCheckStr(RSS.DT.Rows(0)("UMID"))
            End If
        End If

        ' The UMID is resolved from the local database even when the shared database is
        ' unavailable. Only the RhinoMachines write needs the shared connection.
        If RSMultiDataDB Is Nothing Then Exit Sub
        RS = New DataCls("SELECT * FROM RhinoMachines WHERE UMID = '" & Replace(UMID, "'", "''") & "'", RSMultiDataDB, True, True, True)
        If RS.DT.Rows.Count > 0 Then
            NewRow = RS.DT.Rows(0)

            NewRow("UMID") = UMID
            NewRow("MachineIdentifier") = MachineIdentifier
            NewRow("MachineType") = RhinoVersion.ToString
            ' The feed direction is stored as the text Left or Right, taken from
            ' FEED_LEFT_TO_RIGHT.
            If FEED_LEFT_TO_RIGHT Then NewRow("LeftRight") = "Left" Else NewRow("LeftRight") = "Right"
            ' This records the version of the running application assembly.
            NewRow("TelneDexVersion") = My.Application.Info.Version.ToString
        Else
            NewRow = RS.DT.NewRow
            NewRow("UMID") = UMID
            NewRow("MachineIdentifier") = MachineIdentifier
            NewRow("MachineType") = RhinoVersion.ToString
            If FEED_LEFT_TO_RIGHT Then NewRow("LeftRight") = "Left" Else NewRow("LeftRight") = "Right"
            NewRow("TelneDexVersion") = My.Application.Info.Version.ToString
            RS.DT.Rows.Add(NewRow)
        End If
        RS.UpdateTable()
        Exit Sub
AddMachineInfoError:
        SafelyDisplayError(Err.Description, "")
    End Sub
    ''' <summary>
    ''' Demo mode never connects. Otherwise the shared database is either a named network server
    ''' (bRSNetwork) or a database file attached to a local SQL Express user instance.
    ''' </summary>
    Sub ConnectToPrideLix()
        If Demo Then
        Else
            If bRSNetwork Then
                If sPrideLixServer = "" Then Exit Sub
                ' An open connection is reused. After a failed attempt, bRSAttemptConnect stays
                ' False, so later calls neither retry nor repeat the message.
                If RSMultiDataDB Is Nothing And bRSAttemptConnect Then
                    If Not OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=YOUR_PASSWORD_HERE;Persist Security Info=True;User ID=YOUR_USER_HERE;Initial Catalog=Multi\Multi_Data;Data Source=" & sPrideLixServer) Then
                        OPTMSG("UNABLE TO CONNECT TO PRIDELIX, ONLY LOCAL DATABASE WILL BE USED", False)
                        bRSAttemptConnect = False
                        RSMultiDataDB = Nothing
                        Exit Sub
                    Else
                        bRSAttemptConnect = True
                    End If
                End If
            Else
                If RSMultiDBLocation Is Nothing Then Exit Sub
                If RSMultiDataDB Is Nothing And bRSAttemptConnect Then
                    If Not OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True") Then
                        OPTMSG("UNABLE TO CONNECT TO PRIDELIX, ONLY LOCAL DATABASE WILL BE USED", False)
                        bRSAttemptConnect = False
                        RSMultiDataDB = Nothing
                        Exit Sub
                    Else
                        bRSAttemptConnect = True
                    End If
                End If
            End If
            ' This is reached whenever no early exit occurred, including when the connection was
            ' already open, so each call re-checks the shared tables.
            UpdateRSTables()
        End If
    End Sub
    ''' <summary>
    ''' Packs one local order for another machine identified by TargetUMID, then marks the order
    ''' finished locally.
    ''' </summary>
    Sub SendOrderToRS(ByVal OrderID As Integer, TargetUMID As String)
        If RSMultiDataDB Is Nothing Then ConnectToPrideLix()

        If RSMultiDataDB Is Nothing Then Exit Sub


        Dim BigOL As New IO.MemoryStream
        Dim ds As DataSet
        Dim OrdersRS As DataCls, CutlistRS As DataCls, FabDataRS As DataCls
        ds = New DataSet()

        ' Rows(0) below assumes the order with this PKey exists.
        OrdersRS = New DataCls("SELECT * FROM Orders WHERE PKey = " & OrderID, DataDB, False, False, False)
        CutlistRS = New DataCls("SELECT * FROM Cutlist WHERE OrderID = " & OrderID, DataDB, False, False, False)
        FabDataRS = New DataCls("SELECT * FROM FabData WHERE OrderID = " & OrderID, DataDB, False, False, False)

        ' The receiving machine re-links cutlist rows to its own order key through the GUID, so
        ' every sent order and its Cutlist rows must carry one. The two tables are reloaded
        ' because their rows are snapshots taken before the update.
        If NullCheckStr(OrdersRS.DT.Rows(0)("GUID")) = "" Then
            'create a guid and set it both in the orders and cutlist tables
            Dim NewGuid As Guid = Guid.NewGuid
            ExecuteSQL("UPDATE Orders Set GUID = '" & NewGuid.ToString & "' WHERE PKey = " & OrderID, DataDB)
            ExecuteSQL("UPDATE Cutlist Set OrderGUID = '" & NewGuid.ToString & "' WHERE OrderID = " & OrderID, DataDB)

            OrdersRS.Dispose()
            OrdersRS = Nothing
            OrdersRS = New DataCls("SELECT * FROM Orders WHERE PKey = " & OrderID, DataDB, False, False, False)

            CutlistRS.Dispose()
            CutlistRS = New DataCls("SELECT * FROM Cutlist WHERE OrderID = " & OrderID, DataDB, False, False, False)
        End If

        ' The table order is the contract with CheckForSentOrders, which reads Tables(0) as
        ' Orders, Tables(1) as Cutlist and Tables(2) as FabData.
        ds.Tables.Add(OrdersRS.DT)
        ds.Tables.Add(CutlistRS.DT)
        ds.Tables.Add(FabDataRS.DT)

        Dim FileOutput As C1.C1Zip.C1ZStreamWriter

        FileOutput = New C1.C1Zip.C1ZStreamWriter(BigOL)
        ' The schema is written with the data so ReadSchema on the receiving side rebuilds the
        ' same column types.
        ds.WriteXml(FileOutput, XmlWriteMode.WriteSchema)
        ' Closing the writer flushes the remaining compressed bytes into BigOL before ToArray
        ' copies them.
        FileOutput.Close()

        Dim data As Byte() = BigOL.ToArray '<-- this gives us our binary data.

        ' The ID = -1 query returns no rows and yields an empty table with the queue's columns,
        ' ready for an insert.
        Dim RS As New DataCls("SELECT * FROM RhinoOrderQueue WHERE ID = -1", RSMultiDataDB, True, True, True)


        Dim NewRow As DataRow = RS.DT.NewRow
        NewRow("AllOrderData") = data
        NewRow("TargetUMID") = TargetUMID
        RS.AddRow(NewRow)
        ' Once queued, the order counts as complete here and every line as fully cut.
        ExecuteSQL("UPDATE ORDERS Set IsComplete = 1 WHERE PKey = " & OrderID, DataDB)

        ExecuteSQL("UPDATE Cutlist SET QTY_CUT = QTY WHERE OrderID = " & OrderID, DataDB)

        If Not ds Is Nothing Then ds.Dispose()
        ds = Nothing
        RS.Dispose()
        RS = Nothing
        OrdersRS.Dispose()
        OrdersRS = Nothing
        CutlistRS.Dispose()
        CutlistRS = Nothing
        FabDataRS.Dispose()
        FabDataRS = Nothing
    End Sub


    ''' <summary>
    ''' Imports every queued order addressed to this machine's UMID into the local database and
    ''' removes each queue entry after processing.
    ''' </summary>
    Sub CheckForSentOrders()
        If RSMultiDataDB Is Nothing Then ConnectToPrideLix()

        If RSMultiDataDB Is Nothing Then Exit Sub

        Dim FormattedDstream As IO.MemoryStream
        Dim FileReading As C1.C1Zip.C1ZStreamReader
        Dim RS As DataCls, NewRow As Data.DataRow, DV As DataView, DS As DataSet, NewOrderID As Integer, NewCutlistID As Integer, I As Integer

        DV = GetDataView("SELECT * FROM RhinoOrderQueue WHERE TargetUMID = '" & Replace(UMID, "'", "''") & "'", RSMultiDataDB, "", True)
        ' This is an empty Orders table for inserts. The RowUpdated handler is attached so the row
        ' added later can have its new local PKey read back.
        RS = New DataCls("SELECT * FROM Orders WHERE PKey = -1", DataDB, True, True, True)
        AddHandler RS.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        For I = 0 To DV.Count - 1
            'first create a copy of the data
            Dim ByteArray As Byte() = DirectCast(DV(I)("AllOrderData"), [Byte]())
            FormattedDstream = New System.IO.MemoryStream(ByteArray)
            Using FormattedDstream
                FileReading = New C1.C1Zip.C1ZStreamReader(FormattedDstream)
                Using FileReading
                    Dim ReaderSettings As New Xml.XmlReaderSettings
                    ' DTD processing is prohibited and no resolver is set, so the XML cannot pull
                    ' in external entities.
                    ReaderSettings.DtdProcessing = Xml.DtdProcessing.Prohibit
                    ReaderSettings.XmlResolver = Nothing
                    DS = New DataSet()
                    Using OrderReader As Xml.XmlReader = Xml.XmlReader.Create(FileReading, ReaderSettings)
                        DS.ReadXml(OrderReader, XmlReadMode.ReadSchema)
                    End Using
                End Using
            End Using
            If DS.Tables(0).Rows.Count > 0 Then
                'we got data

                NewRow = RS.DT.NewRow
                ' NewOrderID is the sender's key. The bulk-copied Cutlist and FabData rows still
                ' carry it until the updates below rewrite it.
                NewOrderID = CInt(DS.Tables(0).Rows(0)("PKey"))
                NewRow("Name") = DS.Tables(0).Rows(0)("Name")
                NewRow("LoadDate") = DS.Tables(0).Rows(0)("LoadDate")
                NewRow("Machine") = NullCheckNum(DS.Tables(0).Rows(0)("Machine"), 0)
                NewRow("Remarks") = NullCheckStr(DS.Tables(0).Rows(0)("Remarks"))
                NewRow("IsCustom") = NullCheckBool(DS.Tables(0).Rows(0)("IsCustom"))
                NewRow("IsComplete") = NullCheckBool(DS.Tables(0).Rows(0)("IsComplete"))
                NewRow("EstimatedRunTime") = NullCheckStr(DS.Tables(0).Rows(0)("EstimatedRunTime"))
                NewRow("IsFrameJob") = NullCheckBool(DS.Tables(0).Rows(0)("IsFrameJob"))
                NewRow("GUID") = NullCheckStr(DS.Tables(0).Rows(0)("GUID"))
                RS.AddRow(NewRow)
                ' NewCutlistID holds the new local PKey of the inserted order, read back after
                ' AddRow.
                NewCutlistID = CInt(NewRow("PKey"))
                Dim bulkCopy As New SqlClient.SqlBulkCopy(DataDB)
                bulkCopy.DestinationTableName = "[Cutlist]"
                ' Without column mappings, SqlBulkCopy matches columns by position, so the sent
                ' Cutlist columns must line up with the local table. DataDB is used here as a
                ' SqlConnection.
                bulkCopy.WriteToServer(DS.Tables(1))
                bulkCopy.Close()
                If DS.Tables(2).Rows.Count > 0 Then
                    Dim bulkCopyFabData As New SqlClient.SqlBulkCopy(DataDB)
                    bulkCopyFabData.DestinationTableName = "[FabData]"
                    bulkCopyFabData.WriteToServer(DS.Tables(2))
                    bulkCopyFabData.Close()
                End If
                ' Rows still holding the sender's key are rekeyed by matching OrderGUID to
                ' Orders.GUID. For example, sender order 42 received as local 107 has its cutlist
                ' rows with OrderID 42 set to 107.
                ExecuteSQL("UPDATE Cutlist SET Cutlist.OrderID = Orders.PKey FROM Cutlist INNER JOIN Orders ON Cutlist.OrderGUID = Orders.GUID WHERE (Cutlist.OrderID = '" & NewOrderID.ToString & "')", DataDB)
                ' FabData rows find their new cutlist row by TempCutListID = TempID within the new
                ' order, then take its PKey and the new order key.
                ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey, FabData.OrderID = " & NewCutlistID & " FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & NewOrderID.ToString & "') AND (CutList.OrderID = " & NewCutlistID & ")", DataDB)
            End If
            ' The imported entry leaves the queue, so the next check does not import it again.
            Using DeleteCMD As New SqlClient.SqlCommand("DELETE FROM RhinoOrderQueue WHERE ID = @ID", RSMultiDataDB)
                ' The queue entry is deleted even when its first table had no rows, so empty
                ' entries are also discarded.
                DeleteCMD.Parameters.AddWithValue("@ID", DV(I)("ID"))
                DeleteCMD.ExecuteNonQuery()
            End Using

        Next
        If Not DS Is Nothing Then
            DS.Dispose()
            DS = Nothing
        End If
        ' The handler is removed before RS is disposed, so the data adapter holds no reference to
        ' this routine afterwards.
        RemoveHandler RS.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        RS.Dispose()
        RS = Nothing
        Exit Sub
    End Sub
    ''' <summary>
    ''' Creates any missing shared tables. Table names are looked up in SYS.TABLES sorted by name,
    ''' and existing tables are never altered. Errors go to UpdateRSTablesError.
    ''' </summary>
    Sub UpdateRSTables()
        On Error GoTo UpdateRSTablesError
        If RSMultiDataDB Is Nothing Then Exit Sub
        Dim SYSTABLES As DataView
        SYSTABLES = GetDataView("SELECT * FROM SYS.TABLES", RSMultiDataDB, "", True)
        SYSTABLES.Sort = "name"
        If SYSTABLES.Find("RhinoMachines") = -1 Then
            'create the table
            ExecuteSQL("CREATE TABLE RhinoMachines (ID int primary key IDENTITY(1,1),UMID nvarchar(50),MachineIdentifier nvarchar(250),MachineType nvarchar(100),LeftRight nvarchar(25),TelneDexVersion nvarchar(25))", RSMultiDataDB)
        End If
        If SYSTABLES.Find("RhinoCancelledOrders") = -1 Then
            'create the table
            ExecuteSQL("CREATE TABLE RhinoCancelledOrders (ID int primary key IDENTITY(1,1),OrderName nvarchar(100),RecordsDeleted int)", RSMultiDataDB)
        End If
        If SYSTABLES.Find("RhinoCancelledOrdersDetails") = -1 Then
            'create the table
            ExecuteSQL("CREATE TABLE RhinoCancelledOrdersDetails (ID int primary key IDENTITY(1,1),CancelledID int,OrderName nvarchar(100),MachineIdentifier nvarchar(100),RecordsDeleted int,UMID nvarchar(50))", RSMultiDataDB)
        End If
        If SYSTABLES.Find("RhinoUsers") = -1 Then
            'create the table
            ExecuteSQL("CREATE TABLE RhinoUsers (PKey int primary key IDENTITY(1,1),UserID nvarchar(25),Password nvarchar(25),ClearanceLevel nvarchar(25),FirstName nvarchar(50),LastName nvarchar(50),Email nvarchar(50),PhotoLocation nvarchar(250))", RSMultiDataDB)
        End If
        ' AllOrderData holds the compressed XML blob written by SendOrderToRS, and TargetUMID
        ' decides which machine imports it.
        If SYSTABLES.Find("RhinoOrderQueue") = -1 Then
            'create the table
            ExecuteSQL("CREATE TABLE RhinoOrderQueue (ID int primary key IDENTITY(1,1),AllOrderData image,TargetUMID nvarchar(100))", RSMultiDataDB)
        End If
        Exit Sub
UpdateRSTablesError:
        SafelyDisplayError(Err.Description, "")
    End Sub
End Module
