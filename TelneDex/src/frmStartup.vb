''' <summary>
''' The splash screen shown while MyApplication_Startup opens the database and loads the settings.
''' </summary>
Public Class frmStartup

    Private Sub frmStartup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "VERSION " & My.Application.Info.Version.ToString & "   LOADING..."
    End Sub
End Class
