Partial Class ctlCalibrateDrills
    Inherits BaseUC


End Class
