Imports TelneDex.modDbsUtils
Imports TelneDex.modUtils
Imports TelneDex.modGlobalUtils
Imports C1.Win.C1FlexGrid

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC


#Region " Functions "

    ''' <summary>
    ''' Reassigns fab operations when one door location carries more than one tool. dvTempFabData
    ''' rows are edited in place, so TempCutlistID, DoorSide, FlippedY and X/Y may change. dvCutlist
    ''' gains fab-only copies of drvCutlist, and the TempStickID of drvCutlist is overwritten.
    ''' tmpCutlistIDs must hold the TempCutlistID values used in dvTempFabData, because they are
    ''' matched as strings in row filters. The first pass records the tool each entry keeps per
    ''' location. The second pass collects tools to send to other entries. Then the moves are
    ''' applied, and fab-only rows are created for locations that still hold several tools.
    ''' </summary>
    Private Sub HandleMultipleTools(ByRef dvTempFabData As DataView, ByVal tmpCutlistIDs As List(Of Guid), ByRef dvCutlist As DataView, ByVal drvCutlist As DataRowView)

        On Error GoTo err_handler

        Dim tmpFieldNames() As String = {"FabLocation", "Tool", "TempCutlistID", "DoorSide"}
        ' Distinct rows over these four columns give one row per tool, location, entry and door
        ' side. A Count above 1 for one location therefore means several tools, or several door
        ' sides, share it.
        Dim dtFabTempData As DataTable = dvTempFabData.ToTable(True, tmpFieldNames)
        ' One row per entry and location holding the tool kept there. An empty Tool marks a BACK
        ' slot with no tool that a tool from another entry may fill.
        Dim dvNewToolOnSameSide As DataView = modDbsUtils.CreateDataView("TempCutlistID, FabLocation, Tool, DoorSide", "S,S,S,S")
        ' Each tool that must leave its entry, keyed by source entry, location and tool, with the
        ' entry it moves to.
        Dim dvNewToolFoundOnOtherSide As DataView = modDbsUtils.CreateDataView("TempCutlistID, FabLocation, Tool, NewTempCutlistID", "S,S,S,S")

        Dim drvNewCutlist As DataRowView
        Dim drvTempCutlist As DataRowView
        Dim intRowIndex As Integer
        Dim intFabRowIndex As Integer = 0
        Dim tmpFabLocation As String = ""
        Dim intRowFound As Integer = -1
        Dim guidTempCutlistID As Guid
        Dim guidNewTempCutlistID As Guid
        Dim i As Integer
        Dim I2 As Integer
        Dim I11 As Integer
        Dim tmpDv As DataView

        'first pass, take care of items that are missing on the hinge side and/or the back target sides    
        For intRowIndex = 0 To (tmpCutlistIDs.Count - 1)
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'TOP'"
                ' One or more matches record the first row's tool as the one this entry keeps at
                ' TOP; the same rule applies to BOTTOM and BACK below.
                If dtFabTempData.DefaultView.Count = 1 OrElse _
                    (dtFabTempData.DefaultView.Count > 1) Then
                    drvTempCutlist = dvNewToolOnSameSide.AddNew
                    drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                    drvTempCutlist("FabLocation") = "TOP"
                    drvTempCutlist("Tool") = dtFabTempData.DefaultView(0)("Tool")
                    drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                    drvTempCutlist.EndEdit()
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BOTTOM'"
                If dtFabTempData.DefaultView.Count = 1 OrElse _
                    (dtFabTempData.DefaultView.Count > 1) Then
                    drvTempCutlist = dvNewToolOnSameSide.AddNew
                    drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                    drvTempCutlist("FabLocation") = "BOTTOM"
                    drvTempCutlist("Tool") = dtFabTempData.DefaultView(0)("Tool")
                    drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                    drvTempCutlist.EndEdit()
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BACK'"
                If dtFabTempData.DefaultView.Count = 1 OrElse _
                    (dtFabTempData.DefaultView.Count > 1) Then
                    drvTempCutlist = dvNewToolOnSameSide.AddNew
                    drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                    drvTempCutlist("FabLocation") = "BACK"
                    drvTempCutlist("Tool") = dtFabTempData.DefaultView(0)("Tool")
                    drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                    drvTempCutlist.EndEdit()
                ElseIf dtFabTempData.DefaultView.Count = 0 Then
                    .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "'"
                    If dtFabTempData.DefaultView.Count > 0 Then
                        drvTempCutlist = dvNewToolOnSameSide.AddNew
                        drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                        drvTempCutlist("FabLocation") = "BACK"
                        drvTempCutlist("Tool") = ""
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                        drvTempCutlist.EndEdit()
                    End If
                End If
            End With
        Next

        ' Only locations with more than one distinct row are examined. Each tool looks for an
        ' entry holding the same tool at that location, else for an empty slot.
        For intRowIndex = 0 To (tmpCutlistIDs.Count - 1)
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'TOP'"
                If dtFabTempData.DefaultView.Count > 1 Then
                    For i = 0 To (dtFabTempData.DefaultView.Count - 1)
                        dvNewToolOnSameSide.RowFilter = "FabLocation = 'TOP'"
                        dvNewToolOnSameSide.Sort = "Tool"
                        ' Find depends on the Sort set just above; -1 means no entry records this
                        ' tool at this location.
                        intRowFound = dvNewToolOnSameSide.Find(dtFabTempData.DefaultView(i)("Tool"))
                        If intRowFound = -1 Then
                            intRowFound = dvNewToolOnSameSide.Find("")
                        End If
                        ' A match on the entry itself means the tool already belongs there, so
                        ' nothing is recorded.
                        If intRowFound <> -1 AndAlso _
                            dvNewToolOnSameSide(intRowFound)("TempCutlistID") <> tmpCutlistIDs(intRowIndex).ToString Then
                            drvTempCutlist = dvNewToolFoundOnOtherSide.AddNew
                            drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                            drvTempCutlist("FabLocation") = "TOP"
                            drvTempCutlist("Tool") = dtFabTempData.DefaultView(i)("Tool")
                            drvTempCutlist("NewTempCutlistID") = dvNewToolOnSameSide(intRowFound)("TempCutlistID")
                            drvTempCutlist.EndEdit()
                        Else
                            'just igone it , leave it 
                        End If
                    Next
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BOTTOM'"
                If dtFabTempData.DefaultView.Count > 1 Then
                    For i = 0 To (dtFabTempData.DefaultView.Count - 1)
                        dvNewToolOnSameSide.RowFilter = "FabLocation = 'BOTTOM'"
                        dvNewToolOnSameSide.Sort = "Tool"
                        intRowFound = dvNewToolOnSameSide.Find(dtFabTempData.DefaultView(i)("Tool"))
                        If intRowFound = -1 Then
                            intRowFound = dvNewToolOnSameSide.Find("")
                        End If
                        If intRowFound <> -1 AndAlso _
                             dvNewToolOnSameSide(intRowFound)("TempCutlistID") <> tmpCutlistIDs(intRowIndex).ToString Then
                            drvTempCutlist = dvNewToolFoundOnOtherSide.AddNew
                            drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                            drvTempCutlist("FabLocation") = "BOTTOM"
                            drvTempCutlist("Tool") = dtFabTempData.DefaultView(i)("Tool")
                            drvTempCutlist("NewTempCutlistID") = dvNewToolOnSameSide(intRowFound)("TempCutlistID")
                            drvTempCutlist.EndEdit()
                        Else
                            'just igone it , leave it 
                        End If
                    Next
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BACK'"
                If dtFabTempData.DefaultView.Count > 1 Then
                    For i = 0 To (dtFabTempData.DefaultView.Count - 1)
                        ' This step only looks for an empty BACK slot on the door side of the
                        ' first row. The HINGE and LOCK steps below try a matching tool first.
                        dvNewToolOnSameSide.RowFilter = "FabLocation = 'BACK'  AND DoorSide = '" & dtFabTempData.DefaultView(0)("DoorSide") & "'"
                        dvNewToolOnSameSide.Sort = "Tool"
                        intRowFound = dvNewToolOnSameSide.Find("")
                        If intRowFound <> -1 AndAlso _
                             dvNewToolOnSameSide(intRowFound)("TempCutlistID") <> tmpCutlistIDs(intRowIndex).ToString Then
                            drvTempCutlist = dvNewToolFoundOnOtherSide.AddNew
                            drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                            drvTempCutlist("FabLocation") = "BACK"
                            drvTempCutlist("Tool") = dtFabTempData.DefaultView(i)("Tool")
                            drvTempCutlist("NewTempCutlistID") = dvNewToolOnSameSide(intRowFound)("TempCutlistID")
                            drvTempCutlist.EndEdit()
                        Else
                            'just ignore it, leave it
                        End If
                    Next
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BACK' AND DoorSide = 'HINGE'"
                If dtFabTempData.DefaultView.Count > 1 Then
                    For i = 0 To (dtFabTempData.DefaultView.Count - 1)
                        dvNewToolOnSameSide.RowFilter = "FabLocation = 'BACK' AND " & _
                                                        "DoorSide = '" & dtFabTempData.DefaultView(0)("DoorSide") & "'"
                        dvNewToolOnSameSide.Sort = "Tool"
                        intRowFound = dvNewToolOnSameSide.Find(dtFabTempData.DefaultView(i)("Tool"))
                        If intRowFound = -1 Then
                            intRowFound = dvNewToolOnSameSide.Find("")
                        End If
                        If intRowFound <> -1 AndAlso _
                            dvNewToolOnSameSide(intRowFound)("TempCutlistID") <> tmpCutlistIDs(intRowIndex).ToString Then
                            drvTempCutlist = dvNewToolFoundOnOtherSide.AddNew
                            drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                            drvTempCutlist("FabLocation") = "BACK"
                            drvTempCutlist("Tool") = dtFabTempData.DefaultView(i)("Tool")
                            drvTempCutlist("NewTempCutlistID") = dvNewToolOnSameSide(intRowFound)("TempCutlistID")
                            drvTempCutlist.EndEdit()
                        Else
                            'just ignore it, leave it
                        End If
                    Next
                End If
            End With
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(intRowIndex).ToString & "' AND " & _
                                                   "FabLocation = 'BACK' AND DoorSide = 'LOCK'"
                If dtFabTempData.DefaultView.Count > 1 Then
                    For i = 0 To (dtFabTempData.DefaultView.Count - 1)
                        dvNewToolOnSameSide.RowFilter = "FabLocation = 'BACK' AND " & _
                                                        "DoorSide = '" & dtFabTempData.DefaultView(0)("DoorSide") & "'"
                        dvNewToolOnSameSide.Sort = "Tool"
                        intRowFound = dvNewToolOnSameSide.Find(dtFabTempData.DefaultView(i)("Tool"))
                        If intRowFound = -1 Then
                            intRowFound = dvNewToolOnSameSide.Find("")
                        End If
                        If intRowFound <> -1 AndAlso _
                                dvNewToolOnSameSide(intRowFound)("TempCutlistID") <> tmpCutlistIDs(intRowIndex).ToString Then
                            drvTempCutlist = dvNewToolFoundOnOtherSide.AddNew
                            drvTempCutlist("TempCutlistID") = tmpCutlistIDs(intRowIndex).ToString
                            drvTempCutlist("FabLocation") = "BACK"
                            drvTempCutlist("Tool") = dtFabTempData.DefaultView(i)("Tool")
                            drvTempCutlist("NewTempCutlistID") = dvNewToolOnSameSide(intRowFound)("TempCutlistID")
                            drvTempCutlist.EndEdit()
                        Else
                            'just ignore it, leave it
                        End If
                    Next
                End If
            End With

        Next

        ' When SkipDoorMoveFabs reads True, the moves collected above are never applied and
        ' coordinates stay as they are. At least one OPTIONS row is expected.
        tmpDv = modDbsUtils.GetDataView("Select SkipDoorMoveFabs from [OPTIONS]", modDbsUtils.DataDB, "", True)

        'then , missing back target side radio button is shown and you select it,
        ' now you are assigning the tool that is on the opposite side of the dpbs to the BACK postion in this dpb. 
        'In this second pass, you are correcting the entries to the temp cutlist table 
        'to contain the proper tool in the proper side. lastly, 
        'you are correcting any flipping block X,Y,  flippedy stuff
        dvNewToolFoundOnOtherSide.RowFilter = ""
        dvTempFabData.RowFilter = ""
        dvTempFabData.Sort = "TempCutlistID"
        ' An unsorted view over the same rows keeps each row at its index while its
        ' TempCutlistID is reassigned below.
        Dim dvFabRows As New DataView(dvTempFabData.Table, "", "", dvTempFabData.RowStateFilter)
        ' Only a value reading "False" applies the moves. A null value gives "" here and also
        ' skips them.
        If tmpDv(0)("SkipDoorMoveFabs").ToString.ToUpper = "FALSE" Then
            For i = 0 To dvFabRows.Count - 1
                dvNewToolFoundOnOtherSide.RowFilter = "TempCutlistID = '" & dvFabRows(i)("TempCutlistID").ToString & "' AND " & _
                                                "Tool = '" & dvFabRows(i)("Tool") & "' AND FabLocation = '" & dvFabRows(i)("FabLocation").ToString.Trim & "'"

                If dvNewToolFoundOnOtherSide.Count > 0 Then
                    'if the row is not found then it would have been another tool 
                    'so now we want to lookup and collect the pkey by joining to the updated or corrected cutlist by 
                    'tempcutlist IDs
                    intRowFound = dvTempFabData.Find(dvNewToolFoundOnOtherSide(0)("NewTempCutlistID"))

                    If dvTempFabData(intRowFound)("DoorSide") <> dvFabRows(i)("DoorSide") Then
                        dvFabRows(i)("FlippedY") = True
                        ' Mirror across the width: with MaterialWidth 36 and YLocation 10 the new
                        ' YLocation is 26.
                        dvFabRows(i)("YLocation") = dvFabRows(i)("MaterialWidth") - dvFabRows(i)("YLocation")
                        ' BACK operations keep their X. TOP and BOTTOM also mirror X across the
                        ' height, e.g. MaterialHeight 84 and XLocation 20 give 64.
                        If dvFabRows(i)("FabLocation") <> "BACK" Then
                            dvFabRows(i)("XLocation") = dvFabRows(i)("MaterialHeight") - dvFabRows(i)("XLocation")
                        End If
                    End If
                    dvFabRows(i)("DoorSide") = dvTempFabData(intRowFound)("DoorSide")
                    dvFabRows(i)("TempCutlistID") = dvNewToolFoundOnOtherSide(0)("NewTempCutlistID")
                    dvFabRows(i).EndEdit()
                End If
            Next
        End If

        ' ToTable copies, so this snapshot reflects the moves above but does not follow later
        ' edits to dvTempFabData. The counts tested below stay fixed while rows are reassigned.
        dtFabTempData = dvTempFabData.ToTable(True, tmpFieldNames)
        dtFabTempData.DefaultView.Sort = "TempCutlistID"
        ' The variable that held the OPTIONS row is reused here. It tracks fab-only entries
        ' created below by TempCutlistID and DoorSide, and it is sorted on DoorSide so Find
        ' matches by side.
        tmpDv = modDbsUtils.CreateDataView("TempCutlistID,DoorSide", "S,S")
        tmpDv.Sort = "DoorSide"

        'SECOND PASS INDEX - counter for tracking tempid creation for subsequent joins
        For I11 = 0 To (tmpCutlistIDs.Count - 1)
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND " & _
                             "FabLocation = 'BACK'"
                '' removed by adding a missing tool to this sepcific side
                '   need to move the record in the temp fab table to the new tempcutlist id 
                If dtFabTempData.DefaultView.Count > 1 Then
                    'the original record with the missing togool in the back of the door that was radio button marked will stay in the temp cutlist table but with hte old door side assigned to it 
                    drvNewCutlist = dvCutlist.AddNew
                    For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                        drvNewCutlist(I2) = drvCutlist(I2)
                    Next
                    guidNewTempCutlistID = Guid.NewGuid

                    drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                    drvTempCutlist = tmpDv.AddNew
                    drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                    ' Source and new row share a fresh TempStickID. Each fab-only row created
                    ' overwrites the source's value, so the source ends linked to the last one
                    ' created.
                    drvCutlist("TempStickID") = guidNewTempCutlistID
                    drvNewCutlist("TempStickID") = guidNewTempCutlistID
                    drvNewCutlist("Batch") = "Fab Only"
                    drvNewCutlist("FabOnly") = True
                    ' All other fields are copied from drvCutlist; these set the new row apart
                    ' from its source.
                    drvNewCutlist("PKey") = -1
                    ' Pattern numbers follow the existing entries: with 3 entries this row gets 4,
                    ' and the second row created below gets 5.
                    drvNewCutlist("Pattern") = tmpCutlistIDs.Count + 1

                    ' TempID gets a second, separate GUID. This is the key that the moved fab rows
                    ' and tmpDv use for the new entry, not the TempStickID above.
                    guidTempCutlistID = Guid.NewGuid
                    drvNewCutlist("TempID") = guidTempCutlistID
                    drvTempCutlist("TempCutlistID") = guidTempCutlistID
                    drvTempCutlist.EndEdit()

                    '' need to generate a record here for the new tempcutlist id
                    '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                    dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(0)("TempCutlistID").ToString & "' AND FabLocation = 'BACK' AND Tool = '" & dtFabTempData.DefaultView(0)("Tool") & "'"
                    Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                        Case "TOP"
                            drvNewCutlist("TopTool") = dvTempFabData(0)("Tool")

                        Case "BOTTOM"
                            drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                        Case "FRONT"
                            drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                        Case "BACK"
                            drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                    End Select

                    '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                    While dvTempFabData.Count > 0
                        ' Each assignment moves row 0 out of the filter above, so Count drops by
                        ' one on every pass. The loop ends once every matching row carries the new
                        ' ID, and the same holds for the While loops further down.
                        dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                    End While
                    drvCutlist.EndEdit()
                    drvNewCutlist.EndEdit()
                    ' Same rule as for TOP and BOTTOM: with more than two distinct BACK rows the
                    ' row at index 1 also gets its own entry, and rows from index 2 on stay.
                    If dtFabTempData.DefaultView.Count > 2 Then
                        drvNewCutlist = dvCutlist.AddNew
                        For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                            drvNewCutlist(I2) = drvCutlist(I2)
                        Next
                        guidNewTempCutlistID = Guid.NewGuid

                        drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvTempCutlist = tmpDv.AddNew
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("Batch") = "Fab Only"
                        drvNewCutlist("FabOnly") = True
                        drvNewCutlist("PKey") = -1
                        drvNewCutlist("Pattern") = tmpCutlistIDs.Count + 2

                        guidTempCutlistID = Guid.NewGuid
                        drvNewCutlist("TempID") = guidTempCutlistID
                        drvTempCutlist("TempCutlistID") = guidTempCutlistID
                        drvTempCutlist.EndEdit()

                        '' need to generate a record here for the new tempcutlist id
                        '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                        dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(1)("TempCutlistID").ToString & "' AND FabLocation = 'BACK' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                        Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                            Case "TOP"
                                drvNewCutlist("TopTool") = dvTempFabData(0)("Tool")

                            Case "BOTTOM"
                                drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                            Case "FRONT"
                                drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                            Case "BACK"
                                drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                        End Select

                        '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                        While dvTempFabData.Count > 0
                            dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                        End While


                        drvCutlist.EndEdit()
                        drvNewCutlist.EndEdit()

                    End If
                End If
            End With
            'SECOND PASS INDEX - counter for tracking tempid creation for subsequent joins
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND " & _
                             "FabLocation = 'TOP'"
                ' remove by adding tool missing 
                If dtFabTempData.DefaultView.Count > 1 Then
                    '           need to move the record in the temp fab table to the new tempcutlist id 
                    If tmpDv.Count > 0 Then
                        intRowFound = tmpDv.Find(dtFabTempData.DefaultView(0)("DoorSide"))
                    End If
                    ' A fab-only entry already made for this door side, by the BACK step or an
                    ' earlier entry, is reused instead of adding another cutlist row.
                    If tmpDv.Count > 0 AndAlso intRowFound <> -1 Then
                        ' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                        dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'TOP' AND Tool = '" & dtFabTempData.DefaultView(0)("Tool") & "'"
                        ' Walks backwards because each reassigned row drops out of the filter;
                        ' counting down keeps the lower indexes pointing at rows not yet moved.
                        For i = dvTempFabData.Count - 1 To 0 Step -1
                            dvTempFabData(i)("TempCutlistID") = tmpDv(intRowFound)("TempCutlistID")
                        Next
                        ' Hide the entry just used so the next Find by DoorSide, for the second
                        ' extra tool, picks a different one.
                        tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(intRowFound)("TempCutlistID") & "'"
                    Else
                        '   cant we just use tempCutlistId as the new id for this missing side
                        ' doesnt exist yet need to create it and storge it in the tmpOriginal useage table
                        drvNewCutlist = dvCutlist.AddNew
                        For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                            drvNewCutlist(I2) = drvCutlist(I2)
                        Next
                        guidNewTempCutlistID = Guid.NewGuid

                        drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                        drvTempCutlist = tmpDv.AddNew
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                        drvCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("Batch") = "Fab Only"
                        drvNewCutlist("FabOnly") = True
                        drvNewCutlist("PKey") = -1
                        tmpDv.RowFilter = ""
                        drvNewCutlist("Pattern") = tmpCutlistIDs.Count + tmpDv.Count + 1

                        guidTempCutlistID = Guid.NewGuid
                        drvNewCutlist("TempID") = guidTempCutlistID
                        drvTempCutlist("TempCutlistID") = guidTempCutlistID
                        drvTempCutlist.EndEdit()

                        '' need to generate a record here for the new tempcutlist id
                        '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                        dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(0)("TempCutlistID").ToString & "' AND FabLocation = 'TOP' AND Tool = '" & dtFabTempData.DefaultView(0)("Tool") & "'"
                        Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                            Case "TOP"
                                drvNewCutlist("TopTool") = dvTempFabData(0)("Tool")

                            Case "BOTTOM"
                                drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                            Case "FRONT"
                                drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                            Case "BACK"
                                drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                        End Select

                        '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                        While dvTempFabData.Count > 0
                            dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                        End While

                        drvCutlist.EndEdit()

                        drvNewCutlist.EndEdit()
                        ' set the rowfilter to old rows only so subsequent find commands work 
                        tmpDv.RowFilter = "TempCutlistID <> '" & guidTempCutlistID.ToString & "'"
                    End If
                End If
                ' A third distinct row means the row at index 1 also moves; index 0 was moved
                ' above, and rows from index 2 on stay with the original entry.
                If dtFabTempData.DefaultView.Count > 2 Then
                    '           need to move the record in the temp fab table to the new tempcutlist id 
                    If tmpDv.Count > 0 Then
                        intRowFound = tmpDv.Find(dtFabTempData.DefaultView(1)("DoorSide"))
                        If intRowFound <> -1 Then
                            dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'TOP' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                            For i = dvTempFabData.Count - 1 To 0 Step -1
                                dvTempFabData(i)("TempCutlistID") = tmpDv(intRowFound)("TempCutlistID")
                            Next
                            tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(intRowFound)("TempCutlistID") & "'"
                        Else
                            '' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                            dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'TOP' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                            ' No tracked entry on this door side, so the tool goes to the first
                            ' remaining tracked entry, whatever its side.
                            For i = dvTempFabData.Count - 1 To 0 Step -1
                                dvTempFabData(i)("TempCutlistID") = tmpDv(0)("TempCutlistID")
                            Next
                            tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(0)("TempCutlistID") & "'"
                        End If
                    Else
                        '   cant we just use tempCutlistId as the new id for this missing side
                        ' doesnt exist yet need to create it and storge it in the tmpOriginal useage table
                        drvNewCutlist = dvCutlist.AddNew
                        For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                            drvNewCutlist(I2) = drvCutlist(I2)
                        Next
                        guidNewTempCutlistID = Guid.NewGuid

                        drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvTempCutlist = tmpDv.AddNew
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("Batch") = "Fab Only"
                        drvNewCutlist("FabOnly") = True
                        drvNewCutlist("PKey") = -1
                        tmpDv.RowFilter = ""
                        ' The filter is cleared first so every tracked row counts: 3 entries and 2
                        ' rows in tmpDv give Pattern 6.
                        drvNewCutlist("Pattern") = tmpCutlistIDs.Count + tmpDv.Count + 1

                        guidTempCutlistID = Guid.NewGuid
                        drvNewCutlist("TempID") = guidTempCutlistID
                        drvTempCutlist("TempCutlistID") = guidTempCutlistID
                        drvTempCutlist.EndEdit()

                        '' need to generate a record here for the new tempcutlist id
                        '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                        dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(1)("TempCutlistID").ToString & "' AND FabLocation = 'TOP' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                        Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                            Case "TOP"
                                drvNewCutlist("TopTool") = dvTempFabData(0)("Tool")

                            Case "BOTTOM"
                                drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                            Case "FRONT"
                                drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                            Case "BACK"
                                drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                        End Select

                        '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                        While dvTempFabData.Count > 0
                            dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                        End While

                        drvCutlist.EndEdit()
                        drvNewCutlist.EndEdit()

                    End If

                End If
                ' Clear the exclusions so the BOTTOM step can find entries created or reused for
                ' TOP.
                tmpDv.RowFilter = ""
            End With
            'SECOND PASS INDEX - counter for tracking tempid creation for subsequent joins
            With dtFabTempData.DefaultView
                .RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND " & _
                             "FabLocation = 'BOTTOM'"

                If dtFabTempData.DefaultView.Count > 1 Then
                    '           need to move the record in the temp fab table to the new tempcutlist id 
                    If tmpDv.Count > 0 Then
                        intRowFound = tmpDv.Find(dtFabTempData.DefaultView(0)("DoorSide"))
                    End If
                    If tmpDv.Count > 0 AndAlso intRowFound <> -1 Then
                        ' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                        dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'BOTTOM' AND Tool = '" & dtFabTempData.DefaultView(0)("Tool") & "'"
                        For i = dvTempFabData.Count - 1 To 0 Step -1
                            dvTempFabData(i)("TempCutlistID") = tmpDv(intRowFound)("TempCutlistID")
                        Next
                        tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(intRowFound)("TempCutlistID") & "'"
                    Else
                        '   cant we just use tempCutlistId as the new id for this missing side
                        ' doesnt exist yet need to create it and storge it in the tmpOriginal useage table
                        drvNewCutlist = dvCutlist.AddNew
                        For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                            drvNewCutlist(I2) = drvCutlist(I2)
                        Next
                        guidNewTempCutlistID = Guid.NewGuid

                        drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                        drvTempCutlist = tmpDv.AddNew
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(0)("DoorSide")
                        drvCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("Batch") = "Fab Only"
                        drvNewCutlist("FabOnly") = True
                        drvNewCutlist("PKey") = -1
                        tmpDv.RowFilter = ""
                        drvNewCutlist("Pattern") = tmpCutlistIDs.Count + tmpDv.Count + 1

                        guidTempCutlistID = Guid.NewGuid
                        drvNewCutlist("TempID") = guidTempCutlistID
                        drvTempCutlist("TempCutlistID") = guidTempCutlistID
                        drvTempCutlist.EndEdit()

                        '' need to generate a record here for the new tempcutlist id
                        '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                        dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(0)("TempCutlistID").ToString & "' AND FabLocation = 'BOTTOM' AND Tool = '" & dtFabTempData.DefaultView(0)("Tool") & "'"
                        Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                            Case "BOTTOM"
                                drvNewCutlist("BOTTOMTool") = dvTempFabData(0)("Tool")

                            Case "BOTTOM"
                                drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                            Case "FRONT"
                                drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                            Case "BACK"
                                drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                        End Select

                        '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                        While dvTempFabData.Count > 0
                            dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                        End While

                        drvCutlist.EndEdit()

                        drvNewCutlist.EndEdit()
                        ' set the rowfilter to old rows only so subsequent find commands work 
                        tmpDv.RowFilter = "TempCutlistID <> '" & guidTempCutlistID.ToString & "'"
                    End If
                End If
                If dtFabTempData.DefaultView.Count > 2 Then
                    '' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                    '           need to move the record in the temp fab table to the new tempcutlist id 
                    If tmpDv.Count > 0 Then
                        intRowFound = tmpDv.Find(dtFabTempData.DefaultView(1)("DoorSide"))
                        If intRowFound <> -1 Then
                            '' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                            dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'BOTTOM' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                            For i = dvTempFabData.Count - 1 To 0 Step -1
                                dvTempFabData(i)("TempCutlistID") = tmpDv(intRowFound)("TempCutlistID")
                            Next
                            tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(intRowFound)("TempCutlistID") & "'"
                        Else
                            '' need to use temp cutlist id from the tmp original useage top record that needs to be inserted into this one 
                            dvTempFabData.RowFilter = "TempCutlistID = '" & tmpCutlistIDs(I11).ToString & "' AND FabLocation = 'BOTTOM' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                            For i = dvTempFabData.Count - 1 To 0 Step -1
                                dvTempFabData(i)("TempCutlistID") = tmpDv(0)("TempCutlistID")
                            Next
                            tmpDv.RowFilter = "TempCutlistID <> '" & tmpDv(0)("TempCutlistID") & "'"
                        End If
                    Else
                        '   cant we just use tempCutlistId as the new id for this missing side
                        ' doesnt exist yet need to create it and storge it in the tmpOriginal useage table
                        drvNewCutlist = dvCutlist.AddNew
                        For I2 = 0 To dvCutlist.Table.Columns.Count - 1
                            drvNewCutlist(I2) = drvCutlist(I2)
                        Next
                        guidNewTempCutlistID = Guid.NewGuid

                        drvNewCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvTempCutlist = tmpDv.AddNew
                        drvTempCutlist("DoorSide") = dtFabTempData.DefaultView(1)("DoorSide")
                        drvCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("TempStickID") = guidNewTempCutlistID
                        drvNewCutlist("Batch") = "Fab Only"
                        drvNewCutlist("FabOnly") = True
                        drvNewCutlist("PKey") = -1

                        tmpDv.RowFilter = ""
                        drvNewCutlist("Pattern") = tmpCutlistIDs.Count + tmpDv.Count + 1

                        guidTempCutlistID = Guid.NewGuid
                        drvNewCutlist("TempID") = guidTempCutlistID
                        drvTempCutlist("TempCutlistID") = guidTempCutlistID
                        drvTempCutlist.EndEdit()

                        '' need to generate a record here for the new tempcutlist id
                        '   the fabtyle , toolname, x, y, flipped stuff for the current bad record needs to be copied over to the new rocord
                        dvTempFabData.RowFilter = "TempCutlistID = '" & dtFabTempData.DefaultView(1)("TempCutlistID").ToString & "' AND FabLocation = 'BOTTOM' AND Tool = '" & dtFabTempData.DefaultView(1)("Tool") & "'"
                        Select Case dvTempFabData(0)("FabLocation").ToString.Trim
                            Case "TOP"
                                drvNewCutlist("TopTool") = dvTempFabData(0)("Tool")

                            Case "BOTTOM"
                                drvNewCutlist("BottomTool") = dvTempFabData(0)("Tool")

                            Case "FRONT"
                                drvNewCutlist("FrontTool") = dvTempFabData(0)("Tool")

                            Case "BACK"
                                drvNewCutlist("BackTool") = dvTempFabData(0)("Tool")
                        End Select

                        '' need to move all of the temp cutlist records for this guy processing into the newly minted tempcutlist"
                        While dvTempFabData.Count > 0
                            dvTempFabData(0)("TempCutlistID") = guidTempCutlistID
                        End While

                        drvCutlist.EndEdit()

                        drvNewCutlist.EndEdit()
                    End If
                End If
                tmpDv.RowFilter = ""
            End With
        Next

        ' Leaves the fab view unfiltered for the caller.
        dvTempFabData.RowFilter = ""

        dtFabTempData = dvTempFabData.ToTable(True, tmpFieldNames)

        Exit Sub
err_handler:
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        ' The method stops after the message is shown.
        Exit Sub

    End Sub

    ''' <summary>
    ''' Adds to FabData one row per operation left in dvOps (the merges filter it to one fab code)
    ''' for the cut-list line tagged TempCutlistID. The operation's columns that FabData also has are
    ''' copied; the fab is placed at Position along the part, measured from the other end when
    ''' bMirror is set, and a Position below 0 keeps the operation's own X. The part height and
    ''' width come from row ExtIndex of dvExtrusion when there is one. Returns False for a circle (CL)
    ''' smaller than its tool, on which the merges stop with that message.
    ''' </summary>
    Private Function AddFabData(ByVal OrderID As Long, ByVal TempCutlistID As String, ByVal dvOps As DataView, ByVal fabData As DataCls,
                                ByVal dvExtrusion As DataView, ByVal ExtIndex As Integer, ByVal Position As String, ByVal PartLength As Single,
                                ByVal bMirror As Boolean) As Boolean
        If dvOps Is Nothing Then Return True
        Dim dX As Single
        For i As Integer = 0 To dvOps.Count - 1
            Dim dr As DataRow = fabData.DT.NewRow
            For Each col As DataColumn In dvOps.Table.Columns
                If fabData.DT.Columns.Contains(col.ColumnName) AndAlso Not fabData.DT.Columns(col.ColumnName).AutoIncrement AndAlso
                   String.Compare(col.ColumnName, "PKey", True) <> 0 AndAlso Not IsDBNull(dvOps(i)(col.ColumnName)) Then
                    dr(col.ColumnName) = dvOps(i)(col.ColumnName)
                End If
            Next
            dr("OrderID") = OrderID
            dr("TempCutlistID") = New Guid(TempCutlistID)
            If Val(Position) >= 0 Then
                dX = Val(Position)
            Else
                dX = NullCheckSingle(dr("XLocation"), 0)
            End If
            If bMirror AndAlso PartLength > 0 Then dX = PartLength - dX
            dr("XLocation") = Math.Round(dX, 4)
            If dvExtrusion IsNot Nothing AndAlso ExtIndex > -1 AndAlso ExtIndex < dvExtrusion.Count Then
                dr("MaterialHeight") = NullCheckSingle(dvExtrusion(ExtIndex)("HEIGHT"), 0)
                dr("MaterialWidth") = NullCheckSingle(dvExtrusion(ExtIndex)("DEPTH"), 0)
            End If
            ' A circle is cut with a tool smaller than it; one smaller than its tool cannot be made.
            If NullCheckStr(dr("FabCode")) = "CL" AndAlso NullCheckNum(dr("Diameter"), 0) - NullCheckNum(dr("ToolDia"), 0) < -0.005 Then Return False
            fabData.DT.Rows.Add(dr)
        Next
        Return True
    End Function

#End Region

End Class
