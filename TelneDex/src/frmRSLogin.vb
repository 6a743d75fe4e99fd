''' <summary>
''' Lets the user pick a network server or a local database file for the RS multi-data connection,
''' test the choice, and save it. On load, the shared settings RSMultiDBLocation, sPrideLixServer
''' and bRSNetwork fill the controls. btnUpdate writes the controls back into those settings and
''' calls Update_defaults before closing. The network switch decides which input is shown: the
''' server name when checked, or the file path and browse button otherwise. The test button builds a
''' connection string from the selected input and reports the result through OPTMSG without changing
''' the stored settings.
''' </summary>
Public Class frmRSLogin

    Private Sub frmRSLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo errHandler
        ' Load_Defaults runs before the shared settings are copied into the controls below.
        Load_Defaults()
        txtRSMultiLocation.Text = NullCheckStr(RSMultiDBLocation)
        txtRSServerName.Text = NullCheckStr(sPrideLixServer)
        tsNetworkRS.Checked = NullCheckBool(bRSNetwork)
        ' This applies the same visibility rule as tsNetworkRS_CheckedChanged, so the layout
        ' matches the loaded setting even when no change event fires.
        If NullCheckBool(bRSNetwork) Then
            btnRSMultiLocation.Visible = False
            txtRSMultiLocation.Visible = False
            lblServerName.Visible = True
            txtRSServerName.Visible = True
        Else
            btnRSMultiLocation.Visible = True
            txtRSMultiLocation.Visible = True
            lblServerName.Visible = False
            txtRSServerName.Visible = False
        End If
        CenterOnPrimaryScreen(Me)
        Return
errHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume Next
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        On Error GoTo errHandler
        ' Both text fields are saved whatever the mode, so the unused one keeps its value for when
        ' the switch is flipped back.
        bRSNetwork = tsNetworkRS.Checked
        sPrideLixServer = NullCheckStr(txtRSServerName.Text)
        RSMultiDBLocation = NullCheckStr(txtRSMultiLocation.Text)
        ' Update_defaults runs only after all three shared values are assigned. An error anywhere
        ' jumps past Me.Close, so the form stays open after the message.
        Update_defaults()
        Me.Close()
Return
errHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume Next
    End Sub

    Private Sub btnRSMultiLocation_Click(sender As Object, e As EventArgs) Handles btnRSMultiLocation.Click
        On Error GoTo errHandler
        Dim fdlg As New OpenFileDialog
        fdlg.InitialDirectory = "C:"
        fdlg.Title = "SELECT PRIDELIX MULTI_DATA DATABASE"
        fdlg.DefaultExt = ".mdf"
        ' Cancelling the dialog leaves the existing path in the text box untouched.
        If fdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The wait cursor is set on frmMain, not on this form.
            frmMain.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            txtRSMultiLocation.Text = fdlg.FileName
            frmMain.Cursor = Cursors.Default
        Else
            Exit Sub
        End If
Return
errHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume Next
    End Sub

    Private Sub tsNetworkRS_CheckedChanged(sender As Object, e As EventArgs) Handles tsNetworkRS.CheckedChanged
        On Error GoTo errHandler
        If tsNetworkRS.Checked Then
            btnRSMultiLocation.Visible = False
            txtRSMultiLocation.Visible = False
            lblServerName.Visible = True
            txtRSServerName.Visible = True
        Else
            btnRSMultiLocation.Visible = True
            txtRSMultiLocation.Visible = True
            lblServerName.Visible = False
            txtRSServerName.Visible = False
        End If
        Exit Sub
errHandler:
        SafelyDisplayError(Err.Description)
        Exit Sub
        Resume Next
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        Dim sReply As String
        Me.Cursor = Cursors.WaitCursor
        btnTest.Enabled = False
        ' The same switch that controls the layout picks the connection mode, so the test always
        ' uses the visible input.
        If tsNetworkRS.Checked Then
            If txtRSServerName.Text = "" Then
                sReply = "ENTER SERVER NAME"
                OPTMSG(sReply, False)
            Else
                ' The typed server name is appended as the final Data Source. An empty name was
                ' rejected above, before any connection attempt.
                If Not OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<password>;Persist Security Info=True;User ID=<user>;Initial Catalog=Multi\Multi_Data;Data Source=" & txtRSServerName.Text) Then
                    sReply = "UNABLE TO CONNECT"
                    OPTMSG(sReply, False)
                Else
                    sReply = "CONNECTED"
                    OPTMSG(sReply, False)
                End If
            End If
        Else
            If txtRSMultiLocation.Text = "" Then
                sReply = "ENTER DATABASE FILE PATH"
                OPTMSG(sReply, False)
            Else
                ' File mode attaches the chosen file to the local SQLEXPRESS2014 instance as a
                ' user instance with Windows authentication, timing out after 30 seconds.
                If Not OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & txtRSMultiLocation.Text & ";Integrated Security=True;Connect Timeout=30;User Instance=True") Then
                    sReply = "UNABLE TO CONNECT"
                    OPTMSG(sReply, False)
                Else
                    sReply = "CONNECTED"
                    OPTMSG(sReply, False)
                End If
            End If
        End If

        ' The button was disabled above to block repeat tests while a connection attempt runs; it
        ' is re-enabled once the result has been shown.
        Me.Cursor = Cursors.Default
        btnTest.Enabled = True
    End Sub
End Class
