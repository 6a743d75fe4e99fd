' Imports a semicolon-delimited text file as a new order, turning each usable line into a Cutlist
' row and, when drilling is enabled, into FabData operation rows. The file is read, moved into a
' MergeBak backup folder, and the in-memory tables are built. Then every line is parsed by fixed
' column positions. Fab rows are tied to their cut through a GUID stored in TempID. Both tables
' are bulk-copied and linked by one UPDATE, and the new order is passed to SortIntoBatches. On
' Error handlers either reconnect to the rules database and restart at ImportStart, or report the
' error and return False.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Media
Imports Google.Apis.Sheets.v4.Data
Imports System.Math

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    ''' <summary>
    ''' Returns True only after both bulk copies, the link UPDATE and batch sorting have run.
    ''' Returns False when AddFabData fails or an error reaches the generic handler. With no path it
    ''' prompts for a file, and cancelling exits with the default False.
    ''' </summary>
    Private Function TorroLioMerge(Optional ByVal sFilePath As String = "") As Boolean
        On Error GoTo VBErr_Handler
        Dim bcCutlist, bcFabData As SqlBulkCopy
        Dim sFileName As String
        Dim sFullName() As String
        Dim sRemarks() As String
        Dim DataCls1, r400Data, OrderCls As DataCls
        Dim sOrders() As String
        Dim OrderRow As DataRow
        Dim dvCutlist As DataView
        Dim drv As DataRowView
        Dim sRowString() As String
        Dim sReinforcements() As String
        Dim dvNullDrills As DataView
        Dim ofd As New OpenFileDialog
        Dim sFileRead As String
        Dim nOrderID As Integer
        Dim sFileString() As String
        Dim sFileName2 As String
        Dim colOrderID As Integer
        Dim colName As Integer
        Dim colFrameName As Integer
        Dim colDescription As Integer
        Dim colQty As Integer
        Dim colLength As Integer
        Dim colFinish As Integer
        Dim col3Code As Integer
        Dim colToolingCode As Integer
        Dim colProductLine As Integer
        Dim colQASetting1 As Integer
        Dim colStickID As Integer
        Dim colMatFlow As Integer
        Dim colPartFunction As Integer
        Dim colBarcode As Integer
        Dim colBalance As Integer
        Dim colFrameSet As Integer
        Dim colReinforcement As Integer
        Dim colRouting As Integer
        Dim colQASetting2 As Integer
        Dim colDescriptionStartAt As Integer

        Dim nRowAsInteger As Integer
        Dim nRowAsSingle As Single
        Dim bFoundOne As Boolean
        Dim bIsSill As Boolean
        Dim bConfirmedUser As Boolean
        Dim bFirstOrder As Boolean

        Dim dvOrders As DataView
        Dim drvOrders As DataRowView
        Dim nCol As Integer
        Dim nRow As Integer

        Dim sReinfCodes As List(Of Double)
        Dim bIsReversed As Boolean
        Dim dvR400Fab As DataView
        Dim dvR400Op As DataView
        Dim dvR400Rule As DataView
        Dim sReinfCode400 As String
        Dim sReinfCodeSplit() As String
        Dim sFiler() As String
        Dim nN, y, z As Integer
        Dim sFiler1 As Integer

        ' Both branches end with the whole file held in sFileRead. From here on, the file on disk
        ' is only moved, never read again.
        If sFilePath = "" Then
            'prompt user to select file
            ofd.InitialDirectory = MergeLocation
            ofd.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
            If ofd.ShowDialog() = DialogResult.OK Then
                frmMain.Cursor = Cursors.WaitCursor
                My.Application.DoEvents()
                sFileRead = My.Computer.FileSystem.ReadAllText(ofd.FileName, Encoding.Default)
            Else
                Exit Function
            End If
            sFilePath = ofd.FileName.ToString
            sFullName = ofd.FileName.ToString.Split(New Char() {"\"c})
            sFileName = sFullName(sFullName.Count - 1)
            ' The last four characters are dropped as the extension, so "ABC123.txt" gives the
            ' default order name "ABC123".
            sFileName = sFileName.Substring(0, sFileName.Length - 4)
            sFileName2 = sFileName
        Else
            sFileRead = My.Computer.FileSystem.ReadAllText(sFilePath, Encoding.Default)
            sFullName = sFilePath.Split(New Char() {"\"c})
            sFileName = sFullName(sFullName.Count - 1)
            sFileName = sFileName.Substring(0, sFileName.Length - 4)
            sFileName2 = sFileName
        End If

        ' The source file is moved out of the merge folder before any parsing. A restart at
        ' ImportStart therefore works from the text already in memory and does not repeat this
        ' move.
        If My.Computer.FileSystem.DirectoryExists(MergeLocation & "\MergeBak\") Then
            ' If a backup with the same name already exists, the new file is kept beside it with a
            ' "New" prefix and the original is deleted. Otherwise it is simply moved.
            If My.Computer.FileSystem.FileExists(MergeLocation & "\MergeBak\" & sFullName(sFullName.Count - 1)) Then
                File.Copy(sFilePath, MergeLocation & "\MergeBak\" & "New" & sFullName(sFullName.Count - 1))
                File.Delete(sFilePath)
            Else
                File.Move(sFilePath, MergeLocation & "\MergeBak\" & sFullName(sFullName.Count - 1))
            End If

        Else
            My.Computer.FileSystem.CreateDirectory(MergeLocation & "\MergeBak\")
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sFullName(sFullName.Count - 1))
        End If

ImportStart:

        ' These "PKey = -1" queries return empty tables that only carry each table's schema. Rows
        ' built during the loop stay in memory until the bulk copies at the end.
        OrderCls = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        ' OrderRow("PKey") is read straight after UpdateTable, so the order key depends on this
        ' RowUpdated hook on the adapter.
        AddHandler OrderCls.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        OrderCls.DT.DefaultView.Sort = "NAME"
        ' TempStickID exists only in this in-memory view. It is removed again just before the
        ' Cutlist bulk copy.
        dvCutlist = GetDataView("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, "", True)
        AddDataViewColumns(dvCutlist, "TempStickID", "GUID", "", "")
        dvNullDrills = GetDataView("SELECT * FROM FabData WHERE PKey = -1", DataDB, "", True)
        r400Data = New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, False)
        ' The whole EXTRUSION table is loaded so that each part name and finish can be looked up
        ' during the loop.
        dvPartsToCheck = GetDataView("SELECT * FROM EXTRUSION", DataDB, "", True)
        dvPartsToCheck.Sort = "PART_NAME"

        ' The rules database is opened only when drilling is on and no connection exists yet. The
        ' connection string depends on the machine name, on bRSNetwork and on whether
        ' RSMultiDBLocation is blank. One machine-specific branch for a blank location also sets
        ' RSMultiDBLocation itself.
        If bHasDrills = True Then
            If RSMultiDataDB Is Nothing Then
                If RSMultiDBLocation = "" Then
                    If My.Computer.Name = "DEV-PC1" Then
                        Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    ElseIf My.Computer.Name = "DEV-LAPTOP1" Or My.Computer.Name.ToUpper = "DEV-LAPTOP2" Then
                        Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    ElseIf My.Computer.Name = "DEV-PC2" Then
                        RSMultiDBLocation = "MULTI_DATA"
                        Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;Password=<PASSWORD>;Persist Security Info=True;User ID=appuser;Initial Catalog=MULTI_DATA")
                    Else
                        If bRSNetwork = True Then
                            Call OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<PASSWORD>;Persist Security Info=True;User ID=appuser;Initial Catalog=Multi\Multi_Data;Data Source=" & sPrideLixServer)
                        Else
                            Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                        End If
                    End If
                Else
                    If My.Computer.Name = "DEV-PC1" Then
                        Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    ElseIf My.Computer.Name = "DEV-LAPTOP1" Or My.Computer.Name.ToUpper = "DEV-LAPTOP2" Then
                        Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    Else
                        If bRSNetwork = True Then
                            Call OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<PASSWORD>;Persist Security Info=True;User ID=appuser;Initial Catalog=Multi\Multi_Data;Data Source=" & sPrideLixServer)
                        Else
                            Call OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                        End If
                    End If


                End If

            End If
        End If

        ' dvR400Op supplies the operation rows that AddFabData receives after each RowFilter on a
        ' fab code. A failure here that mentions the rules library is what sends control to the
        ' reconnect path.
        If bHasDrills = True Then
            dvR400Rule = GetDataView("SELECT * FROM [FAB RULES LIBRARY]", RSMultiDataDB, "", True)
            dvR400Op = GetDataView("SELECT * FROM [FAB OPERATIONS]", RSMultiDataDB, "", True)
        End If

        ' Each CRLF-separated line is one record. The progress bar runs from 0 to the last line
        ' index, so its value is simply y.
        sRemarks = Split(sFileRead, vbNewLine)
        nOrderID = 0
        frmProgress1 = New frmProgress
        frmProgress1.UseTimer = False
        frmProgress1.ProgressBar1.Style = ProgressBarStyle.Continuous
        frmProgress1.ProgressBar1.Maximum = sRemarks.Count - 1
        frmProgress1.lblMessageLabel.Text = "MERGING " & sFileName2 & "..."
        frmProgress1.StartPosition = FormStartPosition.CenterScreen
        frmProgress1.ShowInTaskbar = False
        frmProgress1.Show(frmMain)
        frmProgress1.BringToFront()
        frmProgress1.Refresh()
        My.Application.DoEvents()
        For y = 0 To sRemarks.Count - 1
            frmProgress1.ProgressBar1.Value = y
            frmProgress1.ProgressBar1.Refresh()
            ' Blank lines and lines with fewer than five fields are skipped before any order is
            ' created.
            If sRemarks(y).Trim = "" Then
                Continue For
            End If
            sOrders = Split(sRemarks(y), ";")
            If sOrders.Count < 5 Then
                Continue For
            End If

            ' Only one order is created per file, on the first line that gets this far. nOrderID
            ' stays non-zero after that, so later lines reuse it.
            If nOrderID = 0 Then
                If OrderCls.DT.DefaultView.Find(sOrders(0)) = -1 Then
                    ''add new order
                    OrderRow = OrderCls.DT.NewRow
                    ' An existing order with the same name only triggers an optional rename.
                    ' Declining keeps the duplicate name.
                    dvOrders = GetDataView("SELECT * FROM Orders WHERE NAME = '" & sFileName2.Replace("'", "''") & "'", DataDB, "", True)
                    If dvOrders.Count > 0 Then
                        If OptYesNo("AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?", False, 0) = True Then
                            sFileName2 = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", sFileName2)
                        End If
                    End If
                    dvOrders.Dispose()
                    dvOrders = Nothing
                    ' The prompt repeats until the name is at most 50 characters.
                    Do While sFileName2.Length > 50
                        sFileName2 = InputBox("ORDER NAME MUST BE 50 CHARACTERS OR LESS. NEW ORDER NAME", "CHANGE ORDER NAME", sFileName2)

                    Loop
                    OrderRow("NAME") = sFileName2
                    OrderRow("LoadDate") = Now.ToString
                    OrderRow("IsSpecialMerge") = True
                    OrderCls.DT.Rows.Add(OrderRow)

                    OrderCls.UpdateTable()
                    nOrderID = NullCheckLong(OrderRow("PKey"))

                End If
            End If


            ' Field positions are fixed. Positions 17 and 21 are not read, and index 5 is assigned
            ' but never used below.
            colName = 0
            colFinish = 1
            colLength = 2
            colQty = 3
            colQASetting1 = 4
            colDescriptionStartAt = 5
            colFrameSet = 6
            col3Code = 7
            colToolingCode = 8
            colProductLine = 9
            colStickID = 10
            colBalance = 11
            colPartFunction = 12
            colBarcode = 13
            colMatFlow = 14
            colFrameName = 15
            colOrderID = 16
            colReinforcement = 18
            colDescription = 19
            colRouting = 20
            colQASetting2 = 22

            ' A line with 5 to 10 fields can still create the order but adds no cut.
            If sOrders.Count < 11 Then
                Continue For
            End If
            ''ADD CUTLIST ENTRY
            drv = dvCutlist.AddNew
            drv("REMARKS") = sOrders(col3Code)
            ' The 3-code field is split on "^". Its fourth part chooses the part function and its
            ' first part holds the fab list that is read later.
            sFiler = drv("Remarks").ToString.Split("^")

            ' "270", "90", "180" and "360" map to right jamb, left jamb, head and sill. A disabled
            ' side deletes the pending new row and moves to the next line. Any other value leaves
            ' PartFunction empty and keeps the row.
            Select Case sFiler(3)

                Case "270"

                    If bRJamb = False Then
                        drv.Delete()
                        Continue For
                    Else
                        drv("PartFunction") = "RIGHT JAMB"
                    End If

                Case "90"

                    If bLJamb = False Then
                        drv.Delete()
                        Continue For
                    Else
                        drv("PartFunction") = "LEFT JAMB"
                    End If

                Case "180"

                    If bHead = False Then
                        drv.Delete()
                        Continue For
                    Else
                        drv("PartFunction") = "HEAD"
                    End If

                Case "360"

                    If bSill = False Then
                        drv.Delete()
                        Continue For
                    Else
                        drv("PartFunction") = "SILL"
                    End If


            End Select

            drv("OrderID") = nOrderID
            drv("NAME") = sOrders(colName)
            drv("OrderName") = sFileName2
            drv("FINISH") = sOrders(colFinish)
            ' QASetting1 keeps only the text before the first "^" in that field.
            drv("QASetting1") = sOrders(colQASetting1).Substring(0, sOrders(colQASetting1).IndexOf("^"))

            '' ADD A CHECK HERE FOR PREEXISTING EXTRUSION
            dvPartsToCheck.Sort = "NAME"
            ' The view is re-sorted on NAME so that Find can look up the part name.
            nRow = dvPartsToCheck.Find(drv.Item("Name"))

            ' A new extrusion row is added when the name is unknown or its finish differs. Values
            ' are copied by column position from the cut row, up to the extrusion table's column
            ' count.
            If nRow = -1 OrElse NullCheckStr(dvPartsToCheck.Item(nRow)("Finish")) <> NullCheckStr(drv("Finish")) Then
                Dim drvExtru As DataRowView
                drvExtru = dvPartsToCheck.AddNew
                For z = 0 To dvPartsToCheck.Table.Columns.Count - 1
                    drvExtru(z) = drv(z)
                Next
                drvExtru.EndEdit()
            End If

            ' Val reads the leading number, so a text quantity such as "3 pcs" becomes 3 and a
            ' non-numeric one becomes 0.
            drv("QTY") = CInt(Val(sOrders(colQty)))
            drv("QTY_CUT") = 0
            drv("QtyUsed") = 0

            ' The length is rounded to 4 decimals. If it is longer than the pusher maximum minus
            ' Backup, the user is only warned and the cut is still added.
            nRowAsSingle = Round(Val(sOrders(colLength)), 4)
            If CDbl(nRowAsSingle) > CDbl(MaxDim(mPusher) - Backup) Then
                OPTMSG("YOU HAVE A CUT OF LENGTH " & nRowAsSingle & " THAT IS TOO LONG TO RUN WITH YOUR CURRENT SETTINGS, EITHER SPLICE THIS CUT OR ADJUST MAXIMUM PUSHER DIMENSION TO REFLECT RAIL LENGTH", True)
            End If

            drv("LENGTH") = nRowAsSingle
            drv("CutLENGTH") = nRowAsSingle
            drv("ToolingCode") = sOrders(colToolingCode)
            '' ''This is what we display as the live stick
            drv("CartNumber") = ""
            drv("CartRow") = ""
            drv("MaterialFlow") = sOrders(colMatFlow)
            drv("FrameName") = sOrders(colFrameName)
            drv("FrameSet") = sOrders(colFrameSet)
            ' Batch and Sequence both take the number before the first "-" of the frame set, so
            ' "12-3" gives 12 for each.
            drv("Batch") = CInt(sOrders(colFrameSet).Substring(0, sOrders(colFrameSet).IndexOf("-")))
            drv("Sequence") = CInt(sOrders(colFrameSet).Substring(0, sOrders(colFrameSet).IndexOf("-")))

            drv("ProductLine") = sOrders(colProductLine)
            drv("StickID") = sOrders(colFrameSet)
            drv("BIN_INFO") = sOrders(colFrameSet)
            drv("Barcode") = sOrders(colBarcode)
            drv("OrderLineWindow") = sOrders(colBarcode)
            drv("Balance") = sOrders(colBalance)

            ' Miter angles are set by machine version. When feeding left to right the lead is 45
            ' and the trail 135; otherwise the two are swapped. On old 1400 machines, a
            ' manufacturer match limits the 45/135 angles to names containing "1001". v214 and
            ' v645 always get 45/135, and the fallback is square 90/90.
            If bIsOld1400 Then

                If Mfg.ToUpper.Contains("ELVOVIO") Then

                    If drv("NAME").ToString.Contains("1001") Then
                        If FEED_LEFT_TO_RIGHT Then
                            drv("LeadAngle") = 45
                            drv("TrailAngle") = 135
                        Else
                            drv("LeadAngle") = 135
                            drv("TrailAngle") = 45
                        End If
                    Else
                        drv("LeadAngle") = 90
                        drv("TrailAngle") = 90
                    End If

                Else
                    If FEED_LEFT_TO_RIGHT Then
                        drv("LeadAngle") = 45
                        drv("TrailAngle") = 135
                    Else
                        drv("LeadAngle") = 135
                        drv("TrailAngle") = 45
                    End If
                End If

            ElseIf RhinoVersion = RV.v145_Sigma7 AndAlso drv("NAME").ToString.ToUpper.Contains("2132") Then
                If FEED_LEFT_TO_RIGHT Then
                    drv("LeadAngle") = 45
                    drv("TrailAngle") = 135
                Else
                    drv("LeadAngle") = 135
                    drv("TrailAngle") = 45
                End If
            ElseIf RhinoVersion = RV.v214 OrElse RhinoVersion = RV.v645 Then

                drv("LeadAngle") = 45
                drv("TrailAngle") = 135
            Else
                drv("LeadAngle") = 90
                drv("TrailAngle") = 90
            End If

            drv("LeadAngleType") = "MITER"
            drv("TrailAngleType") = "MITER"
            ' ProjectName is the first six characters of the raw QASetting1 field, including any
            ' text after the "^".
            drv("ProjectName") = sOrders(colQASetting1).Substring(0, 6)

            ' Remaining nulls are replaced with "" for String columns and False for Boolean
            ' columns. Columns of other types stay DBNull.
            For nCol = 0 To dvCutlist.Table.Columns.Count - 1
                If IsDBNull(drv(nCol)) Then
                    Select Case dvCutlist.Table.Columns(nCol).DataType
                        Case GetType(String)
                            drv(nCol) = ""
                        Case GetType(Boolean)
                            drv(nCol) = False
                    End Select
                End If
            Next

            ''REINFORCEMENT CODE IF THERE IS ONE
            If sOrders.Count > colReinforcement Then
                drv("ReinforcementCode") = sOrders(colReinforcement)
                If sOrders.Count > colDescription Then
                    drv("PartDescription") = sOrders(colDescription)
                    If sOrders.Count > colRouting Then
                        drv("PartRouting") = sOrders(colRouting)
                    End If
                End If
            End If
            If sOrders.Count - 1 >= colQASetting2 Then
                drv("QASetting2") = sOrders(colQASetting2)
            End If
            ' The same GUID goes into the cut's TempID and into every AddFabData call for this
            ' cut. The UPDATE after the bulk copies joins FabData.TempCutListID to CutList.TempID
            ' to fill in the real CutListID.
            Dim NewID As Guid
            NewID = Guid.NewGuid
            drv("TempID") = NewID.ToString

            drv.EndEdit()

            If bHasDrills = True Then
                Dim nInd As Integer = -1
                sReinfCodes = New List(Of Double)
                bIsReversed = False
                ' bIsReversed is passed to AddFabData for regular fabs. It is True exactly when
                ' feeding left to right.
                If FEED_LEFT_TO_RIGHT Then bIsReversed = True

                ' The fab list is comma-separated, and each entry is "code\value\value...". The
                ' code picks the operation, and each value after it causes one AddFabData call.
                sFiler = sFiler(0).Split(",")
                For sFiler1 = 0 To sFiler.Count - 1
                    sReinfCodeSplit = sFiler(sFiler1).Split("\")
                    ' An entry with no "\" has no values and is skipped silently. An empty code
                    ' produces a warning and is also skipped.
                    If sReinfCodeSplit.Count = 1 Then
                        Continue For
                    End If
                    If sReinfCodeSplit(0) = "" Then
                        OPTMSG("ERROR ON " & drv("Bin_Info") & " - MISSING FAB CODE, FAB WILL BE SKIPPED", False)
                        Continue For
                    End If


                    ' When the manufacturer string matches, the raw code is used as is. Otherwise
                    ' a library name is built from the part name and the code.
                    If Mfg.ToUpper.Contains("ELVOVIO") Then
                        sReinfCode400 = sReinfCodeSplit(0)
                    Else
                        ' Codes below 10 get a zero pad. With part name "6231A" and code 1, the
                        ' name is "62-F-01". With code 7 on a right part it is "62-R-07". With
                        ' name "1305X" and code 3 it is "F-1305-003". Codes of 10 or more take no
                        ' pad, for example "62-15". Because "62" is tested before "61" and "13", a
                        ' name like "1362" follows the 62 rules.
                        If CInt(sReinfCodeSplit(0)) < 10 Then
                            If drv("Name").ToString.Contains("62") Then
                                If sReinfCodeSplit(0) = 1 Then
                                    If drv("Name").ToString.Contains("6222") Or drv("Name").ToString.Contains("6243") Then
                                        sReinfCode400 = "62-0" & sReinfCodeSplit(0)
                                    ElseIf drv("Name").ToString.Contains("6231") Or drv("Name").ToString.Contains("6242") Then
                                        sReinfCode400 = "62-F-0" & sReinfCodeSplit(0)
                                    Else
                                        sReinfCode400 = "62-0" & sReinfCodeSplit(0)
                                    End If
                                ElseIf sReinfCodeSplit(0) = 7 Then
                                    If drv("PartFunction").ToString.Contains("RIGHT") Then
                                        sReinfCode400 = "62-R-0" & sReinfCodeSplit(0)
                                    Else
                                        sReinfCode400 = "62-0" & sReinfCodeSplit(0)
                                    End If
                                Else
                                    sReinfCode400 = "62-0" & sReinfCodeSplit(0)
                                End If

                            ElseIf drv("Name").ToString.Contains("61") Then
                                sReinfCode400 = "61-0" & sReinfCodeSplit(0)
                            ElseIf drv("Name").ToString.Contains("13") Then
                                sReinfCode400 = "F-" & drv("Name").ToString.Substring(0, 4) & "-00" & sReinfCodeSplit(0)
                            Else
                                sReinfCode400 = drv("Name").ToString.Substring(0, 2) & "-0" & sReinfCodeSplit(0)
                            End If
                        Else
                            If drv("Name").ToString.Contains("62") Then
                                sReinfCode400 = "62-" & sReinfCodeSplit(0)
                            ElseIf drv("Name").ToString.Contains("61") Then
                                sReinfCode400 = "61-" & sReinfCodeSplit(0)
                            Else
                                sReinfCode400 = drv("Name").ToString.Substring(0, 2) & "-" & sReinfCodeSplit(0)
                            End If
                        End If
                    End If
                    ' The filter limits the operations passed to AddFabData to those of the
                    ' resolved library name.
                    dvR400Op.RowFilter = "NAME = '" & sReinfCode400 & "'"
                    For z = 1 To sReinfCodeSplit.Count - 1

                        ' If any single AddFabData call fails, the whole merge goes to the failure
                        ' path. Nothing is bulk-copied, because the bulk copies only run after the
                        ' loop finishes.
                        If AddFabData(nOrderID, NewID.ToString, dvR400Op, r400Data,
                                      dvR400Fab, nInd, NullCheckStr(sReinfCodeSplit(z)), nRowAsSingle, bIsReversed) = False Then
                            GoTo VBErr_Handler1

                        End If
                    Next z
                Next sFiler1

                ' Sills also get one weep operation named after the part family. It is passed -1
                ' as its value and is never reversed.
                If drv("PartFunction") = "SILL" Then

                    If drv("Name").ToString.Contains("62") Then
                        sReinfCode400 = "62-Weep"
                    ElseIf drv("Name").ToString.Contains("61") Then
                        sReinfCode400 = "61-Weep"
                    Else
                        sReinfCode400 = drv("Name").ToString.Substring(0, 2) & "-Weep"
                    End If
                    dvR400Op.RowFilter = "NAME = '" & sReinfCode400 & "'"
                    If AddFabData(nOrderID, NewID.ToString, dvR400Op, r400Data,
                                      dvR400Fab, nInd, -1, nRowAsSingle, False) = False Then
                        GoTo VBErr_Handler1

                    End If
                End If
            End If

        Next
        ' FabData is copied before Cutlist, and the link UPDATE runs only after both are in the
        ' database.
        bcFabData = New SqlBulkCopy(DataDB)
        bcFabData.DestinationTableName = "[FabData]"
        bcFabData.WriteToServer(r400Data.DT)
        bcFabData.Close()

        ' The column added only in memory is dropped so the copied table's columns match Cutlist.
        ' SqlBulkCopy maps columns by position unless mappings are given.
        dvCutlist.Table.Columns.Remove("TempStickID")

        bcCutlist = New SqlBulkCopy(DataDB)
        bcCutlist.DestinationTableName = "[Cutlist]"
        bcCutlist.WriteToServer(dvCutlist.ToTable)
        bcCutlist.Close()


        ' This replaces each fab row's temporary GUID link with the real Cutlist key, limited to
        ' this order.
        ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & nOrderID.ToString & "')", DataDB)

        Call SortIntoBatches(nOrderID, True)
        frmProgress1.Close()
        Call LoadOrders(False)


        Return True

' This path is reached only when AddFabData returns False. It closes the progress form, reports
' the failure and returns False.
VBErr_Handler1:
        frmProgress1.Close()
        OPTMSG("MERGE FAILED", False)
        Return False


VBErr_Handler:
        ' A failure that names the rules library triggers a reconnect, then the import restarts at
        ' ImportStart. If the reconnect fails, a message is shown and the generic error path follows.
        If Err.Description.ToUpper.Contains("FAB RULES LIBRARY") Then
            ' The reconnect is tried once, with a string that depends on bRSNetwork. Restarting at
            ' ImportStart rebuilds every working table, so rows from the failed pass are thrown
            ' away.
            If bRSNetwork = True Then
                If OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<PASSWORD>;Persist Security Info=True;User ID=appuser;Initial Catalog=Multi\Multi_Data;Data Source=" & sPrideLixServer) = False Then
                    OPTMSG("UNABLE TO CONNECT TO PRIDELIX DB", False)
                Else
                    Resume ImportStart
                End If
            Else
                If OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True") = False Then

                    OPTMSG("UNABLE TO CONNECT TO PRIDELIX DB", False)
                Else
                    Resume ImportStart
                End If
            End If

        End If

        ' When a move fails because the backup already exists, the old backup is deleted, the file
        ' is moved again, and execution continues after the failed statement.
        If Err.Description.Contains("file exists") Or Err.Description.Contains("already exists") Then
            File.Delete(MergeLocation & "\MergeBak\" & sFullName(sFullName.Count - 1))
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sFullName(sFullName.Count - 1))
            Resume Next

        End If
        ' Every other error closes the progress form if it was created, shows the error text, and
        ' returns False.
        If frmProgress1 IsNot Nothing Then frmProgress1.Close()
        SafelyDisplayError(Err.Description, "")

        Return False
        Resume
    End Function
End Class
