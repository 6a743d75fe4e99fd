''' <summary>
''' Edits label layouts stored in the Labels, LabelFields and LabelBarcodes tables, and prints test
''' labels from them. Choosing a label in the list loads its fields and barcodes into two grids
''' bound to data views, and builds the list of Cutlist and Extrusion columns a field may name. A
''' field flagged IsBarcode has a matching barcode row, linked through a shared FieldGUID, and edits
''' to the field are copied into that row. Update first removes queued field deletions, then writes
''' fields before barcodes so new barcode rows can take the field IDs just assigned. The new, copy,
''' rename and delete buttons act on the database directly and then reload the screen through
''' LoadScreen.
''' </summary>
Public Class frmLabelSetup

    ''' <summary>
    ''' Holds every Labels row. Its default view is sorted by LabelName so the list box text can be
    ''' found with Find.
    ''' </summary>
    Dim dcLabels As DataCls
    Dim dcDetails As DataCls
    ''' <summary>
    ''' ID of the label selected in the list, set on each selection change. New grid rows, deletes,
    ''' copies and renames all use it.
    ''' </summary>
    Dim LabelID As Integer
    ''' <summary>
    ''' Columns a field may pull from, each tagged CUTLIST, EXTRUSION or blank for DATE_TIME. It is
    ''' sorted by ColumnName so fgFields_AfterEdit can Find a chosen name.
    ''' </summary>
    Public dvColumns As DataView
    Public aTempFields() As String
    Public dvDetails As DataView
    ''' <summary>
    ''' Bound to fgFields. Its rows are the label's text and barcode fields, and btnUpdate writes
    ''' them back to LabelFields.
    ''' </summary>
    Public dvFields As DataView
    ''' <summary>
    ''' Bound to fgBarcode. Each row links to its field row through FieldGUID, and btnUpdate fills
    ''' LabelFieldID for new rows from that link.
    ''' </summary>
    Public dvBarcodes As DataView
    ''' <summary>
    ''' Read after the cutlist dialog closes. A value above -1 is taken as the Cutlist PKey to print
    ''' from.
    ''' </summary>
    Public TestCutlistID As Integer
    Dim FieldsToDelete As ArrayList
    ''' <summary>
    ''' IDs of saved field rows deleted in the grid, built by fgFields_BeforeDeleteRow as "(12,15,".
    ''' btnUpdate closes it into "(12,15)" for an IN list and then empties it.
    ''' </summary>
    Dim sFieldsToDelete As String

    Private Sub frmLabelSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LoadScreen()
        Call CenterOnPrimaryScreen(Me)
    End Sub

    Private Sub LoadScreen()
        ' Reloads every label on each call, so new, renamed, copied and deleted labels show up
        ' after LoadScreen.
        dcLabels = New DataCls("SELECT * FROM Labels", DataDB, True, True, True)
        AddHandler dcLabels.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID
        lbLabelName.Items.Clear()
        dcLabels.DT.DefaultView.Sort = "LabelName"
        ' Items go in by table row order, not by the view's LabelName order; the sort only serves
        ' Find.
        For i As Integer = 0 To dcLabels.DT.Rows.Count - 1
            lbLabelName.Items.Add(dcLabels.DT.Rows(i).Item("LabelName"))
        Next

        ' Setting index 0 may already raise SelectedValueChanged. The direct call below loads the
        ' grids either way, and with an empty list Find gets no match, so nothing loads.
        If lbLabelName.Items.Count > 0 Then lbLabelName.SelectedIndex = 0

        rbData.Checked = True

        Call lbLabelName_SelectedValueChanged(Nothing, Nothing)
        ' Clearing the queue here drops any deletions that were queued for the label shown before.
        sFieldsToDelete = ""
    End Sub

    Private Sub lbLabelName_SelectedValueChanged(sender As Object, e As EventArgs) Handles lbLabelName.SelectedValueChanged
        Dim rowx As Integer
        Dim index As Integer
        Dim row As System.Data.DataRowView
        Dim Fields As System.Data.DataView
        Dim sColumns As String

        ' Find works on the LabelName-sorted view and returns a view index, so the ID must be read
        ' through DefaultView, not DT.Rows.
        rowx = dcLabels.DT.DefaultView.Find(lbLabelName.Text)
        If rowx <> -1 Then

            LabelID = dcLabels.DT.DefaultView.Item(rowx).Item("ID")

            dvDetails = GetDataView("SELECT ID, LabelID, Direction FROM LabelDetails WHERE LabelID = " & LabelID, DataDB, "", True)
            dvFields = GetDataView("SELECT * FROM LabelFields WHERE LabelID = " & LabelID, DataDB, "", True)
            dvBarcodes = GetDataView("SELECT * FROM LabelBarcodes WHERE LabelID = " & LabelID, DataDB, "", True)
            ' Rebinding to freshly queried views discards grid edits that were not saved through
            ' btnUpdate.
            fgFields.DataSource = dvFields
            fgBarcode.DataSource = dvBarcodes
            fgFields.AllowAddNew = True
            fgBarcode.AllowAddNew = True

            fgFields.AllowEditing = True
            fgBarcode.AllowEditing = True

            fgFields.AllowDelete = True
            fgBarcode.AllowDelete = True

            ' The final state lets barcode rows be edited and deleted in fgBarcode, but new ones
            ' are only added through a field's IsBarcode tick in fgFields_AfterEdit.
            fgBarcode.AllowAddNew = False

            ' These columns are filled in code (LabelID and FieldGUID in AfterAddRow, FieldTable
            ' in AfterEdit), so they are hidden from editing.
            fgFields.Cols("ID").Visible = False
            fgFields.Cols("LabelID").Visible = False
            fgFields.Cols("FieldGUID").Visible = False
            fgFields.Cols("FieldTable").Visible = False

            fgBarcode.Cols("ID").Visible = False
            fgBarcode.Cols("LabelID").Visible = False
            fgBarcode.Cols("FieldGUID").Visible = False
            fgBarcode.Cols("Horizontal").Visible = False
            fgBarcode.Cols("Vertical").Visible = False
            fgBarcode.Cols("Rotation").Visible = False
            fgBarcode.Cols("TestData").Visible = False
            fgBarcode.Cols("LabelFieldID").Visible = False

            ' A ComboList of "..." gives the cell an ellipsis button, whose click raises
            ' CellButtonClick and opens frmLabelFields.
            fgFields.Cols("FieldName").ComboList = "..."

            fgFields.Cols("Delimiter").Move(4)

            fgFields.Cols("FracDec").ComboList = "N/A|Frac|Dec"
            fgFields.Cols("FracDec").Caption = "Frac/Dec"

            ' Places FracDec just before the IsBarcode column, whatever its position in the query.
            fgFields.Cols("FracDec").Move(fgFields.Cols("IsBarcode").Index - 1)

            ' Rebuilt on every selection, so the offered names follow the current Cutlist and
            ' Extrusion schemas.
            dvColumns = CreateDataView("ColumnName, TableName", "S,S")

            sColumns = ""
            ' This query is used only for its column set; none of its rows are read.
            Fields = GetDataView("SELECT * FROM Cutlist WHERE PKey = -1", DataDB, "", True)
            For index = 0 To Fields.Table.Columns.Count - 1
                ' Each empty Case drops the listed columns. Every other Cutlist column is offered
                ' upper-cased and tagged CUTLIST, so a column named Width would appear as WIDTH.
                Select Case Fields.Table.Columns(index).ColumnName.ToUpper
                    Case "NAME", "QTY", "LENGTH"
                    Case "PATTERN", "PATTERN_LENGTH"
                    Case "QTY_CUT", "QTYUSED", "LOADDATE"
                    Case "REMARKS", "PROJECTNAME"
                    Case "FABDATA", "TOOLDATA"
                    Case "ORDERID", "BLOCKADD", "MITER", "ORIENTATION"
                    Case "PARTHEIGHT", "PARTDEPTH", "FABONLY"
                    Case "SEQUENCE", "PKEY"
                    Case "TOPTOOL", "FRONTTOOL", "BOTTOMTOOL", "BACKTOOL"
                    Case "ISRECUT", "SKIPPED"
                    Case Else
                        row = dvColumns.AddNew
                        row.Item("ColumnName") = Fields.Table.Columns(index).ColumnName.ToUpper
                        row.Item("TableName") = "CUTLIST"
                        row.EndEdit()
                End Select
            Next

            ' Same filtering for Extrusion. A name present in both tables is added twice, once
            ' with each tag.
            Fields = GetDataView("SELECT * FROM Extrusion WHERE PKey = -1", DataDB, "", True)
            For index = 0 To Fields.Table.Columns.Count - 1
                Select Case Fields.Table.Columns(index).ColumnName.ToUpper
                    Case "GROUPID", "STOCK_SIZE"
                    Case "SAW_KERF", "OFFSET", "TOLERANCE"
                    Case "STOCK_WEIGHT", "TRIM"
                    Case "MAX_MULTIPLES", "OPTIMIZE"
                    Case "INFO", "STRTEMP", "IPLANEFRONT", "IPLANETOP"
                    Case "SAWHEIGHT"
                    Case "OIL"
                    Case "PKEY"
                    Case "LABELOFFSET", "MULTIPLIER", "LABELQUANTITY", "MULTIPLES"
                    Case Else
                        row = dvColumns.AddNew
                        row.Item("ColumnName") = Fields.Table.Columns(index).ColumnName.ToUpper
                        row.Item("TableName") = "EXTRUSION"
                        row.EndEdit()
                End Select
            Next

            ' DATE_TIME is no table column. PrintTestData replaces it with the current time, and
            ' its blank TableName marks that.
            row = dvColumns.AddNew
            row.Item("ColumnName") = "DATE_TIME"
            row.Item("TableName") = ""
            row.EndEdit()

            ' This sort is what lets dvColumns.Find in fgFields_AfterEdit match a chosen name.
            dvColumns.Sort = "ColumnName"
            For index = 0 To dvColumns.Count - 1
                sColumns = sColumns & "|" & dvColumns.Item(index).Item("ColumnName")
            Next
            ' Starts at 1 to leave the grid's row-header column alone. Widths fit the column
            ' names, except Horizontal, which is fitted to its caption.
            For index = 1 To fgFields.Cols.Count - 1
                fgFields.Cols(index).Width = GetStringWidth(fgFields.Cols(index).Name, fgFields.Font)
            Next
            fgFields.Cols("Horizontal").Width = GetStringWidth(fgFields.Cols("Horizontal").Caption, fgFields.Font)
        End If
    End Sub

    Private Sub btnNewLabel_Click(sender As Object, e As EventArgs) Handles btnNewLabel.Click
        Dim sNewLabel As String
        Dim row As System.Data.DataRow

        ' A cancelled or empty input returns "" and stops here.
        sNewLabel = InputBox("New Label Name:")
        If sNewLabel = "" Then Exit Sub
        lbLabelName.Items.Add(sNewLabel)
        row = dcLabels.DT.NewRow
        row.Item("LabelName") = sNewLabel
        dcLabels.AddRow(row)
        dcLabels.UpdateTable()
        ' Selecting the new name raises SelectedValueChanged. Find locates the row just added to
        ' the sorted view, so LabelID becomes the new label's ID and the grids load empty.
        lbLabelName.SelectedItem = sNewLabel

        Call fgFields.Rows.Add()
        ' The new label has no fields, so the added row is grid row 1, the first under the header.
        fgFields.Rows(1)("LabelID") = LabelID

        ' Passing Nothing makes the handler fill grid row 1 with LabelID, a new FieldGUID and
        ' FracDec "N/A".
        Call fgFields_AfterAddRow(Nothing, Nothing)

    End Sub

    Private Sub btnTestPrint_Click(sender As Object, e As EventArgs) Handles btnTestPrint.Click
        If rbData.Checked = True Then
            Call PrintTestData()
        ElseIf rbSelect.Checked = True Then
            ' The dialog is modal, so TestCutlistID is read only after it closes.
            Call frmCutlist.ShowDialog()
            If TestCutlistID > -1 Then
                Call PrintTestData(TestCutlistID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The parameter shadows the form field of the same name. -1 prints each field's stored
    ''' TestData; any other value is a Cutlist PKey whose real values are printed.
    ''' </summary>
    Private Sub PrintTestData(Optional TestCutlistID As Integer = -1)
        Dim i As Integer
        Dim NumLabels As Integer
        Dim aFields() As String
        Dim sValue As String
        Dim sText As String = ""
        Dim dvCutlist As DataView
        Dim dvExtrusion As DataView
        Dim dt As Date
        Dim value As Single
        Dim bSixteenths As Boolean
        Dim drField() As System.Data.DataRow

        NumLabels = 0

        ' Any runtime error while building or sending jumps to PrintError, so a missing cutlist or
        ' extrusion row, or a missing linked field row, also shows the printer message.
        On Error GoTo PrintError
        ' Fixed header lines open every label string. Each later line is one command ending in CR
        ' LF.
        sText += "N" & vbCrLf
        sText += "Q200,28" & vbCrLf
        sText += "q800" & vbCrLf
        sText += "D9" & vbCrLf
        sText += "ZB" & vbCrLf

        If TestCutlistID = -1 Then
            'Entire Label Header
            For i = 0 To dvFields.Count - 1
                'Text only first and then barcodes sub is filled in
                If NullCheckBool(dvFields.Item(i).Item("IsBarcode")) = False Then
                    ' Text line layout: "A" then Horizontal, Vertical, Rotation, Font, HSize,
                    ' VSize, Image and the quoted text. For example 50, 20, 0, 3, 1, 1, N and
                    ' "ABC" give A50,20,0,3,1,1,N,"ABC".
                    sText += "A" & dvFields.Item(i).Item("Horizontal") & "," & dvFields.Item(i).Item("Vertical") & "," & dvFields.Item(i).Item("Rotation") & "," & dvFields.Item(i).Item("Font") & "," & dvFields.Item(i).Item("HSize") & "," & dvFields.Item(i).Item("VSize") & "," & dvFields.Item(i).Item("Image") & ",""" & dvFields.Item(i).Item("TestData") & """" & vbCrLf
                End If
            Next

            ' Each barcode row is printed with its own TestData. Fields flagged IsBarcode were
            ' skipped above, so they appear only as these "B" lines.
            For i = 0 To dvBarcodes.Count - 1
                sText += "B" & dvBarcodes.Item(i).Item("Horizontal") & "," & dvBarcodes.Item(i).Item("Vertical") & "," & dvBarcodes.Item(i).Item("Rotation") & "," & dvBarcodes.Item(i).Item("Barcode") & "," & dvBarcodes.Item(i).Item("Bar") & "," & dvBarcodes.Item(i).Item("WideBar") & "," & dvBarcodes.Item(i).Item("Height") & ",N,""" & dvBarcodes.Item(i).Item("TestData") & """" & vbCrLf
            Next

        Else
            'Get Selected CutPart and Associated Extrusion Part then Create Label
            dvCutlist = GetDataView("SELECT * FROM Cutlist WHERE PKey = " & TestCutlistID, DataDB, "", True)
            ' The extrusion is matched on PART_Name equal to the cutlist row's Name, with single
            ' quotes doubled for the SQL literal.
            dvExtrusion = GetDataView("SELECT * FROM Extrusion WHERE PART_Name = '" & Replace(dvCutlist.Item(0).Item("Name").ToString, "'", "''") & "'", DataDB, "", True)

            For i = 0 To dvFields.Count - 1
                'Text only first and then barcodes sub is filled in
                If NullCheckBool(dvFields.Item(i).Item("IsBarcode")) = False Then
                    ' FieldName may hold several column names joined by "|". A single name takes
                    ' the first branch.
                    aFields = dvFields.Item(i).Item("FieldName").ToString.Split("|")
                    If aFields.Count = 1 Then
                        sValue = ""
                        ' DATE_TIME prints the current date and time in the default ToString
                        ' format.
                        If dvFields.Item(i).Item("FieldName") = "DATE_TIME" Then
                            dt = Now()
                            sValue = dt.ToString
                        Else
                            ' Cutlist wins when both tables have the column. A name found in
                            ' neither leaves sValue empty.
                            If dvCutlist.Table.Columns.Contains(dvFields.Item(i).Item("FieldName")) Then
                                sValue = NullCheckStr(dvCutlist.Item(0).Item(dvFields.Item(i).Item("FieldName")))
                            ElseIf dvExtrusion.Table.Columns.Contains(dvFields.Item(i).Item("FieldName")) Then
                                sValue = NullCheckStr(dvExtrusion.Item(0).Item(dvFields.Item(i).Item("FieldName")))
                            End If
                            ' An empty value drops the whole text line. Multi-column fields below
                            ' print even when every part is empty.
                            If sValue = "" Then
                                Continue For
                            End If
                            ' "Frac" parses the text as a number (0 if it is not numeric) and
                            ' passes it to FRAC without sixteenths. "Dec" passes the text to
                            ' FracToDec. Anything else prints the text as is.
                            If NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Frac" Then
                                value = NullCheckNum(sValue, 0)
                                bSixteenths = False
                                sValue = FRAC(value, bSixteenths)
                            ElseIf NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Dec" Then
                                sValue = FracToDec(NullCheckStr(sValue))
                            Else
                                sValue = NullCheckStr(sValue)
                            End If
                        End If
                        sText += "A" & dvFields.Item(i).Item("Horizontal") & "," & dvFields.Item(i).Item("Vertical") & "," & dvFields.Item(i).Item("Rotation") & "," & dvFields.Item(i).Item("Font") & "," & dvFields.Item(i).Item("HSize") & "," & dvFields.Item(i).Item("VSize") & "," & dvFields.Item(i).Item("Image") & ",""" & sValue & """" & vbCrLf
                    Else
                        sValue = ""
                        ' Each part is looked up in Cutlist, then Extrusion, and formatted by
                        ' FracDec. The delimiter goes between parts only, so "A|B" with "-", A =
                        ' 12 and B = Red gives "12-Red". A name found in neither table adds
                        ' nothing but still gets its delimiter.
                        For x As Integer = 0 To aFields.Count - 1
                            If dvCutlist.Table.Columns.Contains(aFields(x)) Then
                                If NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Frac" Then
                                    value = NullCheckNum(dvCutlist.Item(0).Item(aFields(x)), 0)
                                    bSixteenths = False
                                    sValue = sValue & FRAC(value, bSixteenths)
                                ElseIf NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Dec" Then
                                    sValue = sValue & FracToDec(NullCheckStr(dvCutlist.Item(0).Item(aFields(x))))
                                Else

                                    sValue = sValue & NullCheckStr(dvCutlist.Item(0).Item(aFields(x)))
                                End If
                            ElseIf dvExtrusion.Table.Columns.Contains(aFields(x)) Then
                                If NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Frac" Then
                                    value = NullCheckNum(dvExtrusion.Item(0).Item(aFields(x)), 0)
                                    bSixteenths = False
                                    sValue = sValue & FRAC(value, bSixteenths)
                                ElseIf NullCheckStr(dvFields.Item(i).Item("FracDec")) = "Dec" Then
                                    sValue = sValue & FracToDec(NullCheckStr(dvExtrusion.Item(0).Item(aFields(x))))
                                Else
                                    sValue = sValue & NullCheckStr(dvExtrusion.Item(0).Item(aFields(x)))
                                End If
                            End If
                            If x < aFields.Count - 1 Then
                                sValue = sValue & dvFields.Item(i).Item("Delimiter")
                            End If
                        Next

                        sText += "A" & dvFields.Item(i).Item("Horizontal") & "," & dvFields.Item(i).Item("Vertical") & "," & dvFields.Item(i).Item("Rotation") & "," & dvFields.Item(i).Item("Font") & "," & dvFields.Item(i).Item("HSize") & "," & dvFields.Item(i).Item("VSize") & "," & dvFields.Item(i).Item("Image") & ",""" & sValue & """" & vbCrLf
                    End If
                End If
            Next

            For i = 0 To dvBarcodes.Count - 1
                aFields = dvBarcodes.Item(i).Item("BarcodeName").ToString.Split("|")
                ' A single-name barcode prints the raw column value with no FracDec formatting. If
                ' neither table has the column, no "B" line is written.
                If aFields.Count = 1 Then
                    If dvCutlist.Table.Columns.Contains(dvBarcodes.Item(i).Item("BarcodeName")) Then
                        sText += "B" & dvBarcodes.Item(i).Item("Horizontal") & "," & dvBarcodes.Item(i).Item("Vertical") & "," & dvBarcodes.Item(i).Item("Rotation") & "," & dvBarcodes.Item(i).Item("Barcode") & "," & dvBarcodes.Item(i).Item("Bar") & "," & dvBarcodes.Item(i).Item("WideBar") & "," & dvBarcodes.Item(i).Item("Height") & ",N,""" & dvCutlist.Item(0).Item(dvBarcodes.Item(i).Item("BarcodeName")) & """" & vbCrLf
                    ElseIf dvExtrusion.Table.Columns.Contains(dvBarcodes.Item(i).Item("BarcodeName")) Then
                        sText += "B" & dvBarcodes.Item(i).Item("Horizontal") & "," & dvBarcodes.Item(i).Item("Vertical") & "," & dvBarcodes.Item(i).Item("Rotation") & "," & dvBarcodes.Item(i).Item("Barcode") & "," & dvBarcodes.Item(i).Item("Bar") & "," & dvBarcodes.Item(i).Item("WideBar") & "," & dvBarcodes.Item(i).Item("Height") & ",N,""" & dvExtrusion.Item(0).Item(dvBarcodes.Item(i).Item("BarcodeName")) & """" & vbCrLf
                    End If
                Else
                    sValue = ""
                    ' Multi-name barcodes take FracDec and Delimiter from the field row with the
                    ' same FieldGUID, so that row must exist in dvFields.
                    drField = dvFields.Table.Select("FieldGUID = '" & NullCheckStr(dvBarcodes.Item(i).Item("FieldGUID")) & "'")
                    For x As Integer = 0 To aFields.Count - 1
                        If dvCutlist.Table.Columns.Contains(aFields(x)) Then
                            If NullCheckStr(drField(0).Item("FracDec")) = "Frac" Then
                                value = NullCheckNum(dvCutlist.Item(0).Item(aFields(x)), 0)
                                bSixteenths = False
                                sValue = sValue & FRAC(value, bSixteenths)
                            ElseIf NullCheckStr(drField(0).Item("FracDec")) = "Dec" Then
                                sValue = sValue & FracToDec(NullCheckStr(dvCutlist.Item(0).Item(aFields(x))))
                            Else
                                sValue = sValue & NullCheckStr(dvCutlist.Item(0).Item(aFields(x)))
                            End If
                        ElseIf dvExtrusion.Table.Columns.Contains(aFields(x)) Then
                            If NullCheckStr(drField(0).Item("FracDec")) = "Frac" Then
                                value = NullCheckNum(dvExtrusion.Item(0).Item(aFields(x)), 0)
                                bSixteenths = False
                                sValue = sValue & FRAC(value, bSixteenths)
                            ElseIf NullCheckStr(drField(0).Item("FracDec")) = "Dec" Then
                                sValue = sValue & FracToDec(NullCheckStr(dvExtrusion.Item(0).Item(aFields(x))))
                            Else
                                sValue = sValue & NullCheckStr(dvExtrusion.Item(0).Item(aFields(x)))
                            End If
                        End If
                        If x < aFields.Count - 1 Then
                            sValue = sValue & NullCheckStr(drField(0).Item("Delimiter"))
                        End If

                    Next
                    sText += "B" & dvBarcodes.Item(i).Item("Horizontal") & "," & dvBarcodes.Item(i).Item("Vertical") & "," & dvBarcodes.Item(i).Item("Rotation") & "," & dvBarcodes.Item(i).Item("Barcode") & "," & dvBarcodes.Item(i).Item("Bar") & "," & dvBarcodes.Item(i).Item("WideBar") & "," & dvBarcodes.Item(i).Item("Height") & ",N,""" & sValue & """" & vbCrLf
                End If
            Next

        End If


        ' The closing line carries the label count, fixed at one here.
        NumLabels = 1

        sText += "P" & NumLabels & vbCrLf

        ' The whole command string goes to printer TPS1 in one call.
        Call SendStringToPrinter("TPS1", sText)
        Exit Sub

PrintError:
        MsgBox("PRINTER ERROR!" & vbCrLf & "Check Printer and Connections.")
        Exit Sub
        Resume

    End Sub

    Private Sub fgFields_AfterAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.AfterAddRow
        Dim fieldGuid As Guid
        ' e is Nothing only when btnNewLabel_Click calls this directly, and then grid row 1 is
        ' filled.
        If e Is Nothing Then
            fgFields.Item(1, "LabelID") = LabelID
            ' Each field row gets its own GUID. That GUID is the only link to its barcode row
            ' before either has a database ID.
            fieldGuid = Guid.NewGuid()
            fgFields.Item(1, "FieldGUID") = CStr(fieldGuid.ToString)
            fgFields.Item(1, "FracDec") = "N/A"
        Else
            fgFields.Item(e.Row, "LabelID") = LabelID
            fieldGuid = Guid.NewGuid()
            fgFields.Item(e.Row, "FieldGUID") = CStr(fieldGuid.ToString)
            fgFields.Item(e.Row, "FracDec") = "N/A"
        End If
    End Sub

    Private Sub fgBarcode_AfterAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBarcode.AfterAddRow
        ' Stamps the selected label's ID on the new barcode row.
        fgBarcode.Item(e.Row, "LabelID") = LabelID
    End Sub

    Private Sub fgLabelDetails_AfterAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)

    End Sub


    Private Sub fgFields_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.AfterEdit
        Dim sColumnName As String
        Dim row As System.Data.DataRowView
        Dim index As Integer
        Dim fieldGuid As Guid

        On Error GoTo ErrHandler

        ' The handler branches on the edited column's name. The first Case that matches wins.
        sColumnName = fgFields.Cols(e.Col).Name
        Select Case (sColumnName)
            Case "IsBarcode"
                ' Ticking adds a barcode row copying the field's position, rotation, test data and
                ' GUID. LabelFieldID copies the field's ID, which is still empty for an unsaved
                ' field; btnUpdate fills it later from the GUID. Unticking changes nothing here.
                If fgFields.Item(e.Row, e.Col) = True Then
                    row = dvBarcodes.AddNew
                    row.Item("LabelID") = fgFields.Item(e.Row, "LabelID")
                    row.Item("LabelFieldID") = fgFields.Item(e.Row, "ID")
                    row.Item("BarcodeName") = fgFields.Item(e.Row, "FieldName")
                    row.Item("Horizontal") = fgFields.Item(e.Row, "Horizontal")
                    row.Item("Vertical") = fgFields.Item(e.Row, "Vertical")
                    row.Item("Rotation") = fgFields.Item(e.Row, "Rotation")
                    row.Item("TestData") = fgFields.Item(e.Row, "TestData")
                    If NullCheckStr(fgFields.Item(e.Row, "FieldGUID")) = "" Then
                        fieldGuid = Guid.NewGuid()
                        fgFields.Item(e.Row, "FieldGUID") = CStr(fieldGuid.ToString)
                    End If
                    row.Item("FieldGUID") = fgFields.Item(e.Row, "FieldGUID")
                    row.EndEdit()
                    ' fgBarcode then shows only this field's barcode row, until btnUpdate clears
                    ' the filter or LoadScreen reloads.
                    dvBarcodes.RowFilter = "FieldGUID = '" & NullCheckStr(fgFields.Item(e.Row, "FieldGUID")) & "'"
                End If

            Case "FieldName"
                ' Find needs dvColumns sorted by ColumnName. A name joined with "|" has no match,
                ' so FieldTable keeps its old value.
                index = dvColumns.Find(fgFields.Item(e.Row, e.Col))
                If index <> -1 Then
                    fgFields.Item(e.Row, "FieldTable") = dvColumns.Item(index).Item("TableName")
                End If
                If fgFields.Item(e.Row, "IsBarcode") = True Then
                    ' The view is sorted by FieldGUID so Find can locate the field's barcode row.
                    dvBarcodes.Sort = "FieldGUID"
                    index = dvBarcodes.Find(fgFields.Item(e.Row, "FieldGUID"))
                    If index <> -1 Then
                        dvBarcodes.Item(index).Item("BarcodeName") = fgFields.Item(e.Row, "FieldName")
                        dvBarcodes.Item(index).EndEdit()
                    End If
                End If

            Case "FieldName", "Horizontal", "Vertical", "Rotation", "TestData"
                ' For a barcode field, position, rotation and test data edits are copied to the
                ' barcode row found by FieldGUID.
                If fgFields.Item(e.Row, "IsBarcode") = True Then
                    dvBarcodes.Sort = "FieldGUID"
                    index = dvBarcodes.Find(fgFields.Item(e.Row, "FieldGUID"))
                    If index <> -1 Then

                        row = dvBarcodes.Item(index)
                        row.Item("BarcodeName") = fgFields.Item(e.Row, "FieldName")
                        row.Item("Horizontal") = fgFields.Item(e.Row, "Horizontal")
                        row.Item("Vertical") = fgFields.Item(e.Row, "Vertical")
                        row.Item("Rotation") = fgFields.Item(e.Row, "Rotation")
                        row.Item("TestData") = fgFields.Item(e.Row, "TestData")

                        row.EndEdit()
                    End If
                End If
        End Select
        Exit Sub
ErrHandler:
        ' Errors in this handler are dropped without a message, and the edit stays in the grid.
        Exit Sub
        Resume
    End Sub

    Private Sub fgLabelDetails_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)
        dcDetails.UpdateTable()
    End Sub


    Private Sub fgFields_BeforeDeleteRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.BeforeDeleteRow
        If Not IsDBNull(fgFields.Item(e.Row, "ID")) Then
            ' Only rows already saved (ID above 0) are queued. Unsaved rows simply leave the view.
            ' Deleting IDs 12 and then 15 gives "(12,15,".
            If NullCheckNum(fgFields.Item(e.Row, "ID"), 0) > 0 Then
                If sFieldsToDelete = "" Then
                    sFieldsToDelete = "(" & fgFields.Item(e.Row, "ID") & ","
                Else
                    sFieldsToDelete = sFieldsToDelete & (fgFields.Item(e.Row, "ID") & ",")
                End If
            End If
        End If
    End Sub

    Private Sub fgFields_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.CellButtonClick
        On Error GoTo ErrHandler

        ' The dialog receives the row's FieldGUID to identify the field being edited.
        frmLabelFields.FieldGUID = NullCheckStr(fgFields.Item(e.Row, "FieldGUID"))
        frmLabelFields.ShowDialog()

        ' The name is read back from dvFields. Grid row 1 shows view item 0, so the index is e.Row
        ' - 1, which relies on grid order matching view order.
        fgFields.Item(e.Row, "FieldName") = dvFields.Item(e.Row - 1).Item("FieldName")
        ' A value set in code raises no AfterEdit, so its barcode row is brought along here.
        Call fgFields_AfterEdit(sender, e)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrHandler

        Dim dcFields As DataCls
        Dim dcBarcodes As DataCls
        Dim i As Integer
        Dim x As Integer
        Dim index As Integer
        Dim row As System.Data.DataRow
        Dim rowx As System.Data.DataRowView

        ' Clearing the filters makes every row of both views get written, not just the barcode row
        ' left visible by an IsBarcode tick. The FieldGUID sort serves the LabelFieldID lookup
        ' further down.
        dvBarcodes.RowFilter = ""
        dvFields.RowFilter = ""
        dvFields.Sort = "FieldGUID"

        If sFieldsToDelete <> "" Then
            ' "(12,15," loses its last comma and gains ")", giving "(12,15)" for the IN list.
            If sFieldsToDelete(sFieldsToDelete.Length - 1) = "," Then
                sFieldsToDelete = sFieldsToDelete.Remove(sFieldsToDelete.LastIndexOf(",")) & ")"
                ExecuteSQL("DELETE FROM LabelFields WHERE ID IN " & sFieldsToDelete, DataDB)
                sFieldsToDelete = ""
            End If
        End If

        ' Loads all of LabelFields and matches screen rows by ID through the ID-sorted default
        ' view. An ID of 0 or null marks a new row.
        dcFields = New DataCls("SELECT * FROM LabelFields", DataDB, True, True, True)
        AddHandler dcFields.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID
        dcFields.DT.DefaultView.Sort = "ID"
        For i = 0 To dvFields.Count - 1
            'Try to Find Existing row
            If NullCheckNum(dvFields.Item(i).Item("ID"), 0) > 0 Then
                index = dcFields.DT.DefaultView.Find(dvFields.Item(i).Item("ID"))
            Else
                index = -1
            End If

            If index = -1 Then
                'Not Found - New Row
                row = dcFields.DT.NewRow
                ' Values are copied by column index x. Both sides come from SELECT * on
                ' LabelFields, so the index positions line up. ID is skipped because the database
                ' assigns it.
                For x = 0 To dvFields.Table.Columns.Count - 1
                    If dcFields.DT.Columns.Contains(dvFields.Table.Columns.Item(x).ColumnName) And dvFields.Table.Columns.Item(x).ColumnName <> "ID" Then
                        row.Item(x) = dvFields.Item(i).Item(x)
                    End If
                Next
                ' The ID the row holds after AddRow is copied back. A second Update then finds the
                ' row instead of adding it again, and the barcode loop can read it.
                dcFields.AddRow(row)
                'Put Row ID from the Row just added in the Screens Data Source (dvFields Data View)
                dvFields.Item(i).Item("ID") = row.Item("ID")
            Else
                'Row Found - Update whole row contents
                rowx = dcFields.DT.DefaultView.Item(index)
                For x = 0 To dvFields.Table.Columns.Count - 1
                    If dcFields.DT.Columns.Contains(dvFields.Table.Columns.Item(x).ColumnName) And dvFields.Table.Columns.Item(x).ColumnName <> "ID" Then
                        rowx.Item(x) = dvFields.Item(i).Item(x)
                    End If
                Next
                rowx.EndEdit()
            End If
        Next
        ' Fields are saved before barcodes so their IDs exist for the LabelFieldID lookup below.
        dcFields.UpdateTable()

        dcBarcodes = New DataCls("SELECT * FROM LabelBarcodes", DataDB, True, True, True)
        AddHandler dcBarcodes.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID
        dcBarcodes.DT.DefaultView.Sort = "ID"
        dvFields.Sort = "FieldGUID"

        For i = 0 To dvBarcodes.Count - 1
            'Try to Find Existing row
            If NullCheckNum(dvBarcodes.Item(i).Item("ID"), 0) > 0 Then
                index = dcBarcodes.DT.DefaultView.Find(dvBarcodes.Item(i).Item("ID"))
            Else
                index = -1
            End If
            If index = -1 Then
                'Not Found - New Row
                row = dcBarcodes.DT.NewRow
                For x = 0 To dvBarcodes.Table.Columns.Count - 1
                    ' For a new barcode row, LabelFieldID comes from the field row with the same
                    ' FieldGUID, not from the screen value. With no match the column stays unset.
                    If dvBarcodes.Table.Columns.Item(x).ColumnName = "LabelFieldID" Then
                        index = dvFields.Find(dvBarcodes.Item(i).Item("FieldGUID"))
                        If index <> -1 Then
                            row.Item(x) = dvFields.Item(index).Item("ID")
                        End If
                    ElseIf dcBarcodes.DT.Columns.Contains(dvBarcodes.Table.Columns.Item(x).ColumnName) And dvBarcodes.Table.Columns.Item(x).ColumnName <> "ID" Then
                        row.Item(x) = dvBarcodes.Item(i).Item(x)
                    End If
                Next
                dcBarcodes.AddRow(row)
                'Put Row ID from the Row just added in the Screens Data Source (dvBarcodes Data View)
                dvBarcodes.Item(i).Item("ID") = row.Item("ID")
            Else
                'Row Found - Update whole row contents
                rowx = dcBarcodes.DT.DefaultView.Item(index)
                ' An existing barcode row keeps the LabelFieldID shown on screen; it is not
                ' derived again.
                For x = 0 To dvBarcodes.Table.Columns.Count - 1
                    'Only process columns that the table has and the screen has
                    If dcBarcodes.DT.Columns.Contains(dvBarcodes.Table.Columns.Item(x).ColumnName) And dvBarcodes.Table.Columns.Item(x).ColumnName <> "ID" Then
                        rowx.Item(x) = dvBarcodes.Item(i).Item(x)
                    End If
                Next
                rowx.EndEdit()
            End If
        Next
        dcBarcodes.UpdateTable()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmWebBrowser.url = "https://www.servopack.de/support/zebra/EPL2_Manual.pdf"
        frmWebBrowser.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Removes the label, its details, fields and barcodes, then clears CustomLabel on parts
        ' that named it.
        ExecuteSQL("DELETE FROM Labels WHERE ID = " & LabelID, DataDB)
        ExecuteSQL("DELETE FROM LabelDetails WHERE LabelID = " & LabelID, DataDB)
        ExecuteSQL("DELETE FROM LabelFields WHERE LabelID = " & LabelID, DataDB)
        ExecuteSQL("DELETE FROM LabelBarcodes WHERE LabelID = " & LabelID, DataDB)
        ExecuteSQL("UPDATE Extrusion SET CustomLabel = '' WHERE CustomLabel = '" & Replace(CStr(lbLabelName.SelectedItem), "'", "''") & "'", DataDB)
        lbLabelName.SelectedIndex = 0
        Call LoadScreen()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        On Error GoTo ErrHandler

        ' This local hides the form-level dcLabels, so the list's own table is left untouched
        ' until LoadScreen.
        Dim dcLabels As DataCls
        Dim dcFields As DataCls
        Dim dcBarcodes As DataCls
        Dim i As Integer
        Dim row As System.Data.DataRow
        Dim NewLabelID As Integer
        Dim fieldGuid As Guid

        ' The ID = -1 query gives an empty table, so Rows(0) below is the row just added. Its ID
        ' is read right after AddRow.
        dcLabels = New DataCls("SELECT * FROM Labels WHERE ID = -1", DataDB, True, True, True)
        AddHandler dcLabels.DA.RowUpdated, AddressOf modDbsUtils.OnRowUpdated_ID

        row = dcLabels.DT.NewRow
        row.Item("LabelName") = lbLabelName.Text & "-Copy"
        dcLabels.AddRow(row)

        NewLabelID = dcLabels.DT.Rows(0).Item("ID")

        ' New rows are added to this same table, but the For bound is fixed when the loop starts,
        ' so only the original rows are copied.
        dcFields = New DataCls("SELECT * FROM LabelFields WHERE LabelID = " & LabelID, DataDB, True, True, True)

        For i = 0 To dcFields.DT.Rows.Count - 1
            row = dcFields.DT.NewRow
            row.Item("LabelID") = NewLabelID
            row.Item("FieldName") = NullCheckStr(dcFields.DT.Rows(i).Item("FieldName"))
            row.Item("Horizontal") = NullCheckNum(dcFields.DT.Rows(i).Item("Horizontal"), 0)
            row.Item("Vertical") = NullCheckNum(dcFields.DT.Rows(i).Item("Vertical"), 0)
            row.Item("Rotation") = NullCheckNum(dcFields.DT.Rows(i).Item("Rotation"), 0)
            row.Item("Font") = NullCheckNum(dcFields.DT.Rows(i).Item("Font"), 0)
            row.Item("HSize") = NullCheckNum(dcFields.DT.Rows(i).Item("HSize"), 0)
            row.Item("VSize") = NullCheckNum(dcFields.DT.Rows(i).Item("VSize"), 0)
            row.Item("Image") = NullCheckStr(dcFields.DT.Rows(i).Item("Image"))
            row.Item("TestData") = NullCheckStr(dcFields.DT.Rows(i).Item("TestData"))
            row.Item("IsBarcode") = NullCheckBool(dcFields.DT.Rows(i).Item("IsBarcode"))
            row.Item("FieldTable") = NullCheckStr(dcFields.DT.Rows(i).Item("FieldTable"))
            row.Item("Delimiter") = NullCheckStr(dcFields.DT.Rows(i).Item("Delimiter"))
            row.Item("FracDec") = NullCheckStr(dcFields.DT.Rows(i).Item("FracDec"))

            ' Each copied field gets a fresh GUID, and its copied barcode row gets the same one,
            ' so the link holds on the new label.
            fieldGuid = Guid.NewGuid()
            row.Item("FieldGUID") = CStr(fieldGuid.ToString)
            dcFields.AddRow(row)

            If row.Item("IsBarcode") = True Then
                ' Barcode settings are taken from the first LabelBarcodes row with this
                ' BarcodeName on the source label. If no row matches, Rows(0) raises and the error
                ' handler stops the copy part way.
                dcBarcodes = New DataCls("SELECT * FROM LabelBarcodes WHERE LabelID = " & LabelID & " AND BarcodeName = '" & Replace(NullCheckStr(dcFields.DT.Rows(i).Item("FieldName")), "'", "''") & "'", DataDB, True, True, True)
                ' Position and rotation come from the field row. Barcode type, bar widths, height,
                ' text and test data come from the source barcode row.
                row = dcBarcodes.DT.NewRow
                row.Item("LabelID") = NewLabelID
                row.Item("BarcodeName") = NullCheckStr(dcFields.DT.Rows(i).Item("FieldName"))
                row.Item("Horizontal") = NullCheckNum(dcFields.DT.Rows(i).Item("Horizontal"), 0)
                row.Item("Vertical") = NullCheckNum(dcFields.DT.Rows(i).Item("Vertical"), 0)
                row.Item("Rotation") = NullCheckNum(dcFields.DT.Rows(i).Item("Rotation"), 0)
                row.Item("Barcode") = NullCheckNum(dcBarcodes.DT.Rows(0).Item("Barcode"), 0)
                row.Item("Bar") = NullCheckNum(dcBarcodes.DT.Rows(0).Item("Bar"), 0)
                row.Item("WideBar") = NullCheckNum(dcBarcodes.DT.Rows(0).Item("WideBar"), 0)
                row.Item("Height") = NullCheckNum(dcBarcodes.DT.Rows(0).Item("Height"), 0)
                row.Item("Text") = NullCheckStr(dcBarcodes.DT.Rows(0).Item("Text"))
                row.Item("TestData") = NullCheckStr(dcBarcodes.DT.Rows(0).Item("TestData"))
                row.Item("FieldGUID") = CStr(fieldGuid.ToString)
                dcBarcodes.AddRow(row)
            End If

        Next

        ' Reloading lists the new "-Copy" label.
        Call LoadScreen()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Dim sNewLabel As String

        sNewLabel = InputBox("New Label Name:")
        ' A cancelled input or no selected label stops before anything changes.
        If sNewLabel = "" Or lbLabelName.SelectedItem Is Nothing Then Exit Sub
        ' Parts name their custom label, so they follow the rename.
        Dim cmd As New SqlClient.SqlCommand("UPDATE Extrusion SET CustomLabel = @NewName WHERE CustomLabel = @OldName", DataDB)
        ' Values are passed as parameters, so the names need no quote doubling here.
        cmd.Parameters.AddWithValue("@NewName", sNewLabel)
        cmd.Parameters.AddWithValue("@OldName", CStr(lbLabelName.SelectedItem))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' The label itself is renamed by ID. Matching parts were renamed just above.
        ExecuteSQL("UPDATE Labels SET LabelName = '" & Replace(sNewLabel, "'", "''") & "' WHERE ID = " & LabelID, DataDB)

        ' Reloading refreshes the list with the new name.
        Call LoadScreen()

    End Sub

End Class
