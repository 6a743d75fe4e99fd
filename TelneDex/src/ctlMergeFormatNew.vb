' Edits merge profiles stored in MergeProfiles and MergeProfileDetails. A profile holds a file
' extension, a delimiter, a skip-header flag, a machine identifier and a mapping from Cutlist
' column names to 1-based field numbers. On load the option combos are filled and LoadScreen lists
' the profile names. Selecting a name loads that profile's details into dvMergeProfileDetails and
' binds them to fg1. The combo's item order must match dvMergeProfiles, because SelectedIndex
' indexes straight into it. Update writes the pending deletes, the profile and its details, while
' Test Merge only previews a chosen file through the current mapping.
Imports C1.Win.C1FlexGrid

Public Class ctlMergeFormatNew
    ''' <summary>
    ''' Rows follow the same order as cboMergeProfiles items, so a combo index past its last row
    ''' means a name added by New Profile and not yet saved.
    ''' </summary>
    Dim dvMergeProfiles As DataView
    ''' <summary>
    ''' The grid's data source, so edits made in fg1 land here and Update reads them back from this
    ''' view.
    ''' </summary>
    Dim dvMergeProfileDetails As DataView

    ''' <summary>
    ''' IDs of saved detail rows removed from fg1. They are deleted from the database only when
    ''' Update runs, and LoadScreen clears them.
    ''' </summary>
    Dim IDsToDelete As New List(Of Integer)

    Private Sub ctlMergeFormatNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo errhandler
        cboFileExtension.Items.Add(".DAT")
        cboFileExtension.Items.Add(".CSV")

        cboDelimiter.Items.Add(",")
        cboDelimiter.Items.Add("!")
        cboDelimiter.Items.Add(";")

        modScreens.CurctlMergeFormatNew = Me
        LoadScreen()

        Exit Sub
errhandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Sub LoadScreen()
        On Error GoTo errhandler

        ' Only the first Options row is read, for the profile to preselect.
        Dim dvOptions As DataView = GetDataView("SELECT * FROM Options", DataDB, "", True)

        dvMergeProfiles = GetDataView("SELECT * FROM MergeProfiles", DataDB, "", True)

        cboMergeProfiles.Items.Clear()
        For i = 0 To dvMergeProfiles.Count - 1
            cboMergeProfiles.Items.Add(dvMergeProfiles(i).Item("ProfileName"))
        Next

        cboMergeProfiles.SelectedValue = dvOptions(0).Item("MergeProfile")
        ' Setting Text to a listed name selects that item, which raises SelectedValueChanged and
        ' loads the profile's details into the grid.
        cboMergeProfiles.Text = dvOptions(0).Item("MergeProfile")

        IDsToDelete.Clear()

        Exit Sub
errhandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub BindGrid()
        On Error GoTo errhandler

        fg1.DataSource = dvMergeProfileDetails
        fg1.Cols("ID").Visible = False
        fg1.Cols("MergeProfileID").Visible = False

        ' Widths are fractions of the grid's current width (35% + 15% + 35%). ExtendLastCol then
        ' stretches Description over the remainder.
        fg1.Cols("ColumnName").Width = fg1.Width * 0.35
        fg1.Cols("ColumnNumber").Width = fg1.Width * 0.15
        fg1.Cols("Description").Width = fg1.Width * 0.35

        fg1.Cols("ColumnName").Caption = "Name"
        fg1.Cols("ColumnNumber").Caption = "#"

        fg1.ExtendLastCol = True

        'create combolist for mergeprofiledetails names
        Dim cutListColumns As DataView = GetDataView("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE Table_Name = 'Cutlist' ORDER BY COLUMN_NAME", DataDB, "", True)
        Dim comboListString = ""

        Dim excludeList As New List(Of String)
        excludeList.Add("MACHINE")
        excludeList.Add("CutLength".ToUpper)
        excludeList.Add("Pattern".ToUpper)
        excludeList.Add("Pattern_Length".ToUpper)
        excludeList.Add("Qty_Cut".ToUpper)
        excludeList.Add("QtyUsed".ToUpper)
        excludeList.Add("LoadDate".ToUpper)
        excludeList.Add("OrderName".ToUpper)
        excludeList.Add("FabData".ToUpper)
        excludeList.Add("ToolData".ToUpper)
        excludeList.Add("OrderID".ToUpper)
        excludeList.Add("Orientation".ToUpper)
        excludeList.Add("FabOnly".ToUpper)
        excludeList.Add("Sequence".ToUpper)
        excludeList.Add("PKey".ToUpper)
        excludeList.Add("TopTool".ToUpper)
        excludeList.Add("FrontTool".ToUpper)
        excludeList.Add("BottomTool".ToUpper)
        excludeList.Add("BackTool".ToUpper)
        excludeList.Add("IsRecut".ToUpper)
        excludeList.Add("TempID".ToUpper)
        excludeList.Add("Skipped".ToUpper)
        excludeList.Add("LinkID".ToUpper)
        excludeList.Add("OPTLength".ToUpper)
        excludeList.Add("SortOrder".ToUpper)
        excludeList.Add("IPlaneTop".ToUpper)
        excludeList.Add("IPlaneFront".ToUpper)
        excludeList.Add("IPlaneBottom".ToUpper)
        excludeList.Add("IPlaneBack".ToUpper)
        excludeList.Add("PartSortOrder".ToUpper)
        excludeList.Add("OrderGUID".ToUpper)
        excludeList.Add("TempQTY".ToUpper)
        excludeList.Add("RecutCode".ToUpper)
        excludeList.Add("Miter".ToUpper)

        Dim dedupedList As New List(Of String)

        For i = 0 To cutListColumns.Count - 1
            ' The comparison upper-cases both sides, so exclusion ignores case. The offered names
            ' are the remaining Cutlist columns, pipe-separated, in COLUMN_NAME order.
            If Not excludeList.Contains(cutListColumns(i).Item("COLUMN_NAME").ToString.ToUpper) Then
                comboListString &= cutListColumns(i).Item("COLUMN_NAME") & "|"
            End If
        Next

        fg1.Cols("ColumnName").ComboList = comboListString

        'create combolist for mergeprofiledetails numbers
        comboListString = ""
        ' Offers field numbers 1 to 99, matching the 1-based indexes Test Merge reads from each
        ' split line.
        For i = 1 To 99
            comboListString &= i & "|"
        Next

        fg1.Cols("ColumnNumber").ComboList = comboListString
        fg1.SelectionMode = SelectionModeEnum.Row

        Exit Sub
errhandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub cboMergeProfiles_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMergeProfiles.SelectedValueChanged

        On Error GoTo errhandler

        ' Indexes at or past dvMergeProfiles.Count belong to names added by New Profile. ID -1
        ' yields an empty view that still carries the table's columns, so BindGrid can find them.
        ' The file settings keep whatever values they already showed.
        If cboMergeProfiles.SelectedIndex >= dvMergeProfiles.Count Then 'new profile
            dvMergeProfileDetails = GetDataView("SELECT * FROM MergeProfileDetails WHERE MergeProfileID = -1", DataDB, "", True)
        Else

            dvMergeProfileDetails = GetDataView("SELECT * FROM MergeProfileDetails WHERE MergeProfileID = " & dvMergeProfiles(cboMergeProfiles.SelectedIndex).Item("ID"), DataDB, "", True)

            cboFileExtension.Text = dvMergeProfiles(cboMergeProfiles.SelectedIndex)("FileExtension")
            cboDelimiter.Text = dvMergeProfiles(cboMergeProfiles.SelectedIndex)("Delimiter")
            tsSkipHeaderRow.Checked = NullCheckBool(dvMergeProfiles(cboMergeProfiles.SelectedIndex)("SkipHeader"))
            txtMachineID.Text = NullCheckStr(dvMergeProfiles(cboMergeProfiles.SelectedIndex)("MachineIdentifier"))

        End If

        BindGrid()

        Exit Sub
errhandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnTestMerge_Click(sender As Object, e As EventArgs) Handles btnTestMerge.Click
        On Error GoTo errhandler
        Dim dialog As OpenFileDialog = New OpenFileDialog()
        Dim fileContent As String = ""
        Dim myValues As New ArrayList
        Dim dvTestMerge As New DataView
        dialog.InitialDirectory = MergeLocation
        If dialog.ShowDialog() = DialogResult.OK Then

            My.Forms.frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            My.Application.DoEvents()

            fileContent = My.Computer.FileSystem.ReadAllText(dialog.FileName,
                                                             System.Text.Encoding.Default)
            Dim FileExt As String = dialog.FileName.Substring(dialog.FileName.Length - 4, 4)

            ' Splits only on CRLF, so a file using bare LF line ends comes through as a single
            ' line.
            Dim lines As String() = Split(fileContent, vbCrLf)

            Dim headerString As String = "", sorted As String = ""
            ' Builds one preview column per grid row with a non-empty ColumnName. Each column gets
            ' a matching "S," entry for CreateDataView's second argument. For example, names Width
            ' and Height give "Width,Height" and "S,S".
            For i = 1 To fg1.Rows.Count - 1
                If NullCheckStr(fg1.Rows(i)("ColumnName")) <> "" Then
                    headerString &= fg1.Rows(i)("ColumnName") & ","
                    sorted &= "S,"
                End If
            Next

            ' Strips the trailing comma. With no named rows, LastIndexOf returns -1, Remove throws
            ' and control goes to the error handler.
            headerString = headerString.Remove(headerString.LastIndexOf(","))
            sorted = sorted.Remove(sorted.LastIndexOf(","))
            dvTestMerge = CreateDataView(headerString, sorted)

            For i = 0 To lines.Count - 1
                ' Only the file's first line is dropped when the header toggle is on.
                If tsSkipHeaderRow.Checked Then
                    If i = 0 Then Continue For
                End If

                ' The trimmed delimiter splits the line as plain text, with no handling of quoted
                ' fields.
                Dim vals As String() = Split(lines(i), cboDelimiter.Text.Trim)

                ' Lines with fewer fields than there are mapping rows (the rows of the view; fg1
                ' adds its header and add-new rows), such as a trailing empty line, are skipped.
                If vals.Count < dvMergeProfileDetails.Count Then Continue For

                Dim dr As DataRowView = dvTestMerge.AddNew
                Dim col As Integer = 0

                For j = 1 To fg1.Rows.Count - 1

                    If NullCheckStr(fg1.Rows(j)("ColumnName")) = "" Then Continue For
                    col += 1
                    ' A named row without a number still advanced col, so its preview column stays
                    ' blank. A number past the last field raises an error and ends the preview
                    ' through the handler.
                    If fg1.Rows(j)("ColumnNumber") Is Nothing Then Continue For
                    ' Preview columns follow the named grid rows in order, so the nth named grid
                    ' row fills column n-1. ColumnNumber is 1-based: a value of 3 reads vals(2).
                    dr(col - 1) = vals(fg1.Rows(j)("ColumnNumber") - 1)

                Next

                dr.EndEdit()
            Next


        End If

        ' If the dialog is cancelled, fgTest is bound to the empty DataView created at the start.
        fgTest.DataSource = dvTestMerge

        My.Forms.frmMain.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub
errhandler:
        My.Forms.frmMain.Cursor = System.Windows.Forms.Cursors.Default
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo errhandler

        ' Disabled while saving, and the error handler re-enables it on failure.
        Me.Enabled = False

        'delete any ids in the deleted IDs list
        For i = 0 To IDsToDelete.Count - 1
            ExecuteSQL("DELETE FROM MergeProfileDetails WHERE ID = " & IDsToDelete(i), DataDB)
        Next


        ' The profile is found by the name typed in the combo, with quotes doubled. If no row
        ' matches, a new profile is inserted; otherwise only the first match is updated.
        Dim dc As New DataCls("SELECT * FROM MergeProfiles WHERE ProfileName = '" & cboMergeProfiles.Text.Replace("'", "''") & "'", DataDB, True, True, True)
        ' dr("ID") is read below as the details' MergeProfileID, so a newly added profile row must
        ' carry its ID once AddRow returns.
        AddHandler dc.DA.RowUpdated, AddressOf OnRowUpdated_ID

        Dim dr As DataRow
        If dc.DT.Rows.Count = 0 Then
            dr = dc.DT.NewRow
            dr("ProfileName") = cboMergeProfiles.Text
            dr("FileExtension") = cboFileExtension.Text
            dr("Delimiter") = cboDelimiter.Text.Trim
            dr("SkipHeader") = tsSkipHeaderRow.Checked
            dr("MachineIdentifier") = txtMachineID.Text

            dc.AddRow(dr)
        Else
            dr = dc.DT.Rows(0)
            dr("ProfileName") = cboMergeProfiles.Text
            dr("FileExtension") = cboFileExtension.Text
            dr("Delimiter") = cboDelimiter.Text.Trim
            dr("SkipHeader") = tsSkipHeaderRow.Checked
            dr("MachineIdentifier") = txtMachineID.Text

            dc.UpdateTable()
        End If


        Dim dcDetails As DataCls
        If dc.DT.Rows.Count > 0 Then
            dcDetails = New DataCls("SELECT * FROM MergeProfileDetails WHERE MergeProfileID = " & dc.DT.Rows(0)("ID"), DataDB, True, True, True)
        Else
            ' The -1 query loads an empty detail table with its schema, so every grid row becomes
            ' an insert.
            dcDetails = New DataCls("SELECT * FROM MergeProfileDetails WHERE MergeProfileID = -1", DataDB, True, True, True)
        End If

        ' Sorting by ColumnName makes DefaultView.Find search by name; Find returns -1 when the
        ' name is absent.
        dcDetails.DT.DefaultView.Sort = "ColumnName"

        Dim idx As Integer = -1
        For i = 0 To dvMergeProfileDetails.Count - 1
            ' Details are matched by ColumnName, not ID: a row renamed in the grid is found by
            ' the name it was loaded with. Rows added earlier in this loop are in the
            ' sorted view too, so two grid rows with the same name end as one row holding the
            ' later values.
            Dim findName As Object = dvMergeProfileDetails(i)("ColumnName")
            If dvMergeProfileDetails(i).Row.HasVersion(DataRowVersion.Original) Then findName = dvMergeProfileDetails(i).Row("ColumnName", DataRowVersion.Original)
            idx = dcDetails.DT.DefaultView.Find(findName)

            If idx = -1 Then
                Dim dr2 As DataRow = dcDetails.DT.NewRow
                dr2("MergeProfileID") = dr("ID")
                dr2("ColumnName") = dvMergeProfileDetails(i)("ColumnName")
                dr2("ColumnNumber") = dvMergeProfileDetails(i)("ColumnNumber")
                dr2("Description") = dvMergeProfileDetails(i)("Description")

                dcDetails.DT.Rows.Add(dr2)
            Else

                Dim dv As DataRowView = dcDetails.DT.DefaultView(idx)
                ' MergeProfileID is rewritten on matched rows too, tying each one to the profile
                ' just saved.
                dv("MergeProfileID") = dr("ID")
                dv("ColumnName") = dvMergeProfileDetails(i)("ColumnName")
                dv("ColumnNumber") = dvMergeProfileDetails(i)("ColumnNumber")
                dv("Description") = dvMergeProfileDetails(i)("Description")
                dv.EndEdit()

            End If


        Next


        ' Writes all added and changed detail rows in one call. Saved rows whose names are no
        ' longer in the grid stay unless their IDs were queued in IDsToDelete.
        dcDetails.UpdateTable()

        Me.Enabled = True

        ShowScreen(ShowScreenTypes.MergeFileFormatNew, True, False, True)

        Exit Sub
