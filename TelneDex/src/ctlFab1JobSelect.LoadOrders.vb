' Refreshes the job-selection screen's order grid and runs the per-manufacturer file merge that
' brings new order files into the ORDERS table. LoadOrders reads merge settings from Options,
' fills the merge-profile list, and sets buttons by Mfg and clearance level. It then binds fg1 to
' a fresh ORDERS view and restores the previously selected order. If no delete or merge is in
' progress, it scans MergeLocation for order files and merges any not yet loaded. The Load handler
' sets up the toggle switches, calls LoadOrders(False) once, and then adjusts the
' version-dependent controls.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports System.IO

Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    ''' <summary>
    ''' bSkipMerge lets a caller refresh the grid without scanning the merge folder; the merge also
    ''' skips itself while bDeleting or bMerging is set.
    ''' </summary>
    Public Sub LoadOrders(Optional bSkipMerge As Boolean = False)

        ' Every error jumps to PROC_ERR, which either finishes through PROC_EXIT or stops,
        ' depending on the message text.
        On Error GoTo PROC_ERR

        Dim iIndex As Integer
        Dim iOrderIndex As Integer
        ' Holds the PKey of the row selected before the grid is rebound; it stays 0 when there is
        ' no selection, and then no row is reselected.
        Dim sOrderID As Integer
        ' Set only after fg1.BeginUpdate, so PROC_ERR calls EndUpdate only when BeginUpdate
        ' actually ran.
        Dim bGridUpdating As Boolean = False

        ' Door mode is meaningful only on the 9600/9700 versions, so every other version is forced
        ' to DoorMode.None and loses both mode buttons.
        If RhinoVersion <> RV.v9600 AndAlso RhinoVersion <> RV.v9600FS AndAlso RhinoVersion <> RV.v9700 AndAlso RhinoVersion <> RV.v9700FS Then
            FabRun.DoorMachineMode = DoorMode.None
            btnDoorMode.Visible = False
            btnStickMode.Visible = False
        End If
        SetDoorModeButtonColor()

        ' Options is re-read on every call, so saved option changes take effect on the next
        ' refresh; all flags default to False when the table has no row.
        dvOptions = modDbsUtils.GetDataView("SELECT * FROM Options", modDbsUtils.DataDB, "", True)

        If dvOptions.Count > 0 Then
            If modDbsUtils.NullCheckBool(dvOptions(0)("MergeLJamb")) Then
                bLJamb = True
            Else
                bLJamb = False
            End If

            If modDbsUtils.NullCheckBool(dvOptions(0)("MergeRJamb")) Then
                bRJamb = True
            Else
                bRJamb = False
            End If

            If modDbsUtils.NullCheckBool(dvOptions(0)("MergeHead")) Then
                bHead = True
            Else
                bHead = False
            End If

            If modDbsUtils.NullCheckBool(dvOptions(0)("MergeSill")) Then
                bSill = True
            Else
                bSill = False
            End If

            bGroupFlimsyFabs = modDbsUtils.NullCheckBool(dvOptions(0)("GroupFlimsyFabs"))
        Else
            bLJamb = False
            bRJamb = False
            bHead = False
            bSill = False

            bGroupFlimsyFabs = False
        End If

        'Fill the profile box drop down
        cboMergeProfiles.Items.Clear()
        ' "DEFAULT" is always the first entry. The Evletia merge checks for this exact text to
        ' choose EvletiaMerge over a merge profile.
        cboMergeProfiles.Items.Add("DEFAULT")

        Dim dvTemp As DataView
        ' The list of saved profiles always follows "DEFAULT". When profiles exist, the saved
        ' MergeProfile from Options is shown; with none, "DEFAULT" is shown.
        dvTemp = modDbsUtils.GetDataView("SELECT * FROM MergeProfiles", modDbsUtils.DataDB, "", True)
        If dvTemp.Count > 0 Then
            For iIndex = 0 To dvTemp.Count - 1
                cboMergeProfiles.Items.Add(dvTemp(iIndex)("ProfileName"))
            Next iIndex
            If dvOptions IsNot Nothing AndAlso dvOptions.Count > 0 Then
                cboMergeProfiles.Text = dvOptions(0)("MergeProfile")
            End If
        Else
            cboMergeProfiles.Text = "DEFAULT"
        End If

        'hide the fabs only controls if needed
        If bHasDrills = False Then
            lblFabsOnly.Visible = False
            tsFabsOnly.Visible = False
        End If

        'list to add the parts to after the merge;
        'We create the view always; however, the call
        'only occurs when selected on the options screen;
        'allows the operator to add new parts via the GUI
        If dvPartsToCheck Is Nothing Then
            ' Created once and kept across refreshes; the PKey = -1 query gives a view with
            ' Cutlist's columns that collects parts for CALTENIX.AddNewParts at PROC_EXIT.
            dvPartsToCheck = modDbsUtils.GetDataView("SELECT * FROM Cutlist WHERE PKey = -1", modDbsUtils.DataDB, "", True)
        End If

        ' Clears any part, order, recut or custom state left from an earlier selection, so nothing
        ' carries over into the next run.
        PartToAdd = "" 'reset the part to add to nothing
        PartToAddFinish = ""
        PartToAddBatch = ""

        FabRun.PartName = ""
        FabRun.Finish = ""
        FabRun.Batch = ""
        FabRun.OrderID = 0
        FabRun.OrderName = ""
        FabRun.IsRecut = False
        FabRun.IsCustom = False
        btnRecut.Visible = True

        ' The three Mfg blocks below are independent Ifs. If Mfg matched more than one, the later
        ' block's settings win. Clearance level "1" gets a reduced set of actions in each block.
        If Mfg.ToUpper.Contains("EVLETIA") Then
            btnRunTime.Visible = False
            btnRecut.Visible = True

            If CurrentClearanceLevel = "1" Then
                btnDelete.Enabled = False
                btnDeleteAll.Enabled = False
                btnRename.Enabled = False
                btnPrideLixDB.Visible = False
                btnMergeList.Enabled = False
                chkDefaultMerge.Visible = False
                btnCreateList.Enabled = False
                tsFabsOnly.Enabled = False
                btnMarkComplete.Enabled = False
                chkShowComplete.Enabled = False
            Else
                btnDelete.Enabled = True
                btnDeleteAll.Enabled = True
                btnRename.Enabled = True
                btnPrideLixDB.Visible = True
                btnMergeList.Enabled = True
                chkDefaultMerge.Visible = True
                btnCreateList.Enabled = True
                btnMarkComplete.Enabled = True
                chkShowComplete.Enabled = True
            End If
        End If

        If Mfg.ToUpper.Contains("BRIVATIA") Then
            chkDefaultMerge.Visible = True
            btnRecut.Visible = True

            If CurrentClearanceLevel = "1" Then
                btnDelete.Enabled = False
                btnDeleteAll.Enabled = False
                btnRename.Enabled = False
                btnPrideLixDB.Visible = False
                btnMergeList.Enabled = False
                chkDefaultMerge.Visible = False
                btnCreateList.Enabled = False
                tsFabsOnly.Enabled = False
                btnRunTime.Visible = False
                btnSendOrder.Visible = False
            Else
                btnDelete.Enabled = True
                btnDeleteAll.Enabled = True
                btnRecut.Enabled = True
                btnRename.Enabled = True
                btnMergeList.Enabled = True
                chkDefaultMerge.Visible = True
                btnCreateList.Enabled = True
                tsFabsOnly.Enabled = True
                btnRunTime.Visible = True
                btnSendOrder.Visible = False
            End If
        End If

        If (Mfg.ToUpper.Contains("TORROLIO")) Or (Mfg.ToUpper.Contains("ELVOVIO")) Then
            chkDefaultMerge.Visible = True
            btnRecut.Visible = False
            btnSendOrder.Visible = True

            If CurrentClearanceLevel = "1" Then
                btnDelete.Enabled = False
                btnDeleteAll.Enabled = False
                btnRename.Enabled = False
                btnPrideLixDB.Visible = False
                btnMergeList.Enabled = False
                chkDefaultMerge.Visible = False
                btnCreateList.Enabled = False
                tsFabsOnly.Enabled = False
                btnRunTime.Visible = False
                btnSendOrder.Visible = False
                btnMarkComplete.Visible = False
            Else
                btnDelete.Enabled = True
                btnDeleteAll.Enabled = True
                btnRecut.Enabled = True
                btnRename.Enabled = True
                btnMergeList.Enabled = True
                'Elvovio needs to be able to bypass this to use enhanced default merge
                If RhinoVersion = RV.v245 Then
                    chkDefaultMerge.Visible = False
                Else
                    chkDefaultMerge.Visible = True
                End If

                btnCreateList.Enabled = True
                tsFabsOnly.Enabled = True
                btnRunTime.Visible = True
                btnSendOrder.Visible = True
                btnMarkComplete.Visible = True
            End If
        End If

        ' Runs after the Mfg blocks, so a door machine cabinet hides the run-time button whatever
        ' they set.
        If bHasDoorMachineCabinet Then btnRunTime.Visible = False

        ' The default-merge checkbox and the merge-profile combo are alternatives; showing the
        ' checkbox hides the combo and its label.
        If chkDefaultMerge.Visible Then
            cboMergeProfiles.Visible = False
            Label4.Visible = False
        End If

        'get the PKey of the row that is currently selected (so merging a list doesn't cause the screen to rest)
        If (fg1.Cols.Contains("PKey")) AndAlso (fg1.Rows.Count > 1) Then
            sOrderID = modDbsUtils.NullCheckLong(fg1(fg1.Row, "PKey"))
        End If

        ' The screen always reopens showing all orders. Turning the animation off makes the switch
        ' snap to unchecked immediately rather than animate.
        If tsFabsOnly.Checked = True Then
            tsFabsOnly.UseAnimation = False
            tsFabsOnly.Checked = False
            tsFabsOnly.UseAnimation = True
        End If

        ' Suspends grid painting while the data source, columns and widths change; EndUpdate is at
        ' PROC_EXIT or in PROC_ERR.
        fg1.BeginUpdate()
        bGridUpdating = True

        ' The old view is disposed before re-querying, so fg1 is never left pointing at two views.
        If dvOrders IsNot Nothing Then
            dvOrders.Dispose()
            dvOrders = Nothing
        End If

        dvOrders = modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True)

        'force the orders to show in the proper order
        dvOrders.Sort = "PKey"

        'Set the DataView to the Grid
        With fg1
            ' With Cols.Fixed = 0 there is no row-header column, but row 0 remains the caption
            ' row, which is why the reselect loop starts at 1.
            .DataSource = dvOrders

            .AllowDelete = True
            .AllowAddNew = False
            .AllowEditing = False

            'hide the row headers
            .Cols.Fixed = 0

            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .ExtendLastCol = True

            'Hide the PKey Column
            .Cols("PKey").Visible = False

            .Cols("MACHINE").Visible = False

            .Cols("REMARKS").Visible = False
            .Cols("EstimatedRunTime").Visible = True

            .Cols("IsFrameJob").Visible = False
            .Cols("PriorityFrame").Visible = False

            .Cols("IsSpecialMerge").Visible = False
            If .Cols.Contains("IsCustom") Then .Cols("IsCustom").Visible = False
            .Cols("GUID").Visible = False

            ' Widths are fractions of the grid width. Example for width 1000 with completed orders
            ' hidden: NAME 650, LOAD DATE 140, ESTIMATE 130. ExtendLastCol lets the last visible
            ' column fill the remainder.
            If bShowCompletedOrders Then
                .Cols("NAME").Width = .Width * 0.5
                .Cols("LoadDate").Width = .Width * 0.14
                .Cols("IsComplete").Width = .Width * 0.14
                .Cols("EstimatedRunTime").Width = .Width * 0.13
                .Cols("IsComplete").Visible = True


                dvOrders.RowFilter = ""
                chkShowComplete.Checked = True
            Else
                .Cols("NAME").Width = .Width * 0.65
                .Cols("LoadDate").Width = .Width * 0.14
                .Cols("EstimatedRunTime").Width = .Width * 0.13
                .Cols("IsComplete").Visible = False

                chkShowComplete.Checked = False

                ' Hides completed orders; the empty filter in the other branch shows every order.
                dvOrders.RowFilter = "IsComplete = 0"

            End If

            .Cols("LoadDate").Caption = "LOAD DATE"
            .Cols("IsComplete").Caption = "COMPLETE"
            .Cols("EstimatedRunTime").Caption = "ESTIMATE"

            If .Cols.Contains("IsDoor") Then
                If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                    .Cols("IsDoor").Caption = "DOOR"
                    .Cols("IsDoor").Visible = True
                    .Cols("IsDoor").Width = .Width * 0.02
                Else
                    .Cols("IsDoor").Visible = False
                End If
            End If

            If .Cols.Contains("UseRobot") Then
                .Cols("UseRobot").Caption = "UNBATCHED"
                .Cols("UseRobot").Visible = True
                .Cols("UseRobot").Width = .Width * 0.02
            End If

            If bHasDoorMachineCabinet Then .Cols("EstimatedRunTime").Visible = False

            'Fix Column Widths
            If .Cols.Contains("IsDoor") AndAlso .Cols("IsDoor").Visible = True Then
                ' Example at width 1000: a visible DOOR column takes 20 from NAME (650 to 630). A
                ' visible UNBATCHED column then takes 30 more (600) and widens DOOR to 90.
                .Cols("NAME").Width = .Cols("NAME").Width - CInt(.Width * 0.02)
                .Cols("IsDoor").Width = .Width * 0.02
            End If

            If .Cols("UseRobot").Visible = True Then
                .Cols("NAME").Width = .Cols("NAME").Width - CInt(.Width * 0.03)
                If .Cols.Contains("IsDoor") Then .Cols("IsDoor").Width = .Width * 0.09
                .Cols("UseRobot").Width = .Width * 0.02
            End If

            ' These final assignments override the 14% widths set above, so LOAD DATE and COMPLETE
            ' end at 145 for width 1000.
            .Cols("LoadDate").Width = .Width * 0.145
            .Cols("IsComplete").Width = .Width * 0.145

        End With

        'Brivatia needs the most recent orders at the top
        If Mfg.ToUpper.Contains("BRIVATIA") Then dvOrders.Sort = "NAME DESC"

        ' Cancelling orders is offered only at clearance level "5" for Evletia and Brivatia.
        If (Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA")) And CurrentClearanceLevel = "5" Then
            btnCancelOrder.Visible = True
        End If

        If sOrderID > 0 Then
            ' Matches by PKey rather than by position, so the same order is reselected even if
            ' rows were added, removed or re-sorted.
            For iIndex = 1 To fg1.Rows.Count - 1
                If sOrderID = modDbsUtils.NullCheckLong(fg1(iIndex, "PKey")) Then
                    'this sets the current row to what it was.
                    'the .Row property on C1 is read only.
                    fg1.Select(iIndex, fg1.Cols("Name").Index)
                    Exit For
                End If
            Next iIndex
        End If

        'Adjust Custom Merge Checkbox
        If bHasDrills = False Then chkUseCustom.Visible = True

        'Perform any Merge Updates per the Client
        'Here

        If (Mfg.ToUpper.Contains("EVLETIA")) Or
           (Mfg.ToUpper.Contains("BRIVATIA")) Or
           (Mfg.ToUpper.Contains("TORROLIO")) Or
           (Mfg.ToUpper.Contains("ELVOVIO")) Then

            chkUseCustom.Visible = False

            'now handle the default merge identically to other programs

            If Not bDeleting And Not bMerging And Not bSkipMerge Then
                If MergeLocation <> "" Then
                    ' GetFiles reads only the top folder. A missing folder raises an error that
                    ' PROC_ERR handles by its message text.
                    Dim di As New IO.DirectoryInfo(MergeLocation)
                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                    Dim fi As IO.FileInfo
                    Dim iRowIndex As Integer

                    'do the accurate order sorting for Evletia
                    If Mfg.ToUpper.Contains("EVLETIA") Then

                        ' Find searches the current sort key, so the view is sorted by NAME before
                        ' each lookup. The file name minus its four-character extension is the
                        ' order name: "A100.DAT" looks up "A100".
                        dvOrders.Sort = "NAME"

                        ' loop through each file
                        For Each fi In aryFi
                            If fi.Extension.ToUpper = ".DAT" Then
                                dvOrders.Sort = "NAME"
                                iRowIndex = -1
                                iRowIndex = dvOrders.Find(fi.Name.Substring(0, fi.Name.Length - 4))
                                ' -1 means no ORDERS row has that name, so the file is new.
                                ' "DEFAULT" selects EvletiaMerge; any other combo text selects
                                ' MergeUsingMergeProfile with that profile.
                                If iRowIndex = -1 Then
                                    If cboMergeProfiles.Text = "DEFAULT" Then
                                        EvletiaMerge(fi.FullName)
                                    Else
                                        MergeUsingMergeProfile(fi.FullName)
                                    End If
                                Else
                                    ' An order that already exists is rebuilt only on
                                    ' vRhinoStop_Punches. Its Cutlist and FabData rows are deleted
                                    ' before the Orders row, then the file is merged again; on
                                    ' other versions it is left untouched.
                                    If RhinoVersion = RV.vRhinoStop_Punches Then
                                        'Assuming we need to make sure the order is updated.
                                        modDbsUtils.ExecuteSQL("DELETE FROM Cutlist WHERE OrderID = " & dvOrders(iRowIndex)("PKey"), modDbsUtils.DataDB)
                                        modDbsUtils.ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & dvOrders(iRowIndex)("PKey"), modDbsUtils.DataDB)
                                        modDbsUtils.ExecuteSQL("DELETE FROM Orders WHERE PKey = " & dvOrders(iRowIndex)("PKey"), modDbsUtils.DataDB)
                                        'add the order again!
                                        If cboMergeProfiles.Text = "DEFAULT" Then
                                            EvletiaMerge(fi.FullName)
                                        Else
                                            MergeUsingMergeProfile(fi.FullName)
                                        End If
                                    End If
                                End If
                            End If
                        Next fi
                    ElseIf Mfg.ToUpper.Contains("BRIVATIA") Then
                        btnRecut.Visible = True
                        chkDefaultMerge.Visible = True
                        'do the accurate order sorting for Brivatia
                        dvOrders.Sort = "NAME DESC"

                        ' loop through each file
                        For Each fi In aryFi
                            If fi.Extension.ToUpper = ".DAT" Then
                                ' Find needs the sort to be NAME DESC before the lookup; the index
                                ' it returns points into that sorted view and is used for the PKey
                                ' in the deletes below.
                                dvOrders.Sort = "NAME DESC"
                                iOrderIndex = dvOrders.Find(modDbsUtils.NullCheckStr(fi.Name.Substring(0, fi.Name.Length - 4)))
                                If iOrderIndex = -1 Then
                                    BrivatiaMerge(fi.FullName)
                                Else
                                    ' For Brivatia an existing order is always replaced. The order
                                    ' and its cutlist, fab data and scan list rows are deleted,
                                    ' and then the file is merged again.
                                    modDbsUtils.ExecuteSQL("DELETE FROM ORDERS WHERE PKey = " & dvOrders(iOrderIndex)("PKey"), modDbsUtils.DataDB)
                                    modDbsUtils.ExecuteSQL("DELETE FROM CUTLIST WHERE OrderID = " & dvOrders(iOrderIndex)("PKey"), modDbsUtils.DataDB)
                                    modDbsUtils.ExecuteSQL("DELETE FROM FabData WHERE OrderID = " & dvOrders(iOrderIndex)("PKey"), modDbsUtils.DataDB)
                                    modDbsUtils.ExecuteSQL("DELETE FROM ScanList WHERE OrderID = " & dvOrders(iOrderIndex)("PKey"), modDbsUtils.DataDB)
                                    BrivatiaMerge(fi.FullName)
                                End If
                            End If
                        Next fi
                    ElseIf Mfg.ToUpper.Contains("TORROLIO") Or
                           Mfg.ToUpper.Contains("ELVOVIO") Then
                        dvOrders.Sort = "NAME"
                        ' loop through each file
                        For Each fi In aryFi
                            ' ToUpper makes the extension check case-insensitive, so ".txt" and
                            ' ".TXT" both match here, as ".dat" does for the DAT branches.
                            If fi.Extension.ToUpper = ".TXT" Then
                                dvOrders.Sort = "NAME"
                                ' TorroLio and Elvovio read .TXT files and never replace an
                                ' existing order. Only names not yet in ORDERS are merged.
                                If dvOrders.Find(fi.Name.Substring(0, fi.Name.Length - 4)) = -1 Then
                                    TorroLioMerge(fi.FullName)
                                End If
                            End If
                        Next fi
                    End If

                End If
            End If

        End If

