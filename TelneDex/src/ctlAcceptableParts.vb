''' <summary>
''' Acceptable items of one rack (AcceptRackItems): the parts and finishes the rack takes, or ALL.
''' The racks screen shows it, then sets Rackname and RackID and calls SetupScreen.
''' </summary>
Public Class ctlAcceptableParts

    Public Rackname As String = ""
    Public RackID As Integer

    Private dcItems As DataCls

    Private Sub ctlAcceptableParts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CurctlAcceptableParts = Me
        BottomMenu = tlpBottomMenu
    End Sub

    Public Sub SetupScreen()
        On Error GoTo ErrorHandler

        Label1.Text = "ACCEPTABLE ITEMS - " & Rackname
        dcItems = New DataCls("SELECT * FROM AcceptRackItems WHERE RackID = " & RackID, DataDB, True, True, True)
        fg1.DataSource = dcItems.DT
        fg1.Cols("PKey").Visible = False
        fg1.Cols("RACKID").Visible = False
        fg1.Cols("AcceptCategory").Caption = "CATEGORY"
        fg1.Cols("AcceptCategory").ComboList = "PARTS|FINISH"
        fg1.Cols("AcceptItem").Caption = "ITEM (OR ALL)"
        fg1.ExtendLastCol = True
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' New rows belong to this rack. Saves adds, edits and deletes.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler

        fg1.FinishEditing()
        For Each dr As DataRow In dcItems.DT.Rows
            If dr.RowState = DataRowState.Added Then dr("RACKID") = RackID
        Next
        dcItems.UpdateTable()
        SetupScreen()
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

End Class
