Imports System.Threading
Imports C1.Win.C1FlexGrid
Partial Public Class ctlFabTestNew
    Inherits BaseUC
#Region "Fab Threads"



    Private Sub InitializeFabThreads()
        ' Head order matches the tool indices in SetToolsTemp: top, front, bottom, back. A .NET
        ' Thread object can be started only once, so these must be rebuilt before each new run.
        t1 = New Thread(AddressOf YasTopDLL.RunTopFabs)
        t2 = New Thread(AddressOf YasFrontDLL.RunFrontFabs)
        t3 = New Thread(AddressOf YasBottomDLL.RunBottomFabs)
        t4 = New Thread(AddressOf YasBackDLL.RunBackFabs)
    End Sub
#End Region

#Region "Fab Grid"
    ''' <summary>
    ''' Each new grid row gets these defaults, and the named columns must exist in the grid layout.
    ''' </summary>
    Private Sub fg1_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg1.AfterAddRow
        fg1(e.Row, "Pocket") = "N/A"
        fg1(e.Row, "SortOrder") = "N/A"
        fg1(e.Row, "Steps") = 1
        fg1(e.Row, "YPosition") = 0
    End Sub


#End Region
#Region "Tools"
#End Region

    ''' <summary>
    ''' Runs the part's fabs: one thread per head (InitializeFabThreads), each started with its
    ''' head's fab view, and waits for all of them; a stop leaves through GoToEstop.
    ''' </summary>
    Private Sub StartFabbing()
        InitializeFabThreads()
        FabThreads.Clear()
        If dvTopFabs IsNot Nothing AndAlso dvTopFabs.Count > 0 Then t1.Start(dvTopFabs) : FabThreads.Add(t1)
        If dvFrontFabs IsNot Nothing AndAlso dvFrontFabs.Count > 0 Then t2.Start(dvFrontFabs) : FabThreads.Add(t2)
        If dvBottomFabs IsNot Nothing AndAlso dvBottomFabs.Count > 0 Then t3.Start(dvBottomFabs) : FabThreads.Add(t3)
        If dvBackFabs IsNot Nothing AndAlso dvBackFabs.Count > 0 Then t4.Start(dvBackFabs) : FabThreads.Add(t4)
        For Each t As Thread In FabThreads
            Do While t.IsAlive
                Wait(0.1)
            Loop
        Next
        FabThreads.Clear()
        If Stop_Button(0) Then
            GoToEstop()
        Else
            Yas1.ParkDrills("")
        End If
    End Sub

    ''' <summary>
    ''' Before the run: every fab is reached by moving the pusher to its [Pusher Position], so the
    ''' last (largest) and first positions must lie within the pusher's travel; an operator
    ''' message names a position outside it.
    ''' </summary>
    Private Sub LastFabCheck()
        For Each dv As DataView In {dvTopFabs, dvFrontFabs, dvBottomFabs, dvBackFabs}
            If dv Is Nothing Then Continue For
            For i As Integer = 0 To dv.Count - 1
                Dim p As Single = NullCheckSingle(dv(i)("Pusher Position"), 0)
                If p > MaxDim(mPusher) OrElse p < MinDim(mPusher) Then
                    OPTMSG("FAB AT PUSHER POSITION " & p & " IS OUTSIDE THE PUSHER TRAVEL (" & MinDim(mPusher) & " TO " & MaxDim(mPusher) & ")", False)
                    Exit Sub
                End If
            Next
        Next
    End Sub

End Class
