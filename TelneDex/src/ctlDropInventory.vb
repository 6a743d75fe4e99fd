''' <summary>
''' Drop library: the usable remainders in DROPS (rack, bin, part, length, finish, quantity). Opened
''' from the database menu and from the pull list, which first sets sJobPartName, sJobFinish and
''' bOnlyBack and then calls BindData.
''' </summary>
Public Class ctlDropInventory

    Private dcDrops As DataCls
    Private bChanged As Boolean = False
    Public bOnlyBack As Boolean = False
    Public bFixValues As Boolean = False
    ''' <summary>
    ''' Part and finish that the next ADD fills in (the pull list's current part).
    ''' </summary>
    Public sJobPartName As String = ""
    Public sJobFinish As String = ""

    Private Sub ctlDropInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CurctlDropInventory = Me
        BottomMenu = tlpBottomMenu
        BindData()
    End Sub

    ''' <summary>
    ''' Reloads the drops from the database, replacing any unsaved rows.
    ''' </summary>
    Public Sub BindData()
        On Error GoTo ErrorHandler

        dcDrops = New DataCls("SELECT * FROM DROPS ORDER BY PARTNAME", DataDB, True, True, True)
        With fg1
            .DataSource = dcDrops.DT.DefaultView
            .AllowDelete = True
            .AllowAddNew = True
            .AllowEditing = True
            .ExtendLastCol = True
            .Cols("PKey").Visible = False
            .Cols("RACKID").Visible = False
            .Cols("RACKNAME").Caption = "RACK NAME"
            .Cols("BINNO").Caption = "BIN"
            .Cols("PARTNAME").Caption = "PART NAME"
        End With

        Dim dv As DataView = GetDataView("SELECT DISTINCT Name FROM Racks WHERE (Type = 'DROP') ORDER BY Name", DataDB, "", True)
        Dim s As String = ""
        For i As Integer = 0 To dv.Count - 1
            s = s & "|" & dv(i).Item(0).ToString
        Next
        fg1.Cols("RACKNAME").ComboList = s
        dv.Dispose()

        ' From the pull list only the back button is offered, for this one load.
        ctlMainMenuButton1.Visible = Not bOnlyBack
        bOnlyBack = False
        bChanged = False
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub fg1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterEdit
        bChanged = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        On Error GoTo ErrorHandler

        Dim row As DataRow = dcDrops.DT.NewRow
        row("BINNO") = 1
        row("PARTNAME") = sJobPartName
        row("FINISH") = sJobFinish
        row("QTY") = 1
        dcDrops.DT.Rows.Add(row)
        ' The job part and finish are used for one Add only.
        sJobPartName = ""
        sJobFinish = ""
        fg1.Row = fg1.Rows.Count - 2
        bChanged = True
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If fg1.RowSel < fg1.Rows.Fixed Then Exit Sub
        ' Removing a bound grid row deletes the table row. The database changes only on Update.
        fg1.Rows.Remove(fg1.RowSel)
        bChanged = True
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler

        fg1.FinishEditing()
        Me.BindingContext.Item(fg1.DataSource, fg1.DataMember).EndCurrentEdit()
        dcDrops.UpdateTable()
        dcDrops.Dispose()
        BindData()
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Before the screen is left: offers to save unsaved changes.
    ''' </summary>
    Public Sub CheckIfDataChanged()
        If bChanged Then
            If MsgBox("Do you wish to save your changes?", MsgBoxStyle.YesNo, "Save Changes") = MsgBoxResult.Yes Then
                btnUpdate_Click(Nothing, Nothing)
            Else
                bFixValues = False
            End If
        End If
        bChanged = False
    End Sub

End Class
