' Imports a comma-separated cut file as a new order. The file is read, then moved into a MergeBak
' folder. Each usable line becomes one cut list row, and when bHasDrills is set AddFabData adds
' fabrication rows. The order row is inserted straight away to get its key. Cut list and fab rows
' stay in memory, linked by a per-row GUID, until two bulk copies and a join update give the fab
' rows their real cut list keys. The class flag bMerging stays raised while the merge runs, and
' RSMultiDataDB is opened when needed and closed at the end and in both error handlers.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Text
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Threading
Imports TelneDex.modXMLClasses
Imports C1.Win.C1Input

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC
    ''' <summary>
    ''' Merges the file at sFilePath, or a file picked in a dialog when sFilePath is empty. It sets
    ''' no return value; the results are a new ORDERS row, CUTLIST and FabData rows, the source file
    ''' moved to the backup folder, and a reloaded order list.
    ''' </summary>
    Private Function BrivatiaMerge(Optional ByVal sFilePath As String = "")
        ' Any runtime error jumps to OnError. A name clash on the backup move is retried there;
        ' any other error deletes whatever this order has already written.
        On Error GoTo OnError
        Dim sBuff As String
        Dim ole As OpenFileDialog = New OpenFileDialog
        Dim sFileContents As String = ""
        Dim vData() As String
        Dim sJobName As String = ""
        Dim sCutData() As String
        Dim order As DataCls
        Dim curcutlist As DataCls
        Dim dtFabData As DataCls
        Dim dtValidScanList As DataCls
        Dim dvExtrusion As DataView
        Dim dvRules As DataView
        Dim dvOps As DataView
        Dim rowOrder As System.Data.DataRow
        Dim rowCutList As System.Data.DataRow
        Dim rowFabData As System.Data.DataRow
        Dim idxMaxMerged As Integer
        Dim idxCurPart As Integer
        Dim idxPartType As Integer
        Dim idxProjName As Integer
        Dim idxLength As Integer
        Dim idxBin As Integer
        Dim idxImportOrderNo As Integer
        Dim idxStickID As Integer
        Dim idxTotalSticks As Integer
        Dim idxDesc As Integer
        Dim idxMat1 As Integer
        Dim idxMat2 As Integer
        Dim idxMat3 As Integer
        Dim idxMat4 As Integer
        Dim idxMat5 As Integer
        Dim idxCode As Integer
        Dim idxSize As Integer
        Dim idxNominalSize As Integer
        Dim idxMachineNum As Integer
        Dim idxFin As Integer
        Dim idxFinLengthConv As Integer
        Dim idxRadius As Integer
        Dim idxWidth As Integer
        Dim idxHeight As Integer
        Dim idxSaw As Integer
        Dim idxSawBladeQty As Integer
        Dim idxThickness As Integer
        Dim idxQty As Integer
        Dim idxQtyCut As Integer
        Dim idxBarcode As Integer
        Dim idxWindowHt As Integer
        Dim idxWindowWd As Integer
        Dim idxBalance As Integer
        Dim idxBatch As Integer
        Dim idxDrill1 As Integer
        Dim idxDrill2 As Integer
        Dim idxDrill3 As Integer
        Dim idxDrill4 As Integer
        Dim idxDrill5 As Integer
        Dim idxDrill6 As Integer
        Dim idxDrill7 As Integer
        Dim idxDrill8 As Integer
        Dim idxDrill9 As Integer
        Dim idxDrill10 As Integer
        Dim idxDrill11 As Integer
        Dim idxDrill12 As Integer
        Dim idxStick As Integer
        Dim idxLockID As Integer
        Dim idxPunchMult1 As Integer
        Dim idxPunchMult2 As Integer
        Dim idxPunchMult3 As Integer
        Dim idxPunchMult4 As Integer
        Dim idxPunchMult5 As Integer
        Dim idxPunchMult6 As Integer
        Dim idxPunchMult7 As Integer
        Dim idxPunchMult8 As Integer
        Dim idxPunchMult9 As Integer
        Dim idxPunchMult10 As Integer
        Dim idxPunchMult11 As Integer
        Dim idxPunchMult12 As Integer
        Dim idxCNC1Mult1 As Integer
        Dim idxCNC1Mult2 As Integer
        Dim idxCNC1Mult3 As Integer
        Dim idxCNC1Mult4 As Integer
        Dim idxCNC1Mult5 As Integer
        Dim idxCNC1Mult6 As Integer
        Dim idxCNC1Mult7 As Integer
        Dim idxCNC1Mult8 As Integer
        Dim idxCNC1Mult9 As Integer
        Dim idxCNC1Mult10 As Integer
        Dim idxCNC1Mult11 As Integer
        Dim idxCNC1Mult12 As Integer
        Dim idxCNC2Mult1 As Integer
        Dim idxCNC2Mult2 As Integer
        Dim idxCNC2Mult3 As Integer
        Dim idxCNC2Mult4 As Integer
        Dim idxCNC2Mult5 As Integer
        Dim idxCNC2Mult6 As Integer
        Dim idxCNC2Mult7 As Integer
        Dim idxCNC2Mult8 As Integer
        Dim idxCNC2Mult9 As Integer
        Dim idxCNC2Mult10 As Integer
        Dim idxCNC2Mult11 As Integer
        Dim idxCNC2Mult12 As Integer
        Dim sBadMessage As String
        Dim sBuildingList As String
        Dim dtmDateStart As DateTime
        Dim dtmDateFinish As DateTime
        Dim lblErrorLabel2 As Label
        Dim lbOrders As ListBox
        Dim bindSourceOrders As BindingSource
        Dim dt As DataTable
        Dim qtyCutOff As Integer
        Dim TPSOrderNo As Long
        Dim msg As String
        Dim dval As Double
        Dim cSrcFormat As Integer
        Dim cSrcSeq As Integer
        Dim tStr As String
        Dim idxRemarks As Integer
        Dim idxAppExtra As Integer
        Dim idxStockLenExtra As Integer
        Dim idxStartExtra As Integer
        Dim nFormat As Integer
        Dim nSubFormat As Integer
        Dim sHdr As String
        Dim CrLf As String
        Dim nLines As Integer
        Dim nWords As Integer
        Dim nSort As Integer
        Dim nHoles As Integer
        Dim splitChar As String
        Dim nemptyField As Integer
        Dim nHasData As Integer
        Dim nIniCutOff As Integer
        Dim sStr As String
        Dim sAry() As String
        Dim nQ As Integer
        Dim nPos As Integer
        Dim idx As Integer
        Dim lSeq As Long
        Dim sSingleCut As Integer
        Dim Dpc As Double
        Dim keyColor As KnownColor
        Dim n As Short
        Dim idxMat6 As Integer
        Dim idxMultiColor As Integer
        Dim idxAction As Integer
        Dim idxStockNo As Integer
        Dim idxExtaLength As Integer
        Dim idxTotalLength As Integer
        Dim idxBattenLength As Integer
        Dim idxSAPExtrusion As Integer
        Dim idxSAPHardware As Integer
        Dim idxAssembly As Integer
        Dim idxFabCode As Integer
        Dim idxCALNestCode As Integer
        Dim idxInspt As Integer
        Dim idxFrameMat As Integer
        Dim idxColor As Integer
        Dim col As Integer
        Dim objFile As StreamWriter
        Dim curLine As Integer
        Dim ShopOrderNumber As String
        Dim DPL As String
        Dim sScript As String
        Dim sAssembly As String
        Dim lotNumber As String
        Dim datePromised As String
        Dim orderdate As String
        Dim extPrice As Single
        Dim VertBlindRoundDiamIdx As Integer
        Dim VertBlindIfRoundIdx As Integer
        Dim CosRunInchesIdx As Integer
        Dim CosRunFinishColorIdx As Integer
        Dim CosPvdcPanelFinishColorIdx As Integer
        Dim CosAssemblyLineItemIdx As Integer
        Dim CosAssemblyFinishColorIdx As Integer
        Dim CosVertOffsetIdx As Integer
        Dim CosHorizOffsetIdx As Integer
        Dim reinfLength As Single
        Dim partLength As Single
        Dim partHeight As Single
        Dim partDepth As Single
        Dim multiLenStk As String
        Dim multiLenPartNo As String
        Dim multiStkLens() As Single
        Dim addedStks As Integer
        Dim bContinue As Boolean
        Dim materialCode As String
        Dim tStr2 As String
        Dim customerOrderNum As String
        Dim NewLockID As Integer
        Dim lastLockID As Integer
        Dim sDwgRtng As String = ""
        Dim bMergeFromCSV As Boolean
        Dim dvImportSort As DataView
        Dim extrusionData As DataView
        Dim extFound As Integer
        Dim extHeight As Single
        Dim extDepth As Single
        Dim extHeightx As Single
        Dim extDepthx As Single
        Dim newPartHeight As Single
        Dim newPartWidth As Single
        Dim newPartDiam As Single
        Dim topFence As Single
        Dim frontFence As Single
        Dim fabCode As String
        Dim fabText As String
        Dim fabData As String = ""
        Dim sSql As String = ""
        Dim prevOrderMach As Integer
        Dim ext As Boolean
        Dim imp_StickID As Integer
        ' One StringBuilder is reused for every cut row and is emptied by setting Length to 0
        ' before each row's fab string is built.
        Dim OrderFabData As New StringBuilder("")

        ' StickID numbering starts at 0 for each merge and goes up by one for each line that
        ' becomes a cut row.
        imp_StickID = 0
        ' Fixed zero-based column positions within each comma-separated line. Index variables not
        ' assigned here stay at 0, and some share a position: column 4 feeds the project name, the
        ' barcode and OrderLineWindow.
        idxPartType = 0
        idxFin = 1
        idxLength = 18
        idxQty = 3
        idxProjName = 4
        idxBarcode = 4
        idxMachineNum = 5
        idxBin = 6
        idxSawBladeQty = 7
        idxBatch = 8
        idxWindowHt = 10
        idxWindowWd = 11
        idxSAPHardware = 12
        idxSAPExtrusion = 13
        idxAssembly = 14
        idxStockNo = 15
        idxThickness = 17
        idxStickID = 2
        idxStockLenExtra = 20
        idxBattenLength = 22
        idxFabCode = 24
        ' Columns 24 to 35, plus 40 and 41, carry fabrication entries. They are read later in
        ' pairs, and each pair is tied to one operation number.
        idxCNC1Mult1 = 25
        idxDrill2 = 26
        idxCNC2Mult4 = 27
        idxCNC1Mult5 = 28
        idxCNC2Mult1 = 29
        idxCNC2Mult5 = 40
        idxDrill7 = 30
        idxPunchMult1 = 31
        idxCNC1Mult2 = 32
        idxPunchMult3 = 33
        idxPunchMult4 = 34
        idxPunchMult5 = 35
        idxCNC2Mult2 = 41

        ' Cleared again at the normal end and in both error handlers, so it marks a merge in
        ' progress.
        bMerging = True

        ' The second database is opened only when drilling is on and no connection is held. Every
        ' finishing path below closes it and sets it to Nothing, so each merge with drills opens
        ' it again here.
        If bHasDrills AndAlso RSMultiDataDB Is Nothing Then
            RSMultiDBLocation = "C:\Program Files (x86)\SoltaLin Group\PrideLix\Multi_Data.MDF"
            ' Certain development machine names use a different database file path and the
            ' SQLEXPRESS2014 instance. The first name is compared exactly and the second after
            ' upper-casing. All other machines use the default path and the SQLEXPRESS instance.
            If My.Computer.Name = "DEV-WS01" Or My.Computer.Name.ToUpper = "DEV-WS02" Then
                RSMultiDBLocation = "C:\PrideLixDB\Multi_Data.MDF"
            End If
            If RSMultiDBLocation = "" Then
                If My.Computer.Name = "DEV-WS03" Then
                    OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                Else
                    If My.Computer.Name = "DEV-WS01" Or My.Computer.Name.ToUpper = "DEV-WS02" Then
                        OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    Else
                        OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    End If
                End If
            Else
                If My.Computer.Name = "DEV-WS03" Then
                    OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                Else
                    If My.Computer.Name = "DEV-WS01" Or My.Computer.Name.ToUpper = "DEV-WS02" Then
                        OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    Else
                        OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS;AttachDbFilename=" & RSMultiDBLocation & ";Integrated Security=True;Connect Timeout=30;User Instance=True")
                    End If
                End If
            End If
        End If

        ' With no path given the user picks the file. Cancel leaves before any file is read or
        ' moved and before any database row is created.
        If sFilePath = "" Then
            Dim res As Integer
            Dim fname As String

            ole.InitialDirectory = MergeLocation
            res = ole.ShowDialog()
            If res = Windows.Forms.DialogResult.OK Then
                frmMain.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor show before the file read, which may take a while.
                My.Application.DoEvents()
            Else
                Exit Function
            End If
            ' Encoding.Default is the system ANSI code page on .NET Framework, so the file is
            ' expected to be in that encoding rather than UTF-8 with no BOM.
            sFileContents = My.Computer.FileSystem.ReadAllText(ole.FileName, System.Text.Encoding.Default)
            fname = ole.FileName.Substring(ole.FileName.Length - 4, 4)

            ' The job name is the last path segment without its last four characters. For example
            ' "D:\cuts\JOB42.csv" gives "JOB42.csv" and then "JOB42". A file name shorter than
            ' four characters makes Substring throw, which leads to OnError.
            sFilePath = ole.FileName.ToString
            sAry = ole.FileName.ToString.Split("\")
            sJobName = sAry(sAry.Count - 1)
            sJobName = sJobName.Substring(0, sJobName.Length - 4)
        Else
            ' A caller-supplied path gets the same job-name rule, and sAry keeps the split path
            ' for the backup move below.
            sFileContents = My.Computer.FileSystem.ReadAllText(sFilePath, System.Text.Encoding.Default)
            sAry = sFilePath.Split("\")
            sJobName = sAry(sAry.Count - 1)
            sJobName = sJobName.Substring(0, sJobName.Length - 4)
        End If

        ' The source file is moved, not copied, before any parsing. If the merge fails later, the
        ' file is already gone from its original place and sits in MergeBak under its own name. A
        ' clash with an earlier backup of the same name is handled in OnError.
        If My.Computer.FileSystem.DirectoryExists(MergeLocation & "\MergeBak\") Then
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sAry(sAry.Count - 1))
        Else
            My.Computer.FileSystem.CreateDirectory(MergeLocation & "\MergeBak\")
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sAry(sAry.Count - 1))
        End If

        ' The PKey = -1 filter loads each table's columns with no existing rows, so these tables
        ' hold only what this merge adds. Their column order matches the database tables, and the
        ' bulk copies at the end depend on that.
        order = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        ' The RowUpdated handler is attached before the only UpdateTable on this table. The PKey
        ' read right after that update becomes TPSOrderNo, which every cut row and fab row refers
        ' to.
        AddHandler order.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_PKey
        order.DT.DefaultView.Sort = "NAME"
        curcutlist = New DataCls("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, True, True, False)
        dtFabData = New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, False)
        dtValidScanList = New DataCls("SELECT * FROM ScanList WHERE PKey = -1", DataDB, True, True, False)
        ' DataView.Find searches the sort column, so sorting by PART_NAME is what lets the
        ' per-line lookup by cleaned part name work.
        dvExtrusion = GetDataView("SELECT * FROM EXTRUSION", DataDB, "", True)
        dvExtrusion.Sort = "PART_NAME"
        ' dvOps is used only inside the bHasDrills block below, so both fab tables are loaded only
        ' when drilling is on.
        If bHasDrills Then
            dvRules = GetDataView("SELECT * FROM [FAB RULES LIBRARY]", RSMultiDataDB, "", True)
            dvOps = GetDataView("SELECT * FROM [FAB OPERATIONS]", RSMultiDataDB, "", True)
        End If
        ' The file is split on CR LF pairs. A file whose lines end in bare LF gives one element
        ' holding the whole text.
        sCutData = Split(sFileContents, vbNewLine)
        TPSOrderNo = 0
        frmProgress1 = New frmProgress
        frmProgress1.UseTimer = False
        frmProgress1.ProgressBar1.Style = ProgressBarStyle.Continuous
        ' The progress maximum is the last line index, matching the loop counter's range.
        frmProgress1.ProgressBar1.Maximum = sCutData.Count - 1
        frmProgress1.lblMessageLabel.Text = "MERGING " & sJobName & "..."
        frmProgress1.StartPosition = FormStartPosition.CenterScreen
        frmProgress1.ShowInTaskbar = False
        frmProgress1.Show(frmMain)
        frmProgress1.BringToFront()
        frmProgress1.Refresh()
        My.Application.DoEvents()

        ' VertBlindRoundDiamIdx is used here only as the line index.
        For VertBlindRoundDiamIdx = 0 To sCutData.Count - 1 'VertBlindRoundDiamIdx = MERGE LOOP
            frmProgress1.ProgressBar1.Value = VertBlindRoundDiamIdx
            frmProgress1.ProgressBar1.Refresh()
            ' Blank or whitespace-only lines are skipped without creating anything.
            If sCutData(VertBlindRoundDiamIdx).Trim = "" Then
                Continue For
            End If
            ' CurIteration is set through the frmProgress type, not the frmProgress1 instance.
            frmProgress.CurIteration = VertBlindRoundDiamIdx
            ' Fields are split on every comma with no quote handling. A value that contains a
            ' comma therefore moves every later column one place to the right.
            vData = Split(sCutData(VertBlindRoundDiamIdx), ",")
            ' Lines with fewer than five fields are ignored completely, including for creating the
            ' order.
            If vData.Count < 5 Then
                Continue For
            End If

            prevOrderMach = 0
            ' The first line with at least five fields creates the order, even if that line has
            ' fewer than 22 fields and is then skipped as a cut row.
            If TPSOrderNo = 0 Then
                rowOrder = order.DT.NewRow

                ' Single quotes in the job name are doubled for the SQL literal. If the user
                ' declines to rename, the duplicate name is kept and a second order with that name
                ' is inserted.
                Dim dv As DataView = GetDataView("SELECT * FROM Orders WHERE NAME = '" & sJobName.Replace("'", "''") & "'", DataDB, "", True)
                If dv.Count > 0 Then
                    sBadMessage = "AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?"
                    If CALTENIX.OptYesNo(sBadMessage, False, 0) Then
                        sJobName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", sJobName)
                    End If
                End If
                dv.Dispose()
                dv = Nothing
                rowOrder("NAME") = sJobName
                rowOrder("LoadDate") = Now.ToString

                ' The order's machine comes from column 5 of the first qualifying line. Val reads
                ' leading digits only, so "12x" gives 12 and text gives 0.
                prevOrderMach = CInt(Val(vData(idxMachineNum)))
                rowOrder("MACHINE") = prevOrderMach
                order.DT.Rows.Add(rowOrder)
                ' The order is written to the database here, well before the cut rows. From this
                ' point a failure must delete by TPSOrderNo, which both handlers do.
                order.UpdateTable()
                TPSOrderNo = NullCheckLong(rowOrder("PKey"))
            End If

            ' Twenty-two fields guarantee that every column read below up to index 21 exists.
            ' Shorter lines add no cut row but do not stop the loop.
            If vData.Count < 22 Then
                Continue For
            End If
            rowCutList = curcutlist.DT.NewRow
            rowCutList("OrderID") = TPSOrderNo
            ' Part names longer than 50 characters are cut to the first 49 and trimmed, then all
            ' dots are removed. For example "AB.100" becomes "AB100", and an empty result becomes
            ' "PART". This cleaned name is also the key for the extrusion lookup.
            sStr = vData(idxPartType)
            If sStr.Length > 50 Then
                sStr = sStr.Substring(0, 49).Trim
            End If
            sStr = sStr.Replace(".", "")
            If sStr = "" Then
                sStr = "PART"
            End If
            rowCutList("NAME") = sStr
            ' The GUID ties this cut row to its fab rows while neither has a database key. The
            ' join update after the bulk copies swaps it for the real CutList PKey.
            Dim tempGuid As Guid = Guid.NewGuid()
            rowCutList("TempID") = tempGuid.ToString
            ' A blank finish is written back into vData as "NONE" before it is copied.
            If vData(idxFin).Trim = "" Then
                vData(idxFin) = "NONE"
            End If
            rowCutList("FINISH") = vData(idxFin)
            ' Val then CInt: "3.6" gives 4 and a non-numeric quantity gives 0.
            rowCutList("QTY") = CInt(Val(vData(idxQty)))
            rowCutList("QTY_CUT") = 0
            rowCutList("QtyUsed") = 0
            ' Length is rounded to four decimals, for example 72.123456 gives 72.1235. The same
            ' value later becomes CutLength.
            partLength = Round(Val(vData(idxLength)), 4)
            rowCutList("LENGTH") = partLength
            rowCutList("REMARKS") = ""
            If idxBin > -1 Then
                Dim BinInfo As String = vData(idxBin).Trim

                rowCutList("BIN_INFO") = BinInfo
            End If
            If idxMachineNum < 0 Then
                rowCutList("MACHINE") = 1
            Else
                rowCutList("MACHINE") = CInt(Val(vData(idxMachineNum)))
            End If
            rowCutList("OrderLineWindow") = vData(idxProjName)
            If Not idxBarcode = -1 Then
                rowCutList("barcode") = vData(idxBarcode)
            End If
            If Not idxBatch = -1 Then
                rowCutList("BATCH") = vData(idxBatch)
            Else
                rowCutList("BATCH") = "A"
            End If
            ' Columns 7, 10 to 15 and 17 are copied as raw strings into the named fields, with no
            ' trimming or conversion. Column 16 is not read.
            rowCutList("PROJECTNAME") = vData(idxProjName)
            rowCutList("ReinforcementCode") = vData(idxSawBladeQty)
            rowCutList("WindowHeight") = vData(idxWindowHt)
            rowCutList("WindowWidth") = vData(idxWindowWd)
            rowCutList("ToolingCode") = vData(idxSAPHardware)
            rowCutList("ProductLine") = vData(idxSAPExtrusion)
            rowCutList("PartDescription") = vData(idxAssembly)
            rowCutList("Balance") = vData(idxStockNo)
            rowCutList("QASetting1") = vData(idxThickness)
            rowCutList("IsRecut") = False
            rowCutList("Skipped") = False

            If vData.Count - 1 < idxBattenLength Then
            End If
            If vData.Count - 1 < idxStockLenExtra Then
            End If


            'FIND THIS EXTRUSION IN EXTRUSION TABLE AND PULL DEPTH & HEIGHT FROM DIMENSIONS
            extFound = dvExtrusion.Find(sStr)
            ' Find returns -1 when no extrusion has this part name. Both dimensions then stay 0.
            If extFound = -1 Then
                extHeight = 0
                extDepth = 0
            Else
                ' extHeight takes the Depth column and extDepth the Height column. After the
                ' crossing below, partHeight holds the extrusion's Height and partDepth its Depth.
                extHeight = NullCheckSingle(dvExtrusion.Item(extFound)("Depth"), 0)
                extDepth = NullCheckSingle(dvExtrusion.Item(extFound)("Height"), 0)
            End If

            ' Both start at 0, so each takes the extrusion value when that value is non-zero and
            ' stays 0 otherwise.
            partHeight = 0
            partDepth = 0
            If partHeight = 0 Then
                If extDepth <> 0 Then
                    partHeight = extDepth
                End If
            Else
                If extDepth = 0 Then
                    'UPDATE EXTRUSION WITH HEIGHT
                    sSql = "UPDATE EXTRUSION SET HEIGHT = " & partHeight & " WHERE PART_NAME = '" & sStr.Replace("'", "''") & "'"
                    ExecuteSQL(sSql, DataDB)
                End If
            End If
            If partDepth = 0 Then
                If extHeight <> 0 Then
                    partDepth = extHeight
                End If
            Else
                If extHeight = 0 Then
                    'UPDATE EXTRUSION WITH DEPTH
                    sSql = "UPDATE EXTRUSION SET DEPTH = " & partDepth & " WHERE PART_NAME = '" & sStr.Replace("'", "''") & "'"
                    ExecuteSQL(sSql, DataDB)
                End If
            End If
            rowCutList("PartDepth") = partDepth
            rowCutList("PartHeight") = partHeight

            ' Square 90-degree ends are the default. Parts classed "F" below are changed to 135
            ' and 45.
            rowCutList("LeadAngle") = 90
            rowCutList("TrailAngle") = 90

            ' CutLength equals the rounded part length with nothing added. This value is also the
            ' length passed to every AddFabData call for the row.
            reinfLength = partLength
            reinfLength = Round(reinfLength, 4)
            rowCutList("CutLength") = reinfLength

            ' StickID counts only lines that became cut rows, so skipped lines leave no gaps. For
            ' example, three accepted lines get 0, 1 and 2.
            rowCutList("StickID") = imp_StickID
            imp_StickID = imp_StickID + 1


            sStr = ""
            '4/1/2021 removed batch num and added 99
            sStr = "99" & "|" & rowCutList("Batch") & "|"
            sStr = sStr & "FabStr" & "|"
            sStr = sStr & rowCutList("WindowWidth") & "|"
            sStr = sStr & rowCutList("WindowHeight") & "|"
            sStr = sStr & rowCutList("ToolingCode") & "|"
            sStr = sStr & rowCutList("ProductLine") & "|"
            sStr = sStr & rowCutList("PartDescription") & "|"
            sStr = sStr & "Punch Location" & "|"
            sStr = sStr & rowCutList("Balance") & "|"
            sStr = sStr & rowCutList("QASetting1") & "|"
            sStr = sStr & "Carlson Length" & "|"
            sStr = sStr & rowCutList("ReinforcementCode") & "|"
            sStr = sStr & rowCutList("Balance") & "|"
            sStr = sStr & "Intermediate Jamb Dim" & "|"
            sStr = sStr & rowCutList("PartRouting") & "|"
            sStr = sStr & rowCutList("Balance") & "|"
            sStr = sStr & vData(21) & "|"

            ' PartDescription comes from column 14, and any description containing "INTER" in any
            ' case marks the part "I". Everything else, including an empty description, is "F".
            If rowCutList("PartDescription").ToString.ToUpper.Contains("INTER") Then
                fabtext = "I"
            Else
                fabtext = "F"
            End If


            ' Only "F" parts get the 135/45 angle pair. "I" parts keep 90/90.
            If fabtext = "F" Then
                rowCutList("LeadAngle") = 135
                rowCutList("TrailAngle") = 45
            End If

            ext = False

            ' Seven column pairs are handled the same way. A non-empty cell filters dvOps to one
            ' operation name chosen by the pair and the part kind, then splits the cell on "!".
            ' Each entry goes to AddFabData with the order key, the row GUID, the extrusion index
            ' and the cut length. The first column of a pair passes ext True for "F" parts, and
            ' the second always passes False. Any False result jumps to MergeError.
            If bHasDrills Then

                'first drill
                'first drill
                If vData.Count > idxFabCode Then
                    If vData(idxFabCode) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                ' idx is an Integer used as a condition, so 1 runs the block and 0 skips it.
                If idx Then
                    If fabtext = "F" Then
                        fabCode = "F-AB1"
                        ext = True
                    Else
                        fabCode = "I-AB1"
                        ext = False
                    End If
                    ' Setting RowFilter replaces the earlier operation's filter, so AddFabData
                    ' sees only the rows of this operation name.
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    ' "A!B" gives two AddFabData calls. A doubled "!!" gives an empty entry
                    ' between them, which is passed on too.
                    Dim sAry2() As String = vData(idxFabCode).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If



                ' This is the second column of the first pair (30 with 24): same operation names,
                ' but ext is forced False whatever the part kind.
                If vData.Count > idxDrill7 Then
                    If vData(idxDrill7) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then


                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB1"
                    Else
                        fabCode = "I-AB1"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxDrill7).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                ' Pair two, columns 25 and 31, maps to operation number 2.
                If vData.Count > idxCNC1Mult1 Then
                    If vData(idxCNC1Mult1) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB2"
                        ext = True
                    Else
                        fabCode = "I-AB2"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxCNC1Mult1).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                If vData.Count > idxPunchMult1 Then
                    If vData(idxPunchMult1) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then

                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB2"
                    Else
                        fabCode = "I-AB2"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxPunchMult1).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If


                ' Pair three, columns 26 and 32. For "I" parts the two columns pick different
                ' operation names, and each name must exist in the operations table as written.
                If vData.Count > idxDrill2 Then
                    If vData(idxDrill2) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB3"
                        ext = True
                    Else
                        fabCode = "I-B3"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"

                    Dim sAry2() As String = vData(idxDrill2).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                If vData.Count > idxCNC1Mult2 Then
                    If vData(idxCNC1Mult2) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then

                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB3"
                    Else
                        fabCode = "I-A3"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxCNC1Mult2).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                ' Pair four, columns 27 and 33, where the "I" names also differ between the two
                ' columns.
                If vData.Count > idxCNC2Mult4 Then
                    If vData(idxCNC2Mult4) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB4"
                        ext = True
                    Else
                        fabCode = "I-A4"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"

                    Dim sAry2() As String = vData(idxCNC2Mult4).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                If vData.Count > idxPunchMult3 Then
                    If vData(idxPunchMult3) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB4"
                    Else
                        fabCode = "I-B4"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    'add fabdata punch
                    Dim sAry2() As String = vData(idxPunchMult3).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                ' Pair five, columns 28 and 34, again with a different "I" name in each column.
                If vData.Count > idxCNC1Mult5 Then
                    If vData(idxCNC1Mult5) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB5"
                        ext = True
                    Else
                        fabCode = "I-A5"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"

                    Dim sAry2() As String = vData(idxCNC1Mult5).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If


                If vData.Count > idxPunchMult4 Then
                    If vData(idxPunchMult4) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB5"
                    Else
                        fabCode = "I-B5"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"

                    Dim sAry2() As String = vData(idxPunchMult4).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                ' Pair six, columns 29 and 35, uses the same name in both columns.
                If vData.Count > idxCNC2Mult1 Then
                    If vData(idxCNC2Mult1) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB6"
                        ext = True
                    Else
                        fabCode = "I-AB6"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxCNC2Mult1).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                If vData.Count > idxPunchMult5 Then
                    If vData(idxPunchMult5) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB6"
                    Else
                        fabCode = "I-AB6"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxPunchMult5).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If
                ' Pair seven skips ahead to columns 40 and 41, leaving columns 36 to 39 unread.
                If vData.Count > idxCNC2Mult5 Then
                    If vData(idxCNC2Mult5) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then

                    rowFabData = dtFabData.DT.NewRow
                    If fabtext = "F" Then
                        fabCode = "F-AB7"
                        ext = True
                    Else
                        fabCode = "I-AB7"
                        ext = False
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxCNC2Mult5).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

                If vData.Count > idxCNC2Mult2 Then
                    If vData(idxCNC2Mult2) = "" Then
                        idx = 0
                    Else
                        idx = 1
                    End If
                Else
                    idx = 0
                End If
                If idx Then
                    rowFabData = dtFabData.DT.NewRow
                    ext = False
                    If fabtext = "F" Then
                        fabCode = "F-AB7"
                    Else
                        fabCode = "I-AB7"
                    End If
                    dvOps.RowFilter = "NAME = '" & fabCode & "'"
                    Dim sAry2() As String = vData(idxCNC2Mult2).Split("!")
                    For jj = 0 To sAry2.Count - 1
                        If Not AddFabData(TPSOrderNo, tempGuid.ToString, dvOps, dtFabData, dvExtrusion, extFound, NullCheckStr(sAry2(jj)), reinfLength, ext) Then
                            GoTo MergeError
                        End If
                    Next
                End If

            End If
            tStr = ""
            ' The builder is cleared so one row's fab string never carries over into the next row.
            OrderFabData.Length = 0
            ' Selects only the fab rows that carry this cut row's GUID. With drilling off or all
            ' fab cells empty, the view is empty and FabData becomes an empty string.
            dtFabData.DT.DefaultView.RowFilter = "TempCutlistID = '" & tempGuid.ToString & "'"
            For jjj = 0 To dtFabData.DT.DefaultView.Count - 1
                ' Each record lists thirteen fields from XLocation to FabCode, each followed by
                ' Chr(250). Then come CenterX, CenterY, Width, Height and Diameter, each followed
                ' by Chr(252). After those come PatternData and ActionDescriptor, each followed by
                ' Chr(250), and Chr(255) closes the record. Two fab rows give two
                ' Chr(255)-terminated records in view order.
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("XLocation"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("YLocation"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("ZLocation"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("FabLocation"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("Tool"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("ToolDia"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("Depth"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("MaxDepth"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("MaterialHeight"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("MaterialWidth"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("TopIPlane"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("FrontIPlane"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("FabCode"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("CenterX"))
                OrderFabData.Append(Chr(252))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("CenterY"))
                OrderFabData.Append(Chr(252))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("Width"))
                OrderFabData.Append(Chr(252))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("Height"))
                OrderFabData.Append(Chr(252))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("Diameter"))
                OrderFabData.Append(Chr(252))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("PatternData"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(dtFabData.DT.DefaultView(jjj)("ActionDescriptor"))
                OrderFabData.Append(Chr(250))
                OrderFabData.Append(Chr(255))

            Next
            rowCutList("FabData") = OrderFabData.ToString


            ' The row is added only after FabData is set. Nothing reaches the database until the
            ' bulk copies after the loop.
            curcutlist.DT.Rows.Add(rowCutList)
            ' Leaves the default view unfiltered between rows and after the loop.
            dtFabData.DT.DefaultView.RowFilter = ""
        Next

        ' With no column mappings, SqlBulkCopy matches columns by position, which works because
        ' the tables were loaded with SELECT * from these same tables. By default the destination
        ' assigns identity values, so the in-memory PKey values are not used.
        Dim sqlBC As SqlBulkCopy = New SqlBulkCopy(DataDB)

        sqlBC.DestinationTableName = "[FabData]"
        sqlBC.WriteToServer(dtFabData.DT)
        sqlBC.Close()
        sqlBC = New SqlBulkCopy(DataDB)
        sqlBC.DestinationTableName = "[Cutlist]"
        sqlBC.WriteToServer(curcutlist.DT)
        sqlBC.Close()
        ' Both bulk copies must be finished first, because the CutList keys exist only after
        ' insert. The join matches each fab row's TempCutListID to the cut row's TempID, limited
        ' to this order.
        ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & TPSOrderNo.ToString & "')", DataDB)

        ' Runs only once every cut row and fab row for the order is in the database.
        CALTENIX.SortIntoBatches(TPSOrderNo, True)


        order.Dispose()
        order = Nothing
        curcutlist.Dispose()
        curcutlist = Nothing
        dtFabData.Dispose()
        dtFabData = Nothing
        dtValidScanList.Dispose()
        dtValidScanList = Nothing
        dvExtrusion.Dispose()
        dvExtrusion = Nothing

        ' Closing here means the bHasDrills check at the start reopens the connection on the next
        ' merge.
        If Not RSMultiDataDB Is Nothing Then
            RSMultiDataDB.Close()
            RSMultiDataDB.Dispose()
            RSMultiDataDB = Nothing
        End If

        frmProgress1.Close()
        ' The order list is refreshed only after the batch sort, so the new order shows up in its
        ' final state.
        LoadOrders(False)
        bMerging = False
        Exit Function

OnError:
        ' Reached from any runtime error after On Error GoTo, including failures in the dialog,
        ' the file move, the database writes and the bulk copies.
        Enabled = True
        frmMain.Cursor = Cursors.Default

        ' A clash when moving into MergeBak, such as merging JOB42.csv a second time, replaces the
        ' earlier backup. Resume Next then carries on after the File.Move that failed.
        If Err.Description.Contains("file exists") Or Err.Description.Contains("already exists") Then
            File.Delete(MergeLocation & "\MergeBak\" & sAry(sAry.Count - 1))
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sAry(sAry.Count - 1))
            Resume Next
        End If

        If Not frmProgress1 Is Nothing Then
            frmProgress1.Close()
        End If
        ' TPSOrderNo 0 means no order row was inserted yet, so there is nothing to remove.
        ' Otherwise all rows in the four tables tied to that order key are deleted.
        If TPSOrderNo <> 0 Then
            For Each sDelete As String In {"DELETE FROM ORDERS WHERE PKey = @OrderID", "DELETE FROM CUTLIST WHERE OrderID = @OrderID", "DELETE FROM FabData WHERE OrderID = @OrderID", "DELETE FROM ScanList WHERE OrderID = @OrderID"}
                Dim cmdDelete As New SqlCommand(sDelete, DataDB)
                cmdDelete.Parameters.AddWithValue("@OrderID", TPSOrderNo)
                cmdDelete.ExecuteNonQuery()
                cmdDelete.Dispose()
            Next
        End If
        bMerging = False

        If Not RSMultiDataDB Is Nothing Then
            RSMultiDataDB.Close()
            RSMultiDataDB.Dispose()
            RSMultiDataDB = Nothing
        End If

        ' Shows the error text only after cleanup, so the database no longer holds a partial order
        ' when the message appears.
        SafelyDisplayError(Err.Description, "")
        Exit Function

' Reached only from inside the loop when AddFabData returns False. At that point the order row is
' in the database but the bulk copies have not run.
MergeError:
        If Not RSMultiDataDB Is Nothing Then
            RSMultiDataDB.Close()
            RSMultiDataDB.Dispose()
            RSMultiDataDB = Nothing
        End If
        ' rowCutList is the row being built when the failure happened. It has its name and StickID
        ' but has not been added to the table.
        sBadMessage = "ERROR: CIRCLE DIAMETER IS SMALLER THAN TOOL DIAMETER ON PART " & rowCutList("NAME") & " AND STICK ID " & rowCutList("STICKID")
        CALTENIX.OPTMSG(sBadMessage, False)

        If Not order Is Nothing Then
            order.Dispose()
            order = Nothing
        End If
        If Not curcutlist Is Nothing Then
            curcutlist.Dispose()
            curcutlist = Nothing
        End If
        If Not dtFabData Is Nothing Then
            dtFabData.Dispose()
            dtFabData = Nothing
        End If
        If Not dvExtrusion Is Nothing Then
            dvExtrusion.Dispose()
            dvExtrusion = Nothing
        End If
        ' TPSOrderNo is set before any AddFabData call, so these deletes target the order created
        ' by this merge.
        ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & TPSOrderNo, DataDB)
        ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & TPSOrderNo.ToString, DataDB)
        ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & TPSOrderNo.ToString, DataDB)
        ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & TPSOrderNo.ToString, DataDB)
        ' Re-enables the merge button and restores the cursor, since the wait cursor may still be
        ' showing from the dialog path.
        btnMergeList.Enabled = True
        frmMain.Cursor = Cursors.Default
        frmProgress1.Close()
        bMerging = False
        Exit Function
        Resume

    End Function
End Class
