' Handles two buttons on the job selection control: choosing one order to fabricate, and merging
' order lists. Selecting copies the chosen grid row into the shared FabRun state, resets that
' order's CUTLIST and FabData rows in DataDB, and then opens either the colour menu or the Fab2
' cut list screen. Merging picks one merge routine from RhinoVersion, the Mfg text,
' cboMergeProfiles and chkDefaultMerge, and reloads the order list only when that routine
' succeeds. Both handlers disable their own button while running and re-enable it on every exit,
' including the On Error handler.
Partial Public Class ctlFab1JobSelect
    Inherits BaseUC

    Private Sub btnSelectList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectList.Click
        Dim dv As DataView
        Dim i As Integer
        Dim iOK As Integer
        Dim sText As String
        On Error GoTo ErrHandler
        btnSelectList.Enabled = False
        ' iOK becomes 1 only when bRobot is set, the selected row's UseRobot is true, and the
        ' robot is not both available and in use. For example, bRobot = True, UseRobot = True,
        ' bRobotAvailable = True and bUseRobot = False gives 1, so the manual tool change warning
        ' is shown.
        If Not bRobot OrElse Not NullCheckBool(fg1.Item(fg1.Row, "UseRobot")) OrElse (bRobotAvailable AndAlso bUseRobot) Then
            iOK = 0
        Else
            iOK = 1
        End If

        ' iOK is an Integer, so the test converts it to Boolean: 0 skips the warning and 1 shows
        ' it.
        If iOK Then
            sText = "THIS JOB WAS MERGED UNBATCHED." & vbNewLine &
                    "THE ROBOT OPTION IS CURRENTLY TURNED OFF SO THE TOOLS WILL NEED TO BE CHANGED MANUALLY."
            OptOK(sText, False, 12)
        End If

        ' Stored in FabRun before Update_defaults runs and before any screen is opened.
        FabRun.bBevelOPTExtraLength = tsBevelOpt.Checked

        Update_defaults()

        If Mfg.ToUpper.Contains("EVLETIA") Then
            CheckForCancelledOrders()
        End If

        ' For the two door machine versions FabOnly is always True. For every other version it
        ' follows the tsFabsOnly toggle, unless a custom order clears it further down.
        If RhinoVersion <> RV.vDoorMachine And RhinoVersion <> RV.vDoorMachineFS Then
            FabOnly = False
            If tsFabsOnly.Checked Then
                FabOnly = True
            End If
        Else
            FabOnly = True
        End If

        ' With no row selected, nothing is written to FabRun or the database, but the roller flags
        ' at the end are still cleared.
        If fg1.Row > 0 Then  'have selected a row

            ' Only these four versions switch the machine between door and stick mode. If
            ' SetMachineMode fails, the handler leaves before FabRun or the database is touched.
            If RhinoVersion = RV.v9600 OrElse RhinoVersion = RV.v9600FS OrElse RhinoVersion = RV.v9700 OrElse RhinoVersion = RV.v9700FS Then
                If NullCheckBool(fg1.Item(fg1.Row, "IsDoor")) Then
                    If Not SetMachineMode(DoorMode.Door, False) Then btnSelectList.Enabled = True : Exit Sub
                Else
                    If Not SetMachineMode(DoorMode.Stick, False) Then btnSelectList.Enabled = True : Exit Sub
                End If
            Else
                FabRun.DoorMachineMode = DoorMode.None
            End If

            ' The NullCheck helpers read the grid cells, so a null cell still yields a value of
            ' the expected type.
            FabRun.OrderID = NullCheckLong(fg1.Item(fg1.Row, "PKey"))
            FabRun.OrderName = NullCheckStr(fg1.Item(fg1.Row, "NAME"))
            FabRun.IsCustom = NullCheckBool(fg1.Item(fg1.Row, "IsCustom"))
            FabRun.IsFrameJob = NullCheckBool(fg1.Item(fg1.Row, "IsFrameJob"))
            FabRun.IsSpecialMerge = NullCheckBool(fg1.Item(fg1.Row, "IsSpecialMerge"))
            FabRun.UseRobot = NullCheckBool(fg1.Item(fg1.Row, "UseRobot"))

            ' The second screen option is read only for special merge jobs, and only from the
            ' first row of dvOptions. It must be read here, because dvOptions is disposed and set
            ' to Nothing just below.
            If FabRun.IsSpecialMerge Then
                If dvOptions IsNot Nothing AndAlso dvOptions.Count > 0 Then
                    bUseSecondScreen = NullCheckBool(dvOptions(0).Item("UseSecondScreen"))
                Else
                    bUseSecondScreen = False
                End If
            Else
                bUseSecondScreen = False
            End If

            If dvOptions IsNot Nothing Then
                dvOptions.Dispose()
                dvOptions = Nothing
            End If

            ' The brackets are stripped and the text is split on commas. For example, "(12,14)"
            ' becomes "12,14" and then the list "12" and "14". An empty cell gives a list with one
            ' empty string.
            sText = NullCheckStr(fg1.Item(fg1.Row, "PriorityFrame"))
            sText = sText.Replace("(", "")
            sText = sText.Replace(")", "")
            FabRun.lPriorityFrames = New List(Of String)()

            FabRun.lPriorityFrames.AddRange(sText.Split(",").ToList)

            DisposeGlobalPatterns()

            ' A custom order always clears FabOnly, whatever the machine version or toolbar
            ' setting chose above.
            If FabRun.IsCustom Then
                FabOnly = False
            End If

            ' Both updates reset Sequence to 0 and OPTLength to Length for every cut list row of
            ' the order. They differ only in the FabOnly flag written.
            If FabOnly Then
                ExecuteSQL("UPDATE CUTLIST SET FabOnly = 1, Sequence = 0, OPTLength = Length WHERE OrderID = " & FabRun.OrderID.ToString, DataDB)
            Else
                ExecuteSQL("UPDATE CUTLIST SET FabOnly = 0, Sequence = 0, OPTLength = Length WHERE OrderID = " & FabRun.OrderID.ToString, DataDB)
            End If
            ' Rows with an empty batch are put in batch 'A'. FabData rows with a blank or null
            ' SortOrder become 'N/A'.
            ExecuteSQL("UPDATE CUTLIST SET BATCH = 'A' WHERE BATCH = '' AND OrderID = " & FabRun.OrderID.ToString, DataDB)

            ExecuteSQL("UPDATE FabData SET SortOrder = 'N/A' WHERE OrderID = " & FabRun.OrderID.ToString & " AND (SortOrder = '' OR SortOrder IS NULL)", DataDB)

            RemoveMatchParts()

            If bUseColorMenu Then
                ' dv1 holds the whole cut list for the order and is narrowed by RowFilter for each
                ' ColorMenu entry. Single quotes are doubled so the filter literal stays valid;
                ' for example, a part named A'B is matched as 'A''B'.
                Dim dv1 As DataView = GetDataView("SELECT * FROM Cutlist WHERE OrderID = " & FabRun.OrderID, DataDB, "", True)
                dv = GetDataView("SELECT * FROM ColorMenu", DataDB, "", True)
                For i = 0 To dv.Count - 1
                    dv1.RowFilter = "Name = '" & dv(i).Item("PartName").ToString.Replace("'", "''") & "' AND Finish = '" & dv(i).Item("Finish").ToString.Replace("'", "''") & "'"
                    ' The first ColorMenu part/finish pair found in this order's cut list sends
                    ' the operator to the colour menu and ends the handler. In that case the
                    ' roller flags below are not cleared.
                    If dv1.Count Then
                        ShowScreen(ShowScreenTypes.ColorMenu, True, False, True)
                        btnSelectList.Enabled = True
                        Exit Sub
                    End If
                Next

                ' When no colour match is found, the same screen choice applies as without the
                ' colour menu: the order's cut list.
                If Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                    If CurrentClearanceLevel = "1" Then
                        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                    Else
                        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                    End If
                Else
                    ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                End If
            Else
                If Mfg.ToUpper.Contains("EVLETIA") Or Mfg.ToUpper.Contains("BRIVATIA") Or Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                    If CurrentClearanceLevel = "1" Then
                        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                    Else
                        ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                    End If
                Else
                    ShowScreen(ShowScreenTypes.Fab2CutList, True, False, True)
                End If
            End If
        End If


        ' Each roller index of -1 is skipped. Any other index has its torque move flag cleared,
        ' whether or not a row was selected.
        If mRoller1 > -1 Then InRollerTorqueMove(mRoller1) = False
        If mRoller2 > -1 Then InRollerTorqueMove(mRoller2) = False
        If mRoller3 > -1 Then InRollerTorqueMove(mRoller3) = False
        If mRoller4 > -1 Then InRollerTorqueMove(mRoller4) = False

        btnSelectList.Enabled = True

        Exit Sub
