Partial Class ctlJogAxisDoor
    Inherits BaseUC

    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
End Class
