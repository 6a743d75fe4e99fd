Option Explicit On
Option Infer Off
Public Class ctlRacks
    Inherits BaseUC
    Private dcRacks As DataCls
    Private WithEvents MouseDownTimer As New Timer
    Private MousedownStopWatch As New System.Diagnostics.Stopwatch
    Dim ScrollDirection1 As ScrollDirection
    Dim DataChanged As Boolean = False
    Dim dAddedRacks As New Dictionary(Of Integer, Integer)
    Public bFixValues As Boolean = False
    Dim bLoadingNewRow As Boolean = False
    Dim bLoading As Boolean = False
    Dim RowEdited As New List(Of Integer)
    Dim ColumnEdited As New List(Of String)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        AddHandler fg1.RowColChange, AddressOf fg1_RowColChange
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
        AddHandler btnCopy.Click, AddressOf btnCopy_Click
        ' All five inputs share one handler, whatever its name says.
        AddHandler txtMinLength.TextChanged, AddressOf txtMaxLength_TextChanged
        AddHandler txtMaxLength.TextChanged, AddressOf txtMaxLength_TextChanged
        AddHandler txtPerBin.TextChanged, AddressOf txtMaxLength_TextChanged
        AddHandler txtNoBins.TextChanged, AddressOf txtMaxLength_TextChanged
        AddHandler txtRackName.TextChanged, AddressOf txtMaxLength_TextChanged
        AddHandler cboRackType.TextChanged, AddressOf cboRackType_TextChanged
    End Sub

#Region "Screen Setup"
    Private Sub ctlRacks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Save a Reference to this control
        CurctlRacks = Me
        'Store a reference to the BottomMenu TableLayoutPanel for use when showing floating panels
        BottomMenu = tlpBottomMenu

        'Setup and set initial values on the screen
        SetupScreen()
    End Sub
#End Region

#Region "Grid Events"
    Private Sub fg1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        ' Only the second-to-last grid row, just typed into the add-new row, is treated as the new
        ' row, and only while it has no RackID. A blank name sends the
        ' cursor back to it and leaves RackID unassigned.
        If e.Row = fg1.Rows.Count - 2 AndAlso IsDBNull(fg1.Item(e.Row, "RackID")) Then 'new row
            If NullCheckStr(fg1.Rows(e.Row)("RACKNAME")) = "" Then
                MsgBox("PLEASE ENTER A RACK NAME TO CONTINUE")
                fg1.Row = fg1.Rows.Count - 2
                Exit Sub
            End If
            fg1.Item(e.Row, "RackID") = GetNextRackID()
        End If
        'check for stock in the name, if its in the name update the racktype to stock
        If fg1.Item(e.Row, "RACKNAME").ToString.ToUpper.Contains("STOCK") Then
            ' STOCK is tested before DROP, so a name holding both words becomes STOCK. A name with
            ' neither leaves RACKTYPE as it was.
            fg1.Item(e.Row, "RACKTYPE") = "STOCK"
        ElseIf fg1.Item(e.Row, "RACKNAME").ToString.ToUpper.Contains("DROP") Then
            fg1.Item(e.Row, "RACKTYPE") = "DROP"
        End If
        ' At most one default rack per type. Ticking DEFAULTRACK clears it on every other row with
        ' the same RACKTYPE, and blank types count as one group.
        If fg1.Cols(fg1.Col).Name.ToUpper = "DEFAULTRACK" AndAlso NullCheckBool(fg1.Item(fg1.Row, "DEFAULTRACK")) Then
            'loop thru all other racks with same type and make sure they are unchecked for DefaultRack
            For i As Integer = 1 To fg1.Rows.Count - 2
                If i = fg1.Row OrElse NullCheckStr(fg1.Item(i, "RACKTYPE")) <> NullCheckStr(fg1.Item(fg1.Row, "RACKTYPE")) Then Continue For
                fg1.Item(i, "DEFAULTRACK") = False
            Next
        End If
        ' Any finished edit counts as a change, even one that restores the old value.
        DataChanged = True
    End Sub

    Private Sub btnScrollDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnScrollDown.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollDown
        ' Holding the button repeats the step. The timer first fires after 250 ms, and once the
        ' stopwatch passes 250 ms it repeats every 100 ms. It starts before the step, whose row
        ' change may run a quick click's MouseUp, so that MouseUp finds it started.
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
    End Sub
    Private Sub MouseDownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownTimer.Tick
        If MousedownStopWatch.ElapsedMilliseconds > 250 Then
            MouseDownTimer.Interval = 100
            If ScrollDirection1 = ScrollDirection.ScrollDown Then
                If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
                    fg1.Select(fg1.Row + 1, 1)
                End If
            Else
                ' Stepping up stops at row 1, so the header row is never selected.
                If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
                    fg1.Select(fg1.Row - 1, 1)
                End If
            End If
        End If
    End Sub
    Private Sub btnScrollDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollDown.MouseUp
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub

    Private Sub btnScrollUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseDown
        ScrollDirection1 = ScrollDirection.ScrollUp
        MousedownStopWatch.Start()
        MouseDownTimer.Interval = 250
        MouseDownTimer.Start()
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub
    Private Sub btnScrollUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseUp
        MouseDownTimer.Stop()
        MousedownStopWatch.Stop()
    End Sub