' Any runtime error in the handler lands here. The message is shown and the button is enabled
' again, so the operator can retry.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnSelectList.Enabled = True
        Exit Sub
        Resume
    End Sub

    Private Sub btnMergeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeList.Click

        On Error GoTo ErrHandler

        ' The wait cursor and the disabled button stay in place until the chosen merge routine
        ' returns. Every exit below restores both.
        frmMain.Cursor = Cursors.WaitCursor

        btnMergeList.Enabled = False

        ' The custom merge checkbox is copied into bUseCustomMerge before any merge routine is
        ' called.
        bUseCustomMerge = chkUseCustom.Checked

        Update_defaults()

        ' This version always uses its own merge and then reloads the orders, whatever the profile
        ' and checkbox settings are. The result of that merge is not checked.
        If RhinoVersion = RV.v214 Then
            FrameItEasyMerge()
            LoadOrders(False)
            btnMergeList.Enabled = True
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If

        ' For these four versions, unless Mfg contains TORROLIO, the DEFAULT profile picks a merge
        ' routine by manufacturer, and any other profile name goes to MergeUsingMergeProfile.
        If (RhinoVersion = RV.vRhinoPusher_1 Or
            RhinoVersion = RV.vRhinoStop_1 Or
            RhinoVersion = RV.vRhinoPusher_2 Or
            RhinoVersion = RV.vRhinoStop_2) And
            Not Mfg.ToUpper.Contains("TORROLIO") Then

            If cboMergeProfiles.Text = "DEFAULT" Then
                If Mfg.ToUpper.Contains("EVLETIA") Then
                    ' Each merge routine returns False on failure. The handler then restores the
                    ' button and cursor and leaves without calling LoadOrders, so the order list
                    ' is not refreshed.
                    If EvletiaMerge("") = False Then
                        btnMergeList.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                        If Not TorroLioMerge("") Then
                            btnMergeList.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Else
                        If Mfg.ToUpper.Contains("CORNERSTONE") Then
                            If Not MergeUsingMergeInfo() Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            If MergeUsingMergeInfo() = False Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Else
                If Not MergeUsingMergeProfile("") Then
                    btnMergeList.Enabled = True
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        Else
            ' For all other versions, checking chkDefaultMerge sends these manufacturers to
            ' MergeUsingMergeInfo instead of their own merge routine.
            If Mfg.ToUpper.Contains("BRIVATIA") Then
                If chkDefaultMerge.Checked Then
                    If MergeUsingMergeInfo() = False Then
                        btnMergeList.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    If BrivatiaMerge("") = False Then
                        btnMergeList.Enabled = True
                        frmMain.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Else
                ' For this manufacturer both checkbox states call MergeUsingMergeInfo, so the
                ' checkbox has no effect on the result.
                If Mfg.ToUpper.Contains("CORNERSTONE") Then
                    If chkDefaultMerge.Checked Then
                        If MergeUsingMergeInfo() = False Then
                            btnMergeList.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    Else
                        If Not MergeUsingMergeInfo() Then
                            btnMergeList.Enabled = True
                            frmMain.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                Else
                    If Mfg.ToUpper.Contains("TORROLIO") Or Mfg.ToUpper.Contains("ELVOVIO") Then
                        If chkDefaultMerge.Checked Then
                            If MergeUsingMergeInfo() = False Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            If Not TorroLioMerge("") Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    Else
                        ' Manufacturers not matched above choose by the profile combo box, as in
                        ' the version branch above.
                        If cboMergeProfiles.Text = "DEFAULT" Then
                            If MergeUsingMergeInfo() = False Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Else
                            If Not MergeUsingMergeProfile("") Then
                                btnMergeList.Enabled = True
                                frmMain.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The order list is reloaded only after a merge that succeeded.
        LoadOrders(False)

        btnMergeList.Enabled = True

        frmMain.Cursor = Cursors.Default

        Exit Sub
' Besides showing the error and enabling the button again, the handler also restores the default
' cursor.
ErrHandler:
        SafelyDisplayError(Err.Description, "")
        btnMergeList.Enabled = True
        frmMain.Cursor = Cursors.Default
        Exit Sub
        Resume
    End Sub

End Class
