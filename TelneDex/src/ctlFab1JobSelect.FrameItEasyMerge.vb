' Imports a CSV cut list into the database as a new order, mirrors the geometry of delimited
' fabrication records, and creates a blank custom order from a button. FrameItEasyMerge reads the
' chosen CSV with TextFieldParser. On the first usable row it inserts one Orders row named after
' the file, then adds one Cutlist row per data line to an in-memory view. It then bulk copies
' FabData and Cutlist, links the two through temporary IDs, and stamps one GUID on the order and
' its cut list. Swap_Fabdata rewrites fabrication strings by reflecting coordinates against part
' depth and length and swapping front and back faces. btnCreateList_Click inserts a custom order
' with one default Cutlist row and hands it to the cut list screen through FabRun.
Option Strict Off
Option Explicit On

Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Data
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports ToggleSwitch


Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    ''' <summary>
    ''' Records in fabdata are separated by Chr(255) and fields by Chr(250); fields 1 and 2 are X
    ''' and Y and field 4 is the face name. Each record is rebuilt with reflected coordinates and
    ''' appended to new_fabdata.
    ''' </summary>
    Private Sub Swap_Fabdata(ByVal part_height As Single, ByVal part_depth As Single, ByVal part_length As Single, ByVal fabdata As String, ByRef new_fabdata As String)
        On Error GoTo bye

        Dim i As Integer
        Dim k As Integer
        Dim l As Integer
        Dim subX As Single
        Dim newX As Single
        Dim newY As Single
        Dim subY As Single
        Dim faceName As String
        Dim subData As String
        Dim newSubX As Single
        Dim field12Value As Single
        Dim newSubY As Single
        Dim field17Value As Single
        Dim fabItem As String
        Dim pointList As String
        Dim pointX As Single
        Dim pointY As Single
        Dim subItem As String
        Dim fabX As Single
        Dim fabY As Single

        ' Clearing the ByRef output first means the caller receives only rebuilt records; if an
        ' error occurs, it keeps the records finished so far.
        new_fabdata = ""

        k = 1
        For i = k To COUNT_(fabdata, 255)
            fabItem = EXTRACT_(fabdata, i, Chr(255))
            fabX = Val(EXTRACT_(fabItem, 1, Chr(250)))
            fabY = Val(EXTRACT_(fabItem, 2, Chr(250)))
            faceName = EXTRACT_(fabItem, 4, Chr(250))
            ' FRONT and XFRONT always become BACK and XBACK, but BACK and XBACK flip back to the
            ' front names only when mFZ > 0; any other face name passes through unchanged.
            Select Case faceName
                Case "FRONT" : faceName = "BACK"
                Case "XFRONT" : faceName = "XBACK"
                Case "BACK"
                    If mFZ > 0 Then
                        faceName = "FRONT"
                    End If
                Case "XBACK"
                    If mFZ > 0 Then
                        faceName = "XFRONT"
                    End If
            End Select
            ' X is reflected against part depth and Y against part length, e.g. depth 4 and fabX
            ' 1.5 give newX 2.5; length 100 and fabY 30 give newY 70.
            newX = part_depth - fabX
            newY = part_length - fabY
            field12Value = Val(EXTRACT_(fabItem, 12, Chr(250)))
            field17Value = Val(EXTRACT_(fabItem, 17, Chr(250)))
            INSERT(CStr(newX), fabItem, 1, Chr(250))
            INSERT(CStr(newY), fabItem, 2, Chr(250))
            INSERT(faceName, fabItem, 4, Chr(250))
            ' Field 14 holds an optional nested record split by Chr(252). Its fields 1 and 2 are
            ' reflected the same way, and its field 6 is a list of Chr(253)-separated points
            ' written as "x|y".
            subData = EXTRACT_(fabItem, 14, Chr(250))
            If subData <> "" Then
                subItem = subData
                subX = Val(EXTRACT_(subItem, 1, Chr(252)))
                subY = Val(EXTRACT_(subItem, 2, Chr(252)))
                newSubX = part_depth - subX
                newSubY = part_length - subY
                INSERT(CStr(newSubX), subItem, 1, Chr(252))
                INSERT(CStr(newSubY), subItem, 2, Chr(252))
                subData = subItem
                pointList = EXTRACT_(subData, 6, Chr(252))
                ' Each point is reflected and written back into its own slot, so the point order
                ' is preserved.
                For l = 1 To COUNT_(pointList, 253)
                    subItem = EXTRACT_(pointList, l, Chr(253))
                    pointX = Val(EXTRACT_(subItem, 1, "|"))
                    pointY = Val(EXTRACT_(subItem, 2, "|"))
                    pointX = part_depth - pointX
                    pointY = part_length - pointY
                    INSERT(CStr(pointX), subItem, 1, "|")
                    INSERT(CStr(pointY), subItem, 2, "|")
                    INSERT(subItem, pointList, l, Chr(253))
                Next l

                ' The point list must be put back into subData, and subData back into fabItem,
                ' because INSERT only changes these local strings; skipping either step drops the
                ' reflected values.
                INSERT(pointList, subData, 6, Chr(252))

                INSERT(subData, fabItem, 14, Chr(250))
            End If

            ' Every record, including the last, is followed by a Chr(255) separator.
            new_fabdata = new_fabdata & fabItem & Chr(255)
        Next i

        Exit Sub
bye:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Returns True after an import or when the dialog is cancelled, and False after any error.
    ''' </summary>
    Private Function FrameItEasyMerge() As Object
        On Error GoTo bye

        Dim ob As New System.Windows.Forms.OpenFileDialog
        Dim line As String
        Dim NewRow As DataRow
        Dim newrowedit As DataRowView
        Dim fabEDS As DataCls
        Dim templist As Collections.ArrayList

        Dim testval As Boolean
        Dim templength As Single
        Dim groupno As Long
        Dim machine As Integer
        Dim parts() As String
        Dim sNEWNAME As String
        Dim ProjectName As String
        Dim PARTNAME As String
        Dim A As String
        Dim entryline As Integer
        Dim col As Integer
        Dim sticklength As Single
        Dim PartHeight As Single
        Dim PartDepth As Single
        Dim sAngle1 As Single
        Dim sAngle2 As Single
        Dim BFInfo As String

        Dim s As String
        Dim s1 As String

        Dim csv As DataView
        Dim strArray() As String
        Dim iPN As Integer
        Dim iFin As Integer
        Dim iExtr As Integer
        Dim iSupp As Integer
        Dim iOrderName As Integer
        Dim iTurn As Integer
        Dim iSetLength As Integer
        Dim iO1 As Integer
        Dim iO2 As Integer
        Dim iProgCode As Integer
        Dim iComment As Integer
        Dim iStickID As Integer
        Dim iPat As Integer
        Dim iHeight As Integer
        Dim iDepth As Integer
        Dim iLen As Integer
        Dim iRollerCode As Integer
        Dim iSortCode1 As Integer
        Dim iSortCode2 As Integer
        Dim iAngle1Flag As Integer
        Dim iAngle2Flag As Integer
        Dim iPatLen As Integer
        Dim iMiterFeed As Integer
        Dim iCollectCode As Integer
        Dim iBlowCode As Integer
        Dim iBC As Integer
        Dim csvreader As Microsoft.VisualBasic.FileIO.TextFieldParser
        Dim mergeCutL As DataView
        Dim mergefabdata As DataView
        Dim dvExtrusions As DataView

        line = ""
        testval = False
        templist = New Collections.ArrayList
        col = -1
        entryline = 0

        s = ""
        A = ""
        s1 = ""
        PARTNAME = ""
        ProjectName = ""
        BFInfo = ""

        ob.InitialDirectory = MergeLocation
        ob.Filter = "CSV Files (*.CSV)|*.CSV|All files (*.*)|*.*"
        If ob.ShowDialog = DialogResult.OK Then
            frmMain.Cursor = Cursors.WaitCursor
            My.Application.DoEvents()
            Dim strArray2() As String
            csvreader = New Microsoft.VisualBasic.FileIO.TextFieldParser(ob.FileName)
            csvreader.TextFieldType = FileIO.FieldType.Delimited
            csvreader.SetDelimiters(",")


            Dim A1 As String
            A1 = ob.FileName.ToString

            ' The order name is the file name minus its last four characters, e.g.
            ' "C:\jobs\Job12.csv" gives "Job12.csv" and then "Job12".
            strArray2 = A1.Split("\"c)
            ProjectName = strArray2(strArray2.Count - 1)


            ProjectName = ProjectName.Substring(0, ProjectName.Length - 4)

            ' PKey = -1 loads no rows, only the table schema, so new rows can be added and
            ' inserted. The new order's key is read back from the row after UpdateTable, with
            ' OnRowUpdated_PKey handling the adapter's RowUpdated event.
            fabEDS = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
            AddHandler fabEDS.DA.RowUpdated, AddressOf OnRowUpdated_PKey
            ' Sorting by NAME is what lets DefaultView.Find search by order name.
            fabEDS.DT.DefaultView.Sort = "NAME"

            mergeCutL = GetDataView("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, "", True)
            ' TempStickID exists only in memory and is removed before the Cutlist bulk copy, so it
            ' is not sent to the server.
            AddDataViewColumns(mergeCutL, "TempStickID", "GUID", "", "")
            mergefabdata = GetDataView("SELECT * FROM FabData WHERE PKey = -1", DataDB, "", True)
            dvExtrusions = GetDataView("SELECT * FROM EXTRUSION", DataDB, "", True)
            dvExtrusions.Sort = "PART_NAME"

            groupno = 0
            entryline = 0
            ' The CSV columns are read by fixed position; these indexes name each position.
            parts = New String() {","}
            iPN = 0
            iFin = 1
            iExtr = 2
            iSupp = 3
            iOrderName = 4
            iTurn = 5
            iSetLength = 6
            iO1 = 7
            iO2 = 8
            iProgCode = 9
            iComment = 10
            iStickID = 11
            iPat = 12
            iHeight = 13
            iDepth = 14
            iLen = 15
            iRollerCode = 16
            iSortCode1 = 17
            iSortCode2 = 18
            iAngle1Flag = 19
            iAngle2Flag = 20
            iPatLen = 21
            iMiterFeed = 22
            iCollectCode = 23
            iBlowCode = 24
            iBC = 25
            While Not csvreader.EndOfData
                strArray = csvreader.ReadFields()

                ' Rows that are empty, have five or fewer fields, have a blank first field, or are
                ' the "PROFILE" header are skipped. A row with six or more fields that is shorter
                ' than the fixed indexes used below fails on access and goes to the error handler.
                If strArray Is Nothing Then
                    Continue While
                End If
                If strArray.Count <= 5 Then
                    Continue While
                End If

                If NullCheckStr(strArray(iPN)).Trim = "" Then
                    Continue While
                End If

                If NullCheckStr(strArray(iPN)).ToUpper.Trim = "PROFILE" Then
                    Continue While
                End If
                machine = 0

                ' The order is created only while groupno is still 0, so one order covers the
                ' whole file. If the name already exists in the database, the user may rename it;
                ' declining keeps the duplicate name.
                If groupno = 0 AndAlso fabEDS.DT.DefaultView.Find(ProjectName) = -1 Then
                    NewRow = fabEDS.DT.NewRow
                    ' Apostrophes are doubled so the name can sit inside a SQL string literal.
                    csv = GetDataView("SELECT * FROM Orders WHERE NAME = '" & ProjectName.Replace("'", "''") & "'", DataDB, "", True)
                    If csv.Count > 0 Then
                        col = csv(0)("PKey")
                        s1 = "AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?"
                        If OptYesNo(s1, False, 0.0F) Then
                            ProjectName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", ProjectName)
                        End If
                    End If
                    csv.Dispose()
                    csv = Nothing
                    ' Re-prompts until the name fits the 50-character limit.
                    Do While ProjectName.Length > 50
                        ProjectName = InputBox("ORDER NAME MUST BE 50 CHARACTERS OR LESS. NEW ORDER NAME", "CHANGE ORDER NAME", ProjectName)
                    Loop
                    NewRow("NAME") = ProjectName
                    NewRow("LoadDate") = Now.ToString
                    NewRow("MACHINE") = machine
                    NewRow("IsSpecialMerge") = False
                    fabEDS.DT.Rows.Add(NewRow)
                    fabEDS.UpdateTable()
                    ' A nonzero groupno skips this block for later rows, and every Cutlist row
                    ' gets this OrderID.
                    groupno = NullCheckLong(NewRow("PKey"))
                End If

                ' AddNew opens an edit on a new row; EndEdit at the bottom of the loop commits it
                ' to the table behind mergeCutL.
                newrowedit = mergeCutL.AddNew()

                newrowedit("OrderID") = groupno
                newrowedit("OrderName") = ProjectName
                sNEWNAME = strArray(iPN)
                ' A long name is cut to 49 characters and trimmed before the dots are removed,
                ' e.g. "A.B" becomes "AB". A name that ends up empty becomes "PART".
                If sNEWNAME.Length > 50 Then
                    sNEWNAME = sNEWNAME.Substring(0, 49).Trim
                End If

                sNEWNAME = sNEWNAME.Replace(".", "")

                If sNEWNAME = "" Then
                    sNEWNAME = "PART"
                End If
                newrowedit("NAME") = sNEWNAME

                If strArray(iFin).Trim = "" Then
                    strArray(iFin) = "NONE"
                End If
                newrowedit("FINISH") = strArray(iFin)

                newrowedit("QTY") = CInt(Val(strArray(iSupp)))
                newrowedit("QTY_CUT") = 0
                newrowedit("QtyUsed") = 0

                sticklength = Math.Round(Val(strArray(iLen)), 4)

                ' This is only a warning; the over-length cut is still added.
                If sticklength > MaxDim(mPusher) - Backup Then
                    s1 = "YOU HAVE A CUT OF LENGTH " & sticklength & " THAT IS TOO LONG TO RUN WITH YOUR CURRENT SETTINGS, EITHER SPLICE THIS CUT OR ADJUST MAXIMUM PUSHER DIMENSION TO REFLECT RAIL LENGTH"
                    OPTMSG(s1, True)
                End If

                newrowedit("LENGTH") = sticklength
                newrowedit("MaterialFlow") = ""
                newrowedit("CartNumber") = ""
                newrowedit("CartRow") = ""
                newrowedit("GroupNo") = 0
                newrowedit("BATCH") = strArray(iProgCode)
                newrowedit("PATTERN") = strArray(iPat)
                newrowedit("REMARKS") = strArray(iSetLength)
                newrowedit("BIN_INFO") = ""
                newrowedit("MACHINE") = machine
                newrowedit("LoadDate") = Now.ToString

                ' This overwrites the OrderName set from ProjectName with the CSV's order-name
                ' column.
                newrowedit("OrderName") = strArray(iOrderName)
                newrowedit("OrderLineWindow") = ""

                ' Optional trailing columns (barcode, roller, miter feed, blow-off) are read only
                ' when the row is long enough; otherwise the defaults set just before them remain.
                If iBC <= strArray.Count - 1 Then
                    newrowedit("barcode") = strArray(iBC)
                End If

                newrowedit("PROJECTNAME") = ProjectName
                newrowedit("IsRecut") = False
                newrowedit("Skipped") = False

                newrowedit("FRAMESET") = ""
                newrowedit("FRAMENAME") = ""
                newrowedit("PartFunction") = ""
                newrowedit("STICKID") = strArray(iStickID)




                ' Angles are stored as absolute values rounded to three places, e.g. -45.1234
                ' becomes 45.123.
                sAngle1 = Val(strArray(iAngle1Flag))
                sAngle2 = Val(strArray(iAngle2Flag))
                newrowedit("LeadAngle") = Math.Abs(Math.Round(sAngle1, 3))
                newrowedit("TrailAngle") = Math.Abs(Math.Round(sAngle2, 3))
                ' Both trims are first taken from column 17, then replaced below by the raw text
                ' of columns 17 and 18, so the later assignments decide the stored values.
                newrowedit("LeadTrim") = Math.Round(Val(strArray(iSortCode1)), 3)
                newrowedit("TrailTrim") = Math.Round(Val(strArray(iSortCode1)), 3)
                s = "MITER"
                newrowedit("Orientation") = s
                newrowedit("LeadAngleType") = s
                newrowedit("TrailAngleType") = s
                newrowedit("Miter") = True
                PartHeight = Val(strArray(iHeight))
                PartDepth = Val(strArray(iDepth))
                newrowedit("PartDepth") = PartDepth
                newrowedit("PartHeight") = PartHeight
                templength = sticklength
                templength = Math.Round(templength, 4)
                newrowedit("CutLength") = templength

                ' TempID is the key the later UPDATE uses to match FabData.TempCutListID and fill
                ' in the real CutList PKey.
                Dim NewID As Guid = Guid.NewGuid
                newrowedit("TempID") = NewID.ToString
                newrowedit("IsRecut") = False
                newrowedit("Skipped") = False
                newrowedit("LeadTrim") = strArray(iSortCode1)
                newrowedit("TrailTrim") = strArray(iSortCode2)
                newrowedit("InfeedVerticalRoller") = True
                If iRollerCode <= strArray.Count - 1 Then
                    ' CDbl raises an error on non-numeric text, which sends the whole import to
                    ' the error handler; only the value 1 enables the roller.
                    If CDbl(strArray(iRollerCode)) = 1 Then
                        newrowedit("InfeedVerticalRoller") = True
                    Else
                        newrowedit("InfeedVerticalRoller") = False
                    End If
                End If

                newrowedit("PATTERN_LENGTH") = strArray(iPatLen)
                newrowedit("MiterFeed") = 0
                If iMiterFeed <= strArray.Count - 1 Then
                    newrowedit("MiterFeed") = strArray(iMiterFeed)
                Else
                    newrowedit("MiterFeed") = 0
                End If
                newrowedit("BlowOff") = True
                If iBlowCode <= strArray.Count - 1 Then
                    If CDbl(strArray(iBlowCode)) = 1 Then
                        newrowedit("BlowOff") = True
                    Else
                        newrowedit("BlowOff") = False
                    End If
                End If
                newrowedit("Oil") = True
                ' Val returns 0 for non-numeric text, so anything other than 1 in column 7 turns
                ' oil off without raising an error.
                If Val(strArray(iO1)) = 1 Then
                    newrowedit("Oil") = True
                Else
                    newrowedit("Oil") = False
                End If
                newrowedit.EndEdit()

            End While

            csvreader.Dispose()

            ' The order row is already saved at this point, so its DataCls is no longer needed.
            fabEDS.Dispose()
            fabEDS = Nothing


            ' Both bulk copies must finish before the following UPDATE, which links FabData to
            ' CutList through TempCutListID and TempID, limited to this order's groupno.
            Dim bulkCopy As New SqlBulkCopy(DataDB)
            bulkCopy.DestinationTableName = "[FabData]"
            bulkCopy.WriteToServer(mergefabdata.ToTable)
            bulkCopy.Close()
            mergeCutL.Table.Columns.Remove("TempStickID")
            Dim bulkCopylist As New SqlBulkCopy(DataDB)
            bulkCopylist.DestinationTableName = "[Cutlist]"
            bulkCopylist.WriteToServer(mergeCutL.ToTable)
            bulkCopylist.Close()

            'Create the link between fabdata and cutlist (each cutlist will have fabdata)
            ExecuteSQL("UPDATE FabData SET FabData.CutListID = CutList.PKey FROM FabData INNER JOIN CutList ON FabData.TempCutListID = CutList.TempID WHERE (FabData.OrderID = '" & groupno.ToString & "')", DataDB)

            ' One GUID is shared by the order and all of its Cutlist rows.
            Dim mainGuid As Guid = Guid.NewGuid()

            'Assign the guid to the order and its cutlist.
            ExecuteSQL("UPDATE Orders Set GUID = '" & mainGuid.ToString & "' WHERE PKey = " & groupno, DataDB)
            ExecuteSQL("UPDATE Cutlist Set OrderGUID = '" & mainGuid.ToString & "' WHERE OrderID = " & groupno, DataDB)

            dvExtrusions.Dispose()
            dvExtrusions = Nothing

        End If 'Dialog

        ' Without this Return, control would fall into the error handler.
        Return True
bye:
        ' The error message is prefixed with a line number only when entryline is nonzero.
        If entryline <> 0 Then
            SafelyDisplayError("LINE " & entryline & " " & Err.Description, "")
        Else
            SafelyDisplayError(Err.Description, "")
        End If

        ' These objects are still Nothing if the error occurred before they were created, so each
        ' one is checked before Dispose.
        If Not csvreader Is Nothing Then csvreader.Dispose()
        If Not fabEDS Is Nothing Then fabEDS.Dispose()
        If Not mergeCutL Is Nothing Then mergeCutL.Dispose()
        If Not mergefabdata Is Nothing Then mergefabdata.Dispose()
        If Not dvExtrusions Is Nothing Then dvExtrusions.Dispose()

        Return False
        Resume
    End Function

    ''' <summary>
    ''' Creates a custom order named by the user with one default Cutlist row (QTY 1, angles 90,
    ''' StickID 1), stores it in FabRun and opens the Fab2CutList screen. The button is disabled
    ''' while this runs and re-enabled on every exit path.
    ''' </summary>
    Private Sub btnCreateList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateList.Click
        On Error GoTo bye

        ' These flags are set before the prompt, so they stay set even if the user cancels.
        bCreateCutlist = True
        btnCreateList.Enabled = False
        FabOnly = False

        Dim Orders As DataCls = New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        AddHandler Orders.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        Dim cutlist As DataCls = New DataCls("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, True, True, False)
        AddHandler cutlist.DA.RowUpdated, AddressOf OnRowUpdated_PKey

        Dim s As String
        s = InputBox("ORDER NAME: ")
        ' An empty name, which is also what a cancelled InputBox returns, abandons the order
        ' without writing anything.
        If s = "" Then
            Orders.Dispose()
            cutlist.Dispose()
            btnCreateList.Enabled = True
            Exit Sub
        End If
        Dim NewRow As DataRow = Orders.DT.NewRow
        NewRow("NAME") = s
        NewRow("LoadDate") = Now.ToString
        NewRow("IsCustom") = True
        Orders.DT.Rows.Add(NewRow)
        ' The order must be inserted first so that its PKey is in Orders.DT.Rows(0) when the
        ' Cutlist row's OrderID is set.
        Orders.UpdateTable()

        Dim NewRow2 As DataRow = cutlist.DT.NewRow
        NewRow2("OrderName") = s
        NewRow2("QTY") = 1
        NewRow2("QTY_CUT") = 0
        NewRow2("LeadAngle") = 90
        NewRow2("TrailAngle") = 90
        NewRow2("StickID") = 1
        NewRow2("OrderID") = Orders.DT.Rows(0)("PKey")
        cutlist.DT.Rows.Add(NewRow2)
        cutlist.UpdateTable()

        ' FabRun carries the new order's ID, name and custom flag to the cut list screen opened
        ' next.
        FabRun.OrderID = NullCheckLong(Orders.DT.Rows(0)("PKey"))
        FabRun.OrderName = NullCheckStr(Orders.DT.Rows(0)("NAME"))
        FabRun.IsCustom = True
        Orders.Dispose()
        cutlist.Dispose()

        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)

        btnCreateList.Enabled = True
        Exit Sub
bye:
        SafelyDisplayError(Err.Description, "")
        ' Either DataCls may still be Nothing if its constructor failed, so each is checked before
        ' Dispose.
        If Not Orders Is Nothing Then Orders.Dispose()
        If Not cutlist Is Nothing Then cutlist.Dispose()
        btnCreateList.Enabled = True
        Exit Sub
        Resume
    End Sub

End Class
