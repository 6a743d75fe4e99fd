''' <summary>
''' Dialog that collects extrusion part settings and inserts them as a new EXTRUSION row. The caller
''' may set PartName before showing the form; Load copies it into the name box, zeroes the other
''' fields and checks the oiler. Add builds a row, writes it with AddRow and hides the form, while
''' Cancel only hides it. bCanceled starts True and is False after Add finishes without error, so
''' the caller reads it once the form is hidden.
''' </summary>
Public Class frmAddPart
    Public bCanceled As Boolean = True
    Public PartName As String = ""

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Visible = False
        Return
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim myRow As DataRow
        Dim myData As DataCls
        On Error GoTo ErrHandler
        bCanceled = False
        ' The query is used for its table schema, since NewRow below takes its columns from DT.
        myData = New DataCls("SELECT * FROM EXTRUSION WHERE PKey = -1", DataDB, False, True, False)
        myRow = myData.DT.NewRow()
        myRow.Item("PART_NAME") = txtPartName.Text
        ' Val turns text such as "12mm" into 12 and "abc" into 0.
        myRow.Item("LeadTrim") = Val(txtLeadTrim.Text)
        myRow.Item("TrailTrim") = Val(txtTrailTrim.Text)
        myRow.Item("IPLANEFRONT") = txtFrontIPlane.Text
        myRow.Item("IPLANETOP") = txtTopIPlane.Text
        myRow.Item("IPLANEBOTTOM") = txtBottomIPlane.Text
        myRow.Item("IPLANEBACK") = 0
        myRow.Item("DEPTH") = txtDepth.Text
        myRow.Item("HEIGHT") = txtHeight.Text
        myRow.Item("StrokeSpeed") = txtMiterFeed.Text
        myRow.Item("BevelFeed") = txtBevelFeed.Text
        myRow.Item("Oil") = chkUseOiler.Checked
        myData.AddRow(myRow)
        myData.Dispose()
        myData = Nothing
        Me.Visible = False

        Return
ErrHandler:
        ' An error skips hiding the form and sets bCanceled back to True.
        SafelyDisplayError(Err.Description, "")
        bCanceled = True
        Exit Sub
    End Sub

    Private Sub frmAddPart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        txtPartName.Text = PartName
        txtLeadTrim.Text = "0"
        txtTrailTrim.Text = "0"
        txtFrontIPlane.Text = "0"
        txtTopIPlane.Text = "0"
        txtBottomIPlane.Text = "0"
        txtDepth.Text = "0"
        txtHeight.Text = "0"
        txtMiterFeed.Text = "0"
        txtBevelFeed.Text = "0"
        chkUseOiler.Checked = True
        Return
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        ' Resume reruns the failing statement after the message is shown.
        Resume
    End Sub
End Class
