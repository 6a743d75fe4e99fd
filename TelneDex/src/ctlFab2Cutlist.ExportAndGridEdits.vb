' Handles the cutlist screen's exports and in-grid edits: it writes the cutlist grid (fgCutList)
' or the fabrication grid (fgFabs) to Excel, marks a batch as cut, copies, adds and confirms
' deletion of rows, and sets which columns are shown and editable. Edits to fgCutList flow into
' dcCutlist.DT and set bChanged. bLoadingFabs and bHasDrills gate the fgFabs handlers. The
' chkShowMore handler reads the layout lists ShowVisibleCL/NewCaptionCL/PercentWidthCL and their F
' counterparts index by index, so each set must stay the same length and in the same order.
Imports C1.Win.C1FlexGrid


Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

    ' These are for changing the values on the fly for custom layouts
    ' This provides the ability to have the actual value and a future value calculated for what the information will look like, and a method to get it there without any re-development as a one off.


    'JUST TO CREATE AN EXCEL FILE FOR A REPORTING RUN

    Private Sub btnExportCutlist_Click(sender As Object, e As EventArgs) Handles btnExportCutlist.Click
        ' Any runtime error jumps to ErrHandler, which shows Err.Description through
        ' SafelyDisplayError and leaves the sub.
        On Error GoTo ErrHandler

        Dim filename As String
        Dim saveFileDialog1 As New SaveFileDialog
        filename = ""

        'THIS IS TO SAVE THE LOCATION OF THE FILE TO A NETWORK RATHER THAN A REMOTE COMPUTER....
        If (Mfg.ToUpper.Contains("ALRORIO")) Then
            filename = FabRun.OrderName & " (Cutlist)"
            ' "/" is not allowed in a Windows file name, so an order named "12/7 Run" becomes
            ' "12-7 Run (Cutlist)".
            filename = filename.Replace("/", "-")
            ' The short date is made file-safe the same way, and the name always ends in ".xlsx".
            filename = filename & " - " & Now.Date.ToShortDateString.Replace("/", "-") & ".xlsx"
            filename = MergeLocation & "/" & filename

        Else

            saveFileDialog1.FileName = FabRun.OrderName & " (Cutlist)"
            saveFileDialog1.FileName = saveFileDialog1.FileName.Replace("/", "-")
            saveFileDialog1.FileName = saveFileDialog1.FileName & " - " & Now.Date.ToShortDateString.Replace("/", "-") & ".xlsx"
            saveFileDialog1.AddExtension = False
            saveFileDialog1.Filter = "Microsoft Excel Files (*.XLS;*.XLSX)|*.XLS;*.XLSX|All files (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.Title = "Export Cutlist:"
            saveFileDialog1.InitialDirectory = "C:\"
            ' A cancelled dialog clears the name, so the empty check below ends the export without
            ' saving anything.
            If saveFileDialog1.ShowDialog() <> DialogResult.OK Then saveFileDialog1.FileName = ""
            filename = saveFileDialog1.FileName
            saveFileDialog1.Dispose()
            If filename = "" Then Exit Sub

        End If
        ' IncludeFixedCells also writes the fixed header row and header column, so the captions
        ' appear in the workbook.
        fgCutList.SaveExcel(filename, FileFlags.IncludeFixedCells)

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnMarkBatchComplete_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler
        ' The keypad opens with the current row's batch already filled in, and the user can change
        ' it.
        Dim iBat As String = fgCutList.Item(fgCutList.Row, "Batch").ToString
        With frmKeypad
            .Text = "ENTER BATCH NUMBER"
            .sValue = iBat
            .bPassCode = False
            .ShowDialog()
            iBat = .sValue
        End With

        ' FindRows only searches on the view's sort key, so the view must be sorted by Batch
        ' before the lookup; if nothing matches, the array is empty and no rows change.
        dcCutlist.DT.DefaultView.Sort = "Batch"
        Dim drv() As DataRowView = dcCutlist.DT.DefaultView.FindRows(iBat)

        For i = 0 To drv.Count - 1
            ' A batch counts as complete when every one of its rows has QTY_CUT equal to its
            ' ordered QTY.
            drv(i)("QTY_CUT") = drv(i)("QTY")
        Next

        fgCutList.Refresh()
        ' DoEvents lets the grid repaint with the new cut quantities before the handler returns.
        My.Application.DoEvents()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnExportFabData_Click(sender As Object, e As EventArgs) Handles btnExportFabData.Click
        On Error GoTo ErrHandler
        Dim filename As String
        Dim saveFileDialog1 As New SaveFileDialog
        filename = ""

        If (Mfg.ToUpper.Contains("ALRORIO")) Then

            ' Uses the NAME and StickID of the selected cutlist row. The colon-like character
            ' after "ID" is not the ASCII colon, which Windows file names reject.
            filename = FabRun.OrderName & " - " & fgCutList.Item(fgCutList.Row, "NAME").ToString & " - ID꞉" & fgCutList.Item(fgCutList.Row, "StickID").ToString & " (Fab Info)"
            filename = filename.Replace("/", "-")
            filename = filename & " - " & Now.Date.ToShortDateString.Replace("/", "-") & ".xlsx"
            filename = MergeLocation & "/" & filename

        Else

            saveFileDialog1.FileName = FabRun.OrderName & " - " & fgCutList.Item(fgCutList.Row, "NAME").ToString & " - ID꞉" & fgCutList.Item(fgCutList.Row, "StickID").ToString & " (Fab Info)"
            saveFileDialog1.FileName = saveFileDialog1.FileName.Replace("/", "-")
            saveFileDialog1.FileName = saveFileDialog1.FileName & " - " & Now.Date.ToShortDateString.Replace("/", "-") & ".xlsx"
            saveFileDialog1.AddExtension = False
            saveFileDialog1.Filter = "Microsoft Excel Files (*.XLS;*.XLSX)|*.XLS;*.XLSX|All files (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.Title = "Export Fab Info:"
            saveFileDialog1.InitialDirectory = "C:\"
            If saveFileDialog1.ShowDialog() <> DialogResult.OK Then saveFileDialog1.FileName = ""
            filename = saveFileDialog1.FileName
            saveFileDialog1.Dispose()
            If filename = "" Then Exit Sub

        End If

        ' Exports the fab grid exactly as it is shown for the selected stick, including its fixed
        ' cells.
        fgFabs.SaveExcel(filename, FileFlags.IncludeFixedCells)

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub fgCutList_AfterDeleteRow(sender As Object, e As RowColEventArgs) Handles fgCutList.AfterDeleteRow
        bChanged = True
    End Sub
    Private Sub fgCutList_BeforeDeleteRow(sender As Object, e As RowColEventArgs) Handles fgCutList.BeforeDeleteRow

        ' Setting Cancel stops the delete, so AfterDeleteRow runs and sets bChanged only when the
        ' user confirms.
        If (OptYesNo("ARE YOU SURE YOU WOULD LIKE TO DELETE THIS CUT?", False, 0) = False) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub btnViewPatternData_Click(sender As Object, e As EventArgs) Handles btnViewPatternData.Click
        With frmPlotPattern
            ' Passes the selected fab's PKey to the pattern form, which opens non-modal and stays
            ' above other windows.
            .FabID = CInt(fgFabs.Item(fgFabs.Row, "PKey").ToString)
            .TopMost = True
            .Show()
        End With
    End Sub

    Private Sub fgFabs_RowColChange(sender As Object, e As EventArgs) Handles fgFabs.RowColChange
        ' Row changes that happen while the fab grid is being loaded are ignored.
        If bLoadingFabs Then Exit Sub

        ' Rows below 1 and rows with no ActionDescriptor leave the button as it is; only a PATTERN
        ' descriptor (any letter case) makes it visible.
        If fgFabs.Row < 1 Then Exit Sub
        If fgFabs.Item(fgFabs.Row, "ActionDescriptor") Is Nothing Then Exit Sub

        If fgFabs.Item(fgFabs.Row, "ActionDescriptor").ToString.ToUpper = "PATTERN" Then
            btnViewPatternData.Visible = True
        Else
            btnViewPatternData.Visible = False
        End If

    End Sub


    Private Sub fgCutList_KeyDown(sender As Object, e As KeyEventArgs) Handles fgCutList.KeyDown

        ' Only the left column of the selection decides which rule applies.
        Dim ColNum As Integer = fgCutList.Selection.c1
        ' Typing a digit (top row or numpad) into QTY or QTY_CUT sets bApplyToSelected.
        If fgCutList.Cols(ColNum).Name = "QTY" Or fgCutList.Cols(ColNum).Name = "QTY_CUT" Then
            Select Case e.KeyCode
                Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                    bApplyToSelected = True
            End Select
        End If

        ' On these two workstations any key pressed in a column other than QTY or QTY_CUT also
        ' sets the flag.
        If CBool(My.Computer.Name.ToUpper = "WORKSTATION-A" Or My.Computer.Name.ToUpper = "WORKSTATION-B") AndAlso (fgCutList.Cols(ColNum).Name <> "QTY" And fgCutList.Cols(ColNum).Name <> "QTY_CUT") Then bApplyToSelected = True

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        ' Moves the cursor to the last existing row before appending the new empty row.
        fgCutList.Row = fgCutList.Rows.Count - 1
        fgCutList.Rows.Add()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim NewTempID As Guid
        On Error GoTo ErrHandler
        If fgCutList.Row < 1 Then Exit Sub

        ' Disabled during the copy so a second click cannot start another copy; the error path
        ' enables it again.
        btnCopy.Enabled = False

        Dim newrow As DataRow
        newrow = dcCutlist.DT.NewRow

        ' Copies the current row into a new DataTable row, column by column by name.
        For i As Integer = 0 To fgCutList.Cols.Count - 1
            Select Case fgCutList.Cols(i).Name.ToUpper
                Case "TEMPID"
                    ' A new GUID goes into TempID so the copy can be found again below. PKey is
                    ' not copied, so the new row never takes the source row's key.
                    NewTempID = Guid.NewGuid
                    newrow(fgCutList.Cols(i).Name) = NewTempID

                Case "PKEY"

                Case Else
                    newrow(fgCutList.Cols(i).Name) = fgCutList.Rows(fgCutList.Row)(fgCutList.Cols(i).Name)
            End Select
        Next i

        dcCutlist.DT.Rows.Add(newrow)
        fgCutList.Refresh()


        btnCopy.Enabled = True
        bChanged = True

        ' Searches TempID from row 1 with a case-sensitive match and moves the cursor onto the
        ' copied row.
        fgCutList.Row = fgCutList.FindRow(NewTempID, 1, fgCutList.Cols.IndexOf("TempID"), True)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub chkShowMore_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowMore.CheckedChanged
        On Error GoTo ErrHandler
        If chkShowMore.Checked Then
            For i As Integer = 0 To fgCutList.Cols.Count - 1
                fgCutList.Cols(i).Visible = False
                ' And binds tighter than Or, so editing rights change only for non-custom runs on
                ' machines outside A–F, or on G in every case. Elsewhere each column keeps its
                ' AllowEditing setting.
                If FabRun.IsCustom = False And My.Computer.Name <> "WORKSTATION-A" And My.Computer.Name.ToUpper <> "WORKSTATION-B" And My.Computer.Name <> "WORKSTATION-C" And My.Computer.Name.ToUpper <> "WORKSTATION-D" And My.Computer.Name <> "WORKSTATION-E" And My.Computer.Name <> "WORKSTATION-F" Or My.Computer.Name.ToUpper = "WORKSTATION-G" Then
                    ' In that case only QTY_CUT, LENGTH, QTY, NAME and FINISH can be edited in
                    ' place, and every other column becomes read-only.
                    If fgCutList.Cols(i).Name.ToUpper = "QTY_CUT" OrElse fgCutList.Cols(i).Name.ToUpper = "LENGTH" OrElse fgCutList.Cols(i).Name.ToUpper = "QTY" OrElse fgCutList.Cols(i).Name.ToUpper = "NAME" OrElse fgCutList.Cols(i).Name.ToUpper = "FINISH" Then  ' to make these able to be edited so we don't have to go to an edit screen anymore, we can edit in this screen easily enough.
                        fgCutList.Cols(i).AllowEditing = True
                    Else
                        fgCutList.Cols(i).AllowEditing = False
                    End If
                End If
                ' In the expanded view every column is shown, whatever the editing rule above
                ' decided.
                fgCutList.Cols(i).Visible = True
            Next i

            For i As Integer = 0 To fgFabs.Cols.Count - 1
                fgFabs.Cols(i).Visible = True
            Next

        Else
            For i As Integer = 0 To fgCutList.Cols.Count - 1
                fgCutList.Cols(i).Visible = False
                If FabRun.IsCustom = False And My.Computer.Name <> "WORKSTATION-A" And My.Computer.Name.ToUpper <> "WORKSTATION-B" And My.Computer.Name <> "WORKSTATION-C" And My.Computer.Name.ToUpper <> "WORKSTATION-D" And My.Computer.Name <> "WORKSTATION-E" And My.Computer.Name <> "WORKSTATION-F" Or My.Computer.Name.ToUpper = "WORKSTATION-G" Then
                    If fgCutList.Cols(i).Name.ToUpper = "QTY_CUT" OrElse fgCutList.Cols(i).Name.ToUpper = "LENGTH" OrElse fgCutList.Cols(i).Name.ToUpper = "QTY" OrElse fgCutList.Cols(i).Name.ToUpper = "NAME" OrElse fgCutList.Cols(i).Name.ToUpper = "FINISH" Then  ' to make these able to be edited so we don't have to go to an edit screen anymore, we can edit in this screen easily enough.
                        fgCutList.Cols(i).AllowEditing = True
                    Else
                        fgCutList.Cols(i).AllowEditing = False
                    End If
                End If
            Next i

            ' The compact view shows only the listed columns. Each width is a percentage of the
            ' grid width, so 25 on an 800-pixel grid gives 200.
            For i = 0 To ShowVisibleCL.Count - 1
                fgCutList.Cols(ShowVisibleCL(i)).Visible = True
                fgCutList.Cols(ShowVisibleCL(i)).Caption = NewCaptionCL(i)
                fgCutList.Cols(ShowVisibleCL(i)).Width = CInt((fgCutList.Width * (CDbl(PercentWidthCL(i)) / 100)))
            Next i

            For i = 0 To fgFabs.Cols.Count - 1
                fgFabs.Cols(i).Visible = False
            Next

            For i = 0 To ShowVisibleF.Count - 1
                fgFabs.Cols(ShowVisibleF(i)).Visible = True
                fgFabs.Cols(ShowVisibleF(i)).Caption = NewCaptionF(i)
                fgFabs.Cols(ShowVisibleF(i)).Width = CInt((fgFabs.Width * (CDbl(PercentWidthF(i)) / 100)))
                ' Move(i) puts each listed fab column at position i, so the columns appear in list
                ' order.
                fgFabs.Cols(ShowVisibleF(i)).Move(i)
            Next i


        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
        Exit Sub
        Resume
    End Sub


    Private Sub fgFabs_SelChange(sender As Object, e As EventArgs) Handles fgFabs.SelChange
        Dim YMaxBoundry As Double
        Dim YMinBoundry As Double
        On Error GoTo ErrHandler
        ' The button stays hidden when the run has no drills or the fab grid has no Tool column.
        If bHasDrills = False Then btnRunInFabTest.Visible = False : Exit Sub
        If fgFabs.Cols.Contains("Tool") = False Then btnRunInFabTest.Visible = False : Exit Sub
        ' The global drill library is opened the first time it is needed and kept for later
        ' selections.
        If dvGlobalDrillLib Is Nothing Then OpenGlobalDrillLibrary()

        Dim DrillRow As Integer
        Dim DrillDia As Double
        Dim YBoundry As Double
        Dim FabWindowWidth As Double

        With fgFabs.Selection
            If .r1 > -1 And fgFabs.Rows.Count > 1 Then
                ' Works out the combined Y span of all selected fabs, from the edges the drill
                ' centre can reach.
                For i As Integer = fgFabs.Selection.r1 To fgFabs.Selection.r2
                    ' Any selected row whose tool is blank or not in the library hides the button.
                    If NullCheckStr(fgFabs.Item(i, "Tool")) = "" Then btnRunInFabTest.Visible = False : Exit Sub
                    DrillRow = dvGlobalDrillLib.Find(fgFabs.Item(i, "Tool").ToString)
                    If DrillRow = -1 Then btnRunInFabTest.Visible = False : Exit Sub
                    If fgFabs.Item(i, "Tool") Is Nothing Then Continue For
                    DrillDia = Val(dvGlobalDrillLib.Item(DrillRow)("DrillDia"))

                    Select Case fgFabs.Item(i, "ActionDescriptor").ToString
                        Case "SLOT", "RECTANGLE"
                            ' For a slot or rectangle the centre travels Width/2 − DrillDia/2 each
                            ' side of YLocation: Y 2, Width 1, drill 0.25 gives 1.625 to 2.375.
                            YBoundry = Val(fgFabs.Item(i, "YLocation")) - (Val(fgFabs.Item(i, "Width")) / 2 - DrillDia / 2)
                            ' On the first selected row the value is taken as it is; after that,
                            ' only a new minimum replaces it.
                            If i = fgFabs.Selection.r1 Or YMinBoundry > YBoundry Then YMinBoundry = YBoundry
                            YBoundry = Val(fgFabs.Item(i, "YLocation")) + (Val(fgFabs.Item(i, "Width")) / 2 - DrillDia / 2)
                            If i = fgFabs.Selection.r1 Or YMaxBoundry < YBoundry Then YMaxBoundry = YBoundry
                        Case "CIRCLE"
                            YBoundry = Val(fgFabs.Item(i, "YLocation")) - (Val(fgFabs.Item(i, "Diameter")) / 2 - DrillDia / 2)
                            If i = fgFabs.Selection.r1 Or YMinBoundry > YBoundry Then YMinBoundry = YBoundry
                            YBoundry = Val(fgFabs.Item(i, "YLocation")) + (Val(fgFabs.Item(i, "Diameter")) / 2 - DrillDia / 2)
                            If i = fgFabs.Selection.r1 Or YMaxBoundry < YBoundry Then YMaxBoundry = YBoundry
                        Case Else
                            ' Any other action (for example a plain hole) adds only its YLocation
                            ' to the span.
                            YBoundry = Val(fgFabs.Item(i, "YLocation"))
                            If i = fgFabs.Selection.r1 Or YMinBoundry > YBoundry Then YMinBoundry = YBoundry
                            If i = fgFabs.Selection.r1 Or YMaxBoundry < YBoundry Then YMaxBoundry = YBoundry
                    End Select
                Next

                FabWindowWidth = GetFabWindowWidth()

                ' The fab test is offered only when the whole span is smaller than the fab window
                ' width, as in the example: 0.75 against a wider window.
                If YMaxBoundry - YMinBoundry < FabWindowWidth Then
                    btnRunInFabTest.Visible = True
                Else
                    btnRunInFabTest.Visible = False
                End If

            Else
                btnRunInFabTest.Visible = False
            End If

        End With

        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

End Class
