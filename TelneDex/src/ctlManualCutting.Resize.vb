' Re-centres four labels and the status-bar label horizontally inside their panels each time the
' control is resized.
Partial Public Class ctlManualCutting
    Inherits BaseUC

    Private Sub ctlManualCutting_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Left is half the panel width minus half the label width, so a 200-wide panel and a
        ' 50-wide label give 75.
        Label3.Left = (Panel3.Width / 2) - (Label3.Width / 2)
        Label4.Left = (Panel9.Width / 2) - (Label4.Width / 2)
        Label5.Left = (Panel10.Width / 2) - (Label5.Width / 2)
        Label1.Left = (Panel1.Width / 2) - (Label1.Width / 2)
        lblStatusBar.Left = (pnlStatusBar.Width / 2) - (lblStatusBar.Width / 2)
    End Sub
End Class
