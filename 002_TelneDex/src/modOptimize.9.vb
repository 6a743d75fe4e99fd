Imports System.Data.SqlClient

Partial Module modOptimize


    Private Structure RemoteHeader
        Dim Run_Name As String
        Dim Product_Color As String
        Dim Stock_Name As String
        Dim Stock_Color As String
        Dim Machine_Number As String
        Dim SAW_KERF As String
    End Structure

#Region "PREPROCESS"

    Public Function GetPullList(ByVal dvPatterns As DataView) As DataView
        Try

            Dim pl As DataView = Nothing
            Dim dvtmpParts As DataView = Nothing
            Dim dvCurDrops As DataView
            Dim dvCurParts As DataView
            Dim newDrow As DataRowView
            Dim iCountTotQty As Integer
            Dim iCountCurQty As Integer

            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim h As Integer

            Dim dICT As Dictionary(Of Double, Integer)

            ' Counts how many patterns need each length. Keys match only on exactly equal values.
            dICT = New Dictionary(Of Double, Integer)
            For i = 0 To dvPatterns.Count - 1
                If Not dICT.ContainsKey(dvPatterns(i).Item("PatternLength")) Then
                    dICT.Add(dvPatterns(i).Item("PatternLength"), 1)
                Else
                    dICT(dvPatterns(i).Item("PatternLength")) += 1
                End If
            Next

            ' Part name and finish come from the first pattern only, so every pattern is taken to
            ' share them. An empty view throws here, and the caught error leaves the result
            ' Nothing.
            dvCurParts = GetDataView("SELECT * FROM STOCK WHERE PARTNAME = ('" & dvPatterns(0).Item("PartName").ToString.Replace("'", "''") & "') AND (FINISH = '" & dvPatterns(0).Item("Finish").ToString.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
            dvCurParts.Sort = "LENGTH"
            dvCurDrops = GetDataView("SELECT * FROM DROPS WHERE PARTNAME = ('" & dvPatterns(0).Item("PartName").ToString.Replace("'", "''") & "') AND (FINISH = '" & dvPatterns(0).Item("Finish").ToString.Replace("'", "''") & "') AND (QTY > 0)", DataDB, "", True)
            dvCurDrops.Sort = "LENGTH"

            pl = GetDataView("SELECT * FROM PullList WHERE PKey = -1", DataDB, False, True)

            For j = 0 To dICT.Count - 1

                iCountTotQty = NullCheckLong(dICT(dICT.Keys(j)))
                iCountCurQty = iCountTotQty
                Dim tmp_length As Single = dICT.Keys(j)

                For k = 0 To dvCurParts.Count - 1
                    ' Lengths match when both round to the same 4-decimal text, so a pattern
                    ' length of 96.00004 matches a stock length of 96. The Double key is first
                    ' narrowed to Single.
                    If (NullCheckSingle(tmp_length, 0).ToString("#.####") = NullCheckSingle(dvCurParts(k).Item("LENGTH"), 0).ToString("#.####")) Then

                        iCountCurQty = NullCheckLong(dvCurParts(k).Item("QTY"))
                        If (iCountCurQty < 1) Then Continue For

                        ' Pulls the smaller of the bin quantity and what is still needed. For
                        ' example, needing 10 from a bin of 4 pulls 4 and leaves 6; a bin of 12
                        ' then pulls only those 6.
                        If (iCountCurQty < iCountTotQty) Then
                            iCountTotQty = iCountTotQty - iCountCurQty
                        Else
                            iCountCurQty = iCountTotQty
                            iCountTotQty = 0
                        End If
                        newDrow = pl.AddNew
                        newDrow.Item("Name") = dvPatterns(0).Item("PartName").ToString
                        newDrow.Item("FINISH") = dvPatterns(0).Item("Finish").ToString
                        ' The stored length is rounded to 4 decimals, the same form used for
                        ' matching.
                        newDrow.Item("LENGTH") = CSng(NullCheckSingle(tmp_length, 0).ToString("#.####"))
                        newDrow.Item("QTY") = iCountCurQty
                        newDrow.Item("Rack") = NullCheckStr(dvCurParts(k).Item("RACKNAME"))
                        newDrow.Item("BinNumber") = NullCheckLong(dvCurParts(k).Item("BINNO"))
                        newDrow.Item("RackType") = "STOCK"
                        newDrow.Item("SourceID") = NullCheckLong(dvCurParts(k).Item("PKey"))
                        newDrow.Item("OrderID") = FabRun.OrderID
                        newDrow.EndEdit()

                        If (iCountTotQty <= 0) Then Exit For
                    End If

                Next

                ' Drops are searched only for what stock could not cover. Both views are sorted by
                ' LENGTH.
                If (iCountTotQty > 0) Then

                    For h = 0 To dvCurDrops.Count - 1
                        If (NullCheckSingle(tmp_length, 0).ToString("#.####") = NullCheckSingle(dvCurDrops(h).Item("LENGTH"), 0).ToString("#.####")) Then

                            iCountCurQty = NullCheckLong(dvCurDrops(h).Item("QTY"))
                            If (iCountCurQty < 1) Then Continue For

                            If (iCountCurQty < iCountTotQty) Then
                                iCountTotQty = iCountTotQty - iCountCurQty
                            Else
                                iCountCurQty = iCountTotQty
                                iCountTotQty = 0
                            End If

                            newDrow = pl.AddNew
                            newDrow.Item("Name") = dvPatterns(0).Item("PartName").ToString
                            newDrow.Item("FINISH") = dvPatterns(0).Item("Finish").ToString
                            newDrow.Item("LENGTH") = CSng(NullCheckSingle(tmp_length, 0).ToString("#.####"))
                            newDrow.Item("QTY") = iCountCurQty
                            newDrow.Item("Rack") = NullCheckStr(dvCurDrops(h).Item("RACKNAME"))
                            newDrow.Item("BinNumber") = NullCheckLong(dvCurDrops(h).Item("BINNO"))
                            newDrow.Item("RackType") = "DROP"
                            newDrow.Item("SourceID") = NullCheckLong(dvCurDrops(h).Item("PKey"))
                            newDrow.Item("OrderID") = FabRun.OrderID
                            newDrow.EndEdit()

                            If (iCountTotQty <= 0) Then Exit For
                        End If
                    Next

                End If

            Next

            ' The warning appears only when nothing at all was pulled; partly covered lengths add
            ' rows without any message.
            If (pl.Count = 0) Then OPTMSG("NOT ENOUGH STOCK FOR " & dvPatterns(0)("PartName"), False)

            dvCurParts.Dispose()
            dvCurParts = Nothing
            dvCurDrops.Dispose()
            dvCurDrops = Nothing

            GetPullList = pl

        Catch ex As Exception

            ' Frame 0 is where the exception was thrown. Its line number is 0 when no symbol file
            ' is present.
            Dim myStackTrace As New StackTrace(ex, True)
            Dim thisStackFrame As StackFrame
            thisStackFrame = myStackTrace.GetFrame(0)
            Dim line1 As Integer = thisStackFrame.GetFileLineNumber

            SafelyDisplayError("Line: " & line1 & " - " & ex.Message, "")

            Exit Function

        End Try
        Exit Function
    End Function

    Public Sub set_part_kerf(ByVal Part_name As String)

        On Error GoTo db_error

        Dim dv As DataView = GetDataView("SELECT * FROM EXTRUSION WHERE PART_NAME = '" & Replace(Part_name, "'", "''") & "'", DataDB, "", True)
        ' With no matching row, every setting keeps its previous value.
        If dv.Count > 0 Then

            database_part_height = NullCheckSingle(dv(0)("height"), 0)
            database_part_depth = NullCheckSingle(dv(0)("depth"), 0)
            DualMiterTrackOffset = NullCheckSingle(dv(0)("DualMiterTrackOffset"), 0)
            ' Oil is read only when the table has that column.
            If dv.Table.Columns.Contains("Oil") Then database_part_oil = NullCheckBool(dv(0)("Oil"))
            ' For v214 MiterFeed is not read and keeps whatever value it already had.
            If Not RhinoVersion = RV.v214 Then
                MiterFeed = NullCheckSingle((dv(0)("Miterfeed")), 0)
            End If
            GlobalKerf_add = NullCheckSingle(NullCheckSingle(dv(0)("KerfAdd"), 0), 0)

        End If
        dv.Dispose()
        dv = Nothing
        Exit Sub

db_error:   SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

#End Region


End Module