' Reached after a normal run and after errors whose message contains "Could not find" or "not
' found".
PROC_EXIT:
        'resort the order dataview back to PKey
        ' (used to find deleted/recent orders)
        dvOrders = modDbsUtils.GetDataView("SELECT * FROM ORDERS", modDbsUtils.DataDB, "", True)

        PID_TPS.Load_Defaults(False)

        ' The checkbox mirrors the stored custom-merge setting after every refresh.
        chkUseCustom.Checked = bUseCustomMerge

        bDeleting = False

        ' Hands the collected parts to AddNewParts only when the AddPartsOnMerge option is set in
        ' the first Options row.
        If dvOptions IsNot Nothing AndAlso dvOptions.Count > 0 AndAlso modDbsUtils.NullCheckBool(dvOptions(0)("AddPartsOnMerge")) Then CALTENIX.AddNewParts(dvPartsToCheck)

        btnSelectList.Enabled = True

        ' Pairs with the BeginUpdate above and lets the grid repaint with the new data and widths.
        fg1.EndUpdate()

        Exit Sub

PROC_ERR:
        ' Errors whose message contains "Could not find" or "not found" still run the PROC_EXIT
        ' steps. Any other error shows its message, ends the grid update and leaves the method there.
        If Err.Description.Contains("Could not find") Or Err.Description.Contains("not found") Then
            GoTo PROC_EXIT
        End If
        modDbsUtils.SafelyDisplayError(Err.Description, "")
        btnSelectList.Enabled = True
        ' bGridUpdating guards against calling EndUpdate when the error occurred before
        ' BeginUpdate.
        If bGridUpdating Then fg1.EndUpdate()
        Exit Sub
        Resume
    End Sub

    Private Sub ctlFab1JobSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Stores this instance in CurctlFab1JobSelect so other code can reach the live control.
        CurctlFab1JobSelect = Me

        BottomMenu = tlpBottomMenu

        SetupToggleSwitches(tsFabsOnly, False)

        SetupToggleSwitches(tsBevelOpt, False)
        SetupToggleSwitches(tsIgnoreBatch, False)

        'load the order grid & cutlist grid
        LoadOrders(False)

        ' An mBevel of -1 hides the bevel switch and its label; any other value shows both.
        If mBevel = -1 Then
            tsBevelOpt.Visible = False
            Label2.Visible = False
        Else
            tsBevelOpt.Visible = True
            Label2.Visible = True
        End If

        ' Set after LoadOrders, which always unchecks tsFabsOnly; door machines keep it checked
        ' and hidden.
        If RhinoVersion = RV.vDoorMachine OrElse RhinoVersion = RV.vDoorMachineFS Then
            tsFabsOnly.Visible = False
            tsFabsOnly.Checked = True
            lblFabsOnly.Visible = False
        End If

        ' Repeats the version test from LoadOrders but also shows the mode buttons, so they appear
        ' only on 9600/9700.
        If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
            btnDoorMode.Visible = True
            btnStickMode.Visible = True
        Else
            btnDoorMode.Visible = False
            btnStickMode.Visible = False
        End If

        ' Without a robot, bUseRobot is forced False, so the hidden checkbox cannot leave robot
        ' use enabled.
        If bRobot Then
            chkMergeToUseRobot.Visible = True
        Else
            chkMergeToUseRobot.Visible = False
            bUseRobot = False
        End If

        chkMergeToUseRobot.Checked = bUseRobot

    End Sub

End Class
