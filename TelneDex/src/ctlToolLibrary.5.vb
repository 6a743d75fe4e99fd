' A user control that shows the drill tool library in a grid where rows can be added, deleted,
' searched by the first column and stepped through with scroll buttons. On load it fills null
' OILPPM values, registers itself with modScreens and binds the grid. SetupScreen prepares each
' visit, and when modFenveTra.SelectToolBool is set the chosen tool name goes back to the FAB test
' screen. DataChanged is set by deletes and checked on exit. Hold-to-scroll shares a timer and
' stopwatch between the button and timer handlers.
Imports System.Data.OleDb
Public Class ctlToolLibrary

    Private dcToolLib As DataCls
    Private DataChanged As Boolean = False
    Private bLoadingNewRow As Boolean = False
    Private bLoading As Boolean = False

    Private RowEdited As New List(Of Integer)
    Private PKeyEdited As New List(Of Integer)
    Private ColumnEdited As New List(Of String)

    Private WithEvents MouseDownTimer As New Timer
    Private MousedownStopWatch As New System.Diagnostics.Stopwatch
    Private ScrollDirection1 As ScrollDirection
    Private bUp As Boolean
    Private bEditing As Boolean = False

    ''' <summary>
    ''' Events are wired here at runtime. Every tool text box, including txtToolName and
    ''' txtCSOffset, shares the single txtDim1_TextChanged handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        AddHandler txtToolName.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtToolName.LostFocus, AddressOf txtToolName_LostFocus
        AddHandler txtDim1.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim1.Click, AddressOf txtDim1_Click
        AddHandler txtDim2.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim3.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtCSAngle.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim4.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtCollet.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtRPM.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtStepRPM.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtFeed.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtStepFeed.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnCopy.Click, AddressOf btnCopy_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler txtCSOffset.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler fg1.AfterEdit, AddressOf fg1_AfterEdit
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
        AddHandler btnScrollDown.MouseUp, AddressOf btnScrollDown_MouseUp
        AddHandler btnScrollUp.MouseUp, AddressOf btnScrollUp_MouseUp
        AddHandler btnScrollUp.MouseDown, AddressOf btnScrollUp_MouseDown
        AddHandler MouseDownTimer.Tick, AddressOf MouseDownTimer_Tick
    End Sub

#Region "Form Loads"
    Private Sub ctlToolLibrary_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Null OILPPM values are set to 0 in the database before the grid is bound, so the grid
        ' never loads a null in that column.
        modDbsUtils.ExecuteSQL("UPDATE DrillLib SET OILPPM = 0 WHERE OILPPM IS NULL", modDbsUtils.DataDB)
        modScreens.CurctlToolLibrary = Me

        BottomMenu = tlpBottomMenu
        Bindfg()

    End Sub

    Private Sub fg1_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg1.AfterSort
        MakeCellsYellow()
    End Sub

    Private Sub fg1_BeforeAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.BeforeAddRow
        ' The new row gets its DrillID from GetNextID before it is added, so it has a key as soon
        ' as it appears.
        fg1.Item(e.Row, "DrillID") = GetNextID()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' A RowSel below the fixed rows (a header row, or -1 when nothing is selected) is ignored
        ' so header rows are never removed.
        If fg1.RowSel < fg1.Rows.Fixed Then Exit Sub
        fg1.Rows.Remove(fg1.RowSel)
        DataChanged = True
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_GotFocus(sender As Object, e As EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        ' Searches column 1 from row 1, case-insensitive, without a full-cell match and without
        ' wrapping. If nothing matches it returns -1 and the current selection stays.
        Dim idx As Integer = fg1.FindRow(txtFilter.Text.Trim(), 1, 1, False, False, False)
        If idx > -1 Then
            fg1.Select(idx, 0)
            fg1.TopRow = idx
        End If

    End Sub

    Private Sub txtFilter_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then Exit Sub
        End If
    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' Hands the tool name to modFenveTra and clears the select-mode flag before the FAB test
        ' screen reloads its tools.
        modFenveTra.SelectedTool = txtToolName.Text
        modFenveTra.SelectToolBool = False
        modScreens.CurCtlFABTest.UpdateTools()
        modScreens.ShowScreen(modScreens.ShowScreenTypes.MainMode, True, False, True)
    End Sub

#End Region

    Sub SetupScreen()

        Bindfg()

        btnSelect.Visible = False

        ' The select button shows only when this screen was opened to pick a tool. SelectedTool is
        ' cleared so a previous choice is not reused.
        If modFenveTra.SelectToolBool = True Then btnSelect.Visible = True
        modFenveTra.SelectedTool = ""
    End Sub
#Region "On Click Events"
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Pending changes are checked before leaving, because the screen switch follows straight
        ' away.
        CheckIfDataChanged()
        modScreens.ShowScreen(modScreens.ShowScreenTypes.MainMode, True, False, True)
    End Sub

#End Region


    Private Sub btnScrollDown_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnScrollDown.MouseDown
        bUp = False
        ScrollDirection1 = ScrollDirection.ScrollDown

        ' Moves one row down only if that row exists. For example, with Rows.Count 10 and Row 8,
        ' row 9 is selected, but at Row 9 nothing moves.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
            If (bUp = True) Then
                Exit Sub
            End If
        End If

        ' The stopwatch is reset to time this press, and the timer ticks every 250 ms after the
        ' first step.
        MousedownStopWatch.Reset()
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()

    End Sub

    Private Sub fg1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles fg1.MouseEnter

        ' The grid takes focus on hover only when bEditing is not set. BeforeEdit sets it, so
        ' hovering does not pull focus away during a cell edit.
        If bEditing = False Then
            fg1.Focus()
        End If


    End Sub

    Private Sub fg1_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.BeforeEdit
        bEditing = True
    End Sub

End Class
