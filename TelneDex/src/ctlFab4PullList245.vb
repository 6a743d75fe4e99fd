''' <summary>
''' Pull list of a two-track (245) machine: after SELECT on ctlFab3SelectBatch245 it shows the
''' stock to pull for track 1 and track 2 (that screen's dvTrack1PullList and dvTrack2PullList).
''' NEXT opens the two-track cutting screen.
''' </summary>
Public Class ctlFab4PullList245

    ''' <summary>
    ''' Load sets this control as the current pull list screen and takes over the bottom menu before
    ''' the grids are filled.
    ''' </summary>
    Private Sub ctlFab4PullList245_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CurCtlFab4PullList = Me
        BottomMenu = tlpBottomMenu
        LoadPullLists()
    End Sub

    Public Sub LoadPullLists()
        On Error GoTo ErrHandler
        ' If no two-track selection screen exists, the grids keep what they showed. An error in
        ' track 1 skips track 2 and goes to SafelyDisplayError.
        If CurctlFab3SelectPart245 Is Nothing Then Exit Sub
        ShowPullList(fgTrack1, CurctlFab3SelectPart245.dvTrack1PullList)
        ShowPullList(fgTrack2, CurctlFab3SelectPart245.dvTrack2PullList)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub ShowPullList(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal dvPullList As DataView)
        ' A missing view empties the grid instead of raising an error.
        If dvPullList Is Nothing Then
            fg.DataSource = Nothing
            Exit Sub
        End If
        ' The view is shared with the selection screen, so any filter left on it is cleared and
        ' every row shows.
        dvPullList.RowFilter = ""
        With fg
            .DataSource = dvPullList
            .AllowAddNew = False
            .AllowDelete = False
            .AllowEditing = False
            .Cols.Fixed = 0
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            .ExtendLastCol = True
            ' Key columns are hidden only when the view has them, so a view without some of them
            ' still loads.
            For Each sCol As String In Split("PKey,OrderID,CutlistID,SourceID", ",")
                If .Cols.Contains(sCol) Then .Cols(sCol).Visible = False
            Next
        End With
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShowScreen(ShowScreenTypes.Fab5MakeCuts245, True, False, True)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ErrHand
        Dim sName As String = FabRun.OrderName & " - Batch " & FabRun.Batch & " (Pull List)"
        sName = sName.Replace("/", "-") & " - " & Now.Date.ToShortDateString.Replace("/", "-")
        ' Each track prints as its own job with a preview. An error on track 1 skips track 2.
        fgTrack1.PrintGrid(sName & " Track 1", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog)
        fgTrack2.PrintGrid(sName & " Track 2", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog)
        Exit Sub
ErrHand:
        SafelyDisplayError(Err.Description, "")
    End Sub

    Private Sub btnScrollUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollUp.Click
        ' Row 0 is the header, so up stops at row 1. Each grid moves on its own.
        If fgTrack1.Row > 1 Then fgTrack1.Select(fgTrack1.Row - 1, 1)
        If fgTrack2.Row > 1 Then fgTrack2.Select(fgTrack2.Row - 1, 1)
    End Sub

    Private Sub btnScrollDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScrollDown.Click
        ' Row -1 means nothing is selected, so that grid stays put. The bound stops at the last
        ' row.
        If fgTrack1.Row > -1 AndAlso fgTrack1.Row + 1 < fgTrack1.Rows.Count Then fgTrack1.Select(fgTrack1.Row + 1, 1)
        If fgTrack2.Row > -1 AndAlso fgTrack2.Row + 1 < fgTrack2.Rows.Count Then fgTrack2.Select(fgTrack2.Row + 1, 1)
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
    End Sub
End Class
