' Loads the carousel library control and fills its drill combo boxes without holding up the form.
' On load, the control registers itself as the current carousel library control, clears its combo
' boxes, loads the carousel and its assignments, and hides the robot buttons and drill panels that
' the setup lacks. It then starts a short timer, which runs on the UI thread only after the load
' handler returns. The timer's tick starts a background worker that reads drill names and passes
' the same list to every gripper, tool-slot and spindle combo box through Invoke.
Option Explicit On

Partial Public Class ctlCarouselLibrary
    Inherits BaseUC

#Region "Window Init"

    Private Sub ctlCarouselLibrary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        CurctlCarouselLibrary = Me
        BottomMenu = tlpBottomMenu
        ClearComboBoxes()
        LoadCarouselAndAssignments()
        SetToolColors()
        ' The calibrate and load-tools buttons are hidden when bUseRobot is False.
        If bUseRobot = False Then
            btnCalibrate.Visible = False
            btnLoadTools.Visible = False
        End If
        ' When mFZ is -1 the front drill panel is hidden, and when mBackX is -1 the back drill
        ' panel is hidden.
        If mFZ = -1 Then
            TableLayoutPanelFrontDrill.Visible = False
        End If
        If mBackX = -1 Then
            TableLayoutPanelBackDrill.Visible = False
        End If
        ' The tick handler turns the timer off again, so the combo boxes are filled once for each
        ' load.
        timerLoadCombos.Interval = 100
        timerLoadCombos.Enabled = True
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
' Enabled and the cursor are reset here as well, so an error does not leave the control locked or
' showing a wait cursor.
ErrorHandler:
        SafelyDisplayError(Err.Description, "")
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

#End Region
#Region "Comboboxes"

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        On Error GoTo ErrorHandler
        Dim dv As DataView
        dv = GetDataView("SELECT * from DrillLib ORDER BY DrillName", DataDB, "", True)
        ' The array has an upper bound of dv.Count + 1, so it holds dv.Count + 2 items. For
        ' example, with 3 drills it has slots 0 to 4: a blank, "EMPTY", then the three names in
        ' DrillName order.
        Dim tool(dv.Count + 1) As String
        tool(0) = ""
        tool(1) = "EMPTY"
        For i As Integer = 0 To dv.Count - 1
            tool(i + 2) = NullCheckStr(dv(i)("DrillName"))
        Next
        ' DoWork runs on a worker thread, so each combo box is filled through Invoke on its own UI
        ' thread. All of them share this one array.
        cboGripperC1Red.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboGripperC1Red, tool)
        cboGripperC2Blue.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboGripperC2Blue, tool)
        cboTool1.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool1, tool)
        cboTool2.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool2, tool)
        cboTool3.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool3, tool)
        cboTool4.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool4, tool)
        cboTool5.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool5, tool)
        cboTool6.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool6, tool)
        cboTool7.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool7, tool)
        cboTool8.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool8, tool)
        cboTool9.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool9, tool)
        cboTool10.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool10, tool)
        cboTool11.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool11, tool)
        cboTool12.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool12, tool)
        cboTool13.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool13, tool)
        cboTool14.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool14, tool)
        cboTool15.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool15, tool)
        cboTool16.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool16, tool)
        cboTool17.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool17, tool)
        cboTool18.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool18, tool)
        cboTool19.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool19, tool)
        cboTool20.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTool20, tool)

        cboTopSpindle.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboTopSpindle, tool)
        cboBottomSpindle.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboBottomSpindle, tool)
        cboBackSpindle.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboBackSpindle, tool)
        cboFrontSpindle.Invoke(New AddItemsDelegate(AddressOf SetComboboxItems), cboFrontSpindle, tool)

        dv.Dispose()
        dv = Nothing
        Exit Sub
ErrorHandler:
        ' Errors are shown here and the sub exits, so RunWorkerCompleted never receives the
        ' exception.
        SafelyDisplayError(Err.Description, "")
        Exit Sub
        Resume
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

    Private Sub timerLoadCombos_Tick(sender As Object, e As EventArgs) Handles timerLoadCombos.Tick
        ' The timer is turned off before the worker starts, so a later tick cannot call
        ' RunWorkerAsync while the worker is still busy, which would throw.
        timerLoadCombos.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The list is cleared before the range is added, so loading again replaces the items instead
    ''' of adding duplicates.
    ''' </summary>
    Private Sub SetComboboxItems(ByVal ctl As ComboBox, ByVal items As String())
        ctl.Items.Clear()
        ctl.Items.AddRange(items)
    End Sub

#End Region

End Class
