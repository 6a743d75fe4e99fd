' Manages a drill tool library shown in grid fg1, which is bound to dcToolLib.DT. Copying builds a
' new DataRow from the selected grid row and gets its ID from GetNextID. GetNextID takes the
' lowest ID that is missing from the database and not already used in the in-memory table. Typing
' in txtFilter jumps to a matching row, while FilterTool narrows the view through
' DefaultView.RowFilter. btnUpdate_Click writes the edit boxes into the current row, fills in
' missing types, caps OilPPM, commits the pending edit and saves through dcToolLib.UpdateTable.
' DataChanged is set here only by a copy and is cleared after a save or by CheckIfDataChanged,
' which offers to save before leaving the screen.
Partial Public Class ctlToolLibrary
    Inherits BaseUC

    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        On Error GoTo ErrorHandler

        ' The button is disabled while the row is built so a repeated click cannot add a second
        ' copy; both the normal path and the error handler enable it again.
        btnCopy.Enabled = False

        ' Every value comes from the selected grid row fg1.Row, and the NullCheck helpers turn
        ' nulls into empty strings or 0.
        Dim r As DataRow = dcToolLib.DT.NewRow()
        ' GetNextID checks both the database and DT, so the copy does not collide with IDs of rows
        ' that are not yet saved.
        r("DrillID") = GetNextID()
        ' The name gets a suffix, so a source named "D10" gives a copy named "D10 - COPY".
        r("DrillName") = NullCheckStr(fg1.Rows(fg1.Row)("DrillName")) & " - COPY"
        r("DrillType") = NullCheckStr(fg1.Rows(fg1.Row)("DrillType"))
        r("DrillLen") = NullCheckSingle(fg1.Rows(fg1.Row)("DrillLen"), 0)
        r("DrillDia") = NullCheckSingle(fg1.Rows(fg1.Row)("DrillDia"), 0)
        r("DrillFeed") = NullCheckSingle(fg1.Rows(fg1.Row)("DrillFeed"), 0)
        r("DrillRPM") = NullCheckSingle(fg1.Rows(fg1.Row)("DrillRPM"), 0)
        r("StepLength") = NullCheckSingle(fg1.Rows(fg1.Row)("StepLength"), 0)
        r("StepDia") = NullCheckSingle(fg1.Rows(fg1.Row)("StepDia"), 0)
        r("StepFeed") = NullCheckSingle(fg1.Rows(fg1.Row)("StepFeed"), 0)
        r("StepRPM") = NullCheckSingle(fg1.Rows(fg1.Row)("StepRPM"), 0)
        r("CSAngle") = NullCheckSingle(fg1.Rows(fg1.Row)("CSAngle"), 0)
        r("CSOffset") = NullCheckSingle(fg1.Rows(fg1.Row)("CSOffset"), 0)
        r("Image") = NullCheckStr(fg1.Rows(fg1.Row)("Image"))
        r("Collet") = NullCheckStr(fg1.Rows(fg1.Row)("Collet"))
        ' OILPPM is read by column name through the grid indexer and narrowed to Short; a value
        ' above 32767 overflows and goes to the error handler.
        r("OILPPM") = CShort(NullCheckLong(fg1(fg1.Row, "OILPPM")))

        dcToolLib.DT.Rows.Add(r)

        ' The copy is selected where the bound view lists it, which follows any sort.
        For i As Integer = 0 To dcToolLib.DT.DefaultView.Count - 1
            ' Grid row numbers include the fixed header rows, so view index 0 is grid row
            ' fg1.Rows.Fixed.
            If dcToolLib.DT.DefaultView(i).Row Is r Then fg1.Row = i + fg1.Rows.Fixed
        Next

        ' This marks the added row as unsaved, so CheckIfDataChanged will prompt before the user
        ' leaves the screen.
        DataChanged = True

        btnCopy.Enabled = True

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        btnCopy.Enabled = True
    End Sub

