Partial Class ctlCarouselLibrary
    Inherits BaseUC

    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
End Class