errhandler:
        Me.Enabled = True
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Asks until the name is blank or not already listed. InputBox returns an empty string on
    ''' Cancel, which ends the loop. Items.Contains compares exact strings, so names differing only
    ''' in case pass.
    ''' </summary>
    Private Sub btnNewProfile_Click(sender As Object, e As EventArgs) Handles btnNewProfile.Click
        Dim value As String
        Do
            value = InputBox("ENTER NEW MERGE PROFILE NAME")
            If value.Trim = "" Then Exit Sub
            If cboMergeProfiles.Items.Contains(value) Then
                CALTENIX.OPTMSG("THIS PROFILE NAME ALREADY EXISTS, PLEASE CHOOSE A NEW ONE", False)
            Else
                Exit Do
            End If
        Loop

        ' The name is appended past dvMergeProfiles' rows, so selecting it takes the new-profile
        ' branch. Nothing is stored until Update.
        Me.cboMergeProfiles.Items.Add(value)
        Me.cboMergeProfiles.SelectedValue = value
        Me.cboMergeProfiles.Text = value
    End Sub

    Private Sub fg1_BeforeDeleteRow(sender As Object, e As RowColEventArgs) Handles fg1.BeforeDeleteRow
        ' Only rows whose ID reads above 0, meaning saved rows, are queued. Rows added in the grid
        ' since the last load have nothing to delete.
        If NullCheckNum(fg1(e.Row, "ID"), 0) > 0 Then IDsToDelete.Add(NullCheckNum(fg1(e.Row, "ID"), 0))
    End Sub

    Private Sub btnDeleteProfile_Click(sender As Object, e As EventArgs) Handles btnDeleteProfile.Click
        If cboMergeProfiles.SelectedIndex < 0 Then Exit Sub
        ' A new profile not saved yet has no row in dvMergeProfiles: only its name is removed.
        If cboMergeProfiles.SelectedIndex < dvMergeProfiles.Count Then
            ' The profile and its details are deleted at once, without waiting for Update. The
            ' view is then reloaded so its rows line up with the remaining combo items.
            ExecuteSQL("DELETE FROM MergeProfiles WHERE ID = " & dvMergeProfiles(cboMergeProfiles.SelectedIndex)("ID"), DataDB)
            ExecuteSQL("DELETE FROM MergeProfileDetails WHERE MergeProfileID = " & dvMergeProfiles(cboMergeProfiles.SelectedIndex)("ID"), DataDB)

            dvMergeProfiles = GetDataView("SELECT * FROM MergeProfiles", DataDB, "", True)
        End If
        cboMergeProfiles.Items.Remove(cboMergeProfiles.Text)
        ' Selecting the first remaining name raises SelectedValueChanged and loads that profile's
        ' details.
        If cboMergeProfiles.Items.Count > 0 Then cboMergeProfiles.SelectedIndex = 0

    End Sub
End Class
