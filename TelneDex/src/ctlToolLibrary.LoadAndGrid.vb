' Loads the DrillLib table into a C1FlexGrid and lets the user add, edit and delete drill rows,
' copying the selected row into the page's text boxes. On load, null OILPPM values are zeroed in
' the database, the control is stored in CurctlToolLibrary and BottomMenu, and Bindfg binds and
' formats the grid. bLoading is True while Bindfg runs so that RowColChange only fills the text
' boxes and skips highlighting and enabling. AfterEdit takes the drill type and image from the
' name prefix and sets DrillID if it is missing. Edits recorded in PKeyEdited and ColumnEdited
' turn the matching text boxes yellow on selection.
Imports C1.Win.C1FlexGrid

Partial Public Class ctlToolLibrary
    Inherits BaseUC

    Private Sub ctlToolLibrary_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Runs before the table is loaded, so the OilPPM column shows 0 instead of empty cells.
        ExecuteSQL("UPDATE DrillLib SET OILPPM = 0 WHERE OILPPM IS NULL", DataDB)

        CurctlToolLibrary = Me

        BottomMenu = tlpBottomMenu

        ' Binding comes last, so the table it reads already has the zeroed OILPPM values.
        Bindfg()

    End Sub

    Private Sub Bindfg()

        On Error GoTo ErrHand

        ' RowColChange checks this flag and stops after filling the text boxes, both while the
        ' grid binds and while GoToTool moves the selection.
        bLoading = True

        ' Rows come back ordered by DRILLNAME.
        dcToolLib = New DataCls("SELECT * FROM DrillLib ORDER BY DRILLNAME", DataDB, True, True, True)

        'NEW, STATIC DATASOURCE TO PREVENT C1FLEXGRID SORT REORDERING
        fg1.DataSource = dcToolLib.DT.DefaultView

        With fg1

            ' This rebinds the grid to the DataTable itself and replaces the DefaultView assigned
            ' just above.
            .DataSource = dcToolLib.DT
            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True

            ' With no fixed columns, column 0 holds data, and row 0 stays the header row that
            ' RowColChange ignores.
            .Cols.Fixed = 0

            .SelectionMode = SelectionModeEnum.Row

            .FocusRect = FocusRectEnum.Heavy

            .ExtendLastCol = True

            'SET HIDE COLUMNS TO INVISIBLE
            .Cols("DrillID").Visible = False
            ' These hidden fields stay in each row and are shown and edited through the text boxes
            ' that RowColChange fills from them.
            .Cols("PKey").Visible = False
            .Cols("Image").Visible = False
            .Cols("DrillFeed").Visible = False
            .Cols("DrillRPM").Visible = False
            .Cols("StepLength").Visible = False
            .Cols("StepDia").Visible = False
            .Cols("StepFeed").Visible = False
            .Cols("StepRPM").Visible = False
            .Cols("CSAngle").Visible = False
            .Cols("CSOffset").Visible = False
            .Cols("Collet").Visible = False

            ' Widths are fractions of the grid width at bind time. On a 1000 px grid this gives
            ' 200, 200, 200, 200 and 50 px (85% in all), and ExtendLastCol stretches the last
            ' visible column over what is left.
            .Cols("DrillName").Width = .Width * 0.2
            .Cols("DrillType").Width = .Width * 0.2
            .Cols("DrillLen").Width = .Width * 0.2
            .Cols("DrillDia").Width = .Width * 0.2
            .Cols("OilPPM").Width = .Width * 0.05

            .Cols("DrillName").Caption = "Drill Name".ToUpper
            .Cols("DrillType").Caption = "Drill Type".ToUpper
            .Cols("DrillLen").Caption = "Drill Length".ToUpper
            .Cols("DrillDia").Caption = "Drill Diameter".ToUpper
            .Cols("OilPPM").Caption = "OIL PPM"

        End With

        ' The Select button is shown only when SelectToolBool is set.
        btnSelect.Visible = False

        If SelectToolBool Then

            btnSelect.Visible = True

        End If

        ' When ScreenStack(1) is Fab4LoadTools, the tool that screen is editing is selected in the
        ' grid; otherwise no tool is preselected.
        If ScreenStack(1) = ShowScreenTypes.Fab4LoadTools Then

            SelectedTool = CurctlFab4LoadToolsNew.ToolToEdit

            GoToTool(SelectedTool)

        Else

            SelectedTool = ""

        End If

        ' Cleared only after GoToTool, so row changes caused by that jump also skip the highlight
        ' and enable logic.
        bLoading = False

        Exit Sub

