' Builds and maintains configuration tables held in DataDB. CreateNewMergeProfiles turns each
' usable MergeInfo row into one MergeProfiles row, plus one MergeProfileDetails row for each
' positive field column number. SetInputTypes and SetOutputTypes give every I/O row that has no
' type a default type, then renumber Rev3Number per machine and type. They load, edit and then
' call UpdateTable on their own DataCls. AddNewParts stages Extrusion and Stock records for
' incoming parts that are not yet known, and hands copies of them to the modal frmNewParts dialog.
Partial Module CALTENIX

    Private Sub CreateNewMergeProfiles()
        On Error GoTo ErrorHandler

        Dim dvTemp As DataView
        Dim dcProfile As DataCls
        Dim drNewRow As DataRow

        Dim dcPrlProfDetails As DataCls
        Dim drPrlProfNewRow As DataRow

        ' Source rows; each one that has a delimiter and an extension becomes one merge profile.
        dvTemp = GetDataView("SELECT * FROM MergeInfo", DataDB, "", True)

        dcProfile = New DataCls("SELECT * FROM MergeProfiles", DataDB, True, True, True)
        ' The detail rows below take MergeProfileID from drNewRow.Item("ID") right after AddRow.
        ' They therefore rely on AddRow and this RowUpdated handler having filled in ID by then.
        AddHandler dcProfile.DA.RowUpdated, AddressOf OnRowUpdated_ID

        dcPrlProfDetails = New DataCls("SELECT * FROM MergeProfileDetails", DataDB, True, True, True)

        For iCount As Integer = 0 To dvTemp.Count - 1
            ' Unlike the extension check below, the delimiter is not trimmed, so a delimiter made
            ' only of spaces still produces a profile.
            If NullCheckStr(dvTemp.Item(iCount).Item("F_Delimiter")).ToString = "" Then Continue For
            If NullCheckStr(dvTemp.Item(iCount).Item("FileExtension")).ToString.Trim = "" Then Continue For
            drNewRow = dcProfile.DT.NewRow
            ' Every dot is removed, then the result is trimmed and "-1" is appended, so " .txt "
            ' becomes "txt-1". Two MergeInfo rows with the same extension get the same
            ' ProfileName, because nothing here checks for duplicates.
            drNewRow.Item("ProfileName") = NullCheckStr(dvTemp.Item(iCount).Item("FileExtension")).Replace(".", "").Trim & "-1"
            drNewRow.Item("FileExtension") = NullCheckStr(dvTemp.Item(iCount).Item("FileExtension"))
            drNewRow.Item("Delimiter") = NullCheckStr(dvTemp.Item(iCount).Item("F_Delimiter"))
            drNewRow.Item("SkipHeader") = NullCheckBool(dvTemp.Item(iCount).Item("SkipLine"))
            dcProfile.AddRow(drNewRow)

            ' Each F_ column holds a column number in the merge file. A null value reads as 0, and
            ' only numbers above 0 create a detail row, so unused fields are left out. The
            ' ColumnName strings are written exactly as given, with mixed case, in all thirteen
            ' blocks below.
            If NullCheckNum(dvTemp.Item(iCount).Item("F_Name"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "NAME"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Name"), 0)
                drPrlProfNewRow.Item("Description") = "Part Name"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Finish"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "FINISH"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Finish"), 0)
                drPrlProfNewRow.Item("Description") = "Part Finish"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Length"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "LENGTH"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Length"), 0)
                drPrlProfNewRow.Item("Description") = "Cut Length"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Quantity"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "QTY"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Quantity"), 0)
                drPrlProfNewRow.Item("Description") = "Cut Quantity"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Order"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "OrderName"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Order"), 0)
                drPrlProfNewRow.Item("Description") = "Order Name"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Machine"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "MACHINE"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Machine"), 0)
                drPrlProfNewRow.Item("Description") = "Machine Identifier"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Bin"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "BIN_INFO"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Bin"), 0)
                drPrlProfNewRow.Item("Description") = "Bin Info"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Remarks"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "REMARKS"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Remarks"), 0)
                drPrlProfNewRow.Item("Description") = "Remarks"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Batch"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "BATCH"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Batch"), 0)
                drPrlProfNewRow.Item("Description") = "Batch"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Barcode"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "barcode"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Barcode"), 0)
                drPrlProfNewRow.Item("Description") = "Barcode"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_StickID"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "STICKID"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_StickID"), 0)
                drPrlProfNewRow.Item("Description") = "Stick ID"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_FrameSet"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "FRAMESET"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_FrameSet"), 0)
                drPrlProfNewRow.Item("Description") = "Frame Set"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_FrameName"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "FRAMENAME"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_FrameName"), 0)
                drPrlProfNewRow.Item("Description") = "Frame Name"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If

            If NullCheckNum(dvTemp.Item(iCount).Item("F_Function"), 0) > 0 Then
                drPrlProfNewRow = dcPrlProfDetails.DT.NewRow
                drPrlProfNewRow.Item("MergeProfileID") = drNewRow.Item("ID")
                drPrlProfNewRow.Item("ColumnName") = "PartFunction"
                drPrlProfNewRow.Item("ColumnNumber") = NullCheckNum(dvTemp.Item(iCount).Item("F_Function"), 0)
                drPrlProfNewRow.Item("Description") = "Part Function"
                dcPrlProfDetails.AddRow(drPrlProfNewRow)
            End If
        Next

        ' Reached only when every MergeInfo row has been processed; the handler below disposes the
        ' same two objects when an error occurs.
        dcProfile.Dispose()
        dcProfile = Nothing

        dcPrlProfDetails.Dispose()
        dcPrlProfDetails = Nothing

        Exit Sub

