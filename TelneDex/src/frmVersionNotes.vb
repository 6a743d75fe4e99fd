' Displays version notes from the shared DataView in modGoogle as a two-level tree grid. The load
' handler copies the view and centers the form before building the tree. The first row of each run
' of equal version numbers becomes a top-level node. Following rows with that version are inserted
' as child nodes directly under that node. The button only closes the form.
Imports C1.Win.C1FlexGrid

Public Class frmVersionNotes

    Dim dvVersionNotes As DataView

    Private Sub frmVersionNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dvVersionNotes = modGoogle.dvVersionNotes
        modScreens.CenterOnPrimaryScreen(Me)

        ShowVersionNotesTree()

    End Sub

    Private Sub ShowVersionNotesTree()
        On Error GoTo PROC_ERR

        Dim newRow As Integer
        Dim newrow2 As Integer

        ' Node rows are styled as Subtotal0 and Subtotal1 below, so the tree levels are shown by
        ' colour as well as indentation.
        fg1.Tree.Style = TreeStyleFlags.SimpleLeaf
        fg1.AllowMerging = AllowMergingEnum.Nodes
        fg1.AutoSizeCols(fg1.Tree.Column)

        fg1.Cols.Add()
        fg1.Cols(1).Name = "Version Number"
        fg1.Cols(1).Caption = "Version Number"

        fg1.Cols(2).Name = "Date"
        fg1.Cols(2).Caption = "Date"

        fg1.Cols.Add()
        fg1.Cols(3).Name = "Description"
        fg1.Cols(3).Caption = "Description"

        ' The tree outline is drawn in the Version Number column, so FindRow below searches that
        ' same column.
        fg1.Tree.Column = 1

        Dim nodeStyle As C1.Win.C1FlexGrid.CellStyle = fg1.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
        nodeStyle.BackColor = Color.DarkBlue
        nodeStyle.BackColor = Color.FromArgb(0, 51, 102)
        nodeStyle.ForeColor = Color.White

        Dim nodeStyle2 As C1.Win.C1FlexGrid.CellStyle = fg1.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
        nodeStyle2.BackColor = Color.Blue
        nodeStyle2.BackColor = Color.FromArgb(0, 76, 153)
        nodeStyle2.ForeColor = Color.White

        Dim CurBuilding As String = ""

        For X = 0 To dvVersionNotes.Count - 1

            ' Grouping only compares with the previous row. For example, versions 2.1, 2.1, 2.0
            ' give node 2.1 with one child, then node 2.0. A version that reappears after a
            ' different one starts a new top-level node.
            If CurBuilding = "" Or CurBuilding <> NullCheckStr(dvVersionNotes.Item(X).Item("VersionNumber")) Then

                newRow = fg1.Rows.Count

                fg1.Rows.Add()

                fg1.Item(newRow, "Version Number") = dvVersionNotes.Item(X).Item("VersionNumber")
                fg1.Item(newRow, "Date") = dvVersionNotes.Item(X).Item("Date")
                CurBuilding = dvVersionNotes.Item(X).Item("VersionNumber")
                fg1.Item(newRow, "Description") = dvVersionNotes.Item(X).Item("Description")

                fg1.Rows(newRow).IsNode = True
                fg1.Rows(newRow).Node.Level = 0
                fg1.Rows(newRow).Style = nodeStyle

            Else

                ' FindRow returns the first full match in column 1. Adding 1 inserts each child
                ' directly under its parent, so later notes appear above earlier ones.
                newrow2 = fg1.FindRow(dvVersionNotes.Item(X).Item("VersionNumber"), 0, 1, False, True, False) + 1

                fg1.Rows.InsertNode(newrow2, 1)
                fg1.Item(newrow2, "Version Number") = dvVersionNotes.Item(X).Item("VersionNumber")
                fg1.Item(newrow2, "Date") = dvVersionNotes.Item(X).Item("Date")
                fg1.Item(newrow2, "Description") = dvVersionNotes.Item(X).Item("Description")
                fg1.Rows(newrow2).IsNode = True
                fg1.Rows(newrow2).Node.Level = 1
                fg1.Rows(newrow2).Style = nodeStyle2

            End If

        Next

        fg1.AllowSorting = AllowSortingEnum.SingleColumn

        ' Collapses the tree to level 0, so only the version rows show until they are expanded.
        fg1.Tree.Show(0)
        fg1.Cols(0).Visible = False

        fg1.ExtendLastCol = True
        fg1.AutoSizeRows()
        fg1.AutoSizeCols()

PROC_EXIT:

        Exit Sub

PROC_ERR:
        ' Any error stops building, leaving the grid partly filled, and shows the message.
        SafelyDisplayError(Err.Description, "")

        Resume PROC_EXIT

    End Sub


    Private Sub btnPreSawOffset_Click(sender As Object, e As EventArgs) Handles btnPreSawOffset.Click
        Me.Close()
    End Sub
End Class
