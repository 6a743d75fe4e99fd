''' <summary>
''' A back button that takes the app back one screen. Its click first raises MouseClickCustom, then
''' pops the shared ScreenStack and shows the screen now on top through ShowScreen. A listener can
''' set CancelMouseClick to skip that navigation for a single click. Library and inventory screens
''' first get a CheckIfDataChanged call, and they stay open while their bFixValues flag is True.
''' </summary>
Public Class ctlBackButton
    Public CancelMouseClick As Boolean = False
    Public Event MouseClickCustom(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The event fires before the flag is read, so a handler can set CancelMouseClick to True
        ' and block this click's navigation.
        RaiseEvent MouseClickCustom(sender, e)
        If CancelMouseClick Then
            ' Resetting here makes a cancel apply to one click only; the next click navigates
            ' again.
            CancelMouseClick = False
        Else
            ' With one entry there is nothing to pop, so MainMenu is shown. With three entries and
            ' MainMenu at index 1, one pop leaves MainMenu for the ShowScreen call.
            If ScreenStack.Count = 1 OrElse ScreenStack(1) = ShowScreenTypes.MainMenu Then
                If ScreenStack.Count > 1 Then ScreenStack.Pop()
                ShowScreen(ShowScreenTypes.MainMenu)

            ElseIf ScreenStack.Contains(ShowScreenTypes.PartsLibrary) Then
                CurctlPartsLibrary.CheckiFDataChanged()
                ' If bFixValues is still True after the data check, nothing is popped and the
                ' parts library stays open.
                If Not CurctlPartsLibrary.bFixValues Then
                    ScreenStack.Pop()
                    ShowScreen(ScreenStack.Peek)
                End If
            ElseIf ScreenStack.Contains(ShowScreenTypes.ToolLibrary) Then
                CurctlToolLibrary.CheckIfDataChanged()
                If CurctlFabTestNew IsNot Nothing Then
                    'update the drill bases
                    CurctlFabTestNew.RefreshDrillList()
                End If
                ' Unlike the other library screens, this pops whatever bFixValues holds, once the
                ' drill list has been refreshed.
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek)
            ElseIf ScreenStack(0) = ShowScreenTypes.StockInventory Then
                CurctlStockinventory.CheckIfDataChanged()
                If Not CurctlStockinventory.bFixValues Then
                    ' When more than two entries remain and Fab5PullList is at index 1, the screen
                    ' below is shown with the extra False, False arguments instead of the
                    ' defaults.
                    If ScreenStack.Count > 2 And ScreenStack(1) = ShowScreenTypes.Fab5PullList Then
                        ScreenStack.Pop()
                        ShowScreen(ScreenStack.Peek, True, False, False)
                    Else
                        ScreenStack.Pop()
                        ShowScreen(ScreenStack.Peek)
                    End If
                End If
            ElseIf ScreenStack(0) = ShowScreenTypes.DropInventory Then
                CurctlDropInventory.CheckIfDataChanged()
                If Not CurctlDropInventory.bFixValues Then
                    ' This uses the same pull-list test and arguments as the stock inventory
                    ' branch.
                    If ScreenStack.Count > 2 And ScreenStack(1) = ShowScreenTypes.Fab5PullList Then
                        ScreenStack.Pop()
                        ShowScreen(ScreenStack.Peek, True, False, False)
                    Else
                        ScreenStack.Pop()
                        ShowScreen(ScreenStack.Peek)
                    End If
                End If

            ElseIf ScreenStack(0) = ShowScreenTypes.Racks Then
                CurctlRacks.CheckiFDataChanged()
                If Not CurctlRacks.bFixValues Then
                    ScreenStack.Pop()
                    ShowScreen(ScreenStack.Peek)
                End If


            ElseIf ScreenStack(0) = ShowScreenTypes.ChuckLibrary Then
                CurctlChuckLibrary.CheckIfDataChanged()
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek)


            ElseIf ScreenStack(0) = ShowScreenTypes.IOTesting Then
                ScreenStack.Pop()
                ' Each branch that passes True, True differs from the default pop only in these
                ' ShowScreen arguments.
                ShowScreen(ScreenStack.Peek, True, True)
            ElseIf ScreenStack(0) = ShowScreenTypes.Manual Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)

            ElseIf ScreenStack(0) = ShowScreenTypes.Fab6FabJob Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)
            ElseIf ScreenStack(0) = ShowScreenTypes.Fab5PullList Then
                ' AndAlso keeps index 1 from being read when Fab5PullList is the only entry.
                If ScreenStack.Count > 1 AndAlso ScreenStack(1) = ShowScreenTypes.Fab4LoadTools Then
                    ScreenStack.Pop()
                    ShowScreen(ScreenStack.Peek, True, False)
                Else
                    ScreenStack.Pop()
                    'Stop sign make no noise if you just clicked on the previous item
                    ShowScreen(ScreenStack.Peek, True, True)
                End If
            ElseIf ScreenStack(0) = ShowScreenTypes.HomeAxis Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)
            ElseIf ScreenStack(0) = ShowScreenTypes.JogAxis Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)

            ElseIf ScreenStack(0) = ShowScreenTypes.FABTest Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)
            ElseIf ScreenStack(0) = ShowScreenTypes.TestConveyor Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)

            ElseIf ScreenStack(0) = ShowScreenTypes.AxisParameters Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)
            ElseIf ScreenStack(0) = ShowScreenTypes.CalibratePlunger Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)


            ElseIf ScreenStack(0) = ShowScreenTypes.ChangeSawBlade Then
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)

            ElseIf ScreenStack(0) = ShowScreenTypes.Recut Then
                ' sWhere is cleared before the pop, so the Recut control does not keep this value
                ' after the user leaves it.
                CurctlRecut.sWhere = ""
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek, True, True)

            Else
                ' Any screen type not named above takes the plain pop and a ShowScreen call with
                ' default arguments.
                ScreenStack.Pop()
                ShowScreen(ScreenStack.Peek)
            End If
        End If
    End Sub
End Class
