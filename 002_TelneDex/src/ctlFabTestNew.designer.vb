Partial Class ctlFabTestNew
    Inherits BaseUC

End Class
