Partial Class ctlRobotCalibration
    Inherits BaseUC

End Class
