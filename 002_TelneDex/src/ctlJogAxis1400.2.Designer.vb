Partial Class ctlJogAxis1400
    Inherits BaseUC

End Class
