Partial Class ctlJogAxis
    Inherits TelneDex.BaseUC

    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
End Class
