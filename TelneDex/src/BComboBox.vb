Imports System.ComponentModel

Partial Public Class BComboBox

    Public Event SelectedIndexChanging As CancelEventHandler
    Private Declare Auto Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInteger) As Boolean
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const WM_CTLCOLORLISTBOX As UInteger = &H134
    Private initialDropDownWidth As Integer = 0

    ''' <summary>
    ''' Widens the drop-down to fit the widest item. If the widest item measures 170.4 pixels,
    ''' adding 30 gives 200.4, which becomes 200. The result is capped at the working area width and
    ''' is never narrower than the control.
    ''' </summary>
    Public Sub UpdateDropDownWidth()
        Dim g As System.Drawing.Graphics = Me.CreateGraphics
        Dim maxWidth As Single = 0
        Dim finalWidth As Integer
        For Each item As Object In Me.Items
            maxWidth = Math.Max(maxWidth, g.MeasureString(item.ToString, Me.Font).Width)
        Next item
        maxWidth += 30 ' add 30 pixels for the scroll bar and a little margin.
        ' Math.Round on a Decimal rounds halves to even, so 200.5 becomes 200.
        finalWidth = CInt(Math.Truncate(Math.Round(CDec(maxWidth), 0)))
        If finalWidth > Screen.GetWorkingArea(Me).Width Then
            finalWidth = Screen.GetWorkingArea(Me).Width
        End If
        If (finalWidth > Me.Width) Then
            Me.DropDownWidth = finalWidth
        Else
            Me.DropDownWidth = Me.Width
        End If
        g.Dispose()
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        initialDropDownWidth = Me.DropDownWidth
        ' Width is measured once, when the handle is created. Items added later are not measured
        ' unless UpdateDropDownWidth is called again.
        AddHandler Me.HandleCreated, New System.EventHandler(AddressOf Me.BComboBox_HandleCreated)
        ' -1 matches an empty selection, so the first real selection raises SelectedIndexChanging.
        LastAcceptedSelectedIndex = -1
    End Sub

    'NOTE: This ComboBox has two selected index properties.  LastAcceptedSelectedIndex reflects the last index that was accepted
    'by raising the SelectedIndexChanging event.
    'SelectedIndex reflects the last index to be selected.
    'When SelectedIndexChanged event is processed here, the event is subsequently cancelled if the LastAcceptedSelectedIndex <> SelectedIndex prior to the event
    Private m_LastAcceptedSelectedIndex As Integer
    Public Property LastAcceptedSelectedIndex() As Integer
        Get
            Return m_LastAcceptedSelectedIndex
        End Get
        Private Set(ByVal value As Integer)
            m_LastAcceptedSelectedIndex = value
        End Set
    End Property
    'Raises SelectedIndexChanging so that client code can cancel a requested change of the selected index.
    Protected Sub OnSelectedIndexChanging(e As System.ComponentModel.CancelEventArgs)
        RaiseEvent SelectedIndexChanging(Me, e)
    End Sub

    Protected Overrides Sub OnMouseEnter(e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        On Error GoTo ErrHandler
        If Me.Width < GetStringWidth(Me.Text, Me.Font) Then
            ToolTip1.Active = True
            ToolTip1.SetToolTip(Me, Me.Text)
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 500
            ToolTip1.ReshowDelay = 0
        Else
            ToolTip1.Active = False
            ToolTip1.SetToolTip(Me, "")
        End If
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
        Resume Next
    End Sub
    'OnSelectedIndexChanged raises SelectedIndexChanging before the change is accepted.
    'If the client code cancels the change, SelectedIndex is set back to LastAcceptedSelectedIndex
    'and the base SelectedIndexChanged event is not raised.
    Protected Overrides Sub OnSelectedIndexChanged(e As System.EventArgs)
        ' Restoring SelectedIndex at the rollback below re-enters this method. There the two
        ' indexes are equal, so nothing is raised again and no loop occurs. An unchanged index
        ' never raises the base event.
        If LastAcceptedSelectedIndex <> SelectedIndex Then 'Accepted selected index is not the same as requested index (selectedindex)
            Dim sc As New CancelEventArgs
            OnSelectedIndexChanging(sc)

            If Not sc.Cancel Then 'Index change is approved and is passed to base class to allow acceptance via LastAcceptedSelectedIndex
                LastAcceptedSelectedIndex = SelectedIndex
                MyBase.OnSelectedIndexChanged(e)
            Else 'Index change is cancelled.  SelectedIndex is restored and LastAcceptedSelectedIndex is NOT changed
                SelectedIndex = LastAcceptedSelectedIndex
            End If
        End If
    End Sub

    Protected Overrides Sub OnKeyUp(e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode

            ' Navigation and deletion keys skip autocompletion so Backspace can remove the
            ' suggested tail. MyBase.OnKeyUp is not called for these keys, so KeyUp listeners
            ' never see them.
            Case Keys.Back, Keys.Left, Keys.Right, Keys.Up, Keys.Delete, Keys.Down
                Exit Select
            Case Else
                Dim matchedIndex As Integer
                Dim matchedItem As Object
                Dim matchedText As String
                Dim newText As String
                Dim curText As String = Me.Text

                ' FindString matches a case-insensitive prefix. Typed text keeps its own case and
                ' only the rest of the item is appended. For example, "ab" against "Abcde" becomes
                ' "abcde" with "cde" selected.
                matchedIndex = Me.FindString(curText)
                If matchedIndex >= 0 Then
                    matchedItem = Me.Items(matchedIndex)
                    matchedText = Me.GetItemText(matchedItem)
                    newText = matchedText.Substring(curText.Length)
                    ' Skips the update when the text is already completed, so the caret and
                    ' selection are not reset on every key.
                    If Me.Text <> curText & newText Then
                        Me.Text = curText & newText
                        Me.SelectionStart = curText.Length
                        Me.SelectionLength = newText.Length
                    End If
                End If
                MyBase.OnKeyUp(e)
        End Select
    End Sub
    Protected Overrides Sub OnLeave(e As System.EventArgs)
        On Error GoTo ErrHandler
        Dim IXFound As Integer
        ' If nothing matches exactly, this is -1 and the selection is cleared. The change still
        ' goes through SelectedIndexChanging, so a listener can veto it.
        IXFound = Me.FindStringExact(Me.Text)
        Me.SelectedIndex = IXFound
        MyBase.OnLeave(e)
        Exit Sub
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub
    Protected Overrides Sub OnKeyPress(e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter and Tab are marked handled so the base control does not take them as typed
        ' characters.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Tab Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' This message arrives before the drop-down list paints, and LParam is the list window
        ' handle.
        If m.Msg = WM_CTLCOLORLISTBOX Then
            Dim x As Integer = Me.PointToScreen(New Point(0, 0)).X
            If Me.DropDownWidth > (System.Windows.Forms.Screen.FromControl(Me).WorkingArea.Right - x) Then 'The drop-down list will not fit by default so shift left to fit onto the screen
                Dim rc As System.Drawing.Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
                Dim suggestedHeight As Integer = 0
                Dim y As Integer = 0
                Dim newX As Integer = 0
                Dim loopCount As Integer = 0
                ' Height is ItemHeight times the smaller of Items.Count and MaxDropDownItems. With
                ' 15 items, a limit of 8 and a height of 16, that gives 128.
                While loopCount < Me.Items.Count AndAlso loopCount < Me.MaxDropDownItems
                    suggestedHeight = suggestedHeight + Me.ItemHeight
                    loopCount = loopCount + 1
                End While
                If suggestedHeight > (System.Windows.Forms.Screen.FromControl(Me).WorkingArea.Bottom - rc.Bottom) Then 'Drop-down will run off bottom of screen, so display it up-side-down
                    ' Opens the list above the control, 2 pixels clear of it.
                    y = rc.Top - suggestedHeight - 2
                Else 'Drop-down should be ok at default location
                    y = rc.Bottom
                End If
                ' Shifts left by the overshoot. With a working area 1920 wide, a control at x 1800
                ' and a width of 300, the overshoot is 180, so the right edge lands at 1920.
                newX = rc.Left - (Me.DropDownWidth - (System.Windows.Forms.Screen.FromControl(Me).WorkingArea.Right - x))
                ' SWP_NOSIZE moves the list without changing the size set by DropDownWidth.
                SetWindowPos(m.LParam, IntPtr.Zero, newX, y, 0, 0, SWP_NOSIZE)

            End If
        End If
        ' The base handler still runs after the move, so the list paints normally.
        MyBase.WndProc(m)
    End Sub

    Private Sub BComboBox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateDropDownWidth()
    End Sub

End Class
