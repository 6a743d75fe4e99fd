''' <summary>
''' Navigates the embedded browser to url on load, so set url before showing.
''' </summary>
Public Class frmWebBrowser

    Public url As String

    Private Sub frmWebBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        WebBrowser1.Navigate(url)

    End Sub
End Class
