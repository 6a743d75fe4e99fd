' Gathers the current part's fab operations into one view, mirrors pattern and cutlist data into
' the GasketSync table, saves and restores the E-stop resume state, and computes the manual drill
' window width from axis limits. GetUniqueFabDV makes sure each distinct operation has a
' persistent GUID, writing new ones back to FabData so later calls reuse them. SaveEstopResume and
' GetEstopResumeFromDB keep the resume state as a single database row. Their pattern and fab
' tables are stored as compressed XML blobs through the matching DataTableToSerializedDataSet and
' SerializedDataSetToDataTable pair. Every routine reports errors through SafelyDisplayError
' rather than raising them.
Imports System.IO
Imports C1.C1Zip

Partial Module modFabFunctions

    ''' <summary>
    ''' Returns the empty-schema view from the PKey = -1 query, filled first with every top/bottom
    ''' row and then with every front/back row. Only cutlist lines with quantity still left to cut
    ''' (Qty - QTY_CUT &gt; 0) contribute, and DISTINCT merges identical operations that several
    ''' cutlist rows share.
    ''' </summary>
    Function GetUniqueFabDV() As DataView

        ' The handler shows the error and resumes at the statement after the failing one, so the
        ' function can still return a partly filled view.
        On Error GoTo ErrHandler

        '**************************************************************
        '** Combines the top/bottom and front/back fab data of the
        '** current part into one view. The Z location of top and
        '** bottom drills and the X location of front and back drills
        '** go into a common SurfaceLocation column, and the collet
        '** of each tool is looked up in the drill library.
        '***************************************************************

        Dim DVDepths As DataView
        Dim dvTop As DataView
        Dim dvFront As DataView
        Dim rv As DataRowView
        Dim r As Integer
        Dim guidUniqueFabID As Guid
        Dim c As Integer
        Dim i As Integer


        ' The door and non-door queries differ only in the DoorGUID match, which limits a door
        ' part to the fab rows of that one door.
        If FabRun.IsDoorPart Then

            ' Top and bottom drills carry their surface position in ZLocation. ORDER BY
            ' FabLocation DESC puts TOP rows before BOTTOM rows, because 'TOP' sorts after
            ' 'BOTTOM'. Single quotes in text values are doubled so that they stay inside the SQL
            ' literals.
            dvTop = GetDataView("SELECT DISTINCT Depth, " &
                                "ZLocation, " &
                                "FabLocation, " &
                                "Tool, ActionDescriptor, " &
                                "Width, " &
                                "Height, " &
                                "Diameter, " &
                                "Steps, " &
                                "[2ndPass], " &
                                "Pocket, " &
                                "Tap, " &
                                "Skip, " &
                                "Clockwise, " &
                                "SRaC, " &
                                "UniqueFabID, " &
                                "Fabdata.SortOrder " &
                                "FROM FabData " &
                                "INNER JOIN CUTLIST " &
                                "ON FabData.CutListID = CUTLIST.PKey " &
                                "WHERE (FabData.FabLocation = 'TOP' OR FabData.FabLocation = 'BOTTOM') AND " &
                                "(FabData.OrderID = " & FabRun.OrderID.ToString & ") AND " &
                                "(CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND " &
                                "(CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND " &
                                "(CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND " &
                                "DoorGUID = '" & FabRun.DoorGUID.ToString & "' " &
                                "AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)

            ' Front and back drills carry their surface position in XLocation instead. Descending
            ' order puts FRONT before BACK.
            dvFront = GetDataView("SELECT DISTINCT Depth, " &
                                  "XLocation, " &
                                  "FabLocation, " &
                                  "Tool, ActionDescriptor, " &
                                  "Width, " &
                                  "Height, " &
                                  "Diameter, " &
                                  "Steps, " &
                                  "[2ndPass], " &
                                  "Pocket, " &
                                  "Tap, " &
                                  "Skip, " &
                                  "Clockwise, " &
                                  "SRaC, " &
                                  "UniqueFabID, " &
                                  "Fabdata.SortOrder " &
                                  "FROM FabData " &
                                  "INNER JOIN CUTLIST " &
                                  "ON FabData.CutListID = CUTLIST.PKey " &
                                  "WHERE (FabData.FabLocation = 'FRONT' OR FabData.FabLocation = 'BACK') AND " &
                                  "(FabData.OrderID = " & FabRun.OrderID.ToString & ") AND " &
                                  "(CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND " &
                                  "(CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND " &
                                  "(CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') AND " &
                                  "DoorGUID = '" & FabRun.DoorGUID.ToString & "' " &
                                  "AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)
        Else
            dvTop = GetDataView("SELECT DISTINCT Depth, " &
                                "ZLocation, " &
                                "FabLocation, " &
                                "Tool, ActionDescriptor, " &
                                "Width, " &
                                "Height, " &
                                "Diameter, " &
                                "Steps, " &
                                "[2ndPass], " &
                                "Pocket, " &
                                "Tap, " &
                                "Skip, " &
                                "Clockwise, " &
                                "SRaC, " &
                                "UniqueFabID, " &
                                "Fabdata.SortOrder " &
                                "FROM FabData " &
                                "INNER JOIN CUTLIST " &
                                "ON FabData.CutListID = CUTLIST.PKey " &
                                "WHERE (FabData.FabLocation = 'TOP' OR FabData.FabLocation = 'BOTTOM') AND " &
                                "(FabData.OrderID = " & FabRun.OrderID.ToString & ") AND " &
                                "(CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND " &
                                "(CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND " &
                                "(CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') " &
                                "AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)

            dvFront = GetDataView("SELECT DISTINCT Depth, " &
                                  "XLocation, " &
                                  "FabLocation, " &
                                  "Tool, ActionDescriptor, " &
                                  "Width, " &
                                  "Height, " &
                                  "Diameter, " &
                                  "Steps, " &
                                  "[2ndPass], " &
                                  "Pocket, " &
                                  "Tap, " &
                                  "Skip, " &
                                  "Clockwise, " &
                                  "SRaC, " &
                                  "UniqueFabID, " &
                                  "Fabdata.SortOrder " &
                                  "FROM FabData " &
                                  "INNER JOIN CUTLIST " &
                                  "ON FabData.CutListID = CUTLIST.PKey " &
                                  "WHERE (FabData.FabLocation = 'FRONT' OR FabData.FabLocation = 'BACK') AND " &
                                  "(FabData.OrderID = " & FabRun.OrderID.ToString & ") AND " &
                                  "(CUTLIST.FINISH = '" & FabRun.Finish.Replace("'", "''") & "') AND " &
                                  "(CUTLIST.NAME = '" & FabRun.PartName.Replace("'", "''") & "') AND " &
                                  "(CUTLIST.BATCH = '" & FabRun.Batch.Replace("'", "''") & "') " &
                                  "AND CUTLIST.Qty - CUTLIST.QTY_CUT > 0 ORDER BY FabLocation DESC", DataDB)

        End If


        ' Uses the same column list minus the location columns, so every other column of dvTop and
        ' dvFront has a same-named target here. The PKey = -1 filter gives a view that starts with
        ' this layout and, unless a cutlist row has that key, no rows.
        DVDepths = GetDataView("SELECT DISTINCT Depth, " &
                               "FabLocation, " &
                               "Tool, ActionDescriptor, " &
                               "Width, " &
                               "Height, " &
                               "Diameter, " &
                               "Steps, " &
                               "[2ndPass], " &
                               "Pocket, " &
                               "Tap, " &
                               "Skip, " &
                               "Clockwise, " &
                               "SRaC, " &
                               "UniqueFabID, " &
                               "Fabdata.SortOrder " &
                               "FROM FabData " &
                               "INNER JOIN CUTLIST " &
                               "ON FabData.CutListID = CUTLIST.PKey " &
                               "WHERE (Cutlist.PKey = -1) " &
                               "ORDER BY FabLocation DESC", DataDB)

        ' Adds the SurfaceLocation and Collet columns, which the two loops below fill.
        AddDataViewColumns(DVDepths, "SurfaceLocation", "D")
        AddDataViewColumns(DVDepths, "Collet", "S", "3")

        ' The Collet for each operation comes from the drill library entry whose DrillName equals
        ' the operation's Tool.
        Dim dvDrillLib As DataView = GetDataView("SELECT DrillName, Collet FROM DrillLib", DataDB)
        ' DataView.Find searches only the sort key, so this sort must be set before the Find calls
        ' in the loops.
        dvDrillLib.Sort = "DrillName"

        For r = 0 To dvTop.Count - 1

            ' A blank UniqueFabID means this operation has never been numbered. A new GUID is
            ' written to every FabData row of this order, part and batch that has the same
            ' location, depth, descriptor, size and Z position. ISNULL makes a null stored Height
            ' or Width compare as 0.
            If NullCheckStr(dvTop(r)("UniqueFabID")) = "" Then

                guidUniqueFabID = Guid.NewGuid
                ExecuteSQL("UPDATE FabData SET " &
                            "UniqueFabID = '" & guidUniqueFabID.ToString & "' " &
                            "WHERE OrderID = " & FabRun.OrderID & " AND " &
                            "PartName = '" & FabRun.PartName.Replace("'", "''") & "' AND " &
                            "Batch = '" & FabRun.Batch.Replace("'", "''") & "' AND " &
                            "FabLocation = '" & dvTop(r)("FabLocation") & "' AND " &
                            "Depth = " & dvTop(r)("Depth") & " AND " &
                            "ActionDescriptor = '" & dvTop(r)("ActionDescriptor") & "' AND " &
                            "ISNULL(Height, 0) = " & NullCheckNum(dvTop(r)("Height")) & " AND " &
                            "ISNULL(Width, 0) = " & NullCheckNum(dvTop(r)("Width")) & " AND " &
                            "Diameter = " & NullCheckNum(dvTop(r)("Diameter")) & " AND " &
                            "ZLocation = " & NullCheckNum(dvTop(r)("ZLocation")), DataDB)

            Else
                ' An existing ID is kept, so the ID stays stable across runs.
                guidUniqueFabID = dvTop(r)("UniqueFabID")
            End If

            ' AddNew opens a pending row. The EndEdit call further down commits it to DVDepths.
            rv = DVDepths.AddNew

            ' Copies each column by name, except ZLocation, whose value goes through NullCheckNum
            ' into the shared SurfaceLocation column.
            For c = 0 To dvTop.Table.Columns.Count - 1
                If dvTop.Table.Columns(c).ColumnName = "ZLocation" Then
                    rv("SurfaceLocation") = NullCheckNum(dvTop(r)(c), 4)
                Else
                    rv(dvTop.Table.Columns(c).ColumnName) = dvTop(r)(c)
                End If
            Next
            ' Overwrites the copied UniqueFabID, which is still blank for a row that has just been
            ' assigned a GUID.
            rv("UniqueFabID") = guidUniqueFabID

            ' Find returns -1 when no DrillName matches the tool. In that case Collet is left as
            ' AddDataViewColumns created it.
            i = dvDrillLib.Find(NullCheckStr(rv("Tool")))

            If i > -1 Then
                rv("Collet") = NullCheckStr(dvDrillLib(i)("Collet"))
            End If

            rv.EndEdit()

        Next

        ' Mirrors the top/bottom loop for front/back rows. These rows are appended after all
        ' top/bottom rows.
        For r = 0 To dvFront.Count - 1

            If NullCheckStr(dvFront(r)("UniqueFabID")) = "" Then

                guidUniqueFabID = Guid.NewGuid
                ' Matches on XLocation instead of ZLocation, because that is the position column
                ' these rows carry.
                ExecuteSQL("UPDATE FabData SET " &
                            "UniqueFabID = '" & guidUniqueFabID.ToString & "' " &
                            "WHERE OrderID = " & FabRun.OrderID & " AND " &
                            "PartName = '" & FabRun.PartName.Replace("'", "''") & "' AND " &
                            "Batch = '" & FabRun.Batch.Replace("'", "''") & "' AND " &
                            "FabLocation = '" & dvFront(r)("FabLocation") & "' AND " &
                            "Depth = " & dvFront(r)("Depth") & " AND " &
                            "ActionDescriptor = '" & dvFront(r)("ActionDescriptor") & "' AND " &
                            "ISNULL(Height, 0) = " & NullCheckNum(dvFront(r)("Height")) & " AND " &
                            "ISNULL(Width, 0) = " & NullCheckNum(dvFront(r)("Width")) & " AND " &
                            "Diameter = " & NullCheckNum(dvFront(r)("Diameter")) & " AND " &
                            "XLocation = " & NullCheckNum(dvFront(r)("XLocation")), DataDB)

            Else
                guidUniqueFabID = dvFront(r)("UniqueFabID")
            End If

            rv = DVDepths.AddNew

            For c = 0 To dvFront.Table.Columns.Count - 1
                If dvFront.Table.Columns(c).ColumnName = "XLocation" Then
                    ' XLocation feeds the same SurfaceLocation column, so callers can read one
                    ' position column whatever the face.
                    rv("SurfaceLocation") = NullCheckNum(dvFront(r)(c), 4)
                Else
                    rv(dvFront.Table.Columns(c).ColumnName) = dvFront(r)(c)
                End If
            Next
            rv("UniqueFabID") = guidUniqueFabID

            i = dvDrillLib.Find(NullCheckStr(rv("Tool")))

            If i > -1 Then
                rv("Collet") = NullCheckStr(dvDrillLib(i)("Collet"))
            End If

            rv.EndEdit()

        Next

        dvDrillLib.Dispose()
        dvDrillLib = Nothing

        Return DVDepths

' Because of Resume Next, a failure on one row is reported and the loops carry on with the
' remaining rows.
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
        Resume


    End Function

    ''' <summary>
    ''' Does nothing unless bGasketSync is set. For each PatternDetails entry, it writes one
    ''' GasketSync row built from that entry's cutlist row and pattern GUID.
    ''' </summary>
    Sub AddToGasketSync()

        On Error GoTo ErrHandler

        Dim ds As DataCls
        Dim dR As DataRow
        Dim dvCutlist As DataView
        Dim dvPattern As DataView
        Dim i As Integer

        ' Exit Sub at this point leaves GasketSync untouched.
        If bGasketSync = False Then Exit Sub

        Dim dvPatternDetails As DataView = GetDataView("SELECT * FROM PatternDetails", DataDB)

        ' Deletes the earlier rows for every listed cutlist before inserting, so running again
        ' replaces entries instead of duplicating them.
        For i = 0 To dvPatternDetails.Count - 1
            ExecuteSQL("DELETE FROM GasketSync WHERE CutlistID = " & dvPatternDetails(i)("CutlistID"), DataDB)
        Next

        ' The ID = -1 query supplies the table's columns for NewRow. New rows are collected here
        ' and saved together later.
        ds = New DataCls("SELECT * FROM GasketSync WHERE ID = -1", DataDB, True, True, True)

        For i = 0 To dvPatternDetails.Count - 1

            ' Indexes (0) on both lookups, so a missing cutlist or pattern raises an error. The
            ' handler then exits before UpdateTable, so none of the collected rows are saved.
            dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & dvPatternDetails(i)("CutlistID"), DataDB)
            dvPattern = GetDataView("SELECT * FROM Patterns WHERE PKey = " & dvPatternDetails(i)("PatternID"), DataDB)

            dR = ds.DT.NewRow
            dR("OrderName") = NullCheckStr(dvCutlist(0)("OrderName"))
            dR("Barcode") = NullCheckStr(dvCutlist(0)("Barcode"))
            dR("PartName") = NullCheckStr(dvCutlist(0)("Name"))
            dR("FrameName") = NullCheckStr(dvCutlist(0)("FrameName"))
            dR("FrameSet") = NullCheckStr(dvCutlist(0)("FrameSet"))
            dR("PartFunction") = NullCheckStr(dvCutlist(0)("PartFunction"))
            dR("MaterialFlow") = NullCheckStr(dvCutlist(0)("MaterialFlow"))
            dR("Gasket1") = NullCheckStr(dvCutlist(0)("Gasket1"))
            dR("Gasket2") = NullCheckStr(dvCutlist(0)("Gasket2"))
            dR("Gasket3") = NullCheckStr(dvCutlist(0)("Gasket3"))
            ' NullCheckNum converts Length from the cutlist row before it is stored.
            dR("Length") = NullCheckNum(dvCutlist(0)("Length"), 0)
            dR("CutlistID") = dvCutlist(0)("PKey")
            dR("PatternGUID") = dvPattern(0)("GUID")
            ds.DT.Rows.Add(dR)

        Next

        ' Writes all the rows collected in the loop in one update.
        ds.UpdateTable()
        ds.Dispose()
        ds = Nothing

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Stores the current EStopResume state so that a run interrupted by an emergency stop can pick
    ''' up where it left off.
    ''' </summary>
    Sub SaveEstopResume()

        On Error GoTo ErrHandler

        'Save estop resume data

        ExecuteSQL("TRUNCATE TABLE EstopResume", DataDB)
        ' The ID = -1 query supplies the table's columns for NewRow.
        Dim ds As New DataCls("SELECT * FROM EStopResume WHERE ID = -1", DataDB, True, True, True)

        Dim dr As DataRow
        dr = ds.DT.NewRow
        dr("PatternNumber") = EStopResume.iPatternNumber
        dr("PatternDetailsID") = EStopResume.iPatternDetailsID
        dr("PatternRow") = EStopResume.iPatternRow
        dr("OrderID") = EStopResume.OrderID
        dr("PartName") = EStopResume.PartName
        dr("Finish") = EStopResume.Finish
        dr("CurrentPartLength") = EStopResume.CurrentPartLength
        dr("SquareFeed") = EStopResume.SquareFeed
        dr("MiterFeed") = EStopResume.MiterFeed
        dr("BevelFeed") = EStopResume.BevelFeed
        ' Each table is copied before it is serialized. DataTableToSerializedDataSet adds its
        ' argument to a new DataSet, and a DataTable that already belongs to another DataSet
        ' cannot be added.
        dr("Patterns") = DataTableToSerializedDataSet(EStopResume.dvPatterns.Table.Copy)
        dr("PatternDetails") = DataTableToSerializedDataSet(EStopResume.dvPatternDetails.Table.Copy)
        dr("FabList") = DataTableToSerializedDataSet(EStopResume.dvFabList.Table.Copy.Copy)
        ds.AddRow(dr)

        ds.Dispose()
        ds = Nothing

        Exit Sub
' On error the message is shown and the remaining assignments still run.
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Restores EStopResume from the row that SaveEstopResume wrote. An empty table leaves
    ''' EStopResume unchanged.
    ''' </summary>
    Sub GetEstopResumeFromDB()

        On Error GoTo ErrHandler

        'Get estop resume data from the database

        Dim dv As DataView
        dv = GetDataView("SELECT * FROM EstopResume", DataDB)
        If dv.Count > 0 Then

            ' Each value is assigned straight from the column, so a null in any field raises an
            ' error. Resume Next then skips only that assignment.
            EStopResume.iPatternNumber = dv(0)("PatternNumber")
            EStopResume.iPatternDetailsID = dv(0)("PatternDetailsID")
            EStopResume.iPatternRow = dv(0)("PatternRow")
            EStopResume.OrderID = dv(0)("OrderID")
            EStopResume.PartName = dv(0)("PartName")

            EStopResume.Finish = dv(0)("Finish")
            EStopResume.CurrentPartLength = dv(0)("CurrentPartLength")
            ' The blob columns are cast to byte arrays, expanded back into tables, and exposed
            ' through each table's DefaultView.
            EStopResume.dvPatterns = SerializedDataSetToDataTable(CType(dv(0)("Patterns"), Byte())).DefaultView()
            EStopResume.dvPatternDetails = SerializedDataSetToDataTable(CType(dv(0)("PatternDetails"), Byte())).DefaultView()
            EStopResume.SquareFeed = dv(0)("SquareFeed")
            EStopResume.MiterFeed = dv(0)("MiterFeed")
            EStopResume.BevelFeed = dv(0)("BevelFeed")
            EStopResume.dvFabList = SerializedDataSetToDataTable(CType(dv(0)("FabList"), Byte())).DefaultView

        End If

        dv.Dispose()
        dv = Nothing

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description)
        Resume Next
        Resume
    End Sub

    ''' <summary>
    ''' Wraps the table in a new DataSet and writes it as XML through a C1Zip compressing stream
    ''' into memory. WriteSchema embeds column names and types, so SerializedDataSetToDataTable can
    ''' rebuild the table with the same types.
    ''' </summary>
    Function DataTableToSerializedDataSet(dt As DataTable) As Byte()

        On Error GoTo ErrHandler

        Dim data As Byte()
        Dim memoryStrm As New MemoryStream
        Dim ds As New DataSet
        ' The table must not already belong to another DataSet, which is why SaveEstopResume
        ' passes copies.
        ds.Tables.Add(dt)
        Dim zipWriter As New C1ZStreamWriter(memoryStrm)
        ds.WriteXml(zipWriter, XmlWriteMode.WriteSchema)
        ' Closing the writer flushes the last compressed bytes into memoryStrm, so this must
        ' happen before ToArray.
        zipWriter.Close()
        data = memoryStrm.ToArray()
        Return data
' The function returns Nothing when any step fails.
ErrHandler:
        SafelyDisplayError(Err.Description)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Inverse of DataTableToSerializedDataSet. Decompresses the bytes, reads the XML with its
    ''' embedded schema, and returns the first table.
    ''' </summary>
    Function SerializedDataSetToDataTable(SerializedData As Byte()) As DataTable

        On Error GoTo ErrHandler

        Dim ds As New DataSet
        Dim dt As DataTable
        ' The Using blocks dispose both streams even when ReadXml throws.
        Using memoryStrm As New MemoryStream(SerializedData)
            Using zipReader As New C1ZStreamReader(memoryStrm)
                ds.ReadXml(zipReader, XmlReadMode.ReadSchema)
            End Using
        End Using
        dt = ds.Tables(0)
        Return dt
' The function returns Nothing on error, including when the data holds no table.
ErrHandler:
        SafelyDisplayError(Err.Description)
        Exit Function
        Resume
    End Function

    ''' <summary>
    ''' Returns 0 when there are no drills or no axis is configured, or when an error occurs.
    ''' Returns a fixed 5.25 when there is no door machine cabinet. Otherwise returns the span that
    ''' every configured axis can reach.
    ''' </summary>
    Function GetFabWindowWidth() As Single

        On Error GoTo ErrHandler

        'Returns the window width between the left and right manual drill doors in inches

        If bHasDrills = False Then Exit Function

        If bHasDoorMachineCabinet = False Then Return 5.25

        'Get machine configuration
        Dim i As Integer
        Dim ii As Integer
        ' An axis index of -1 means the axis is absent. The count sizes the arrays so that Min and
        ' Max only see configured axes.
        If mTY <> -1 Then i += 1
        If mFY <> -1 Then i += 1
        If mBY <> -1 Then i += 1
        If mBackY <> -1 Then i += 1

        If i = 0 Then Exit Function

        Dim dMins(i - 1) As Single
        Dim dMaxs(i - 1) As Single

        If mTY <> -1 Then
            ' ii fills the arrays in the same order the count was taken, so every slot is written.
            ii += 1
            dMins(ii - 1) = MinDim(mTY)
            dMaxs(ii - 1) = MaxDim(mTY) - ToolIndex(mTY)
        End If

        If mFY <> -1 Then
            ii += 1
            dMins(ii - 1) = MinDim(mFY)
            dMaxs(ii - 1) = MaxDim(mFY) - ToolIndex(mFY)
        End If

        If mBY <> -1 Then
            ii += 1
            dMins(ii - 1) = MinDim(mBY)
            dMaxs(ii - 1) = MaxDim(mBY) - ToolIndex(mBY)
        End If

        If mBackY <> -1 Then
            ii += 1
            dMins(ii - 1) = MinDim(mBackY)
            dMaxs(ii - 1) = MaxDim(mBackY) - ToolIndex(mBackY)
        End If

        ' Takes the smallest usable maximum, minus the largest minimum, minus 0.25. For example,
        ' with mins 1.0 and 1.5 and maxes (after ToolIndex) 8.0 and 7.5, the result is 7.5 - 1.5 -
        ' 0.25 = 5.75.
        Return dMaxs.Min() - dMins.Max() - 0.25

ErrHandler:
        SafelyDisplayError(Err.Description)
        Exit Function
        Resume
    End Function

End Module
