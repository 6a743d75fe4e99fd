' Shows and edits the list of unique fabs in a C1FlexGrid. ShowUniqueFabs binds the grid to the
' view from GetUniqueFabDV, builds the sort-order choices and lays out the columns. Edits made in
' the grid are written back into the matching pending-change row in dvEdits. A change to SortOrder
' also updates FabRun.FabsOrdered. Clicking a locked grid asks for a passcode before editing is
' allowed, and hovering over cells shows column or coordinate hints.
Imports System.Data.SqlClient
Imports C1.C1Excel
Imports System.Math
Imports C1.Win.C1FlexGrid

Partial Public Class ctlFab4LoadToolsNew
    Inherits TelneDex.BaseUC

    ''' <summary>
    ''' Runs after each cell edit. It keeps FabRun.FabsOrdered in line with the SortOrder column,
    ''' then copies the new cell text into dvEdits and sets bChanged.
    ''' </summary>
    Private Sub fgUniqueFabs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgUniqueFabs.AfterEdit
        Dim drv As DataRowView
        If fgUniqueFabs.Cols(e.Col).Name = "SortOrder" Then
            ' Picking a number while fabs are unordered needs confirmation. Declining puts the
            ' cell back to N/A, so the order stays unset.
            If fgUniqueFabs(e.Row, e.Col) <> "N/A" Then
                If FabRun.FabsOrdered = False Then
                    Dim msg As String = "THIS WILL FORCE YOU TO RUN IN SINGLE THREAD MODE, YOU WILL ALSO NEED TO SPECIFY A SORT ORDER FOR EACH UNIQUE FAB. WOULD YOU LIKE TO CONTINUE?"
                    Dim bResp As Boolean = CALTENIX.OptYesNo(msg, False)
                    If bResp Then
                        FabRun.FabsOrdered = True
                    Else
                        fgUniqueFabs(e.Row, e.Col) = "N/A"
                        FabRun.FabsOrdered = False
                    End If
                End If
            Else
                ' Clearing a cell to N/A scans every data row; row 0 is the header. FabsOrdered
                ' turns false only when all rows read N/A. For example, with N/A, 2, N/A the flag
                ' stays true.
                Dim bOrdered As Boolean = True
                For i As Integer = 1 To fgUniqueFabs.Rows.Count - 1
                    If NullCheckStr(fgUniqueFabs(i, e.Col)) <> "N/A" Then
                        bOrdered = False
                    End If
                Next
                If bOrdered = True Then
                    FabRun.FabsOrdered = False
                Else
                    FabRun.FabsOrdered = True
                End If
            End If
        End If
        ' The filter is built from the row's UniqueFabID and the edited column's name. The value
        ' is stored only when exactly one dvEdits row matches; zero or several matches leave
        ' dvEdits unchanged. The filter is cleared afterwards so the view shows all rows again.
        dvEdits.RowFilter = "UniqueFabID = '" & fgUniqueFabs(e.Row, "UniqueFabID").ToString & "' AND ColumnName = '" & fgUniqueFabs.Cols(e.Col).Name & "'"
        If dvEdits.Count = 1 Then
            drv = dvEdits.Item(0)
            drv("NewValue") = fgUniqueFabs(e.Row, e.Col).ToString
            ' The timestamp is saved as text in month/day/year, 24-hour form.
            drv("DateModified") = Now.ToString("MM/dd/yyyy HH:mm:ss")
            drv.EndEdit()
        End If
        dvEdits.RowFilter = ""
        ' The flag is set even when no dvEdits row was updated.
        bChanged = True
    End Sub

    Private Sub ShowUniqueFabs(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim s As String
        dvUniqueFabs = GetUniqueFabDV()
        ' Gives one choice per unique fab after N/A. With three fabs the list is "N/A|1|2|3|".
        Dim options As String = "N/A|"
        For i As Integer = 0 To dvUniqueFabs.Count - 1
            options = options & i + 1 & "|"
        Next
        fg.DataSource = dvUniqueFabs
        fg.AllowAddNew = False
        fg.AllowDelete = False
        s = "N/A|Height|Width"
        With fg
            .Cols("Pocket").ComboList = s
            ' Widths are fractions of the grid's width when this runs. They are not recalculated
            ' if the grid is resized later.
            .Cols.Fixed = 0
            .Cols("FabLocation").Width = .Width * 0.07
            .Cols("Depth").Width = .Width * 0.06
            .Cols("ActionDescriptor").Width = .Width * 0.13
            .Cols("Width").Width = .Width * 0.06
            .Cols("Height").Width = .Width * 0.06
            .Cols("Diameter").Width = .Width * 0.065
            .Cols("Steps").Width = .Width * 0.06
            .Cols("Pocket").Width = .Width * 0.085
            .Cols("2ndPass").Width = .Width * 0.06
            .Cols("Tap").Width = .Width * 0.035
            .Cols("Skip").Width = .Width * 0.035
            .Cols("Clockwise").Width = .Width * 0.07
            .Cols("SRaC").Width = .Width * 0.04
            .Cols("SortOrder").Width = .Width * 0.04
            .Cols("SurfaceLocation").Width = .Width * 0.06
            .Cols("UniqueFabID").Visible = False
            ' Each Move puts a column at that index in turn. The final order starts Skip,
            ' SortOrder, FabLocation, ActionDescriptor, SurfaceLocation, Depth.
            .Cols("Skip").Move(0)
            .Cols("SortOrder").Move(1)
            .Cols("FabLocation").Move(2)
            .Cols("ActionDescriptor").Move(3)
            .Cols("SurfaceLocation").Move(4)
            .Cols("Depth").Move(5)
            .Cols("SurfaceLocation").Caption = "Surface"
            .Cols("FabLocation").Caption = "Location"
            .Cols("FabLocation").AllowEditing = False
            .Cols("ActionDescriptor").Caption = "Fab Type"
            .Cols("ActionDescriptor").AllowEditing = False
            .Cols("SortOrder").Caption = "Order"
            .Cols("SortOrder").ComboList = options
            .ExtendLastCol = True
            ' Clearance level "1" starts the grid read-only. The Click handler can unlock it with
            ' the passcode, and the next call here resets the lock.
            If CurrentClearanceLevel = "1" Then
                .AllowEditing = False
            Else
                .AllowEditing = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Acts only while editing is locked. An empty entry cancels without a message. A wrong entry
    ''' shows a message and keeps the grid locked.
    ''' </summary>
    Private Sub fgUniqueFabs_Click(sender As Object, e As EventArgs) Handles fgUniqueFabs.Click
        If fgUniqueFabs.AllowEditing = False Then
            Dim sTemp As String
            Using f As New frmKeypad
                f.Text = "ENTER PASSCODE TO EDIT FABS"
                f.sValue = ""
                f.bPassCode = True
                f.ShowDialog()
                sTemp = f.sValue
            End Using
            If sTemp = "" Then
                Exit Sub
            End If
            If sTemp = MainPasscode Then
                fgUniqueFabs.AllowEditing = True
            Else
                Dim sMsg As String = "INCORRECT PASSWORD"
                CALTENIX.OPTMSG(sMsg, False)
                fgUniqueFabs.AllowEditing = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' One tooltip serves the whole grid and is replaced on each cell entered. SurfaceLocation data
    ''' rows whose FabLocation is not TOP, BOTTOM, FRONT or BACK keep the previous tooltip text.
    ''' </summary>
    Private Sub fgUniqueFabs_MouseEnterCell(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgUniqueFabs.MouseEnterCell
        Dim sHint As String = ""
        If e.Row = 0 And fgUniqueFabs.Cols(e.Col).Name = "SRaC" Then
            sHint = "Start Rectangle At Corner"
            ToolTip1.SetToolTip(fgUniqueFabs, sHint)
            Exit Sub
        End If
        If fgUniqueFabs.Cols(e.Col).Name = "SurfaceLocation" Then
            If e.Row = 0 Then
                sHint = "Part Surface Location"
                ToolTip1.SetToolTip(fgUniqueFabs, sHint)
                Exit Sub
            End If
            If fgUniqueFabs(e.Row, "FabLocation") = "TOP" Or fgUniqueFabs(e.Row, "FabLocation") = "BOTTOM" Then
                sHint = "Z Location = " & fgUniqueFabs(e.Row, "SurfaceLocation")
                ToolTip1.SetToolTip(fgUniqueFabs, sHint)
                Exit Sub
            End If
            If fgUniqueFabs(e.Row, "FabLocation") = "FRONT" Or fgUniqueFabs(e.Row, "FabLocation") = "BACK" Then
                sHint = "X Location = " & fgUniqueFabs(e.Row, "SurfaceLocation")
                ToolTip1.SetToolTip(fgUniqueFabs, sHint)
                Exit Sub
            End If
            Exit Sub
        End If
        ToolTip1.SetToolTip(fgUniqueFabs, "")
    End Sub
End Class
