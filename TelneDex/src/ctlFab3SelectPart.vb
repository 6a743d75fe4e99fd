''' <summary>
''' Select part (Fab3SelectPart) for one-track machines: lists the part, finish and batch lines of
''' the selected order that still have pieces to cut. SELECT makes that line the part to run and
''' opens load tools, from where the part is optimised. Two-track (245) machines use
''' ctlFab3SelectBatch245 instead.
''' </summary>
Public Class ctlFab3SelectPart

    ''' <summary>
    ''' View over the grouped remaining quantities of the current order; each call of LoadParts
    ''' replaces it.
    ''' </summary>
    Private dvParts As DataView

    Private Sub ctlFab3SelectPart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CurctlFab3SelectPart = Me
        BottomMenu = tlpBottomMenu
        Label3.Text = "SELECT PART (" & FabRun.OrderName & ")"
        LoadParts()
    End Sub

    Public Sub LoadParts()
        On Error GoTo ErrHandler
        ' One row per part, finish and batch of the order, holding the pieces still to cut. For
        ' example, lines with QTY 10, QTY_CUT 10 and QTY 5, QTY_CUT 2 sum to 3. The HAVING clause
        ' drops groups with nothing left.
        Dim cmd As New SqlClient.SqlCommand("SELECT NAME, FINISH, BATCH, SUM(QTY - QTY_CUT) AS TotalQuantity FROM CUTLIST WHERE OrderID = @OrderID " &
                                            "GROUP BY NAME, FINISH, BATCH HAVING SUM(QTY - QTY_CUT) > 0 ORDER BY BATCH, NAME, FINISH", DataDB)
        cmd.Parameters.AddWithValue("@OrderID", FabRun.OrderID)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        cmd.Dispose()
        dvParts = dt.DefaultView

        With fg1
            .DataSource = dvParts
            .AllowAddNew = False
            .AllowDelete = False
            .AllowEditing = False
            ' Without fixed columns the grid columns match the data columns, and data rows start
            ' at row 1 below the header.
            .Cols.Fixed = 0
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
            .ExtendLastCol = True
            .Cols("NAME").Caption = "PART"
            .Cols("TotalQuantity").Caption = "QUANTITY"
            ' Widths are fractions of the grid width; ExtendLastCol gives the rest to the quantity
            ' column.
            .Cols("NAME").Width = .Width * 0.35
            .Cols("FINISH").Width = .Width * 0.3
            .Cols("BATCH").Width = .Width * 0.15
        End With
        ' The part run last stays selected when it still has pieces to cut.
        If fg1.Rows.Count > 1 Then fg1.Select(1, 1)
        ' If no row matches FabRun, the first row selected just above stays selected.
        For i As Integer = 1 To fg1.Rows.Count - 1
            If NullCheckStr(fg1(i, "NAME")) = FabRun.PartName AndAlso NullCheckStr(fg1(i, "FINISH")) = FabRun.Finish AndAlso NullCheckStr(fg1(i, "BATCH")) = FabRun.Batch Then
                fg1.Select(i, 1)
                Exit For
            End If
        Next
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Row 0 is the header and -1 means no selection, so there is nothing to choose.
        If fg1.Row < 1 Then Exit Sub
        FabRun.PartName = NullCheckStr(fg1(fg1.Row, "NAME"))
        FabRun.Finish = NullCheckStr(fg1(fg1.Row, "FINISH"))
        FabRun.Batch = NullCheckStr(fg1(fg1.Row, "BATCH"))
        ' The FabRun fields set here carry the chosen line to the load tools screen.
        ShowScreen(ShowScreenTypes.Fab4LoadTools, True, False, True)
    End Sub

    Private Sub fg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.DoubleClick
        btnSelect_Click(sender, e)
    End Sub

    Private Sub btnScrollUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollUp.Click
        ' Moves only when a data row lies above the current one, never onto the header.
        If fg1.Row > -1 And fg1.Rows.Count > 2 And fg1.Row - 1 >= 1 Then
            fg1.Select(fg1.Row - 1, 1)
        End If
    End Sub

    Private Sub btnScrollDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollDown.Click
        ' Stops at the last row.
        If fg1.Row > -1 And fg1.Rows.Count - 1 >= fg1.Row + 1 Then
            fg1.Select(fg1.Row + 1, 1)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub
End Class
