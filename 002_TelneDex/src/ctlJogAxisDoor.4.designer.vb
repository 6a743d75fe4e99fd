Partial Class ctlJogAxisDoor
    Inherits BaseUC

End Class
