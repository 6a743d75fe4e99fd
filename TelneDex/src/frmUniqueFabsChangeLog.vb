' Shows a grid of recorded unique-fab column changes that can be filtered on the rows already
' loaded. Each change is joined with its fab's location and action, and with the order, part name
' and finish of its cutlist row. The Load handler reads sUniqueFabID, so a caller must set it
' before the form loads: a blank value shows every logged change, and any other value shows only
' that fab's changes. Load binds dvChangeLog to fg1 and fills each filter combo with ANY plus
' distinct values from the database. The Apply and Clear buttons only rewrite
' dvChangeLog.RowFilter and never query again.
Imports C1.Win.C1FlexGrid

Public Class frmUniqueFabsChangeLog

    ''' <summary>
    ''' Read only in the Load handler, so changing it after the form has loaded has no effect on the
    ''' grid.
    ''' </summary>
    Public sUniqueFabID As String
    Dim dvOrders As DataView
    Dim dvParts As DataView
    Dim dvFinishes As DataView
    Dim dvFabName As DataView
    Dim dvFabData As DataView
    ''' <summary>
    ''' Bound to fg1 and the only view the Apply and Clear buttons filter. Its column names come
    ''' from the SELECT lists in Load, and those filter expressions use the same names.
    ''' </summary>
    Dim dvChangeLog As DataView

    Private Sub frmUniqueFabsChangeLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure below jumps to errHandler and skips every later step, so a failed query
        ' leaves the grid and the remaining combos unfilled.
        On Error GoTo errHandler
        Dim i As Integer

        '////////////////////////////////////////////////////////////
        '// Load the unique fab list of unique fabs that have
        '// been modified since upgrading to the unique fabs table.
        '////////////////////////////////////////////////////////////
        dvFabName = GetDataView("SELECT DISTINCT Fabdata.UniqueFabID FROM FabData INNER JOIN UniqueFabsChangeLog ON UniqueFabsChangeLog.UniqueFabID = FabData.UniqueFabID", DataDB, "", True)

        If NullCheckStr(sUniqueFabID) = "" Then
            '//////////////////////////////////////////////////////////////
            '// Load the change log information for all fabs
            '//////////////////////////////////////////////////////////////

            dvChangeLog = GetDataView("SELECT DISTINCT ID, FabData.FabLocation, FabData.ActionDescriptor, ColumnName, OldValue, NewValue, DateModified, Cutlist.OrderName, Cutlist.Name, Cutlist.Finish FROM UniqueFabsChangeLog INNER JOIN FabData ON FabData.UniqueFabID = UniqueFabsChangeLog.UniqueFabID INNER JOIN Cutlist ON FabData.CutlistID = Cutlist.Pkey", DataDB, "", True)

        Else

            '//////////////////////////////////////////////////////////////
            '// Load the change history for the specific unique fab
            '//////////////////////////////////////////////////////////////
            dvChangeLog = GetDataView("SELECT DISTINCT ID, FabData.FabLocation, FabData.ActionDescriptor, ColumnName, OldValue, NewValue, DateModified, Cutlist.OrderName, Cutlist.Name, Cutlist.Finish FROM UniqueFabsChangeLog INNER JOIN FabData ON FabData.UniqueFabID = UniqueFabsChangeLog.UniqueFabID INNER JOIN Cutlist ON FabData.CutlistID = Cutlist.Pkey WHERE UniqueFabsChangeLog.UniqueFabID = '" & Replace(sUniqueFabID, "'", "''") & "'", DataDB, "", True)
            ' Loaded only when a fab ID was given, so in the all-fabs branch dvFabData stays
            ' Nothing. Single quotes in the ID are doubled so it stays one SQL string literal.
            dvFabData = GetDataView("SELECT * FROM FabData WHERE UniqueFabID = '" & Replace(sUniqueFabID, "'", "''") & "'", DataDB, "", True)
        End If

        '//////////////////////////////////////////////////////////////
        '// Setup the grid
        '//////////////////////////////////////////////////////////////
        fg1.DataSource = dvChangeLog
        ' Columns are looked up by the names the SELECT returns, and Cutlist.Name arrives as Name.
        ' Renaming a selected column breaks these lookups and the matching condition in
        ' btnApply_Click.
        fg1.Cols("ID").Visible = False
        fg1.Cols("DateModified").Format = "MM/dd/yyyy HH:mm:ss"
        fg1.Cols("Name").Caption = "Part Name"
        fg1.AutoSizeCols()

        ' Registers a named style on fg1. The four columns below share this one instance, so
        ' changing its font changes all of them.
        Dim cs As CellStyle = fg1.Styles.Add("Small")
        cs.Font = New System.Drawing.Font("Microsoft Sans Serif", 10)

        fg1.Cols("Name").Style = cs
        fg1.Cols("Finish").Style = cs
        fg1.Cols("OrderName").Style = cs
        fg1.Cols("DateModified").Style = cs


        '//////////////////////////////////////////////////////////////
        '// Setup the filters
        '//////////////////////////////////////////////////////////////

        '//////////////////////////////////////////////////////////////
        '// Order Name
        '//////////////////////////////////////////////////////////////
        dvOrders = GetDataView("SELECT DISTINCT Name, PKey FROM Orders INNER JOIN UniqueFabsChangeLog ON UniqueFabsChangeLog.OrderID = Orders.PKey", DataDB, "", True)
        ' ANY is the first item and the default. btnApply_Click treats exactly that text as no
        ' condition for the column.
        cboOrderName.Items.Add("ANY")
        For i = 0 To dvOrders.Count - 1
            cboOrderName.Items.Add(dvOrders.Item(i)("Name"))
        Next
        cboOrderName.Text = "ANY"
        ' The lookup view is disposed once its values are copied into the combo, since only the
        ' item text is kept.
        dvOrders.Dispose()
        dvOrders = Nothing

        '//////////////////////////////////////////////////////////////
        '// Cutlist Name
        '//////////////////////////////////////////////////////////////
        dvParts = GetDataView("SELECT DISTINCT Cutlist.Name FROM Cutlist INNER JOIN FabData ON FabData.CutlistID = Cutlist.PKey INNER JOIN UniqueFabsChangeLog ON UniqueFabsChangeLog.UniqueFabID = Fabdata.UniqueFabID", DataDB, "", True)
        cboPart.Items.Add("ANY")
        For i = 0 To dvParts.Count - 1
            cboPart.Items.Add(dvParts.Item(i)("Name"))
        Next
        cboPart.Text = "ANY"
        dvParts.Dispose()
        dvParts = Nothing

        '//////////////////////////////////////////////////////////////
        '// Finish
        '//////////////////////////////////////////////////////////////
        dvFinishes = GetDataView("SELECT DISTINCT Cutlist.Finish FROM Cutlist INNER JOIN FabData ON FabData.CutlistID = Cutlist.PKey INNER JOIN UniqueFabsChangeLog ON UniqueFabsChangeLog.UniqueFabID = Fabdata.UniqueFabID", DataDB, "", True)
        cboFinish.Items.Add("ANY")
        For i = 0 To dvFinishes.Count - 1
            cboFinish.Items.Add(dvFinishes.Item(i)("Finish"))
        Next
        cboFinish.Text = "ANY"
        dvFinishes.Dispose()
        dvFinishes = Nothing

        '//////////////////////////////////////////////////////////////
        '// Fab Location
        '//////////////////////////////////////////////////////////////
        cboFabLocation.Items.Add("ANY")
        ' A location is offered only when its setting (mTZ, mBZ, mFX or mBackX) is not -1, while
        ' ANY is always present.
        If mTZ <> -1 Then cboFabLocation.Items.Add("TOP")
        If mBZ <> -1 Then cboFabLocation.Items.Add("BOTTOM")
        If mFX <> -1 Then cboFabLocation.Items.Add("FRONT")
        If mBackX <> -1 Then cboFabLocation.Items.Add("BACK")
        cboFabLocation.Text = "ANY"

        '//////////////////////////////////////////////////////////////
        '// Fab Type
        '//////////////////////////////////////////////////////////////
        Dim dvFabType As DataView
        ' Unlike the other lists, this reads every action in FabData, not just those with logged
        ' changes, so a choice here can match no rows.
        dvFabType = GetDataView("SELECT DISTINCT ActionDescriptor FROM FabData", DataDB, "", True)
        cboFabType.Items.Add("ANY")
        For i = 0 To dvFabType.Count - 1
            cboFabType.Items.Add(dvFabType.Item(i)("ActionDescriptor"))
        Next
        cboFabType.Text = "ANY"
        dvFabType.Dispose()
        dvFabType = Nothing

        '//////////////////////////////////////////////////////////////
        '// Column Name
        '//////////////////////////////////////////////////////////////
        Dim dvColumnName As DataView
        dvColumnName = GetDataView("SELECT DISTINCT ColumnName FROM UniqueFabsChangeLog", DataDB, "", True)
        cboColumnName.Items.Add("ANY")
        For i = 0 To dvColumnName.Count - 1
            cboColumnName.Items.Add(dvColumnName.Item(i)("ColumnName"))
        Next
        cboColumnName.Text = "ANY"
        dvColumnName.Dispose()
        dvColumnName = Nothing

        '//////////////////////////////////////////////////////////////
        '// Exit the sub
        '//////////////////////////////////////////////////////////////
        Exit Sub

