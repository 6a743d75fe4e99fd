' A user control for editing a chuck library in a FlexGrid, with a text filter, row delete and
' exit to the menu. Load sets the bottom menu and binds the data. The grid edit and delete
' handlers set a shared changed flag, and exit calls CheckIfDataChanged before switching screens.
Imports C1.Win.C1FlexGrid

Public Class ctlChuckLibrary

    ''' <summary>
    ''' Its DT table is what the default-chuck rule in fg1_AfterEdit scans and clears.
    ''' </summary>
    Dim dcChuckLib As DataCls

    Dim bLoading As Boolean = False
    Dim bLoadingNewRow As Boolean = False
    ''' <summary>
    ''' Set True by each grid edit and each row removal; no code here sets it back to False.
    ''' </summary>
    Dim bChanged As Boolean = False
    Dim PKeyEdited As New List(Of Integer)
    Dim RowEdited As New List(Of Integer)
    Dim ColumnEdited As New List(Of String)

    Public Sub New()

        InitializeComponent()

        ' All five text boxes share one TextChanged handler, so an edit in any of them runs
        ' txtDim1_TextChanged.
        AddHandler txtChuckName.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim1.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim2.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtDim3.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler txtColletSize.TextChanged, AddressOf txtDim1_TextChanged
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler btnCopy.Click, AddressOf btnCopy_Click
        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange

    End Sub

    Private Sub ctlChuckLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' BottomMenu is assigned before BindData, so it is already in place while the data loads.
        BottomMenu = tlpBottomMenu
        BindData()

    End Sub

#Region "FILTER TEXTBOX"

    Private Sub fg1_AfterEdit(sender As Object, e As RowColEventArgs) Handles fg1.AfterEdit

        ' Only one chuck may be the default. When a row's IsDefault box is checked, every other
        ' row of the table is cleared, also one the filter hides; grid row e.Row shows view row
        ' e.Row - Rows.Fixed.
        If e.Col = fg1.Cols.IndexOf("IsDefault") AndAlso CBool(fg1(e.Row, e.Col)) Then
            For Each dr As DataRow In dcChuckLib.DT.Select("IsDefault = True")
                If dr IsNot dcChuckLib.DT.DefaultView(e.Row - fg1.Rows.Fixed).Row Then dr("IsDefault") = False
            Next
        End If
        bChanged = True

    End Sub

    Private Sub fg1_AfterSort(sender As Object, e As SortColEventArgs) Handles fg1.AfterSort

        ' Sorting moves rows, so MakeCellsYellow runs again after every sort.
        MakeCellsYellow()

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

        ' Trimmed, so spaces typed at either end don't change the filter; it reruns on every
        ' keystroke.
        FilterTool(txtFilter.Text.Trim(), False)

    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown

        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim() = "" Then
                Exit Sub
            End If
        End If

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        ' With no chuck row selected (none, or the new-row line) there is nothing to delete.
        If fg1.RowSel < 1 OrElse fg1.RowSel = fg1.Rows.Count - 1 Then Exit Sub
        btnDelete.Enabled = False
        ' With one fixed row and five chucks, Rows.Count is 7; RowSel 6 is the new-row line and
        ' was rejected above.
        fg1.Rows.Remove(fg1.RowSel)
        bChanged = True
        btnDelete.Enabled = True

    End Sub

#End Region ' FILTER TEXTTBOX

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        ' CheckIfDataChanged runs before the menu screen is shown.
        CheckIfDataChanged()
        modScreens.ShowScreen(modScreens.ShowScreenTypes.frmMenuOptions, True, False, True)

    End Sub

End Class
