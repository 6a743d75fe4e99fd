''' <summary>
''' Lets the user edit the parts and finishes that match one Extrusion record, which stores them as
''' two "|"-joined fields paired by position. PartID must be set before the form loads. Load splits
''' both fields into a two-column view bound to the grid. Grid events fill the drop-down choices
''' from the STOCK and EXTRUSION tables. Update joins the rows back into the two fields and writes
''' them to the same record.
''' </summary>
Public Class frmMatchParts
    Public PartID As Integer

    Dim MatchParts As String
    Dim MatchFinishes As String
    Dim aMatchParts() As String
    Dim aMatchFinishes() As String
    Dim dvMatchParts As DataView
    Private Sub frmMatchParts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.Location = New Point(MousePosition.X - (Me.Width / 2), MousePosition.Y)

        Dim dvEx As DataView = GetDataView("SELECT * FROM Extrusion WHERE PKey = " & PartID, DataDB, "", True)
        If dvEx.Count > 0 Then
            MatchParts = NullCheckStr(dvEx(0)("MatchPart"))
            MatchFinishes = NullCheckStr(dvEx(0)("MatchFinish"))

            dvMatchParts = CreateDataView("Part Name, Finish", "S,S")

            ' Splitting "A|B" gives {"A","B"}, and row r takes part r and finish r. An empty field
            ' still splits into one empty string, so it loads as a single blank row.
            aMatchParts = (MatchParts.Split("|"))
            aMatchFinishes = (MatchFinishes).Split("|")

            For r As Integer = 0 To aMatchParts.Count - 1
                dvMatchParts.AddNew()
                dvMatchParts(r)("Part Name") = aMatchParts(r)
                dvMatchParts(r)("Finish") = aMatchFinishes(r)
            Next
        End If
        fg1.DataSource = dvMatchParts
        fg1.AllowAddNew = True
        fg1.AllowDelete = True
        ' Column 0 is hidden so only the two data columns show, each taking about half the grid
        ' width.
        fg1.Cols(0).Visible = False
        fg1.Cols("Part Name").Width = (fg1.Width / 2) - 10
        fg1.Cols("Finish").Width = (fg1.Width / 2) - 10
        fg1.ExtendLastCol = True

        Dim dvE As DataView = GetDataView("SELECT * FROM Extrusion", DataDB, "", True)
        Dim dvS As DataView = GetDataView("SELECT DISTINCT Finish FROM STOCK", DataDB, "", True)
        Dim dvEP As DataView = GetDataView("SELECT DISTINCT PART_NAME FROM EXTRUSION", DataDB, "", True)

        ' Every distinct part name is preceded by "|", so names P1 and P2 give the list "|P1|P2".
        Dim spnames As String = ""
        For i As Integer = 0 To dvEP.Count - 1
            spnames &= "|" & dvEP(i)(0).ToString
        Next
        fg1.Cols("Part Name").ComboList = spnames
        dvEP.Dispose()
        dvEP = Nothing


        CenterOnPrimaryScreen(Me)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrHandler

        ' Rebuilds both fields in grid order, joined by "|". For example, rows (A, X) and (B, Y)
        ' give "A|B" and "X|Y". With no rows, both fields are saved empty.
        MatchParts = ""
        MatchFinishes = ""
        For i As Integer = 0 To dvMatchParts.Count - 1
            If i = 0 Then
                MatchParts = NullCheckStr(dvMatchParts(i)("Part Name"))
                MatchFinishes = NullCheckStr(dvMatchParts(i)("Finish"))
            Else
                MatchParts &= "|" & dvMatchParts(i)("Part Name")
                MatchFinishes &= "|" & dvMatchParts(i)("Finish")
            End If
        Next

        ' The record is reloaded by PKey and its first row is overwritten and saved. The form
        ' closes only after the save succeeds; on an error the handler shows the message and the
        ' form stays open.
        Dim dcEx As New DataCls("SELECT * FROM Extrusion WHERE PKey = " & PartID, DataDB, True, True, True)
        dcEx.DT.Rows(0)("MatchPart") = MatchParts
        dcEx.DT.Rows(0)("MatchFinish") = MatchFinishes
        dcEx.UpdateTable()
        Me.Close()
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub fg1_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        ' After a part name is edited, the first STOCK finish for that part is filled in, but only
        ' when Finish is still empty, so a finish the user already chose is kept. Quotes in the
        ' name are doubled to keep the SQL literal intact.
        If CStr(fg1.Cols(e.Col).Name) = "Part Name" Then
            Dim dvS As DataView = GetDataView("SELECT DISTINCT FINISH FROM STOCK WHERE PartName = '" & NullCheckStr(fg1.Item(fg1.Row, "Part Name")).Replace("'", "''") & "'", DataDB, "", True)
            If dvS.Count > 0 Then
                If NullCheckStr(fg1.Item(fg1.Row, "Finish")) = "" Then
                    fg1.Item(fg1.Row, "Finish") = dvS(0)("FINISH")
                End If
            End If
            dvS.Dispose()
            dvS = Nothing
        End If
    End Sub

    Private Sub fg1_RowColChange(sender As Object, e As EventArgs) Handles fg1.RowColChange
        On Error GoTo ErrHandler
        ' A Row of -1 means there is no current row. Otherwise the Finish drop-down is rebuilt for
        ' the current row's part, so its choices always follow that row.
        If fg1.Row <> -1 Then
            Dim dvF As DataView = GetDataView("SELECT DISTINCT FINISH FROM STOCK WHERE PartName = '" & NullCheckStr(fg1.Item(fg1.Row, "PART NAME")).Replace("'", "''") & "'", DataDB, "", True)
            Dim sFinishes As String = ""
            For i As Integer = 0 To dvF.Count - 1
                sFinishes &= "|" & dvF(i)(0).ToString
            Next
            fg1.Cols("Finish").ComboList = sFinishes
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without writing anything back to the record.
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Only the current grid row is removed; the record changes only when Update rebuilds the
        ' fields.
        If fg1.Row <> -1 Then
            fg1.Rows.Remove(fg1.Row)
        End If
    End Sub
End Class
