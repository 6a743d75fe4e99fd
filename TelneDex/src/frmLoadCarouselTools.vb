''' <summary>
''' Has the robot load a carousel tool into a spindle (YASKAWA.LoadTools); the robot routines save
''' the new places of the tools to CarouselLibrary and DrillAssignments.
''' </summary>
Public Class frmLoadCarouselTools

    Private Sub frmLoadCarouselTools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        cboLocation.Items.Add("TOP")
        cboLocation.Items.Add("BOTTOM")
        ' An axis value of -1 means that drill unit is not fitted.
        If mFZ <> -1 Then cboLocation.Items.Add("FRONT")
        If mBackX <> -1 Then cboLocation.Items.Add("BACK")

        Dim dv As DataView = GetDataView("SELECT ToolName FROM CarouselLibrary ORDER BY LocationNumber", DataDB, "", True)
        For i As Integer = 0 To dv.Count - 1
            If NullCheckStr(dv(i)("ToolName")).Trim <> "" AndAlso NullCheckStr(dv(i)("ToolName")).ToUpper <> "EMPTY" Then cboTool.Items.Add(NullCheckStr(dv(i)("ToolName")))
        Next
        dv.Dispose()
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If cboLocation.Text = "" Or cboTool.Text = "" Then Exit Sub
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Yas1.LoadTools(cboLocation.Text, -1, cboTool.Text, False, True)
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
