' Imports a comma-separated merge file as one new order and its cut list. EvletiaMerge takes the
' file from a given path or from an open dialog, reads it into memory, and moves it into a
' MergeBak folder under MergeLocation before parsing. It writes one ORDERS row, named after the
' file, when it reaches the first usable line. It then builds one CUTLIST row per usable line,
' taking height and depth from the EXTRUSION table. The cut list is saved in one update after the
' loop, then CALTENIX.SortIntoBatches runs for the new order and LoadOrders is called; failures go
' to one error handler.
Imports Microsoft.VisualBasic.Logging
Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Resources.ResXFileRef
Imports System.Threading.Thread

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, True after a full merge and False when the
    ''' error handler reports a failure. When sFilePath is given, the dialog is never shown.
    ''' </summary>
    Private Function EvletiaMerge(Optional ByVal sFilePath As String = "")
        ' Every runtime error jumps to err_proc, which either retries a blocked backup move or
        ' cleans up and reports.
        On Error GoTo err_proc

        Dim dlgOpen As New System.Windows.Forms.OpenFileDialog()
        Dim sFileContents As String = ""
        Dim l As Single
        Dim L1 As String = ""

        ' The dialog opens in the same folder whose MergeBak subfolder receives the file once it
        ' has been read.
        dlgOpen.InitialDirectory = MergeLocation

        If sFilePath = "" Then
            If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                frmMain.Cursor = Cursors.WaitCursor
                My.Application.DoEvents()
                sFileContents = My.Computer.FileSystem.ReadAllText(dlgOpen.FileName, System.Text.Encoding.Default)
                Dim L3 = dlgOpen.FileName.Substring(dlgOpen.FileName.Length - 4, 4)
                sFilePath = dlgOpen.FileName.ToString
            Else
                Return Nothing
            End If
        Else
            sFileContents = My.Computer.FileSystem.ReadAllText(sFilePath, System.Text.Encoding.Default)
        End If

        Dim sFileName As String = ""
        ' The last piece of the backslash split is the bare file name. For example,
        ' "C:\M\JOB12.csv" gives "JOB12.csv".
        Dim sTempName = sFilePath.Split("\")
        Dim sName As String
        Dim sNewName As String
        sName = sTempName(sTempName.Count - 1)
        ' Drops the last four characters, so "JOB12.csv" becomes "JOB12", the default order name.
        ' A name shorter than four characters makes Substring throw into err_proc.
        sNewName = sName.Substring(0, sName.Length - 4)

        sFileName = sNewName

        ' The contents are already in memory, so the source file can be moved away before parsing.
        ' A same-named backup makes File.Move throw, and the handler replaces it.
        If My.Computer.FileSystem.DirectoryExists(MergeLocation & "\MergeBak\") Then
            System.IO.File.Move(sFilePath, MergeLocation & "\MergeBak\" & sTempName(sTempName.Count - 1))
        Else
            My.Computer.FileSystem.CreateDirectory(MergeLocation & "\MergeBak\")
            System.IO.File.Move(sFilePath, MergeLocation & "\MergeBak\" & sTempName(sTempName.Count - 1))
        End If

        ' Filtering on PKey = -1 loads the table's columns with no rows, so new rows can be added
        ' and saved through the adapter.
        Dim data1 As New DataCls("SELECT * FROM ORDERS WHERE PKey = -1", DataDB, True, True, False)
        AddHandler data1.DA.RowUpdated, AddressOf OnRowUpdated_PKey
        data1.DT.DefaultView.Sort = "NAME"
        Dim data3 As New DataCls("SELECT * FROM CUTLIST WHERE PKey = -1", DataDB, True, True, False)
        Dim data2 As New DataCls("SELECT * FROM FabData WHERE PKey = -1", DataDB, True, True, False)

        Dim data4 As New DataCls("SELECT * FROM ScanList WHERE PKey = -1", DataDB, True, True, False)
        ' Sorting by PART_NAME is what lets Find in the loop match part names.
        Dim dvExtrusions As DataView = GetDataView("SELECT * FROM EXTRUSION", DataDB, "", True)
        dvExtrusions.Sort = "PART_NAME"

        ' Only CR LF pairs split lines, so a file using bare LF endings arrives as one line.
        Dim sLines() As String = Split(sFileContents, vbCrLf)
        Dim Row() As String
        Dim RowData As DataRow
        Dim CurrentOrderID As Long = 0
        Dim PartName As String = ""
        Dim L2 As String = ""
        ' Single file version
        Dim StickID As Integer = 0
        ' Field indexes in each comma-split row. posWindow and posFullBarcode are both 4, so field
        ' 4 fills the window, barcode and project name.
        Dim posName As Integer = 0
        Dim posColor As Integer = 1
        Dim posLength As Integer = 2
        Dim posPartQty As Integer = 3
        Dim posWindow As Integer = 4
        Dim posFullBarcode As Integer = 4
        Dim posMachineNum As Integer = 5
        Dim posBinInfo As Integer = 6
        Dim posDerects As Integer = 7
        Dim posBatch As Integer = 8
        Dim posExtLoc As Integer = 10
        Dim posFace As Integer = 11
        Dim posPartNum As Integer = 12
        Dim posProductLine As Integer = 13
        Dim posDescription As Integer = 14
        Dim posBalance As Integer = 15
        Dim posIDFromVendor As Integer = 17
        Dim posVendordata2 As Integer = 18
        Dim posVendordata1 As Integer = 20
        Dim posinfo4 As Integer = 22
        Dim posIDA As Integer = 24
        Dim posIDB As Integer = 25
        Dim posIDC As Integer = 26
        Dim posIDD As Integer = 27
        Dim length As Single
        Dim Depth2, Height2 As Single
        Dim didx As Integer
        Dim ex As Single
        Dim ey As Single
        Dim sExSQL As String = ""

        Dim rrow As Integer

        frmProgress1 = New frmProgress
        frmProgress1.UseTimer = False
        frmProgress1.ProgressBar1.Style = ProgressBarStyle.Continuous
        ' The maximum equals the last loop index, so setting Value to rrow stays in range. An
        ' empty file still splits into one element, giving a maximum of 0.
        frmProgress1.ProgressBar1.Maximum = sLines.Count - 1
        frmProgress1.lblMessageLabel.Text = "MERGING " & sFileName & "..."
        frmProgress1.StartPosition = FormStartPosition.CenterScreen
        frmProgress1.ShowInTaskbar = False
        frmProgress1.Show(frmMain)
        frmProgress1.BringToFront()
        frmProgress1.Refresh()
        My.Application.DoEvents()

        For rrow = 0 To sLines.Count - 1
            frmProgress1.ProgressBar1.Value = rrow
            frmProgress1.ProgressBar1.Refresh()
            If sLines(rrow).Trim = "" Then
                Continue For
            End If

            ' This sets CurIteration on the frmProgress type, not on the frmProgress1 instance.
            frmProgress.CurIteration = rrow
            Row = Split(sLines(rrow), ",")
            ' Fields 0 to 8 are read for every row, so shorter rows are skipped. Skipped rows do
            ' not use up a StickID.
            If Row.Count < 9 Then
                Continue For
            End If
            Dim curMachine As Integer = 0
            ' The order row is created once, at the first row with at least nine fields, and takes
            ' its MACHINE from that row. If no row qualifies, CurrentOrderID stays 0.
            If data1.DT.Rows.Count = 0 Then
                RowData = data1.DT.NewRow
                ' Single quotes are doubled before the name goes into the SQL text. A renamed
                ' order is not checked again, and a cancelled InputBox gives an empty name.
                Dim dv As DataView = GetDataView("SELECT * FROM Orders WHERE NAME = '" & sFileName.Replace("'", "''") & "'", DataDB, "", True)
                If dv.Count > 0 Then
                    If CALTENIX.OptYesNo("AN ORDER BY THIS NAME ALREADY EXISTS, WOULD YOU LIKE TO CHANGE THE ORDER NAME?", False, 0) Then
                        sFileName = InputBox("NEW ORDER NAME", "CHANGE ORDER NAME", sFileName)
                    End If
                End If

                dv.Dispose()
                dv = Nothing

                RowData.Item("NAME") = sFileName
                RowData.Item("LoadDate") = Now.ToString
                curMachine = CInt(Val(Row(posMachineNum)))
                RowData.Item("MACHINE") = curMachine
                data1.DT.Rows.Add(RowData)
                ' The order row is saved at once so that its key exists before any cut list row
                ' refers to it.
                data1.UpdateTable()


                ' This key becomes OrderID on every cut list row and is the order passed to
                ' SortIntoBatches.
                CurrentOrderID = NullCheckLong(RowData.Item("PKey"))

            End If

            RowData = data3.DT.NewRow

            RowData.Item("OrderID") = CurrentOrderID

            PartName = Row(posName)
            ' Names over 50 characters keep their first 49 characters, trimmed. Dots are removed
            ' after that, so a 60-character name can end up shorter than 49.
            If PartName.Length > 50 Then
                PartName = PartName.Substring(0, 49).Trim
            End If
            PartName = PartName.Replace(".", "")
            ' The cleaned name is stored and is also the key looked up in EXTRUSION.
            If PartName = "" Then PartName = "PART"
            RowData.Item("NAME") = PartName

            If Row(posColor).Trim = "" Then Row(posColor) = "NONE"

            RowData.Item("FINISH") = Row(posColor)

            ' Val reads the leading number, so "12abc" gives 12 and a blank gives 0. The length
            ' "123.456789" is rounded to 123.4568.
            RowData.Item("QTY") = CInt(Val(Row(posPartQty)))
            RowData.Item("QTY_CUT") = 0
            RowData.Item("QtyUsed") = 0
            length = Math.Round(Val(Row(posLength)), 4)
            RowData.Item("LENGTH") = length
            RowData.Item("REMARKS") = ""

            ' All positions are set above, so each -1 check here passes and the field is read.
            If posBinInfo > -1 Then
                L1 = Row(posBinInfo).Trim
                RowData.Item("BIN_INFO") = L1

            End If
            If posMachineNum = -1 Then
                RowData.Item("MACHINE") = 1
            Else
                RowData.Item("MACHINE") = CInt(Val(Row(posMachineNum)))
            End If

            RowData.Item("OrderLineWindow") = Row(posWindow)
            If Not posFullBarcode = -1 Then
                RowData.Item("barcode") = Row(posFullBarcode)
            End If

            ' With tsIgnoreBatch checked, every row gets batch "A" regardless of field 8.
            If Not posBatch = -1 AndAlso tsIgnoreBatch.Checked = False Then
                RowData.Item("BATCH") = Row(posBatch)
            Else
                RowData.Item("BATCH") = "A"
            End If

            RowData.Item("PROJECTNAME") = Row(posWindow)

            RowData.Item("ReinforcementCode") = Row(posDerects)

            ' Fields 10 to 15 are read only when the row has more than 15 fields. Fields 17 and
            ' above are checked again because they lie past that bound.
            If Row.Count > 15 Then

                RowData.Item("WindowHeight") = Row(posExtLoc)
                RowData.Item("WindowWidth") = Row(posFace)

                RowData.Item("ToolingCode") = Row(posPartNum)

                RowData.Item("ProductLine") = Row(posProductLine)

                RowData.Item("PartDescription") = Row(posDescription)

                ' Row.Count - 1 is the last index, so a field is read only when it exists. With 19
                ' fields, indexes 17 and 18 are read and 20 and above are skipped.
                If Not Row.Count - 1 < posVendordata2 Then RowData.Item("LockSetting") = Row(posVendordata2)

                RowData.Item("Balance") = Row(posBalance)

                If Not Row.Count - 1 < posIDFromVendor Then RowData.Item("QASetting1") = Row(posIDFromVendor)


                If Not Row.Count - 1 < posIDA Then RowData.Item("DrillLocation1A") = Row(posIDA)
                If Not Row.Count - 1 < posIDB Then RowData.Item("DrillLocation2A") = Row(posIDB)
                If Not Row.Count - 1 < posIDC Then RowData.Item("DrillLocation3A") = Row(posIDC)
                If Not Row.Count - 1 < posIDD Then RowData.Item("DrillLocation4A") = Row(posIDD)
                If Not Row.Count - 1 < posinfo4 Then RowData.Item("QASetting2") = Row(posinfo4)
                If Not Row.Count - 1 < posVendordata1 Then RowData.Item("PartRouting") = Row(posVendordata1)

            End If

            ' Find depends on dvExtrusions being sorted by PART_NAME. A part that is not found gets 0
            ' for depth and height.
            didx = dvExtrusions.Find(PartName)

            ' A part missing from EXTRUSION gets 0 for both sizes, and a null column also reads as
            ' 0.
            If didx = -1 Then
                Depth2 = 0
                Height2 = 0
            Else
                Depth2 = NullCheckSingle(dvExtrusions.Item(didx).Item("Depth"), 0)
                Height2 = NullCheckSingle(dvExtrusions.Item(didx).Item("Height"), 0)
            End If

            ' ex carries the extrusion height and ey the depth. Both are reset for every row, so a
            ' previous part's sizes are never reused.
            ex = 0
            ey = 0

            If ex = 0 Then
                If Not Height2 = 0 Then ex = Height2
            Else
                If Height2 = 0 Then

                    sExSQL = "UPDATE EXTRUSION SET HEIGHT = " & ex & " WHERE PART_NAME = '" & PartName.Replace("'", "''") & "'"
                    ExecuteSQL(sExSQL, DataDB)

                End If
            End If

            If ey = 0 Then
                If Not Depth2 = 0 Then ey = Depth2
            Else
                If Depth2 = 0 Then

                    sExSQL = "UPDATE EXTRUSION SET DEPTH = " & ey & " WHERE PART_NAME = '" & PartName.Replace("'", "''") & "'"
                    ExecuteSQL(sExSQL, DataDB)
                End If
            End If

            ' Depth comes from ey and height from ex, so the two values must not be swapped.
            RowData.Item("PartDepth") = ey

            RowData.Item("PartHeight") = ex

            ' Every row gets 90 for both the lead and trail angle.
            RowData.Item("LeadAngle") = 90
            RowData.Item("TrailAngle") = 90

            ' CutLength repeats LENGTH, rounded again to four places as a Single.
            l = length
            l = Math.Round(l, 4)
            RowData.Item("CutLength") = l

            ' StickID counts from 0 over the rows actually added. Skipped lines do not use up a
            ' number.
            RowData.Item("StickID") = StickID
            StickID = StickID + 1

            L2 = ""

            ' Remarks is a pipe-separated record: "99", then the batch, "FabStr", row fields and
            ' fixed labels. With batch "B" it starts "99|B|FabStr|". Balance appears three times.
            L2 = "99|" & RowData.Item("Batch") & "|"
            L2 = L2 + "FabStr|"
            L2 &= RowData.Item("WindowWidth") & "|"
            L2 &= RowData.Item("WindowHeight") & "|"
            L2 &= RowData.Item("ToolingCode") & "|"
            L2 &= RowData.Item("ProductLine") & "|"
            L2 &= RowData.Item("PartDescription") & "|"

            L2 = L2 & "Punch Location|"
            L2 &= RowData.Item("Balance") & "|"
            L2 &= RowData.Item("QASetting1") & "|"
            L2 = L2 & "Renrefen Length|"
            L2 &= RowData.Item("ReinforcementCode") & "|"
            L2 &= RowData.Item("Balance") & "|"
            L2 = L2 & "Intermediate Jamb Dim|"
            L2 &= RowData.Item("PartRouting") & "|"
            L2 &= RowData.Item("Balance") & "|"

            If Row.Count > 20 Then
                L2 = L2 + Row(21) & "|"
            End If
            ' DataTable lookup ignores case when only one column matches, so this replaces the
            ' empty REMARKS value set earlier.
            RowData.Item("Remarks") = L2

            data3.DT.Rows.Add(RowData)

        Next

        ' All cut list rows are saved in one update. The order row was saved earlier, so an error
        ' inside the loop leaves the order in the table with no cut list.
        data3.UpdateTable()

        CALTENIX.SortIntoBatches(CurrentOrderID, True)

        data1.Dispose()
        data1 = Nothing
        data3.Dispose()
        data3 = Nothing
        data2.Dispose()
        data2 = Nothing
        data4.Dispose()
        data4 = Nothing
        dvExtrusions.Dispose()
        dvExtrusions = Nothing
        frmProgress1.Close()
        frmMain.Cursor = Cursors.Default
        ' Runs only after a full merge, after the progress form is closed and the cursor is reset.
        LoadOrders(False)
        Return True

err_proc:
        Me.Enabled = True
        frmMain.Cursor = Cursors.Default
        ' Any error whose message contains these words is treated as a backup collision. The old
        ' backup is deleted and the move is retried, then Resume Next continues after the failing
        ' statement.
        If Err.Description.Contains("file exists") Or Err.Description.Contains("already exists") Then
            Dim temp_file As String = MergeLocation & "\MergeBak\" & sTempName(sTempName.Count - 1)
            File.Delete(temp_file)
            File.Move(sFilePath, MergeLocation & "\MergeBak\" & sTempName(sTempName.Count - 1))
            Resume Next
        End If

        ' Any other error closes the progress form and disposes the data objects before the
        ' message is shown and False is returned.
        If frmProgress1 IsNot Nothing AndAlso Not frmProgress1.IsDisposed Then frmProgress1.Close()
        If data1 IsNot Nothing Then data1.Dispose()
        If data3 IsNot Nothing Then data3.Dispose()
        If data2 IsNot Nothing Then data2.Dispose()
        If data4 IsNot Nothing Then data4.Dispose()
        If dvExtrusions IsNot Nothing Then dvExtrusions.Dispose()
        Call SafelyDisplayError(Err.Description, "")
        Return False
        Resume
    End Function

End Class
