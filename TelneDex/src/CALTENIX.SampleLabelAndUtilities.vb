' Module-level utilities covering several tasks: totalling a time-log view by part and finish,
' seeding a sample label with its print fields and barcode, normalizing rack acceptance rows,
' launching a batch file, converting inches to millimetres, and creating or releasing the global
' pattern views. The methods share module-level state such as DataDB, dvGlobalPatterns,
' dvGlobalPatternDetails and bDisableWindowsUpdate. InitializeGlobalPatterns has to run before the
' pattern views are used. DisposeGlobalPatterns releases those views and also resets the PLD
' progress counters and a Drops column in the database. Most methods trap errors, show the message
' through SafelyDisplayError and then leave.
Imports TelneDex.modDbsUtils
Imports TelneDex.modFenveTra
Imports System.IO
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Data
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports C1.C1Excel
Imports C1.C1Excel.sd
Partial Module CALTENIX
    ''' <summary>
    ''' Collapses time-log rows into one row for each part name and finish pair, summing Quantity
    ''' and SecondsTaken and rebuilding Time Taken from the summed seconds. For example, two rows
    ''' for part A in White, with 3 and 2 units and 60 and 90 seconds, become one row with 5 units
    ''' and 150 seconds. On error it shows the message and returns Nothing.
    ''' </summary>
    Public Function GetTimeLogTotals(dv As DataView) As DataView
        On Error GoTo ERR_TRAP
        Dim drv As DataRowView
        Dim dvRet As DataView = CreateDataView("Part Name,Finish,Quantity,Seconds Taken,Time Taken", "S,S,D,I,S")
        ' Sorting on Finish lets Find search that column; together with the part-name RowFilter, a
        ' hit means this part and finish pair already has a row.
        dvRet.Sort = "Finish"
        Dim i As Integer
        Dim rv As Integer
        For i = 0 To dv.Count - 1
            ' Single quotes are doubled so the filter expression stays valid, e.g. a part named
            ' O'Brien becomes O''Brien inside the quoted literal.
            dvRet.RowFilter = "[Part Name] = '" & Replace(dv(i)("PartName").ToString(), "'", "''") & "'"
            rv = dvRet.Find(dv(i)("Finish"))
            If rv = (-1) Then
                ' A first occurrence copies the source values unchanged, including its TimeTaken
                ' text; only merged rows get Time Taken recomputed.
                drv = dvRet.AddNew
                drv("Part Name") = dv(i)("PartName")
                drv("Finish") = dv(i)("Finish")
                drv("Quantity") = dv(i)("Quantity")
                drv("Seconds Taken") = dv(i)("SecondsTaken")
                drv("Time Taken") = dv(i)("TimeTaken")
                drv.EndEdit()
            Else
                drv = dvRet(rv)
                ' Each side passes through NullCheckNum with 0 as the fallback before being added.
                drv("Quantity") = NullCheckNum(drv("Quantity"), 0) + NullCheckNum(dv(i)("Quantity"), 0)
                drv("Seconds Taken") = NullCheckNum(drv("Seconds Taken"), 0) + NullCheckNum(dv(i)("SecondsTaken"), 0)
                ' Time Taken is derived again from the running seconds total rather than combined
                ' as text, so it always matches Seconds Taken after a merge.
                drv("Time Taken") = SecondsToString(CInt(drv("Seconds Taken")))
                drv.EndEdit()
            End If
        Next
        ' The filter is cleared so the caller sees every accumulated row, not only those for the
        ' last part processed.
        dvRet.RowFilter = ""

        Return dvRet
        Exit Function
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
        Resume Next
    End Function




    Public Sub ClampPositions()
        On Error GoTo ERR_TRAP
        Exit Sub
        SawToTensionRollerIn = 0
        SawToHFabIn = 0
        SawToVFabIn = 0
        SawToVFabOut = 0
        SawToHFabOut = 0
        SawToHSawIn = 0
        SawToVSawIn = 0
        SawToVSawOut = 0
        SawToHSawOut = 0
        SawHClampAngle = 0
        SawToTensionRollerOut = 0

        If bIs3_0 Then
            If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
                SawToTensionRollerIn = 59
                SawToHFabIn = 10
                SawToVFabIn = 8
                SawToVFabOut = -11
                SawToHFabOut = -15
                SawToTensionRollerOut = -65
            Else
                If bHasMiter Then
                    SawToHFabIn = 42.7
                    SawToHFabOut = 23.29
                    SawToVFabIn = 39
                    SawToVFabOut = 25
                    SawToHSawIn = 13.5
                    SawToBlackSawIn = 0
                    SawToBlackSawOut = 0
                    SawToVSawIn = 6
                    SawToVSawOut = -5
                    SawToHSawOut = -12.5
                Else
                    SawToHFabIn = 41.625
                    SawToHFabOut = 22.128
                    SawToVFabIn = 38
                    SawToVFabOut = 24
                    SawToHSawIn = 4.985
                    SawToBlackSawIn = 0
                    SawToBlackSawOut = 0
                    SawToVSawIn = 1
                    SawToVSawOut = -1
                    SawToHSawOut = -5.165

                End If

            End If
        Else
            Select Case RhinoVersion
                Case RV.vDoorMachine, RV.vDoorMachineFS
                    SawToTensionRollerIn = 59
                    SawToHFabIn = 10
                    SawToVFabIn = 8
                    SawToVFabOut = -11
                    SawToHFabOut = -15
                    SawToTensionRollerOut = -65
            End Select
        End If

        Exit Sub
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Adds a label row named "Sample Label", then eight LabelFields rows and one LabelBarcodes row
    ''' that all carry that label's ID.
    ''' </summary>
    Public Sub CreateSampleLabel(dcLabels As DataCls)
        On Error GoTo ERR_TRAP


        Dim dcPrint As DataCls
        Dim dcBarcodes As DataCls

        Dim dr As DataRow = dcLabels.DT.NewRow
        dr("LabelName") = "Sample Label"
        dcLabels.AddRow(dr)
        Dim nLabelID As Integer

        ' The label ID is read from the first row of the label table and stamped on every field
        ' and barcode row below.
        nLabelID = dcLabels.DT.Rows(0)("ID")


        dcPrint = New DataCls("SELECT * FROM LabelFields", DataDB, True, True, True)
        ' The handler is attached before the first AddRow, so it is in place for every field row
        ' written through dcPrint.
        AddHandler dcPrint.DA.RowUpdated, New SqlRowUpdatedEventHandler(AddressOf OnRowUpdated_ID)
        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "PART_NAME"
        dr("Horizontal") = 25
        dr("Vertical") = 55
        dr("Rotation") = 0
        dr("Font") = 2
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "163ba805-30f6-4628-8e17-c03c15e68750"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "PARTFUNCTION"
        dr("Horizontal") = 275
        dr("Vertical") = 105
        dr("Rotation") = 0
        dr("Font") = 1
        dr("HSize") = 2
        dr("VSize") = 2
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "2672a39c-9580-4c2f-94d4-bac1478d21d1"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "ORDERNAME"
        dr("Horizontal") = 25
        dr("Vertical") = 0
        dr("Rotation") = 0
        dr("Font") = 4
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "5ba2a015-6e5c-4419-86a2-ac530ab585db"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "BIN_INFO"
        dr("Horizontal") = 685
        dr("Vertical") = 78
        dr("Rotation") = 0
        dr("Font") = 2
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "88f68426-68c2-41f4-bec2-fcbe6d2fbc9a"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "CUTLENGTH"
        dr("Horizontal") = 25
        dr("Vertical") = 90
        dr("Rotation") = 0
        dr("Font") = 3
        dr("HSize") = 1
        dr("VSize") = 2
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "89c96869-ceca-4138-bf6f-f809d6a7691a"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        ' This field names two values joined by a pipe and is the only field given a Delimiter, "
        ' X ".
        dr("FieldName") = "FAMESET|FRAMENAME"
        dr("Horizontal") = 25
        dr("Vertical") = 30
        dr("Rotation") = 0
        dr("Font") = 2
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("Delimiter") = " X "
        dr("IsBarcode") = False
        dr("FieldGUID") = "f27318ee-a2cf-41aa-b0f4-48a2107a4298"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        dr("FieldName") = "FINISH"
        dr("Horizontal") = 275
        dr("Vertical") = 55
        dr("Rotation") = 0
        dr("Font") = 3
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("IsBarcode") = False
        dr("FieldGUID") = "fd95dfcf-e466-4303-a5a9-7c1863ba3791"
        dcPrint.AddRow(dr)

        dr = dcPrint.DT.NewRow
        dr("LabelID") = nLabelID
        ' The BARCODE field is the only one with IsBarcode True; it shares its position (275, 105)
        ' and its FieldGUID with the LabelBarcodes row created below.
        dr("FieldName") = "BARCODE"
        dr("Horizontal") = 275
        dr("Vertical") = 105
        dr("Rotation") = 0
        dr("Font") = 3
        dr("HSize") = 1
        dr("VSize") = 1
        dr("Image") = "N"
        dr("IsBarcode") = True
        dr("FieldGUID") = "22b6d1f8-4d35-4d2c-b037-9d1a57a0d939"
        dcPrint.AddRow(dr)

        dcBarcodes = New DataCls("SELECT * FROM LabelBarcodes", DataDB, True, True, True)
        dr = dcBarcodes.DT.NewRow
        dr("LabelID") = nLabelID
        dr("BarcodeName") = "BARCODE"
        dr("Horizontal") = 275
        dr("Vertical") = 105
        dr("Rotation") = 0
        dr("Barcode") = 3
        dr("Bar") = 2
        dr("WideBar") = 5
        dr("Height") = 48
        ' LabelFieldID is taken from the last row of dcPrint's table, which is the BARCODE field
        ' added just above. The order of AddRow calls matters: a field added after BARCODE would
        ' link the barcode to that field instead.
        dr("LabelFieldID") = dcPrint.DT.Rows(dcPrint.DT.Rows.Count - 1)("ID")
        dr("FieldGUID") = "22b6d1f8-4d35-4d2c-b037-9d1a57a0d939"
        dcBarcodes.AddRow(dr)



        Exit Sub
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' First copies each RackNames PKey into RackID, then checks the AcceptRackItems rows of each
    ''' rack. A rack with no rows gets PARTS/ALL and FINISH/ALL. When a category holds ALL plus
    ''' other entries, the ALL row is deleted so the specific entries apply alone. For example,
    ''' PARTS items ALL and Mullion leave only Mullion, while a lone ALL is kept.
    ''' </summary>
    Public Sub FixRacks()
        On Error GoTo ERR_TRAP

        Dim dvLookup As DataView
        Dim dv As DataView
        Dim al As New List(Of String)
        Dim allf As New List(Of String)
        Dim i As Integer
        Dim x As Integer
        Dim bHasAll As Integer
        Dim bHasAllF As Integer

        ExecuteSQL("UPDATE RackNames SET RackID = PKey", DataDB)
        dvLookup = GetDataView("SELECT * FROM Racknames", DataDB, "", True)
        For i = 0 To dvLookup.Count - 1
            dv = GetDataView("SELECT * FROM AcceptRackItems WHERE RackID = " & dvLookup(i)("PKey"), DataDB, "", True)
            If dv.Count = 0 Then
                ExecuteSQL("INSERT INTO AcceptRackItems (RackID, AcceptCategory, AcceptItem) VALUES (" & dvLookup(i)("PKey") & ", 'PARTS', 'ALL')", DataDB)
                ExecuteSQL("INSERT INTO AcceptRackItems (RackID, AcceptCategory, AcceptItem) VALUES (" & dvLookup(i)("PKey") & ", 'FINISH', 'ALL')", DataDB)
            Else
                For x = 0 To dv.Count - 1
                    If dv(x)("AcceptCategory") = "PARTS" Then
                        al.Add(dv(x)("AcceptItem"))
                    End If
                    If dv(x)("AcceptCategory") = "FINISH" Then
                        allf.Add(dv(x)("AcceptItem"))
                    End If
                Next
                ' Count > 1 with ALL present means the category has ALL and at least one more
                ' entry.
                bHasAll = al.Count > 1 AndAlso al.Contains("ALL")
                If bHasAll Then
                    ExecuteSQL("DELETE FROM AcceptRackItems WHERE RackID = " & dvLookup(i)("PKey") & " AND AcceptCategory = 'PARTS' AND AcceptItem = 'ALL'", DataDB)
                End If
                bHasAllF = allf.Count > 1 AndAlso allf.Contains("ALL")
                If bHasAllF Then
                    ExecuteSQL("DELETE FROM AcceptRackItems WHERE RackID = " & dvLookup(i)("PKey") & " AND AcceptCategory = 'FINISH' AND AcceptItem = 'ALL'", DataDB)
                End If
                ' The lists are cleared only in this branch; the empty-rack branch never fills
                ' them, so they start empty for each rack.
                allf.Clear()
                al.Clear()
            End If
        Next

        Exit Sub
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Runs only while bDisableWindowsUpdate is set. If DisableWindowsUpdate.bat is not found in
    ''' the application path, the flag is switched off, a message is shown and the defaults are
    ''' saved through PID_TPS. Otherwise the batch file is started in a normal window and the method
    ''' returns without waiting for it to finish.
    ''' </summary>
    Public Sub DisableWindowsUpdate()
        On Error GoTo ERR_TRAP

        If Not bDisableWindowsUpdate Then Exit Sub

        If Not My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DisableWindowsUpdate.bat") Then
            bDisableWindowsUpdate = False
            OPTMSG("COULD NOT LOCATE DISABLE WINDOWS UPDATE BATCH FILE, DISABLE WINDOWS UPDATE WILL BE DEACTIVATED", False)
            PID_TPS.Update_defaults()
            Exit Sub
        Else
            Dim startInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
            Dim proc As System.Diagnostics.Process
            startInfo.FileName = GetAppPath(True) & "\DisableWindowsUpdate.bat"
            ' Shell execution lets the .bat file be started by its file association rather than as
            ' a direct executable.
            startInfo.UseShellExecute = True
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            proc = System.Diagnostics.Process.Start(startInfo)
        End If

        Exit Sub
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Multiplies by 25.4 millimetres per inch, e.g. 2 in gives 50.8 mm.
    ''' </summary>
    Public Function ConvertInToMM(dValue As Double) As Double
        On Error GoTo ERR_TRAP
        Dim dValue2 As Double = 25.4

        ConvertInToMM = (dValue * dValue2)

        Exit Function
ERR_TRAP:
        SafelyDisplayError(Err.Description, "")
        Exit Function
        Resume
    End Function
    ''' <summary>
    ''' Filtering on Pkey = -1 loads the column layout of Patterns and PatternDetails, giving empty
    ''' views when no row has that key.
    ''' </summary>
    Public Sub InitializeGlobalPatterns()

        dvGlobalPatterns = GetDataView("SELECT * FROM Patterns WHERE Pkey = -1", DataDB, "", True)
        dvGlobalPatternDetails = GetDataView("SELECT * FROM PatternDetails WHERE Pkey = -1", DataDB, "", True)

    End Sub
    ''' <summary>
    ''' Disposes both global pattern views and sets them to Nothing, so InitializeGlobalPatterns
    ''' must run again before either is used.
    ''' </summary>
    Public Sub DisposeGlobalPatterns()

        If Not dvGlobalPatterns Is Nothing Then
            dvGlobalPatterns.Dispose()
            dvGlobalPatterns = Nothing
        End If
        If Not dvGlobalPatternDetails Is Nothing Then
            dvGlobalPatternDetails.Dispose()
            dvGlobalPatternDetails = Nothing
        End If

        ' Besides the views, the reset flags PLD for a reset, zeroes the completed-pattern count
        ' and blanks DontUseFor on every Drops row in the database.
        bResetPLD = True
        iPLDPatternsCompleted = 0

        ExecuteSQL("UPDATE Drops SET DontUseFor = ''", DataDB)
    End Sub
End Module