#End Region

#Region "Search Criteria"
    Private Sub txtFilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.GotFocus
        txtFilter.SelectAll()
    End Sub

    Private Sub txtFilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Leave
        txtFilter.DeselectAll()
    End Sub

    Private Sub txtFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        ' The list is filtered again on every keystroke, using the trimmed text.
        FilterTool(txtFilter.Text.Trim, False)
    End Sub

    Private Sub txtFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then Exit Sub
        End If
    End Sub
#End Region

#Region "Bottom Menu Events"

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no rack row selected (none, or the new-row line) there is nothing to delete.
        If fg1.RowSel < 1 OrElse fg1.RowSel = fg1.Rows.Count - 1 Then Exit Sub
        ' dAddedRacks is keyed by grid row index, so its entry must be dropped before the row
        ' goes, and the keys of the rows below it move up one with their rows.
        If dAddedRacks.ContainsKey(fg1.RowSel) Then dAddedRacks.Remove(fg1.RowSel)
        For Each iKey As Integer In dAddedRacks.Keys.Where(Function(k) k > fg1.RowSel).OrderBy(Function(k) k).ToList()
            dAddedRacks.Add(iKey - 1, dAddedRacks(iKey))
            dAddedRacks.Remove(iKey)
        Next
        fg1.Rows.Remove(fg1.RowSel)
        DataChanged = True
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Unsaved changes are checked before leaving for the next screen.
        CheckiFDataChanged()

        If Not bFixValues Then ShowScreen(ShowScreenTypes.prgRepackCode, True, False, True)
    End Sub
    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        'Show the Numeric Keypad and allow the user to enter a value
        frmKeypad.sValue = txtMinLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        'Update the text box with the value entered
        txtMinLength.Text = frmKeypad.sValue

    End Sub

    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        'Show the Numeric Keypad and allow the user to enter a value
        frmKeypad.sValue = txtMaxLength.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        'Update the text box with the value entered
        txtMaxLength.Text = frmKeypad.sValue

    End Sub

    Private Sub btnNoBins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoBins.Click
        'Show the Numeric Keypad and allow the user to enter a value
        frmKeypad.sValue = txtNoBins.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        'Update the text box with the value entered
        txtNoBins.Text = frmKeypad.sValue
    End Sub

    Private Sub btnPartsPerBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartsPerBin.Click
        'Show the Numeric Keypad and allow the user to enter a value
        frmKeypad.sValue = txtPerBin.Text
        frmKeypad.bPassCode = False
        frmKeypad.ShowDialog()

        'Update the text box with the value entered
        txtPerBin.Text = frmKeypad.sValue

    End Sub

    Private Sub btnAcceptParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptParts.Click
        'no need to check for data changed.. just go to accptable parts.. when returning to this screen we will check for datachanged
        btnUpdate_Click(Nothing, Nothing)
        If bFixValues Then Exit Sub
        ShowScreen(ShowScreenTypes.ctlAcceptableParts, True, False, True)
        ' Rackname and RackID are set before SetupScreen runs on that screen.
        CurctlAcceptableParts.Rackname = txtRackName.Text
        ' The acceptable-items screen gets the rack's PKey, not its RackID. A DBNull PKey makes
        ' CInt throw.
        CurctlAcceptableParts.RackID = CInt(fg1.Item(fg1.Row, "PKey"))
        CurctlAcceptableParts.SetupScreen()
    End Sub
#End Region

#Region "Methods"
    Sub SetupScreen()
        ' bLoading marks the bind so handlers can tell loading from user edits. It is not reset if
        ' BindFGData throws.
        bLoading = True
        BindFGData()
        bLoading = False
    End Sub
#End Region

#Region "Controls Events"
    Private Sub fg1_MouseEnter(sender As Object, e As EventArgs) Handles fg1.MouseEnter
        ' Focusing on hover lets the grid take keys without a tap first.
        fg1.Focus()
    End Sub

#End Region

End Class
