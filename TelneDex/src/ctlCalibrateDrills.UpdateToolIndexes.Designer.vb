Partial Class ctlCalibrateDrills
    Inherits BaseUC

    Friend WithEvents btnEnterValues As System.Windows.Forms.Button
End Class