#Region "FILTER TEXT BOX"

    ''' <summary>
    ''' Selecting all the text on focus means the next keystroke replaces the previous search
    ''' instead of appending to it.
    ''' </summary>
    Private Sub txtFilter_Enter(sender As Object, e As System.EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_GotFocus(sender As Object, e As System.EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub
    Private Sub txtFilter_Leave(sender As Object, e As System.EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As System.EventArgs) Handles txtFilter.TextChanged


        ' Searches column 1 from row 1 for the trimmed text; when nothing matches, FindRow returns
        ' -1 and the selection stays where it was.
        Dim findRow As Integer = fg1.FindRow(txtFilter.Text.Trim, 1, 1, False, False, False)
        If findRow > -1 Then
            fg1.Select(findRow, 0)
            ' Setting TopRow scrolls the grid so the matched row is the first visible row.
            fg1.TopRow = findRow
        End If

    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' An empty argument falls back to the text in txtFilter; if that is blank too, the filter is
    ''' cleared and every row shows again.
    ''' </summary>
    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo ErrorHandler

        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                ' BeginUpdate and EndUpdate wrap each change so the grid redraws once, after the
                ' filter is in place.
                fg1.BeginUpdate()
                dcToolLib.DT.DefaultView.RowFilter = ""
                fg1.Refresh()
                fg1.EndUpdate()
                Exit Sub
            End If
        End If

        fg1.BeginUpdate()

        Dim NumericFilter As Boolean
        Dim SearchString As String
        ' Commas are removed so that a typed "1,250" can match a stored 1250.
        SearchString = FilterString.Trim.Replace(",", "")


        ' For numeric input, numeric columns are converted to strings and matched with LIKE. For
        ' example, "0.25" matches DrillDia 0.25 and also 10.25. Those column terms use
        ' FilterString with any commas left in.
        If IsNumeric(FilterString) Then
            SearchString = FilterString.Replace(",", "")
            dcToolLib.DT.DefaultView.RowFilter = "DrillName LIKE '%" & SearchString.ToString & "%' OR DrillType LIKE '%" & SearchString.ToString & "%' OR convert(DrillLen, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(DrillDia, 'System.String') LIKE '%" & FilterString.ToString & "%'  OR convert(DrillFeed, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepLength, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(StepDia, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepFeed, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(CSAngle, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepRPM, 'System.String') LIKE '%" & FilterString.ToString & "%'"
        Else
            ' Single quotes are doubled so that text such as 1/4' stays a valid string literal
            ' inside the RowFilter expression.
            SearchString = SearchString.Replace("'", "''")
            FilterString = FilterString.Replace("'", "''")
            dcToolLib.DT.DefaultView.RowFilter = "DrillName LIKE '%" & SearchString.ToString & "%' OR DrillType LIKE '%" & SearchString.ToString & "%' OR convert(DrillLen, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(DrillDia, 'System.String') LIKE '%" & FilterString.ToString & "%'  OR convert(DrillFeed, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepLength, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(StepDia, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepFeed, 'System.String') LIKE '%" & FilterString.ToString & "%' OR convert(CSAngle, 'System.String') LIKE '%" & FilterString.ToString _
                        & "%' OR convert(StepRPM, 'System.String') LIKE '%" & FilterString.ToString & "%'"
        End If

        fg1.Refresh()
        fg1.EndUpdate()

        NumericFilter = False
        Exit Sub
' Resume Next continues after the failing statement, so an invalid filter expression still reaches
' Refresh and EndUpdate and the grid is not left in update mode.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub


#End Region
#Region "MODIFY TOOLS"

    Private Sub txtDim1_Click(sender As Object, e As System.EventArgs) Handles txtDim1.Click
        On Error GoTo ErrorHandler

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' Passes the tool name back as the selection, leaves selection mode, refreshes the drill
        ' list on the caller screen and returns to the previous screen.
        SelectedTool = txtToolName.Text
        SelectToolBool = False
        CurctlFabTestNew.RefreshDrillList()
        modScreens.ShowScreen(modScreens.ShowScreenTypes.Back, True, False, True)
    End Sub
    Public Sub SetupScreen()
        ' The Select button shows only when the screen was opened in selection mode, and any
        ' earlier selection is cleared.
        Bindfg()
        btnSelect.Visible = False
        If SelectToolBool Then btnSelect.Visible = True
        SelectedTool = ""
    End Sub
    Private Function IsIDInTable(ByVal id As Integer) As Boolean
        ' Checks the in-memory table, so rows added by a copy but not yet saved also count as
        ' taken.
        Return dcToolLib.DT.Select("DrillID = " & id).Length > 0
    End Function

    ''' <summary>
    ''' Example: database IDs are 1, 2 and 4. Rows 1 and 2 match the expected values, then 4 differs
    ''' from the expected 3, so 3 is returned. If DT already held an unsaved row with ID 3, the
    ''' inner loop moves on to 4, which matches, and the result becomes 5 after the last row.
    ''' </summary>
    Public Function GetNextID() As Integer
        On Error GoTo ErrorHandler
        Dim dv1 As DataView = modDbsUtils.GetDataView("SELECT DRILLID FROM DrillLib ORDER BY DRILLID Asc", DataDB, "", True)

        If dv1.Count > 0 Then
            Dim expectedDrill As Integer = 1
            For i As Integer = 0 To dv1.Count - 1
                ' Skips expected IDs that are still below the database ID but already used in DT,
                ' so a gap that is filled in memory is not handed out again.
                Do While expectedDrill < NullCheckLong(dv1(i)("DRILLID")) AndAlso IsIDInTable(expectedDrill)
                    expectedDrill += 1
                Loop
                If NullCheckLong(dv1(i)("DRILLID")) <> expectedDrill Then
                    'Tool = 0 is used as no selection, so the id will never be 0 even when there are no rows in the database
                    GetNextID = expectedDrill
                    If dv1 IsNot Nothing Then
                        dv1.Dispose()
                        dv1 = Nothing
                    End If
                    Exit Function
                End If
                expectedDrill += 1
            Next
            GetNextID = expectedDrill

        Else
            ' An empty database starts at 1, because 0 means no tool.
            GetNextID = 1
        End If
        ' IDs past the highest database ID may still be taken by unsaved rows in DT, so the result
        ' keeps rising until it is free.
        Do While IsIDInTable(GetNextID)
            GetNextID += 1
        Loop

        If dv1 IsNot Nothing Then
            dv1.Dispose()
            dv1 = Nothing
        End If

        Exit Function
ErrorHandler:
        ' The error number and text are copied before the error is shown so that the same error
        ' can be raised again afterwards.
        Dim errNumber As Integer = Err.Number
        Dim errText As String = Err.Description
        SafelyDisplayError(errText, "")
        ' Raising the error again sends it to the caller's handler, so a failed lookup stops the
        ' copy or update instead of going on without an ID.
        Err.Raise(errNumber, , errText)
    End Function

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler

        ' A row whose ID is 0 has no ID yet and gets one before its fields are written.
        If NullCheckLong(fg1.Rows(fg1.Row)("DrillID")) = 0 Then fg1.Rows(fg1.Row)("DrillID") = GetNextID()
        fg1.Rows(fg1.Row)("DrillName") = txtToolName.Text.Trim
        ' txtDim2 and txtDim1 hold the drill length and diameter; txtDim4 and txtDim3 hold the
        ' step length and diameter.
        fg1.Rows(fg1.Row)("DrillLen") = txtDim2.Text
        fg1.Rows(fg1.Row)("DrillDia") = txtDim1.Text
        fg1.Rows(fg1.Row)("DrillFeed") = txtFeed.Text
        fg1.Rows(fg1.Row)("DrillRPM") = txtRPM.Text
        fg1.Rows(fg1.Row)("StepLength") = txtDim4.Text
        fg1.Rows(fg1.Row)("StepDia") = txtDim3.Text
        fg1.Rows(fg1.Row)("StepFeed") = txtStepFeed.Text
        fg1.Rows(fg1.Row)("StepRPM") = txtStepRPM.Text
        fg1.Rows(fg1.Row)("CSAngle") = txtCSAngle.Text
        fg1.Rows(fg1.Row)("Collet") = txtCollet.Text
        fg1.Rows(fg1.Row)("CSOffset") = txtCSOffset.Text
        Dim ChangeOilPPMMsg As Boolean = False
        ' Every row that has a name but no type gets a type and image from its name prefix. Rows
        ' whose name matches no prefix stay untyped.
        For i As Integer = 1 To fg1.Rows.Count - 1
            Dim IsUntypedRow As Integer
            If NullCheckStr(fg1.Rows(i)("DrillName")).Trim = "" Then
                IsUntypedRow = 0
            ElseIf NullCheckStr(fg1.Rows(i)("DrillType")) <> "" Then
                IsUntypedRow = 0
            Else
                IsUntypedRow = 1
            End If

            If IsUntypedRow <> 0 Then
                If NullCheckStr(fg1.Rows(i)("DrillName")).StartsWith("D") Then
                    fg1.Rows(i)("DrillType") = "Drill"
                    fg1.Rows(i)("Image") = "Drill_Bit_D"
                Else
                    ' "D" is tested first, but CSD, CSR, SD and EM do not start with D, so "CSD-6"
                    ' still becomes Countersink. CSR rows reuse the CSD image.
                    If NullCheckStr(fg1.Rows(i)("DrillName")).StartsWith("CSD") Then
                        fg1.Rows(i)("DrillType") = "Countersink"
                        fg1.Rows(i)("Image") = "Drill_Bit_CSD"
                    Else
                        If NullCheckStr(fg1.Rows(i)("DrillName")).StartsWith("CSR") Then
                            fg1.Rows(i)("DrillType") = "Countersink Router"
                            fg1.Rows(i)("Image") = "Drill_Bit_CSD"
                        Else
                            If NullCheckStr(fg1.Rows(i)("DrillName")).StartsWith("SD") Then
                                fg1.Rows(i)("DrillType") = "Step Drill"
                                fg1.Rows(i)("Image") = "Drill_Bit_SD"
                            Else
                                If NullCheckStr(fg1.Rows(i)("DrillName")).StartsWith("EM") Then
                                    fg1.Rows(i)("DrillType") = "End Mill"
                                    fg1.Rows(i)("Image") = "Drill_Bit_EM"
                                End If

                            End If
                        End If
                    End If
                End If
            End If
            ' OilPPM is capped at 100, so 150 is stored as 100. The message is shown once after
            ' the loop, however many rows were changed.
            If NullCheckNum(fg1.Rows(i)("OilPPM"), 0) > 100 Then
                fg1.Rows(i)("OilPPM") = 100
                ChangeOilPPMMsg = True
            End If
        Next
        If ChangeOilPPMMsg Then
            Dim SignMsg As String = "THE MAXIMUM OIL PPM IS 100, ANYTHING HIGHER WAS AUTOMATICALLY CHANGED TO 100"
            CALTENIX.OPTMSG(SignMsg, False)
        End If

        ' Any open cell edit is pushed into the DataRow and the current edit is ended before
        ' UpdateTable runs; otherwise the last edit would not be saved.
        fg1.FinishEditing()
        Dim cm As CurrencyManager = DirectCast(BindingContext(fg1.DataSource, fg1.DataMember), CurrencyManager)
        cm.EndCurrentEdit()
        dcToolLib.UpdateTable()

        Dim Control As Control
        ' Resets the edit highlight on the text boxes in both panels and leaves txtToolName as it
        ' is.
        For Each Control In Me.TableLayoutPanel3.Controls
            If Control.GetType Is GetType(TextBox) Then
                Dim ctrl As TextBox = DirectCast(Control, TextBox)
                If Not ctrl.Name = "txtToolName" Then ctrl.BackColor = Color.White
            End If
        Next
        For Each Control In Me.TableLayoutPanel4.Controls
            If Control.GetType Is GetType(TextBox) Then
                Dim ctrl As TextBox = DirectCast(Control, TextBox)
                If Not ctrl.Name = "txtToolName" Then ctrl.BackColor = Color.White
            End If
        Next

        ' Clears the edit trackers so that the saved cells no longer count as edited.
        PKeyEdited.Clear()
        RowEdited.Clear()
        ColumnEdited.Clear()

        Dim cs As C1.Win.C1FlexGrid.CellStyle
        cs = fg1.Styles.Add("White")
        cs.BackColor = Color.White
        ' Rows run from 1 to Count-2, so the last grid row keeps its style, and columns start at 1
        ' here.
        For r As Integer = 1 To fg1.Rows.Count - 2
            For c As Integer = 1 To fg1.Cols.Count - 1
                fg1.SetCellStyle(r, c, cs)
            Next
        Next

        ' dvGlobalDrillLib is set to Nothing after the save.
        dvGlobalDrillLib = Nothing
        My.Application.DoEvents()

        ' If the screen just below the top of the stack is Fab4LoadTools, its tool info is
        ' refreshed, it is popped from the stack, and the library screen is shown again.
        If modScreens.ScreenStack.ElementAtOrDefault(1) = ShowScreenTypes.Fab4LoadTools Then
            CurctlFab4LoadToolsNew.RefreshToolInfo()
            ScreenStack.Pop()
            ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        End If

        DataChanged = False
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Offers to save any unsaved changes before returning to the previous screen.
        CheckIfDataChanged()
        modScreens.ShowScreen(modScreens.ShowScreenTypes.Back, True, False, True)
    End Sub


    Public Sub CheckIfDataChanged()
        On Error GoTo ErrorHandler
        ' The prompt appears only when DataChanged is set; the reset steps below run whatever the
        ' user answers.
        If DataChanged Then
            If MsgBox("Do you wish to save your changes?", vbYesNo, "Save Changes") = vbYes Then
                dcToolLib.UpdateTable()
            End If
        End If

        Dim Control As Control
        For Each Control In Me.TableLayoutPanel3.Controls
            If Control.GetType Is GetType(TextBox) Then
                Dim ctrl As TextBox = DirectCast(Control, TextBox)
                If Not ctrl.Name = "txtToolName" Then ctrl.BackColor = Color.White
            End If
        Next
        For Each Control In Me.TableLayoutPanel4.Controls
            If Control.GetType Is GetType(TextBox) Then
                Dim ctrl As TextBox = DirectCast(Control, TextBox)
                If Not ctrl.Name = "txtToolName" Then ctrl.BackColor = Color.White
            End If
        Next

        RowEdited.Clear()
        ColumnEdited.Clear()
        PKeyEdited.Clear()

        Dim cs As C1.Win.C1FlexGrid.CellStyle
        cs = fg1.Styles.Add("White")
        cs.BackColor = Color.White
        ' Unlike btnUpdate_Click, the columns start at 0 here, so column 0 is also reset to white.
        For r As Integer = 1 To fg1.Rows.Count - 2
            For c As Integer = 0 To fg1.Cols.Count - 1
                fg1.SetCellStyle(r, c, cs)
            Next
        Next

        My.Application.DoEvents()

        ' DataChanged is cleared even when the user declines to save, so the prompt does not
        ' appear again for the same edits.
        DataChanged = False

        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

#End Region

End Class
