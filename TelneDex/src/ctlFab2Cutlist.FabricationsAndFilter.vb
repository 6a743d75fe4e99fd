' Loads the fabrication rows of the selected cut list into the fabrication grid and filters the
' cut list grid by typed text. LoadFabrications reads FabData for the current fgCutList row, binds
' it to fgFabs and rebuilds the column layout. The filter box calls FilterTool on every text
' change, and FilterTool sets a LIKE RowFilter on the cut list's DefaultView. Both procedures wrap
' their work in BeginUpdate/EndUpdate and call EndUpdate again in their error handlers.
Imports RenderBin
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Math
Imports RFOutlook
Imports C1.Win.C1Input
Imports System.ComponentModel

Partial Public Class ctlFab2Cutlist
    Inherits BaseUC

#Region " Class Variable Definitions "

#Region " Class Specific Variables, Objects, etc.. "

#End Region

#End Region

#Region " Class Properties "
#End Region

#Region " Public Procedures "

    Public Sub LoadFabrications()


        On Error GoTo vbErrHandler

        ' With no cut list row at index 1 or above there is no PKey to query, so the fabrication
        ' grid keeps its old contents.
        If fgCutList.Row < 1 Then Exit Sub
        ' bLoadingFabs stays True for the whole load and is reset on both the normal and the error
        ' exit.
        bLoadingFabs = True
        Dim cl As Integer, i As Integer
        fgFabs.BeginUpdate()
        ' Fetches the fabrications of the selected cut list row by its PKey, ordered by Y and then
        ' X.
        dcFabData = New DataCls("SELECT * FROM FabData WHERE CutListID = " & NullCheckLong(fgCutList(fgCutList.Row, "PKey")).ToString & " ORDER BY YLocation, XLocation", DataDB, True, True, True)
        With fgFabs
            .DataSource = dcFabData.DT.DefaultView
            .AllowDelete = True

            ' Adding and editing are turned on only when the machine name matches one of the
            ' listed names. On every other machine the grid is read-only except for deletes.
            If My.Computer.Name = "DEVSTATION-1" Or My.Computer.Name.ToUpper = "DEVSTATION-2" Or My.Computer.Name = "DEVSTATION-3" Or My.Computer.Name = "DEVSTATION-4" Or My.Computer.Name.ToUpper = "DEVSTATION-5" Or My.Computer.Name = "DEVSTATION-6" Then
                .AllowAddNew = True
                .AllowEditing = True
            Else
                .AllowAddNew = False
                .AllowEditing = False
            End If
            .Cols.Fixed = 0
            .SelectionMode = SelectionModeEnum.ListBox
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            .Cols("PKey").Visible = False
            ShowVisibleF = Split("FabLocation,ActionDescriptor,XLocation,YLocation,ZLocation,Tool,Depth,Width,Height,ToolDia,Diameter", ",")
            NewCaptionF = Split("FAB SIDE,FAB TYPE,X,Y,Z,TOOL,Depth,Width,Height,T-DIA,C-DIA", ",")
            PercentWidthF = Split("8.5,10.5,8.5,8.5,8.5,9.5,8.5,8.5,8.5,8,8", ",")

            ' Hides every column first, so only the names in ShowVisibleF end up shown.
            For cl = 0 To .Cols.Count - 1
                .Cols(cl).Visible = False
            Next
            For i = 0 To ShowVisibleF.Count - 1
                .Cols(ShowVisibleF(i)).Visible = True
                .Cols(ShowVisibleF(i)).Caption = NewCaptionF(i)
                ' Each width is a percentage of the grid width. For example, a 1000-pixel grid
                ' gives FAB SIDE 85 pixels. The percentages add to 95.5, and ExtendLastCol
                ' stretches the last column over the rest.
                .Cols(ShowVisibleF(i)).Width = CInt(.Width * (CDbl(PercentWidthF(i)) / 100))
                ' With no fixed columns, moving to index i lays the shown columns out from the
                ' left in ShowVisibleF order.
                .Cols(ShowVisibleF(i)).Move(i)
            Next
        End With
        fgFabs.EndUpdate()
        bLoadingFabs = False