ErrHand:

        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub fg1_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fg1.AfterEdit

        On Error GoTo ErrHand

        'DEFAULT PICTURE IS IMPORTANT TO KEEP SO THAT IT WILL ADD DEFAULT PICTURE FOR PARTICULAR DRILL TYPE
        'IN ERROR CHECKING. PICTURE BOX MUST HAVE AN IMAGE!

        If NullCheckStr(fg1.Rows(e.Row).Item("DrillName")) = "" Then

            ' An empty name ends the handler before the type, image, ID or DataChanged are set,
            ' and moves the cursor to Rows.Count - 2, the last row above the new-row line.
            MsgBox("PLEASE ENTER A TOOL NAME TO CONTINUE")

            fg1.Row = fg1.Rows.Count - 2

            Exit Sub

        End If

        'VERIFY CORRECT DRILL TYPE IS FILLED IN
        If NullCheckStr(fg1.Rows(e.Row).Item("DrillName")).StartsWith("D") Then

            ' The prefix test is case-sensitive and the branches do not overlap. "D12" becomes a
            ' Drill, while "d12" falls to the rejection branch.
            fg1.Rows(e.Row).Item("DrillType") = "Drill"

            ' Image holds a resource name, which PictureBox2 loads after this branch and again
            ' whenever RowColChange selects the row.
            fg1.Rows(e.Row).Item("Image") = "Drill_Bit_D"

            ' A plain drill has no step or countersink values, so those inputs are disabled.
            txtStepRPM.Enabled = False
            txtDim3.Enabled = False
            txtDim4.Enabled = False
            txtStepFeed.Enabled = False
            txtCSAngle.Enabled = False

            Label6.Text = "STEP LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(e.Row).Item("DrillName")).StartsWith("CSD") Then

            fg1.Rows(e.Row).Item("DrillType") = "Countersink"

            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = True

            Label6.Text = "STEP LENGTH (4)"

            fg1.Rows(e.Row).Item("Image") = "Drill_Bit_CSD"

        ElseIf NullCheckStr(fg1.Rows(e.Row).Item("DrillName")).StartsWith("SD") Then

            fg1.Rows(e.Row).Item("DrillType") = "Step Drill"

            fg1.Rows(e.Row).Item("Image") = "Drill_Bit_SD"

            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = False

            Label6.Text = "STEP LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(e.Row).Item("DrillName")).StartsWith("EM") Then

            fg1.Rows(e.Row).Item("DrillType") = "End Mill"

            fg1.Rows(e.Row).Item("Image") = "Drill_Bit_EM"

            txtStepRPM.Enabled = True
            txtDim3.Enabled = False
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = False

            ' End mills reuse txtDim4 for flute length, so only the label changes.
            Label6.Text = "FLUTE LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(e.Row).Item("DrillName")).StartsWith("CSR") Then

            fg1.Rows(e.Row).Item("DrillType") = "Countersink Router"

            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = True

            Label6.Text = "STEP LENGTH (4)"

            fg1.Rows(e.Row).Item("Image") = "Drill_Bit_CSR"

        Else

            MsgBox("DRILL NAME MUST BEGIN WITH 'D', 'CSD', 'CSR, 'SD', OR 'EM'")

            ' A rejected name keeps its old type and image, and DataChanged is not set.
            fg1.Row = fg1.Rows.Count - 2

            Exit Sub

        End If

        ' A row that has no DrillID yet gets one from GetNextID; an existing tool keeps its own.
        If NullCheckLong(fg1(e.Row, "DrillID")) = 0 Then fg1(e.Row, "DrillID") = GetNextID()

        ' This reads fg1.Row, the current row, not e.Row. GetObject returns Nothing for a name
        ' with no resource, which leaves the picture empty.
        PictureBox2.Image = My.Resources.ResourceManager.GetObject(NullCheckStr(fg1.Rows(fg1.Row).Item("Image")))

        bEditing = False

        ' Marks the library as modified.
        DataChanged = True

        Exit Sub

