' Drives the parts-library grid and its side panel: browsing, filtering, editing, copying and
' deleting rows bound to dcExtrusion.DT, and showing, rotating and mirroring die pictures from the
' DIES folder. Moving to a row fills txtPartNumber, loads that part's picture and rebuilds the
' MatchFinish drop-down from STOCK. Edits and row changes set DataChanged, and edited cells are
' turned yellow with their key and column kept in PKeyEdited and ColumnEdited. btnSelect hands the
' part in txtPartNumber to any open test or calibration screens and then leaves the screen.
Imports System.IO
Imports C1.Win.C1FlexGrid

Partial Public Class ctlPartsLibrary
    Inherits TelneDex.BaseUC

    Private WithEvents fg1 As C1FlexGrid

    ''' <summary>
    ''' Scans from row 1, since row 0 is the header, comparing PART_NAME without case and selecting
    ''' column 1 of the first match; any error is ignored.
    ''' </summary>
    Private Sub GoToPart(ByVal PartName As String)
        On Error Resume Next
        Dim i As Integer

        'let's find this record in the grid...
        With fg1
            For i = 1 To .Rows.Count - 1
                If NullCheckStr(fg1(i, "PART_NAME")).ToUpper = PartName.ToUpper Then
                    .Select(i, 1)
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' New rows start with OIL checked and UseUnloader matching the global OffloaderSystem setting.
    ''' </summary>
    Private Sub fg1_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterAddRow
        On Error GoTo PROC_ERR

        fg1(fg1.Row, "OIL") = True

        If OffloaderSystem = True Then
            fg1(fg1.Row, "UseUnloader") = True
        Else
            fg1(fg1.Row, "UseUnloader") = False
        End If

        DataChanged = True

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    Private Sub fg1_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        On Error GoTo PROC_ERR

        ' Only the second-to-last grid row is checked, e.g. row 8 of 10; with a blank PART_NAME
        ' the user is warned and kept on that row, and the cell is neither marked yellow nor
        ' flagged as changed.
        If e.Row = fg1.Rows.Count - 2 Then
            If NullCheckStr(fg1.Rows(e.Row)("PART_NAME")) = "" Then
                MsgBox("PLEASE ENTER A PART NAME TO CONTINUE")
                fg1.Row = fg1.Rows.Count - 2
                Exit Sub
            Else
                ' Once a name is entered, OPTIMIZE on that row is reset to False.
                fg1.Rows(e.Row)("OPTIMIZE") = False
            End If
        End If

        ' Picking a MatchPart fills MatchFinish with the first finish STOCK has for that part, but
        ' only when MatchFinish is still empty; quotes are doubled so names with apostrophes still
        ' form valid SQL.
        If fg1.Cols(e.Col).Name = "MatchPart" Then
            Dim dv As DataView
            dv = GetDataView("SELECT DISTINCT FINISH FROM STOCK WHERE PartName = '" & NullCheckStr(fg1(fg1.Row, "MATCHPART")).Replace("'", "''") & "'", DataDB, "", True)
            If dv.Count > 0 Then
                If NullCheckStr(fg1(fg1.Row, "MatchFinish")) = "" Then
                    fg1(fg1.Row, "MatchFinish") = dv(0)("FINISH")
                End If
            End If
            dv.Dispose()
            dv = Nothing
        End If

        'make that cell yellow!
        'SYSTEM CRASHES IF YOU DON'T CREATE IT THIS WAY!
        Dim cs As CellStyle = fg1.Styles.Add("Yellow")
        cs.BackColor = Color.Yellow
        fg1.SetCellStyle(e.Row, e.Col, cs)
        ' The row's PKey and the column index are recorded for every edit, so one cell edited
        ' twice is added twice.
        PKeyEdited.Add(NullCheckLong(fg1(e.Row, "PKey")))
        ColumnEdited.Add(e.Col)
        My.Application.DoEvents()

        DataChanged = True

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Re-applies the edited-cell highlighting after a sort has reordered the rows.
    ''' </summary>
    Private Sub fg1_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg1.AfterSort
        MakeCellsYellow()
    End Sub

    Private Sub fg1_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.RowColChange
        On Error GoTo PROC_ERR

        Dim Ret As String
        Dim c As Integer

        ' Row 0 is the header, so nothing is shown until a data row is current; the column checks
        ' below stop errors while the grid is unbound or rebinding.
        If fg1.Row < 1 Then
            Exit Sub
        End If

        If fg1.DataSource Is Nothing Then Exit Sub
        If Not fg1.Cols.Contains("PART_NAME") Then Exit Sub

        If fg1.Row < 1 Then
            fg1.Select(1, 0)
        End If

        txtPartNumber.Text = NullCheckStr(fg1(fg1.Row, "PART_NAME"))

        'also update part picture!
        Dim PartName As String
        PartName = NullCheckStr(fg1(fg1.Row, "PART_NAME"))
        ' Rows made by btnCopy end in " - COPY", which is 7 characters, so "X100 - COPY" becomes
        ' "X100" and the copy shows the original's picture.
        If PartName.Contains(" - COPY") Then
            'strip it off
            PartName = PartName.Substring(0, PartName.Length - 7)
        End If

        ' Pictures live at GetAppPath(True)\DIES\<part name>.jpg; a part with no file clears the
        ' picture box.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\DIES\" & PartName & ".jpg") Then
            Dim fs As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & PartName & ".jpg")
            Dim img As Image
            img = Bitmap.FromStream(fs)
            fs.Close()
            If Not fs Is Nothing Then fs.Dispose()
            picDie.Image = img
        Else
            picDie.Image = Nothing
        End If

        'we also want to change that combobox so the correct finishes show up!
        Dim dv As DataView
        dv = GetDataView("SELECT DISTINCT FINISH FROM STOCK WHERE PartName = '" & NullCheckStr(fg1(fg1.Row, "MATCHPART")).Replace("'", "''") & "'", DataDB, "", True)


        ' Each finish is prefixed with "|", so finishes A and B give "|A|B"; no matching finishes
        ' gives an empty list.
        Ret = ""
        For c = 0 To dv.Count - 1
            Ret = Ret & "|" & dv(c)(0).ToString
        Next
        Me.fg1.Cols("MatchFinish").ComboList = Ret

        dv.Dispose()
        dv = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Rotates 90 degrees in memory, writes the result to "&lt;part&gt;-copy.jpg", releases the
    ''' picture, deletes the original file, renames the copy to the original name and reloads it, so
    ''' the original is only removed after the new file exists.
    ''' </summary>
    Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click
        On Error GoTo PROC_ERR

        ' SizeMode is switched to AutoSize for the flip and back to Zoom afterwards, as in
        ' btnMirror_Click.
        picDie.SizeMode = PictureBoxSizeMode.AutoSize
        picDie.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
        picDie.SizeMode = PictureBoxSizeMode.Zoom

        picDie.Image.Save(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & "-copy.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        picDie.Image = Nothing
        picDie.Refresh()
        My.Application.DoEvents()
        File.Delete(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")
        ' RenameFile takes only the new file name, not a path, so the file stays in DIES.
        My.Computer.FileSystem.RenameFile(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & "-copy.jpg", NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")

        Dim fs As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")
        Dim img As Image
        img = Bitmap.FromStream(fs)
        If Not fs Is Nothing Then fs.Dispose()
        picDie.Image = img
        My.Application.DoEvents()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Same save, delete, rename and reload sequence as btnRotate_Click, but flips horizontally and
    ''' does nothing when no picture is loaded.
    ''' </summary>
    Private Sub btnMirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMirror.Click
        On Error GoTo PROC_ERR

        If picDie.Image Is Nothing Then Exit Sub
        picDie.SizeMode = PictureBoxSizeMode.AutoSize
        picDie.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        'IF WE CHANGE THE SIZEMODE OF THIS PROGRAM IT ERRORS FOR SOME REASON
        picDie.SizeMode = PictureBoxSizeMode.Zoom

        picDie.Image.Save(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & "-copy.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        picDie.Image = Nothing

        picDie.Refresh()
        My.Application.DoEvents()
        File.Delete(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")
        My.Computer.FileSystem.RenameFile(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & "-copy.jpg", NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")

        Dim fs As Stream = File.OpenRead(GetAppPath(True) & "\DIES\" & NullCheckStr(fg1(fg1.Row, "PART_NAME")) & ".jpg")
        Dim img As Image
        img = Bitmap.FromStream(fs)
        fs.Close()
        If Not fs Is Nothing Then fs.Dispose()
        picDie.Image = img
        My.Application.DoEvents()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Enter and GotFocus both select the whole text so typing replaces the previous search.
    ''' </summary>
    Private Sub txtFilter_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.Enter
        'SELECT ALL TEXT!
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.GotFocus
        'SELECT ALL TEXT!
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub
    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        Dim lRet As Integer


        On Error Resume Next

        'we want to search for the part as we enter it!
        'let's find this record in the grid...
        With fg1
            ' Incremental search: finds the first row whose column 1 contains the trimmed text,
            ' ignoring case and wrapping around, then selects and scrolls it to the top; it moves
            ' the cursor only and hides no rows.
            lRet = .FindRow(txtFilter.Text.Trim, 1, 1, False, False, True)
            If lRet > 0 Then
                .Select(lRet, 1)
                .TopRow = lRet
            End If
        End With
    End Sub
    Private Sub txtFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters the bound table's DefaultView rather than the grid; a blank argument falls back to
    ''' txtFilter, and if that is blank too the filter is cleared so every row shows again.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo PROC_ERR

        If FilterString.Trim = "" Then
            FilterString = Me.txtFilter.Text

            If FilterString.Trim = "" Then
                With Me.fg1
                    .BeginUpdate()
                    dcExtrusion.DT.DefaultView.RowFilter = ""
                    .EndUpdate()
                End With
                Exit Sub
            Else
                'continue
            End If
        End If

        With Me.fg1
            .BeginUpdate()
            Dim ShowAll As Boolean
            Dim s As String

            ' The value is escaped for a LIKE pattern first, then commas are dropped only for the
            ' PART_NAME term, e.g. "1,250" matches PART_NAME against "%1250%" but the converted
            ' STOCK_SIZE, iPLANEFRONT and SawHeight columns against "%1,250%".
            FilterString = EscapeLikeValue(FilterString)
            s = FilterString.Trim.Replace(",", "")


            If IsNumeric(FilterString) Then
                s = FilterString.Replace(",", "")
                dcExtrusion.DT.DefaultView.RowFilter = "PART_NAME LIKE '%" & s.ToString & "%' OR convert(STOCK_SIZE, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(iPLANEFRONT, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(SawHeight, 'System.String') LIKE '%" & FilterString.ToString & "%'"
            Else
                dcExtrusion.DT.DefaultView.RowFilter = "PART_NAME LIKE '%" & s.ToString & "%' OR convert(STOCK_SIZE, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(iPLANEFRONT, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(SawHeight, 'System.String') LIKE '%" & FilterString.ToString & "%'"
            End If

            .EndUpdate()
            ShowAll = False
        End With

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        ' EndUpdate is repeated here so an error cannot leave the grid with painting suspended.
        Me.fg1.EndUpdate()
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Appends a duplicate of the current row named "&lt;name&gt; - COPY", then reselects it after
    ''' rebinding; the button stays disabled while the copy runs.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        On Error GoTo PROC_ERR

        Dim r As DataRow
        Dim i As Integer
        Dim lRet As Integer

        If fg1.Row < 1 Then
            Exit Sub
        End If

        btnCopy.Enabled = False
        Dim PartName As String = ""

        'now copy! all cells except pkey!
        fg1.FinishEditing()

        ' Pending edits are pushed into the table and saved through dcExtrusion.UpdateTable before
        ' the copy is added, so the copy takes the committed values.
        If DataChanged = True Then
            Dim cm As CurrencyManager
            cm = Me.BindingContext(fg1.DataSource, fg1.DataMember)
            cm.EndCurrentEdit()

            dcExtrusion.UpdateTable()
        End If


        fg1.BeginUpdate()

        r = dcExtrusion.DT.NewRow
        ' Values are copied by grid column name, so each grid column except PKEY must exist in
        ' dcExtrusion.DT; PKEY is left unset on the new row.
        For i = 0 To fg1.Cols.Count - 1
            Select Case fg1.Cols(i).Name.ToUpper
                Case "PART_NAME"
                    r("PART_NAME") = NullCheckStr(fg1.Rows(fg1.Row)("PART_NAME")) & " - COPY"
                    PartName = NullCheckStr(r("PART_NAME"))
                Case "PKEY"
                    'don't do anything!
                Case Else
                    r(fg1.Cols(i).Name) = fg1.Rows(fg1.Row)(fg1.Cols(i).Name)
            End Select
        Next

        dcExtrusion.DT.Rows.Add(r)

        btnCopy.Enabled = True

        DataChanged = True

        ' The grid is rebound so the new row appears; the old row position is no longer valid
        ' afterwards.
        PartLibraryBind()

        fg1.EndUpdate()


        'let's find this record in the grid...
        If PartName <> "" Then
            With fg1
                ' Searches the PART_NAME column for a full, case-insensitive match from row 1,
                ' wrapping.
                lRet = .FindRow(PartName, 1, .Cols.IndexOf("PART_NAME"), True, False, True)
                If lRet > 0 Then
                    .Select(lRet, .Cols("PART_NAME").Index)
                End If
            End With
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
        fg1.EndUpdate()
        Resume PROC_EXIT
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim r As Integer

        'Now delete the ROW FROM THE LIBRARY
        With fg1
            ' Walks the selection from the bottom row up so removing a row does not shift the rows
            ' still to be visited; rows leave the grid only, and DataChanged marks the library for
            ' saving.
            For r = .Selection.r2 To .Selection.r1 Step -1
                If .Rows(r).Index <> -1 Then
                    .Rows.Remove(.Rows(r))
                End If
            Next
        End With

        DataChanged = True
    End Sub

    ''' <summary>
    ''' SelectedPart comes from txtPartNumber, which RowColChange keeps in step with the current
    ''' row; each open test, manual cutting or calibration screen then refreshes its part parameters
    ''' before the screen returns.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        btnSelect.Enabled = False

        SelectedPart = txtPartNumber.Text
        SelectPartBool = False

        'update part parameters in test/calibration screens
        If CurCtlFABTest IsNot Nothing Then
            CurCtlFABTest.UpdatePartParam()
        End If
        If CurctlFabTestNew IsNot Nothing Then
            CurctlFabTestNew.UpdatePartParam()
        End If

        If Not CurctlManualCutting Is Nothing Then
            CurctlManualCutting.UpdatePartParam()
        End If
        If Not CurctlCalibrateDrills Is Nothing Then
            CurctlCalibrateDrills.UpdatePartParam()
        End If
        If Not CurctlCalibrateBevelSaw Is Nothing Then
            CurctlCalibrateBevelSaw.UpdatePartParam()
        End If

        btnSelect.Enabled = True

        'MOVE INTO CONTROL SELECTION MODE
        ShowScreen(ShowScreenTypes.Back, True, False, True)
    End Sub

    ''' <summary>
    ''' Rebinds the grid and resets the buttons; the select button is shown only when another screen
    ''' set SelectPartBool to ask for a part, and SelectedPart stays empty until btnSelect fills it.
    ''' </summary>
    Public Sub SetupScreen()
        On Error GoTo PROC_ERR

        PartLibraryBind()
        Me.btnSelect.Enabled = True
        Me.btnUpdate.Enabled = True

        Me.btnSelect.Visible = False
        If SelectPartBool = True Then
            'Did someone call us so that they can select a part to run from the part library?
            'if so let's show the select button
            Me.btnSelect.Visible = True
        End If

        SelectedPart = ""
PROC_EXIT:
        Exit Sub

PROC_ERR:
        SafelyDisplayError(Err.Description, "")
        Resume PROC_EXIT
    End Sub

End Class
