' When the control loads, it stops the pusher and moves the motion axes one after another to fixed
' positions. It then turns its toggle switches off and fills the screen. Both loading flags stay
' set until LoadScreen returns, and any runtime error jumps to a handler that shows
' Err.Description and leaves the sub.
Partial Public Class ctlFab4LoadTools
    Inherits BaseUC

    '********************************************************Private Variables*********************************************
    '******************************************************************************************************************
#Region "Screen Handlers"
    Private Sub ctlLoadTools_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        bLoading = True
        bLoadingScreenData = True
        CurctlFab4LoadTools = Me
        Me.BottomMenu = tlpBottomMenu
        Editing = False
        ToolsUpdated = False
        UpdateDrills = False
        With Yas1
            ' SystemHalt is cleared only when the pusher stop returns False while SystemHalt is
            ' already set.
            If Not .SMStop(mPusher, False) AndAlso SystemHalt Then
                SystemHalt = False
            End If
            ' Each move targets 0.125, except the stroke axes, which go to 0.25. After every move
            ' the first stop button is checked, and if pressed all runs are halted and loading
            ' ends before the screen is set up.
            .SMMove(0.125, mBZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            .SMMove(0.125, mTZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            .SMMoveAxisToHomePosition(mFX, 0.125)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            .SMMove(0.125, mTX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            ' The mBX move is skipped when bHasSharedFrontDrill is set, but the stop check after
            ' it still runs.
            If Not bHasSharedFrontDrill Then .SMMove(0.125, mBX, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            .SMMove(0.125, mFZ, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            ' A stroke axis set to -1 is not moved.
            If mStroke <> -1 Then .SMMove(0.25, mStroke, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
            If mStroke2 <> -1 Then .SMMove(0.25, mStroke2, False, False, 0, False, False, 0)
            If Stop_Button(0) Then Halt_ALL_Runs() : Exit Sub
        End With

        ' Animation stays off while the switches are forced unchecked and the screen loads, and it
        ' is switched back on only at the end.
        SetToggleAnimation(False)
        SetupToggleSwitches(Me.tsTopOnOff, False)
        SetupToggleSwitches(Me.tsBottomOnOff, False)
        tsTopOnOff.Checked = False
        tsFrontOnOff.Checked = False
        tsBottomOnOff.Checked = False
        LoadScreen()
        bLoading = False
        bLoadingScreenData = False
        SetToggleAnimation(True)
        Exit Sub
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

#End Region
End Class