' Any error ends the run, so the remaining MergeInfo rows are not processed.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        If dcProfile IsNot Nothing Then dcProfile.Dispose()
        If dcPrlProfDetails IsNot Nothing Then dcPrlProfDetails.Dispose()
        Exit Sub
        Resume
    End Sub

    Public Sub SetInputTypes()
        Dim iX As Integer
        Dim iRevNumber As Integer
        Dim dcI As DataCls

        ' When DrillType is 2, every input is loaded. Otherwise null HighSpeedSpindleIO values are
        ' first set to 0 in the database, because a SQL "= 0" filter does not match NULL, and only
        ' the rows with 0 are loaded.
        If DrillType = 2 Then
            dcI = New DataCls("SELECT * FROM Inputs", DataDB, True, True, True)
        Else
            ExecuteSQL("UPDATE Inputs SET HighSpeedSpindleIO = 0 WHERE (HighSpeedSpindleIO IS NULL)", DataDB)
            dcI = New DataCls("SELECT * FROM Inputs WHERE (HighSpeedSpindleIO = 0)", DataDB, True, True, True)
        End If

        For iX = 0 To dcI.DT.Rows.Count - 1
            ' Rows that already have an InputType keep it; only blank or null types get a default.
            If NullCheckStr(dcI.DT.Rows(iX).Item("InputType")) <> "" Then Continue For
            ' Only these three exact names become YC; every other untyped input becomes WM.
            If dcI.DT.Rows(iX).Item("InputName") = "CONTINUE" Or dcI.DT.Rows(iX).Item("InputName") = "ADVANCE" Or dcI.DT.Rows(iX).Item("InputName") = "CONVEYOR" Then
                dcI.DT.Rows(iX).Item("InputType") = "YC"
            Else
                dcI.DT.Rows(iX).Item("InputType") = "WM"
            End If
        Next

        ' The sort makes each machine's rows of one type contiguous and ordered by InputNumber.
        ' The counter resets below depend on that. Rev3Number is not part of the sort key, so
        ' writing to it does not reorder the view while the loop runs.
        dcI.DT.DefaultView.Sort = "MachineNumber,InputType,InputNumber"
        iRevNumber = 1

        For iX = 0 To dcI.DT.DefaultView.Count - 1
            ' The counter restarts at 1 when the type or the machine differs from the previous row
            ' in sorted order.
            If iX > 0 AndAlso dcI.DT.DefaultView.Item(iX).Item("InputType") <> dcI.DT.DefaultView.Item(iX - 1).Item("InputType") Then iRevNumber = 1
            If iX > 0 AndAlso dcI.DT.DefaultView.Item(iX).Item("MachineNumber") <> dcI.DT.DefaultView.Item(iX - 1).Item("MachineNumber") Then iRevNumber = 1

            ' YC keeps its InputNumber and does not advance the counter. WM, OS and SMC take
            ' counter plus 68, 128 or 256. For example, machine 1 with WM inputs 3 and 5 gets 69
            ' and 70, and machine 2's first WM input gets 69 again. Any other type leaves
            ' Rev3Number unchanged.
            Select Case dcI.DT.DefaultView.Item(iX).Item("InputType")
                Case "YC"
                    dcI.DT.DefaultView.Item(iX).Item("Rev3Number") = dcI.DT.DefaultView.Item(iX).Item("InputNumber")

                Case "WM"
                    dcI.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 68
                    iRevNumber += 1

                Case "OS"
                    dcI.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 128
                    iRevNumber += 1

                Case "SMC"
                    dcI.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 256
                    iRevNumber += 1

            End Select
        Next


        ' Until this call, all type and Rev3Number edits from both loops exist only in the
        ' DataTable.
        dcI.UpdateTable()
        dcI.Dispose()
        dcI = Nothing

    End Sub

    Public Sub SetOutputTypes()
        Dim iX As Integer
        Dim iRevNumber As Integer
        Dim dcO As DataCls
        Dim sUCaseName As String

        ' Same loading rule as SetInputTypes: DrillType 2 loads every output, and otherwise null
        ' HighSpeedSpindleIO values are set to 0 and only those rows are loaded.
        If DrillType = 2 Then
            dcO = New DataCls("SELECT * FROM Outputs", DataDB, True, True, True)
        Else
            ExecuteSQL("UPDATE Outputs SET HighSpeedSpindleIO = 0 WHERE (HighSpeedSpindleIO IS NULL)", DataDB)
            dcO = New DataCls("SELECT * FROM Outputs WHERE (HighSpeedSpindleIO = 0)", DataDB, True, True, True)
        End If

        For iX = 0 To dcO.DT.Rows.Count - 1
            ' Upper-casing makes the name checks below case-insensitive; a null OutputName becomes
            ' an empty string and so becomes SMC.
            sUCaseName = dcO.DT.Rows(iX).Item("OutputName").ToString.ToUpper

            ' Outputs that already have a type are not reclassified.
            If NullCheckStr(dcO.DT.Rows(iX).Item("OutputType")) <> "" Then
                Continue For
            End If

            ' Names containing LIGHT or CONVEYOR, or containing both a V and SAW anywhere, become
            ' WM. For example, "Vertical Saw" becomes WM and "Saw Motor" becomes SMC. Every other
            ' untyped output becomes SMC.
            If (sUCaseName.Contains("LIGHT")) Or sUCaseName.Contains("CONVEYOR") Or (sUCaseName.Contains("V") And sUCaseName.Contains("SAW")) Then
                dcO.DT.Rows(iX).Item("OutputType") = "WM"
            Else
                dcO.DT.Rows(iX).Item("OutputType") = "SMC"
            End If
        Next

        ' Grouping by machine and type keeps equal groups together, so each group is numbered from
        ' 1 in OutputNumber order.
        dcO.DT.DefaultView.Sort = "MachineNumber,OutputType,OutputNumber"
        iRevNumber = 1

        For iX = 0 To dcO.DT.DefaultView.Count - 1
            If iX > 0 AndAlso dcO.DT.DefaultView.Item(iX).Item("OutputType") <> dcO.DT.DefaultView.Item(iX - 1).Item("OutputType") Then iRevNumber = 1
            If iX > 0 AndAlso dcO.DT.DefaultView.Item(iX).Item("MachineNumber") <> dcO.DT.DefaultView.Item(iX - 1).Item("MachineNumber") Then iRevNumber = 1

            ' There is no YC case for outputs, so an output already typed YC, or typed with
            ' anything other than these three, keeps its current Rev3Number.
            Select Case dcO.DT.DefaultView.Item(iX).Item("OutputType")
                Case "WM"
                    dcO.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 68
                    iRevNumber += 1

                Case "OS"
                    dcO.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 128
                    iRevNumber += 1

                Case "SMC"
                    dcO.DT.DefaultView.Item(iX).Item("Rev3Number") = iRevNumber + 256
                    iRevNumber += 1

            End Select
        Next


        dcO.UpdateTable()
        dcO.Dispose()
        dcO = Nothing
    End Sub

    ''' <summary>
    ''' Has no body, so calling it does nothing.
    ''' </summary>
    Public Sub DiagnosticLog()

    End Sub

    Public Sub AddNewParts(ByVal dvPartsToCheck As DataView)
        On Error GoTo ErrorHandler

        Dim drNewPart As DataRowView
        Dim drNewStock As DataRowView
        Dim dvExCheck As DataView
        Dim dvStockCheck As DataView
        Dim dvNewParts As DataView
        Dim dvNewStock As DataView
        Dim sStockRack As String
        Dim iX As Integer

        Dim dvStockRack As DataView

        ' Filtering on PKey = -1 is used to get each table's columns with, normally, no rows.
        ' These two views then act as staging tables for the new records.
        dvNewParts = GetDataView("SELECT * FROM Extrusion WHERE PKey = -1", DataDB, "", True)
        dvNewStock = GetDataView("SELECT * FROM Stock WHERE PKey = -1", DataDB, "", True)

        ' A null list ends the method after the two staging queries have already run.
        If dvPartsToCheck Is Nothing Then Exit Sub

        For iX = 0 To dvPartsToCheck.Count - 1
            ' Doubling single quotes keeps names such as O'Brien valid inside the SQL literal.
            ' Extrusion is matched on name alone and Stock on name and finish.
            dvExCheck = GetDataView("SELECT * FROM Extrusion WHERE Part_Name = '" & NullCheckStr(dvPartsToCheck.Item(iX).Item("Name")).Replace("'", "''") & "'", DataDB, "", True)
            dvStockCheck = GetDataView("SELECT * FROM Stock WHERE PartName = '" & NullCheckStr(dvPartsToCheck.Item(iX).Item("Name")).Replace("'", "''") & "' AND Finish = '" & NullCheckStr(dvPartsToCheck.Item(iX).Item("Finish")).Replace("'", "''") & "'", DataDB, "", True)

            ' A part missing from Extrusion always gets both a new part record and a new stock
            ' record, without consulting dvStockCheck. The Else branch adds only stock, and only
            ' when no stock row matches the name and finish.
            If dvExCheck.Count = 0 Then
                drNewPart = dvNewParts.AddNew
                drNewPart.Item("Part_Name") = dvPartsToCheck.Item(iX).Item("Name")
                drNewPart.Item("Height") = dvPartsToCheck.Item(iX).Item("PartHeight")
                drNewPart.Item("Depth") = dvPartsToCheck.Item(iX).Item("PartDepth")

                drNewPart.Item("IPLANETOP") = dvPartsToCheck.Item(iX).Item("IPLANETOP")
                drNewPart.Item("IPLANEFRONT") = dvPartsToCheck.Item(iX).Item("IPLANEFRONT")
                drNewPart.Item("IPLANEBOTTOM") = dvPartsToCheck.Item(iX).Item("IPLANEBOTTOM")
                drNewPart.Item("IPLANEBACK") = dvPartsToCheck.Item(iX).Item("IPLANEBACK")

                drNewPart.Item("SortOrder") = dvPartsToCheck.Item(iX).Item("SortOrder")
                ' Fixed starting values for every new part; the dialog opened at the end shows
                ' them.
                drNewPart.Item("RollerTorque") = 5
                drNewPart.Item("LeadTrim") = 0.5
                drNewPart.Item("TrailTrim") = 0.5
                drNewPart.Item("StrokeSpeed") = 1

                ' SawHeight is 1 for heights above 0 up to 1, 2 above 1 up to 2.5, and 3 above
                ' 2.5. For example, 1.8 gives 2. A zero, negative or null height leaves SawHeight
                ' unset.
                If NullCheckNum(dvPartsToCheck.Item(iX).Item("PartHeight"), 0) > 0 And NullCheckNum(dvPartsToCheck.Item(iX).Item("PartHeight"), 0) <= 1 Then
                    drNewPart.Item("SawHeight") = 1
                ElseIf NullCheckNum(dvPartsToCheck.Item(iX).Item("PartHeight"), 0) > 1 And NullCheckNum(dvPartsToCheck.Item(iX).Item("PartHeight"), 0) <= 2.5 Then
                    drNewPart.Item("SawHeight") = 2
                ElseIf NullCheckNum(dvPartsToCheck.Item(iX).Item("PartHeight"), 0) > 2.5 Then
                    drNewPart.Item("SawHeight") = 3
                End If

                drNewPart.Item("MiterFeed") = 1
                drNewPart.Item("BevelFeed") = 0.5
                drNewPart.Item("Oil") = True
                drNewPart.Item("Optimize") = True

                drNewPart.Item("LabelQuantity") = 1

                ' The saw kerf is copied only for these two RhinoVersion values; other versions
                ' leave Saw_Kerf unset.
                If RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
                    drNewPart.Item("Saw_Kerf") = Saw_Kerf
                End If

                ' EndEdit commits the row started by AddNew to the staging table. Without it the
                ' row stays pending and is not counted in dvNewParts.
                drNewPart.EndEdit()

                drNewStock = dvNewStock.AddNew
                dvStockRack = GetDataView("SELECT * FROM Racks WHERE Type = 'STOCK'", DataDB, "", True)

                ' With no stock rack the stock row gets an empty name and ID 0, and with exactly
                ' one rack it gets that rack.
                If dvStockRack.Count = 0 Then
                    drNewStock.Item("RACKNAME") = ""
                    drNewStock.Item("RACKID") = 0

                ElseIf dvStockRack.Count = 1 Then
                    drNewStock.Item("RACKNAME") = NullCheckStr(dvStockRack(0).Item("Name"))
                    drNewStock.Item("RACKID") = NullCheckLong(dvStockRack(0).Item("ID"))

                Else
                    ' With several racks, GetStockRack picks a rack name, and its ID is then
                    ' looked up by name.
                    sStockRack = GetStockRack(dDefaultStockLength, 1, NullCheckStr(dvPartsToCheck.Item(iX).Item("Name")), NullCheckStr(dvPartsToCheck.Item(iX).Item("Finish")))
                    ' Find searches the sort key, so the sort by Name must be set before the
                    ' lookup. If the chosen name is not in the view, Find returns -1, the item
                    ' access throws, and the handler abandons the whole run without showing the
                    ' dialog.
                    dvStockRack.Sort = "Name"

                    drNewStock.Item("RackName") = sStockRack
                    drNewStock.Item("RackID") = dvStockRack.Item(dvStockRack.Find(sStockRack)).Item("ID")
                End If

                drNewStock.Item("PARTNAME") = NullCheckStr(dvPartsToCheck.Item(iX).Item("Name"))
                drNewStock.Item("FINISH") = NullCheckStr(dvPartsToCheck.Item(iX).Item("Finish"))
                ' New stock starts in bin 1 at the default stock length with quantity 999.
                drNewStock.Item("BINNO") = 1
                drNewStock.Item("LENGTH") = dDefaultStockLength
                drNewStock.Item("QTY") = 999
                drNewStock.EndEdit()
            Else
                If dvStockCheck.Count = 0 Then
                    drNewStock = dvNewStock.AddNew
                    ' This branch reads rack choices from RackNames, using the RACKNAME, RACKID
                    ' and DEFAULTRACK columns, and selects rows by RACKTYPE.
                    dvStockRack = GetDataView("SELECT RACKNAME, RACKID, DEFAULTRACK FROM RackNames WHERE (RACKTYPE = 'STOCK')", DataDB, "", True)

                    If dvStockRack.Count = 1 Then
                        drNewStock.Item("RACKNAME") = NullCheckStr(dvStockRack(0).Item("RACKNAME"))
                        drNewStock.Item("RACKID") = NullCheckLong(dvStockRack(0).Item("RACKID"))

                    ElseIf dvStockRack.Count = 0 Then
                        drNewStock.Item("RACKNAME") = ""
                        drNewStock.Item("RACKID") = 0

                    Else
                        ' With several racks, those flagged DEFAULTRACK = 1 are preferred. If none
                        ' is flagged, the filter is cleared, and in either case the first row in
                        ' the view is taken.
                        dvStockRack.RowFilter = "DEFAULTRACK = 1"

                        If dvStockRack.Count = 0 Then
                            dvStockRack.RowFilter = ""
                        End If

                        drNewStock.Item("RACKNAME") = NullCheckStr(dvStockRack(0).Item("RACKNAME"))
                        drNewStock.Item("RACKID") = NullCheckLong(dvStockRack(0).Item("RACKID"))
                    End If

                    dvStockRack.Dispose()
                    dvStockRack = Nothing

                    drNewStock.Item("PARTNAME") = NullCheckStr(dvPartsToCheck.Item(iX).Item("Name"))
                    drNewStock.Item("FINISH") = NullCheckStr(dvPartsToCheck.Item(iX).Item("Finish"))
                    drNewStock.Item("BINNO") = 1
                    drNewStock.Item("LENGTH") = dDefaultStockLength
                    drNewStock.Item("QTY") = 999
                    drNewStock.EndEdit()
                End If
            End If
        Next


        ' The dialog opens only when at least one part or stock row was staged.
        If dvNewParts.Count > 0 Or dvNewStock.Count > 0 Then
            ' Table.Copy gives the form its own tables holding both structure and rows, so
            ' disposing the local views next does not affect what the form shows.
            frmNewParts.dvNewParts = dvNewParts.Table.Copy.DefaultView
            frmNewParts.dvNewStock = dvNewStock.Table.Copy.DefaultView
            dvNewParts.Dispose()
            dvNewParts = Nothing
            dvNewStock.Dispose()
            dvNewStock = Nothing
            frmNewParts.Enabled = True
            ' ShowDialog is modal, so AddNewParts does not return until the form closes.
            frmNewParts.ShowDialog()
        End If

        Exit Sub

' On any error, a message is shown and the parts staged so far are never shown to the user.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

#Region "PreTEST Enchancement Routines"

    ''' <summary>
    ''' Returns 1 whatever depth and height are passed, so a value multiplied by the result is left
    ''' unchanged.
    ''' </summary>
    Public Function GetAccelMultiplier(ByVal PartDepth As Double, ByVal PartHeight As Double) As Double
        'INPUT VARIABLES:   Part Depth and Part Height
        'GLOBAL VARIABLES:  none
        'RETURN VALUES:     Number to be multiplied (P variable) against the accel change %
        'FILES OPEN:        None
        'ROUTINES CALLED:   none
        'LOCAL VARIABLES:   none

        Return 1
    End Function

#End Region

    ''' <summary>
    ''' Thirteen Int32 fields in the order and layout of the Win32 VS_FIXEDFILEINFO version-resource
    ''' block. A VB Structure is laid out sequentially by default, so the field order must not
    ''' change.
    ''' </summary>
    Public Structure VS_FIXEDFILEINFO
        Dim dwSignature As Int32
        Dim dwStrucVersion As Int32
        Dim dwFileVersionMS As Int32
        Dim dwFileVersionLS As Int32
        Dim dwProductVersionMS As Int32
        Dim dwProductVersionLS As Int32
        Dim dwFileFlagsMask As Int32
        Dim dwFileFlags As Int32
        Dim dwFileOS As Int32
        Dim dwFileType As Int32
        Dim dwFileSubtype As Int32
        Dim dwFileDateMS As Int32
        Dim dwFileDateLS As Int32
    End Structure

    ''' <summary>
    ''' Positive members are string comparisons and negative members are character comparisons, with
    ''' a magnitude of 1 for binary and 2 for text.
    ''' </summary>
    Public Enum OpMode
        StringBinaryCompare = 1
        StringTextCompare = 2
        CharacterBinaryCompare = -1
        CharacterTextCompare = -2
    End Enum

End Module
