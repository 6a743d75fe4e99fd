''' <summary>
''' Server, database and login of the external database (ExtDB) that OpenExternalDB connects to;
''' saved in SystemSettings through Update_defaults.
''' </summary>
Public Class frmExternalDBSettings

    Private Sub frmExternalDBSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults load before the globals are copied into the controls.
        Load_Defaults(False)

        txtExtServerName.Text = sExtServerName
        txtExtDatabaseName.Text = sExtDatabaseName
        txtExtUserID.Text = sExtServerUserID
        txtExtPassword.Text = sExtServerPass

    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        Me.Cursor = Cursors.WaitCursor
        btnTest.Enabled = False
        Dim TestDB As SqlClient.SqlConnection = Nothing

        ' This only tests the typed values on a connection of its own. Nothing is stored until UPDATE.
        If OpenDatabase(TestDB, "Data Source=SQLOLEDB.1;Password=" & txtExtPassword.Text & ";Persist Security Info=True;User ID=" &
                                txtExtUserID.Text & ";Initial Catalog=" & txtExtDatabaseName.Text & ";Data Source=" & txtExtServerName.Text) = False Then
            OPTMSG("UNABLE TO CONNECT", False)
        Else
            TestDB.Close()
            OPTMSG("CONNECTION SUCCESSFUL", False)
        End If

        Me.Cursor = Cursors.Default
        btnTest.Enabled = True
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        ' Globals are set first so Update_defaults sees the new values.
        sExtServerName = txtExtServerName.Text
        sExtDatabaseName = txtExtDatabaseName.Text
        sExtServerUserID = txtExtUserID.Text
        sExtServerPass = txtExtPassword.Text
        Update_defaults()

    End Sub

End Class