ErrHand:

        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub fg1_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg1.AfterSort

        ' Sorting moves rows, so the yellow highlights are applied again.
        MakeCellsYellow()

    End Sub

    Private Sub fg1_BeforeAddRow(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fg1.BeforeAddRow

        ' Rows added through the grid get an ID before any edit, which AfterEdit keeps.
        fg1(e.Row, "DrillID") = GetNextID()

    End Sub

    Private Sub fg1_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles fg1.RowColChange

        On Error GoTo ErrHand

        'ERROR CHECK TO LET LOADING FORM HAPPEN SAFELY
        If fg1.Row < 1 Then

            ' Row 0 is the header and -1 means nothing is selected.
            Exit Sub

        End If

        ' The DrillName column does not exist until Bindfg has bound the table.
        If Not fg1.Cols.Contains("DrillName") Then

            Exit Sub

        End If


        ' Stays True while this handler writes into the text boxes and is cleared on both normal
        ' exits.
        bLoadingNewRow = True

        Dim c As Control
        Dim tb As TextBox

        'Exit if the grid is not selected.
        Dim RowOffset As Integer

        ' RowOffset is 1 only for a data row above the new-row line. With 5 rows (a header, 3
        ' tools and the new-row line), rows 1 to 3 load and row 4 does not.
        If fg1.Row = -1 OrElse fg1.Row >= (fg1.Rows.Count - 1) Then

            'Don't load tool info to screen. If
            'grid loses focus, this should not happen.
            RowOffset = 0
        Else : RowOffset = 1

        End If

        If RowOffset <> 0 Then

            txtToolName.Text = NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName"))

            'TRANSFER GRID ROW ITEMS TO THE PAGE'S CONTROLS
            txtDim1.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("DrillDia"), 0).ToString
            txtDim2.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("DrillLen"), 0).ToString
            txtDim3.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("StepDia"), 0).ToString
            txtDim4.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("StepLength"), 0).ToString
            txtCollet.Text = NullCheckStr(fg1.Rows(fg1.Row).Item("Collet"))
            txtRPM.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("DrillRPM"), 0).ToString
            txtStepRPM.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("StepRPM"), 0).ToString
            txtFeed.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("DrillFeed"), 0).ToString
            txtStepFeed.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("StepFeed"), 0).ToString
            txtCSAngle.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("CSAngle"), 0).ToString
            txtCSOffset.Text = NullCheckSingle(fg1.Rows(fg1.Row).Item("CSOffset"), 0).ToString

            PictureBox2.Image = My.Resources.ResourceManager.GetObject(NullCheckStr(fg1.Rows(fg1.Row).Item("Image")))

        End If

        ' Selecting the new-row line clears every TextBox found under this control, txtToolName
        ' included.
        If fg1.Row = fg1.Rows.Count - 1 Then


            'Prepare for new record data
            For Each tb In FindControlRecursive(New List(Of Control), Me, GetType(TextBox))

                tb.Clear()

            Next

        End If

        ' While the grid is binding, the handler stops once the text boxes are filled.
        If bLoading Then

            bLoadingNewRow = False

            Exit Sub

        End If


        'Switch rows that have been edited back to 
        'white cells
        For Each c In TableLayoutPanel3.Controls

            ' The exact type test skips TextBox subclasses. txtToolName keeps its color.
            If c.GetType Is GetType(TextBox) Then

                tb = CType(c, TextBox)

                If tb.Name <> "txtToolName" Then

                    tb.BackColor = Color.White

                End If
            End If
        Next

        For Each c In TableLayoutPanel4.Controls

            If c.GetType Is GetType(TextBox) Then

                tb = CType(c, TextBox)

                If tb.Name <> "txtToolName" Then

                    tb.BackColor = Color.White

                End If
            End If
        Next

        ' Grid cell highlights are reapplied before the text boxes are colored.
        MakeCellsYellow()

        Dim r As Integer

        'If this part number has been edited, 
        'change color for selected cell to be yellow
        For r = 0 To PKeyEdited.Count - 1

            ' PKeyEdited and ColumnEdited are parallel lists, where entry r pairs a PKey with the
            ' name of an edited column. Each entry whose PKey is found (searching from row 1) on
            ' the current row turns the matching text box yellow. A column name not listed below
            ' changes nothing.
            If fg1.Row = fg1.FindRow(PKeyEdited(r), 1, fg1.Cols.IndexOf("PKey"), True) Then

                Select Case ColumnEdited.Item(r)


                    Case "DrillDia"

                        txtDim1.BackColor = Color.Yellow

                    Case "DrillLen"

                        txtDim2.BackColor = Color.Yellow

                    Case "StepDia"

                        txtDim3.BackColor = Color.Yellow

                    Case "StepLength"

                        txtDim4.BackColor = Color.Yellow

                    Case "DrillFeed"

                        txtFeed.BackColor = Color.Yellow

                    Case "DrillRPM"

                        txtRPM.BackColor = Color.Yellow

                    Case "StepFeed"

                        txtStepFeed.BackColor = Color.Yellow

                    Case "StepRPM"

                        txtStepRPM.BackColor = Color.Yellow

                    Case "CSAngle"

                        txtCSAngle.BackColor = Color.Yellow

                    Case "Collet"

                        txtCollet.BackColor = Color.Yellow

                    Case "CSOffset"

                        txtCSOffset.BackColor = Color.Yellow

                End Select

            End If
        Next

        ' These are the same prefix rules as AfterEdit, but DrillType and Image are left alone. A
        ' name with no known prefix keeps the previous enabled states.
        If NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName")).StartsWith("D") Then

            txtStepRPM.Enabled = False
            txtDim3.Enabled = False
            txtDim4.Enabled = False
            txtStepFeed.Enabled = False
            txtCSAngle.Enabled = False

            Label6.Text = "STEP LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName")).StartsWith("CSD") Then
            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = True

            Label6.Text = "STEP LENGTH (4)"
        ElseIf NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName")).StartsWith("CSR") Then


            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = True

            Label6.Text = "STEP LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName")).StartsWith("SD") Then


            txtStepRPM.Enabled = True
            txtDim3.Enabled = True
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = False

            Label6.Text = "STEP LENGTH (4)"

        ElseIf NullCheckStr(fg1.Rows(fg1.Row).Item("DrillName")).StartsWith("EM") Then


            txtStepRPM.Enabled = True
            txtDim3.Enabled = False
            txtDim4.Enabled = True
            txtStepFeed.Enabled = True
            txtCSAngle.Enabled = False

            Label6.Text = "FLUTE LENGTH (4)"

        End If

        ' Lets pending paint and input messages run before bLoadingNewRow is cleared.
        My.Application.DoEvents()

        bLoadingNewRow = False

        Exit Sub

ErrHand:

        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click

        On Error GoTo ErrHand

        ' Does nothing when the new-row line is already current. Otherwise it moves there and
        ' appends a row.
        If Not fg1.Row = fg1.Rows.Count - 1 Then

            fg1.Row = fg1.Rows.Count - 1

            fg1.Rows.Add()

        End If

        Exit Sub

ErrHand:

        SafelyDisplayError(Err.Description, "")

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click

        ' Only data rows can be removed, so the header rows and the new-row line are ignored. No
        ' confirmation is asked.
        If fg1.RowSel < fg1.Rows.Fixed OrElse fg1.RowSel >= fg1.Rows.Count - 1 Then

            Exit Sub

        End If

        fg1.Rows.Remove(fg1.RowSel)

        ' Marks the deletion as an unsaved change.
        DataChanged = True

    End Sub

End Class
