Partial Class ctlJogAxisDoor
    Inherits TelneDex.BaseUC

    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel

End Class
