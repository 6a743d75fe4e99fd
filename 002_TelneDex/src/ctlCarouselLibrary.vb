Partial Public Class ctlCarouselLibrary


    Private DataChanged As Boolean = False
    Dim bLoading As Boolean = False

    ''' <summary>
    ''' Designer controls stay Nothing until InitializeComponent runs, so keep it first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


End Class