' Shows the error text and ends Load. Controls that were already filled stay as they are.
errHandler:

        SafelyDisplayError(Err.Description, "")
    End Sub

    ''' <summary>
    ''' Resetting every combo to ANY and clearing RowFilter brings back all rows loaded in Load
    ''' without a new query.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        cboColumnName.Text = "ANY"
        cboFabLocation.Text = "ANY"
        cboFabType.Text = "ANY"
        cboFinish.Text = "ANY"
        cboOrderName.Text = "ANY"
        cboPart.Text = "ANY"
        dvChangeLog.RowFilter = ""
    End Sub

    ''' <summary>
    ''' Builds a RowFilter from each combo not set to ANY and joins the conditions with AND. For
    ''' example, Width in cboColumnName and TOP in cboFabLocation give ColumnName = 'Width' AND
    ''' FabLocation = 'TOP'. With every combo on ANY the filter is empty and all loaded rows show.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim sFilter As String = ""

        If Not cboColumnName.Text = "ANY" Then
            ' Single quotes are doubled so that a value containing an apostrophe stays one literal
            ' in the filter expression.
            sFilter = sFilter & "ColumnName = '" & Replace(cboColumnName.Text, "'", "''") & "'"
        End If

        If Not cboFabLocation.Text = "ANY" Then
            ' The AND separator is added only when an earlier condition exists, so the expression
            ' never starts with AND.
            If Not sFilter = "" Then sFilter = sFilter & " AND "
            sFilter = sFilter & "FabLocation = '" & Replace(cboFabLocation.Text, "'", "''") & "'"
        End If

        If Not cboFabType.Text = "ANY" Then
            If Not sFilter = "" Then sFilter = sFilter & " AND "
            sFilter = sFilter & "ActionDescriptor = '" & Replace(cboFabType.Text, "'", "''") & "'"
        End If

        If Not cboFinish.Text = "ANY" Then
            If Not sFilter = "" Then sFilter = sFilter & " AND "
            sFilter = sFilter & "Finish = '" & Replace(cboFinish.Text, "'", "''") & "'"
        End If

        If Not cboOrderName.Text = "ANY" Then
            If Not sFilter = "" Then sFilter = sFilter & " AND "
            ' Matches the OrderName column taken from Cutlist, while the combo's choices came from
            ' Orders.Name linked through the change log's OrderID.
            sFilter = sFilter & "OrderName = '" & Replace(cboOrderName.Text, "'", "''") & "'"
        End If

        If Not cboPart.Text = "ANY" Then
            If Not sFilter = "" Then sFilter = sFilter & " AND "
            ' Name here is the cutlist part name column, captioned Part Name in the grid.
            sFilter = sFilter & "Name = '" & Replace(cboPart.Text, "'", "''") & "'"
        End If

        ' Setting RowFilter makes the bound grid redisplay only the matching rows.
        dvChangeLog.RowFilter = sFilter
    End Sub
End Class
