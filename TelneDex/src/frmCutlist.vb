''' <summary>
''' Lets the user pick a cutlist row by live-filtering a grid bound to a DataView, then passes that
''' row's PKey to another screen. A caller can supply the view through dvCutlist before the form
''' loads; otherwise Load queries every cutlist row joined to its extrusion. Each change to
''' txtFilter calls FilterTool, which rewrites the view's RowFilter in place, so the grid stays
''' bound to the same view throughout. btnSelect picks the destination from CurScreen and closes the
''' form.
''' </summary>
Public Class frmCutlist
    Public dvCutlist As DataView
    Private Sub frmCutlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A caller-supplied view with rows is kept; a missing or empty one is replaced by the full
        ' Cutlist and Extrusion join.
        If dvCutlist Is Nothing OrElse dvCutlist.Count = 0 Then dvCutlist = GetDataView("SELECT * FROM Cutlist INNER JOIN Extrusion ON Cutlist.Name = Extrusion.Part_Name", DataDB, "", True)

        With fgCutList
            .DataSource = dvCutlist
            ' PKey stays in the bound data because btnSelect reads it from the selected row; it is
            ' only hidden from view.
            .Cols("PKey").Visible = False
        End With

        CenterOnPrimaryScreen(Me)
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
        FilterTool(txtFilter.Text.Trim())
    End Sub

    Private Sub txtFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtFilter.Text.Trim = "" Then Exit Sub
        End If
    End Sub

    Sub FilterTool(Optional ByVal FilterString As String = "", Optional ByVal DoNotSelect As Boolean = False)
        On Error GoTo errHand
        Dim FilterCut As Boolean

        ' An empty argument falls back to the textbox; if that is also blank, the filter is
        ' cleared and every row shows again.
        If FilterString.Trim = "" Then
            FilterString = txtFilter.Text
            If FilterString.Trim = "" Then
                fgCutList.BeginUpdate()
                dvCutlist.RowFilter = ""
                fgCutList.Refresh()
                fgCutList.EndUpdate()
                Exit Sub
            End If
        End If

        fgCutList.BeginUpdate()

        ' Commas are dropped, single quotes doubled and [ ] * % bracketed for the RowFilter
        ' literal, so "1,250" becomes "1250", "O'Neil" becomes "O''Neil" and "2*4" becomes "2[*]4".
        Dim RepText As String = EscapeLikeValue(FilterString.Trim.Replace(",", ""))

        ' Numeric input rebuilds RepText from the untrimmed text with only commas removed and
        ' quotes doubled, so "1,250" searches for "1250".
        If IsNumeric(FilterString) Then
            RepText = FilterString.Replace(",", "").Replace("'", "''")
            ' LENGTH is converted to text so a number matches as a substring; for example, "125"
            ' matches a length of 1250.
            dvCutlist.RowFilter = "NAME LIKE '%" & RepText.ToString() & "%'" _
                            & " OR FINISH LIKE '%" & RepText.ToString() & "%'" _
                            & " OR BIN_INFO LIKE '%" & RepText.ToString() & "%'" _
                            & " OR BATCH LIKE '%" & RepText.ToString() & "%'" _
                            & " OR OrderName LIKE '%" & RepText.ToString() & "%'" _
                            & " OR REMARKS LIKE '%" & RepText.ToString() & "%'" _
                            & " OR OrderLineWindow LIKE '%" & RepText.ToString() & "%'" _
                            & " OR PROJECTNAME LIKE '%" & RepText.ToString() & "%'" _
                            & " OR STICKID LIKE '%" & RepText.ToString() & "%'" _
                            & " OR convert(LENGTH, 'System.String') LIKE '%" & RepText.ToString() & "%'"
        Else
            dvCutlist.RowFilter = "NAME LIKE '%" & RepText.ToString() & "%'" _
                            & " OR FINISH LIKE '%" & RepText.ToString() & "%'" _
                            & " OR BIN_INFO LIKE '%" & RepText.ToString() & "%'" _
                            & " OR BATCH LIKE '%" & RepText.ToString() & "%'" _
                            & " OR ORDERname LIKE '%" & RepText.ToString() & "%'" _
                            & " OR REMARKS LIKE '%" & RepText.ToString() & "%'" _
                            & " OR OrderLineWindow LIKE '%" & RepText.ToString() & "%'" _
                            & " OR PROJECTNAME LIKE '%" & RepText.ToString() & "%'" _
                            & " OR STICKID LIKE '%" & RepText.ToString() & "%'" _
                            & " OR convert(LENGTH, 'System.String') LIKE '%" & RepText.ToString() & "%'"
        End If


        fgCutList.Refresh()
        fgCutList.EndUpdate()

        FilterCut = False

        Exit Sub
errHand:
        ' Resume Next continues after the failing line, so a rejected filter still reaches
        ' EndUpdate and the grid is not left suspended.
        SafelyDisplayError(Err.Description, "")
        Resume Next
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' A Row below 1 counts as no selection, so the form stays open and nothing is passed on.
        If fgCutList.Row < 1 Then Exit Sub
        If CurScreen = ShowScreenTypes.Manual Then
            CurctlManualCutting.CutlistID = fgCutList(fgCutList.Row, "PKey")
        Else
            frmLabelSetup.TestCutlistID = fgCutList(fgCutList.Row, "PKey")
        End If

        Me.Close()
    End Sub

End Class
