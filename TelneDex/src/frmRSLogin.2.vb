' Tests a connection to the Multi_Data database and reports the result through OPTMSG. When
' tsNetworkRS is checked, it connects to the server named in txtRSServerName. Otherwise, it
' attaches the file in txtRSMultiLocation to a local SQL Express user instance.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Rhino
Imports RhinoWindows.Controls
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class frmRSLogin

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click

        ' The wait cursor and disabled button stop repeat clicks while a connection attempt runs.
        ' Every exit path must restore both, so each early exit repeats those two lines.
        Me.Cursor = Cursors.WaitCursor
        btnTest.Enabled = False

        Dim msgString As String

        If tsNetworkRS.Checked Then
            If txtRSServerName.Text = "" Then
                msgString = "ENTER SERVER NAME"
                OPTMSG(msgString, False)
                Me.Cursor = Cursors.Default
                btnTest.Enabled = True
                Exit Sub
            End If
            ' The typed server name goes last in the string, and OpenDatabase's Boolean result
            ' alone picks the message.
            If Not OpenDatabase(RSMultiDataDB, "Data Source=SQLOLEDB.1;Password=<password>;Persist Security Info=True;User ID=<user>;Initial Catalog=Multi\Multi_Data;Data Source=" & txtRSServerName.Text) Then
                msgString = "UNABLE TO CONNECT"
                OPTMSG(msgString, False)
            Else
                msgString = "CONNECTED"
                OPTMSG(msgString, False)
            End If

        Else

            If txtRSMultiLocation.Text = "" Then
                msgString = "ENTER DATABASE FILE PATH"
                OPTMSG(msgString, False)
                Me.Cursor = Cursors.Default
                btnTest.Enabled = True
                Exit Sub
            End If
            ' Local mode uses Windows authentication (Integrated Security) rather than a user name
            ' and password.
            If Not OpenDatabase(RSMultiDataDB, "Data Source=.\SQLEXPRESS2014;AttachDbFilename=" & txtRSMultiLocation.Text & ";Integrated Security=True;Connect Timeout=30;User Instance=True") Then
                msgString = "UNABLE TO CONNECT"
                OPTMSG(msgString, False)
            Else
                msgString = "CONNECTED"
                OPTMSG(msgString, False)
            End If

        End If

        Me.Cursor = Cursors.Default
        btnTest.Enabled = True

    End Sub

End Class
