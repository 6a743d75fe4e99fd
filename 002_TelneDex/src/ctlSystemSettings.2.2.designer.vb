Partial Class ctlSystemSettings
    Inherits TelneDex.BaseUC

End Class
