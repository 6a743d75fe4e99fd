Partial Class ctlJogAxisDoor
    Inherits TelneDex.BaseUC

End Class
