Partial Public Class ctlCarouselLibrary


    Private DataChanged As Boolean = False
    Dim bLoading As Boolean = False

    ''' <summary>
    ''' Carousel places by number: 11 is where the carousel turns to bring slots 11 to 20 round;
    ''' 21 to 26 number the labels of the top, front, bottom and back spindles and the two grippers.
    ''' </summary>
    Private Const mvMoveToPosition11 As Integer = 11
    Private Const mvMoveToPosition21 As Integer = 21
    Private Const mvMoveToPosition22 As Integer = 22
    Private Const mvMoveToPosition23 As Integer = 23
    Private Const mvMoveToPosition24 As Integer = 24
    Private Const mvMoveToPosition25 As Integer = 25
    Private Const mvMoveToPosition26 As Integer = 26
    ''' <summary>
    ''' TX position where the carousel's first bay begins: past it, TX may stand in the carousel's
    ''' way, so it is parked before the carousel turns.
    ''' </summary>
    Private ReadOnly Property Bay1Start As Single
        Get
            Return MinDim(mTX) + 0.125
        End Get
    End Property

    ''' <summary>
    ''' Designer controls stay Nothing until InitializeComponent runs, so keep it first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub


End Class
