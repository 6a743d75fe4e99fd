''' <summary>
''' Provides the database menu, whose buttons open library, inventory, report and rack screens
''' through the shared ShowScreen routine. On load it stores itself and its bottom menu panel in
''' shared variables and calls LoadScreen. LoadScreen first enables or disables buttons by clearance
''' level, then by RhinoVersion, and the second pass can override the first. Most handlers disable
''' the control while the screen switch runs, and the two inventory handlers also bind data on the
''' shared control references afterwards. The backup button writes UpdateInfo.txt, starts
''' AutoUpdate.exe and then ends the application.
''' </summary>
Public Class ctlDatabaseMenu

    Private Sub btnPartsLibrary_Click(sender As Object, e As EventArgs) Handles btnPartsLibrary.Click
        ' The menu stays disabled while ShowScreen runs, so further clicks cannot start a second
        ' screen switch until it returns.
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
        Me.Enabled = True
    End Sub

    Private Sub btnStockInventory_Click(sender As Object, e As EventArgs) Handles btnStockInventory.Click
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.StockInventory, True, False, True)
        ' BindData goes through the shared CurctlStockinventory reference, so that reference must
        ' already be set when ShowScreen returns.
        CurctlStockinventory.BindData()
        Me.Enabled = True
    End Sub

    Private Sub btnDropInventory_Click(sender As Object, e As EventArgs) Handles btnDropInventory.Click
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.DropInventory, True, False, True)
        CurctlDropInventory.BindData()
        Me.Enabled = True
    End Sub

    Private Sub btnToolLibrary_Click(sender As Object, e As EventArgs) Handles btnToolLibrary.Click
        Me.Enabled = False
        ' Only the _1 and _2 pusher and stop versions get the Rhino tool screen. For example,
        ' vRhinoStop_3 falls through to the ordinary ToolLibrary screen.
        If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then
            ShowScreen(ShowScreenTypes.RhinoToolLibrary, True, False, True)
        Else
            ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
        End If
        Me.Enabled = True
    End Sub

    Private Sub btnChuckLibrary_Click(sender As Object, e As EventArgs) Handles btnChuckLibrary.Click
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.ChuckLibrary, True, False, True)
        Me.Enabled = True
    End Sub

    Private Sub btnCutList_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        Me.Enabled = False
        ShowScreen(ShowScreenTypes.Reports, True, False, True)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Publishing Me and tlpBottomMenu lets other code reach this menu, and LoadScreen is public so
    ''' it can be called again after the clearance level or version changes.
    ''' </summary>
    Private Sub ctlDatabaseMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        BottomMenu = tlpBottomMenu
        CurctlDatabaseMenu = Me
        LoadScreen()
    End Sub

    Public Sub LoadScreen()
        ' Clearance "1" disables four buttons here, but the RhinoVersion pass below runs
        ' afterwards.
        If CurrentClearanceLevel = "1" Then
            btnChuckLibrary.Enabled = False
            btnToolLibrary.Enabled = False
            btnStockInventory.Enabled = False
            btnPartsLibrary.Enabled = False
        Else
            btnChuckLibrary.Enabled = True
            btnToolLibrary.Enabled = True
            btnStockInventory.Enabled = True
            btnPartsLibrary.Enabled = True
        End If

        Select Case RhinoVersion
            ' These versions re-enable all four buttons, so clearance "1" has no effect on them.
            Case RV.vRhinoStop_2, RV.vRhinoStop_1, RV.vRhinoPusher_2, RV.vRhinoPusher_1, RV.vRhinoStop_3, RV.vRhinoPusher_3, RV.vRhinoStop_4
                btnChuckLibrary.Enabled = True
                btnChuckLibrary.Text = "CHUCK LIBRARY"
                btnToolLibrary.Enabled = True
                btnToolLibrary.Text = "TOOL LIBRARY"
                btnStockInventory.Enabled = True
                btnPartsLibrary.Enabled = True
            Case RV.Tube_Washout_1, RV.Tube_turner_1, RV.Tube_Washout_2, RV.Tube_turner_2, RV.Tube_Washout_3, RV.Tube_turner_3, RV.Tube_Washout_4, RV.Tube_turner_4, RV.Tube_Washout_5
                btnChuckLibrary.Enabled = False
                ' Blank text and Enabled = False together leave the button as an empty, inert
                ' slot.
                btnChuckLibrary.Text = ""
                btnToolLibrary.Enabled = True
                btnToolLibrary.Text = "TOOL LIBRARY"
            Case RV.vProMash3
                btnChuckLibrary.Enabled = False
                btnChuckLibrary.Text = ""
                btnToolLibrary.Enabled = True
                btnToolLibrary.Text = "TOOL LIBRARY"
                btnDropInventory.Enabled = False
                btnDropInventory.Text = ""
                btnRacks.Enabled = False
                btnRacks.Text = ""
                btnStockInventory.Enabled = False
                btnStockInventory.Text = ""
                ' After stock inventory is blanked, the stock inventory and reports buttons
                ' exchange locations.
                SwapControlLocations(btnStockInventory, btnReports)

            Case RV.ProMash_1, RV.ProMash_2, RV.Clock1, RV.Yaskawa1, RV.Clock2

                btnChuckLibrary.Enabled = False
                btnChuckLibrary.Text = ""
                btnToolLibrary.Enabled = False
                btnToolLibrary.Text = ""

            Case RV.SafeandwayMachine_1, RV.Robitec_1, RV.QuickAngle
                btnChuckLibrary.Enabled = False
                btnChuckLibrary.Text = ""
                btnToolLibrary.Enabled = False
                btnToolLibrary.Text = ""

            Case RV.BlankGlobal, RV.Tubetech_1
                btnChuckLibrary.Enabled = False
                btnChuckLibrary.Text = ""
                btnToolLibrary.Enabled = False
                btnToolLibrary.Text = ""
                btnReports.Enabled = False
                btnReports.Text = ""

            Case RV.vPunch, RV.vMitre_1, RV.vCoper_1, RV.vNotcher
                btnChuckLibrary.Enabled = False
                btnChuckLibrary.Text = ""
                ' ToUpper makes the manufacturer match case-insensitive, and a match turns the
                ' tool library button into the color menu button.
                If Mfg.ToUpper.Contains("EVLETIA") Then
                    btnToolLibrary.Text = "COLOR MENU"
                    btnToolLibrary.Enabled = True
                Else
                    btnToolLibrary.Text = ""
                    btnToolLibrary.Enabled = False
                End If
        End Select
    End Sub

    Private Sub btnBackupDatabases_Click(sender As Object, e As EventArgs) Handles btnBackupDatabases.Click
        ' The old file is deleted first because the writer below opens in append mode. Without the
        ' delete, stale lines would remain ahead of the new ones.
        If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\UpdateInfo.txt") Then
            IO.File.Delete(GetAppPath(True) & "\UpdateInfo.txt")
        End If
        Using SW As New IO.StreamWriter(GetAppPath(True) & "\UpdateInfo.txt", True)
            ' The file holds two lines: the database folder first, then the UMID.
            SW.WriteLine("C:\RhinoDB")
            If UMID = "" Then
                ' When no UMID is cached, it is read from the SystemSettings row whose
                ' MachineNumber equals the numeric value of RhinoVersion. Rows(0) requires that
                ' such a row exists.
                Dim TmpDT As DataCls = New DataCls("SELECT * FROM SystemSettings WHERE MachineNumber = " & RhinoVersion, DataDB, True, True, True)
                If NullCheckStr(TmpDT.DT.Rows(0).Item("UMID")) = "" Then
                    Dim newId As Guid = Guid.NewGuid()
                    UMID = newId.ToString()
                    ' The row stores the Guid itself, while UMID keeps its string form, so both
                    ' describe the same identifier.
                    TmpDT.DT.Rows(0).Item("UMID") = newId
                    TmpDT.UpdateTable()
                Else
                    UMID = NullCheckStr(TmpDT.DT.Rows(0).Item("UMID"))
                End If

                TmpDT.Dispose()
                TmpDT = Nothing
            End If
            SW.WriteLine(UMID)

        End Using

        Dim args As System.Diagnostics.ProcessStartInfo
        Dim proc As System.Diagnostics.Process

        args = New System.Diagnostics.ProcessStartInfo
        args.FileName = GetAppPath(True) & "\AutoUpdate.exe"
        args.UseShellExecute = True
        args.WindowStyle = ProcessWindowStyle.Normal
        proc = System.Diagnostics.Process.Start(args)

        ' Once the updater has started and Yas1.KillDLLs has run, the End statement terminates
        ' this application at once.
        Yas1.KillDLLs()

        End

    End Sub

    Private Sub btnChangeDataSource_Click(sender As Object, e As EventArgs) Handles btnChangeDataSource.Click
        ' Cancel or an empty entry keeps DBDataSource before the defaults are updated.
        Dim sDataSource As String = InputBox("Enter new data source, current data source: " & DBDataSource, "", "", -1, -1)
        If sDataSource <> "" Then DBDataSource = sDataSource
        ' Update_defaults runs even when the entry was empty and the data source did not change.
        PID_TPS.Update_defaults()
    End Sub

    Private Sub btnRacks_Click(sender As Object, e As EventArgs) Handles btnRacks.Click
        ' Unlike the other handlers, this one leaves the menu enabled while the screen switches.
        ShowScreen(ShowScreenTypes.Racks, True, False, True)
    End Sub
End Class
