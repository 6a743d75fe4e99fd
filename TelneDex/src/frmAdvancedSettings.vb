''' <summary>
''' Settings kept behind the passcode: whether a merge adds the new parts it finds to the parts
''' library (Options.AddPartsOnMerge; the new-parts dialog can turn it off).
''' </summary>
Public Class frmAdvancedSettings

    Private dcOptions As DataCls

    Private Sub frmAdvancedSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        dcOptions = New DataCls("SELECT * FROM Options", DataDB, True, False, False)
        tsAddPartsOnMerge.Checked = NullCheckBool(dcOptions.DT.Rows(0)("AddPartsOnMerge"))
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        On Error GoTo ErrorHandler

        dcOptions.DT.Rows(0)("AddPartsOnMerge") = tsAddPartsOnMerge.Checked
        dcOptions.UpdateTable()
        Me.Close()
        Exit Sub

ErrorHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub frmAdvancedSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If dcOptions IsNot Nothing Then dcOptions.Dispose()
    End Sub

End Class