ExitRoutine:
        Exit Sub

vbErrHandler:
        ' Ends the update here too, so an error partway through still leaves the grid redrawing.
        fgFabs.EndUpdate()
        bLoadingFabs = False
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume

    End Sub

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
        ' The trimmed text is passed in, so clearing the box reaches FilterTool's blank branch and
        ' removes the filter.
        FilterTool(txtFilter.Text.Trim, False)

    End Sub
    Private Sub txtFilter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFilter.KeyDown

        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then
                Exit Sub
            End If
        End If

    End Sub

    Public Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)

        On Error GoTo vbErrHandler

        ' A blank argument falls back to the box text. If that is also blank, the filter is
        ' cleared and all cut list rows show again.
        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                fgCutList.BeginUpdate()
                dcCutlist.DT.DefaultView.RowFilter = ""
                fgCutList.Refresh()
                fgCutList.EndUpdate()
                Exit Sub
            End If
        End If

        fgCutList.BeginUpdate()

        Dim NewSelectRow As Boolean

        ' Commas are removed before matching, so 1,200 is searched as 1200.
        Dim FS As String = FilterString.Trim.Replace(",", "")

        If IsNumeric(FilterString) Then

            FS = FilterString.Replace(",", "")

            ' Numeric input matches as a substring across the text columns and LENGTH. LENGTH is
            ' converted to a string first, so typing 12 also matches a length of 120.
            dcCutlist.DT.DefaultView.RowFilter = "NAME LIKE '%" & FS.ToString & "%'" _
                                    & " OR FINISH LIKE '%" & FS.ToString & "%'" _
                                                        & " OR BIN_INFO LIKE '%" & FS.ToString & "%'" _
                                                        & " OR BATCH LIKE '%" & FS.ToString & "%'" _
                                                         & " OR OrderName LIKE '%" & FS.ToString & "%'" _
                                                         & " OR REMARKS LIKE '%" & FS.ToString & "%'" _
                                                         & " OR OrderLineWindow LIKE '%" & FS.ToString & "%'" _
                                                         & " OR PROJECTNAME LIKE '%" & FS.ToString & "%'" _
                                                         & " OR STICKID LIKE '%" & FS.ToString & "%'" _
                                                        & " OR convert(LENGTH, 'System.String') LIKE '%" & FS.ToString & "%'"

        Else
            ' Doubles single quotes so a typed apostrophe can't end the string literal in the
            ' RowFilter expression, e.g. 6'8 becomes 6''8; [ ] * % go in brackets.
            FS = EscapeLikeValue(FS)
            dcCutlist.DT.DefaultView.RowFilter = "NAME LIKE '%" & FS.ToString & "%'" _
                                    & " OR FINISH LIKE '%" & FS.ToString & "%'" _
                                                        & " OR BIN_INFO LIKE '%" & FS.ToString & "%'" _
                                                        & " OR BATCH LIKE '%" & FS.ToString & "%'" _
                                                         & " OR ORDERname LIKE '%" & FS.ToString & "%'" _
                                                         & " OR REMARKS LIKE '%" & FS.ToString & "%'" _
                                                         & " OR OrderLineWindow LIKE '%" & FS.ToString & "%'" _
                                                         & " OR PROJECTNAME LIKE '%" & FS.ToString & "%'" _
                                                         & " OR STICKID LIKE '%" & FS.ToString & "%'" _
                                                        & " OR convert(LENGTH, 'System.String') LIKE '%" & FS.ToString & "%'"
        End If


        ' Refresh redraws the grid after the view's RowFilter has changed.
        fgCutList.Refresh()

        fgCutList.EndUpdate()

        NewSelectRow = False

ExitRoutine:
        Exit Sub

vbErrHandler:
        ' Ends the update before showing the error so the grid is not left frozen.
        fgCutList.EndUpdate()
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume Next
        Resume

    End Sub

#End Region

End Class
