Partial Class ctlCalibrateDrills
    Inherits BaseUC

    Public WithEvents TableLayoutPanel6 As TableLayoutPanel
End Class
