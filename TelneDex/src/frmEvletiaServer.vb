' Lets the user view and change the global SL server name and password and try a connection with
' them. Load fills the boxes from the globals and Update writes the boxes back. Test builds its
' connection from the globals, not the boxes, so typed changes are only tried after Update.
Imports Google.Apis.Sheets.v4.Data
Imports System.Net.Mail

Public Class frmEvletiaServer

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmEvletiaServer_Load
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
    End Sub

    Private Sub frmEvletiaServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtSLServerName.Text = SLServerName
        txtSLServerPassword.Text = SLServerPass
    End Sub

    ''' <summary>
    ''' Stores the typed server and password in the globals that TEST connects with.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SLServerName = txtSLServerName.Text
        SLServerPass = txtSLServerPassword.Text
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        OpenDatabase(SLDB, "Data Source=SQLOLEDB.1;Password=" & SLServerPass & ";Persist Security Info=True;User ID=evletia;Initial Catalog=TPS3_SL;Data Source=" & SLServerName)
        ' A Nothing SLDB shows no message; only a Broken or Closed state reports failure.
        If SLDB IsNot Nothing Then
            If SLDB.State = ConnectionState.Broken Or SLDB.State = ConnectionState.Closed Then
                OPTMSG("CONNECTION FAILED", False)
            End If
        End If
    End Sub
End Class
