''' <summary>
''' Edits the external server name and inventory-depletion flag kept in shared settings. Load copies
''' the stored defaults into the controls, and update copies the controls back into the shared
''' values before calling Update_defaults. Test only tries to open PPDB against the typed server
''' name and reports the result, so it saves nothing.
''' </summary>
Public Class frmPPDBSettings
   
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        ' The wait cursor shows and the button stays disabled until OpenDatabase returns, so a
        ' second test cannot be clicked during a slow attempt.
        Me.Cursor = Cursors.WaitCursor
        btnTest.Enabled = False
        Dim sErrorMessage As String

        If OpenDatabase(PPDB, "Data Source=SQLOLEDB.1;Password=YOUR_PASSWORD;Persist Security Info=True;User ID=fabdbuser;Initial Catalog=CALVETOR_DATA;Data Source=" & txtExtServerName.Text) = False Then
            sErrorMessage = "UNABLE TO CONNECT"
            OPTMSG(sErrorMessage, False)
        Else
            sErrorMessage = "CONNECTION SUCCESSFUL"
            OPTMSG(sErrorMessage, False)
        End If

        Me.Cursor = Cursors.Default
        btnTest.Enabled = True
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        bDepletePPInventory = tsDepleteInventory.Checked
        sPPServerName = txtExtServerName.Text
        Update_defaults()

    End Sub

    Private Sub frmPPDBSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Load_Defaults(False)

        txtExtServerName.Text = sPPServerName
        tsDepleteInventory.Checked = bDepletePPInventory

    End Sub

End Class
