''' <summary>
''' Navigates the embedded browser to url on load, so set url before showing the form.
''' </summary>
Public Class frmWebBrowser
    Public url As String

    Private Sub frmWebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate(url)
    End Sub
End Class
