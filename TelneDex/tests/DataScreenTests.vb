' Drives the program's database-menu screens, the system settings screen and its dialogs,
' security, users, the F4 change log and the start's update check through the same buttons and
' keys the operator uses, then reads the database or the reloaded globals back to check the
' result. xUnit builds a new instance for each test, so the constructor starts the host every time
' and Dispose ends each test: it drops unused dialog answers, runs the Restore action a test may
' have set, and returns to the main menu. Modal dialogs are answered ahead of time: predicates
' queued in TestHost.Answers fill in and press a form, and ClickAndAnswer then presses the button
' that opens it. Settings round trips follow one order: change through the screen, blank the
' globals, call PID_TPS.Load_Defaults, and compare what was reloaded. Tests that change globals
' directly put them back in a Finally block and store them again with Update_defaults.
Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' The database menu's libraries, racks and backup, the system settings and their dialogs, security,
''' users, the fab change log (F4) and the update check: each opened the way the program opens it, its
''' buttons clicked, the database read back.
''' </summary>
Public Class DataScreenTests
    Implements IDisposable
    ''' <summary>
    ''' Runs before every test, because xUnit makes a fresh instance of this class for each one.
    ''' </summary>
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>Each test ends back on the main menu, where the operator starts.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Answers are cleared first, so a predicate queued for a dialog that never opened cannot
        ' be handed a form in the next test.
        TestHost.Answers.Clear()
        ' Dispose runs even after a failed assertion, so the settings a test changed come back
        ' whether it passed or not. Restore holds one action only; a test that sets it twice keeps
        ' only the second.
        If Restore IsNot Nothing Then Restore()
        ' The next test then starts from the main menu, and DoEvents lets the messages posted by
        ' the screen switch run before the host moves on.
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next file dialog as the operator does: types FileName into its name box and presses
    ''' the button named Button ("Save" or "Open").
    ''' </summary>
    Private Shared Sub AnswerFileDialog(FileName As String, Button As String)
        ' The predicate is offered forms and returns True only for the one it filled in and
        ' confirmed.
        TestHost.Answers.Add(Function(f)
                        ' Any form from the program's own assembly is skipped, so only the system
                        ' file dialog, which comes from another assembly, is answered.
                        If f.GetType().Assembly Is GetType(frmMain).Assembly Then Return False
                        Dim all As List(Of Control) = TestHost.Find(Of Control)(f)
                        ' Accelerator marks are removed before comparing, so a button shown as
                        ' "&Save" matches "Save".
                        Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim = Button)
                        ' The file name box is the one editable combo box (DropDown style). The
                        ' list-only combo boxes in the dialog do not match.
                        Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        ' A form that lacks either control is not treated as answered.
                        If ok Is Nothing OrElse box Is Nothing Then Return False
                        box.Text = FileName
                        ok.PerformClick()
                        Return True
                    End Function)
    End Sub

    ''' <summary>Answers the next input box as the operator does: types Text and presses OK.</summary>
    Private Shared Sub AnswerInputBox(Text As String)
        TestHost.Answers.Add(Function(ib)
                        ' Only a plain Form, matched by exact type, that holds a text box counts
                        ' as the input box, so the program's own form subclasses are passed over.
                        If ib.GetType() IsNot GetType(Form) OrElse TestHost.Find(Of TextBox)(ib).Count = 0 Then Return False
                        TestHost.Find(Of TextBox)(ib).First().Text = Text
                        ' First throws if the form has no button reading exactly "OK".
                        TestHost.Find(Of Button)(ib).First(Function(b) b.Text = "OK").PerformClick()
                        Return True
                    End Function)
    End Sub

    ''' <summary>Types Text into a grid cell as the operator does: the cell editor opens, takes the text, closes.</summary>
    Private Shared Sub TypeIn(g As C1.Win.C1FlexGrid.C1FlexGrid, r As Integer, col As String, text As String)
        ' The column is found by name, and Select makes that cell current, so StartEditing opens
        ' the editor on it.
        g.Select(r, g.Cols.IndexOf(col))
        ' The assertion fails the test when the grid refuses to edit this cell, instead of letting
        ' the text land nowhere.
        Assert.True(g.StartEditing())
        ' The open editor is the grid's child control that is not a scroll bar. Setting its text
        ' and then calling FinishEditing commits the value through the editor, as typing would.
        g.Controls.Cast(Of Control).First(Function(c) TypeOf c IsNot ScrollBar).Text = text
        g.FinishEditing()
        ' Lets the messages posted by the edit run before the test carries on.
        Application.DoEvents()
    End Sub

    ''' <summary>The screen's grid fg1 (private in some designers).</summary>
    Private Shared Function Grid(scr As Control) As C1.Win.C1FlexGrid.C1FlexGrid
        ' Find with True searches nested containers by name, so fg1 is found inside panels and
        ' when its field is private. Indexing (0) throws when no control named fg1 exists.
        Return DirectCast(scr.Controls.Find("fg1", True)(0), C1.Win.C1FlexGrid.C1FlexGrid)
    End Function

    ''' <summary>What a test changed in the machine's settings, put back when it ends.</summary>
    Private Restore As Action

    ''' <summary>Opens the screen behind the database menu's button Button, as the operator does, and checks it is Screen.</summary>
    Private Shared Function FromDatabaseMenu(Button As Func(Of ctlDatabaseMenu, Button), Screen As ShowScreenTypes) As Control
        ' The database menu is opened first, so the Button function is given the menu control that
        ' is on screen at that moment.
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        ' The button is picked from the menu that is shown, so the click goes to a live control.
        TestHost.Click(Button(ScreenList(CurScreen)))
        ' Fails the test when the button led to a different screen. The control returned is the
        ' one now on screen, and callers cast it to the type they expect.
        Assert.Equal(Screen, CurScreen)
        Return ScreenList(CurScreen)
    End Function

    ''' <summary>
    ''' Makes Customer this machine's customer (SystemSettings.Mfg_name), with PrideLix in use or not,
    ''' read as at the start (Load_Defaults); the customer before and no PrideLix come back when the test ends.
    ''' </summary>
    Private Sub UseCustomer(Customer As String, Optional PrideLix As Boolean = False)
        ' RhinoVersion, as an integer, selects this machine's SystemSettings row in every
        ' statement below.
        Dim machine As Integer = CInt(RhinoVersion)
        ' The customer name is read before the update, so Restore can write the earlier one back.
        Dim oldMfg As String = Mfg
        ' Restore is set before the change and always writes the flag back as 0, whatever it was
        ' before. Load_Defaults then refreshes the globals from the row.
        Restore = Sub()
                      Sql("UPDATE SystemSettings SET UsePrideLix = 0, Mfg_name = @p0 WHERE MachineNumber = @p1", oldMfg, machine)
                      PID_TPS.Load_Defaults()
                  End Sub
        ' The Boolean is stored as a 1 or 0 bit. For example, UseCustomer(name, True) writes 1
        ' together with that customer name.
        Sql("UPDATE SystemSettings SET UsePrideLix = @p0, Mfg_name = @p1 WHERE MachineNumber = @p2", If(PrideLix, 1, 0), Customer, machine)
        ' Reloads the globals so the screens opened next see the new customer, as they would after
        ' a restart.
        PID_TPS.Load_Defaults()
    End Sub

    <Fact>
    Public Sub DatabaseMenuOpensTheDropLibraryWhichAddsEditsAndDeletesDrops()
        Dim drops As ctlDropInventory = FromDatabaseMenu(Function(menu) menu.btnDropInventory, ShowScreenTypes.DropInventory)

        ' The pull list hands its part on: ADD fills it in.
        drops.sJobPartName = "DROP TEST"
        drops.sJobFinish = "MILL"
        TestHost.Click(drops.btnAdd)
        ' The test writes to the grid's current row, which the assertion below shows ADD left on
        ' the new drop. 48 is the length the query looks for.
        drops.fg1(drops.fg1.Row, "LENGTH") = 48
        TestHost.Click(drops.btnUpdate)
        ' A count of exactly 1 means one drop was saved with this part, finish and length, and no
        ' duplicate was written.
        Assert.Equal(1, Rows("SELECT * FROM DROPS WHERE PARTNAME = @p0 AND FINISH = @p1 AND LENGTH = 48", "DROP TEST", "MILL").Count)

        ' The search starts at row 1, below the header row. The index found is then selected, so
        ' DELETE acts on this drop.
        Dim r As Integer = drops.fg1.FindRow("DROP TEST", 1, drops.fg1.Cols.IndexOf("PARTNAME"), False)
        drops.fg1.Select(r, 1)
        TestHost.Click(drops.btnDelete)
        ' DELETE only marks the row. The count of 0 below shows that UPDATE is what removes it
        ' from DROPS.
        TestHost.Click(drops.btnUpdate)
        Assert.Equal(0, Rows("SELECT * FROM DROPS WHERE PARTNAME = @p0", "DROP TEST").Count)
    End Sub

    <Fact>
    Public Sub AcceptableItemsOfARackAreSavedForThatRack()
        ' As the racks screen's "Acceptable Items" button does.
        ShowScreen(ShowScreenTypes.AcceptableParts, True, False, True)
        ' Both the rack's name and its id are set before SetupScreen, so the screen loads the
        ' items of rack 7, the RACKID the query below checks.
        CurctlAcceptableParts.Rackname = "RACK 7"
        CurctlAcceptableParts.RackID = 7
        CurctlAcceptableParts.SetupScreen()
        Dim scr As ctlAcceptableParts = ScreenList(CurScreen)
        ' Fails when the setup went to a different instance than the control that is shown.
        Assert.Same(CurctlAcceptableParts, scr)

        ' Rows.Add returns the new row, and its Index is used to fill the two columns that the
        ' saved item is read back by.
        Dim r As Integer = scr.fg1.Rows.Add().Index
        scr.fg1(r, "AcceptCategory") = "FINISH"
        scr.fg1(r, "AcceptItem") = "ANOD"
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM AcceptRackItems WHERE RACKID = 7 AND AcceptCategory = @p0 AND AcceptItem = @p1", "FINISH", "ANOD").Count)
    End Sub

    <Fact>
    Public Sub SystemSettingsAreSavedAndReadBackAtTheNextLoad()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        ' The globals the form overwrites are kept here and written back in Finally, so later
        ' tests see the machine's own settings.
        Dim oldMachineID As String = MachineIdentifier
        Dim oldMfg As String = Mfg
        Dim oldRPM As Single = SawRPM
        Dim oldMotionLog As Boolean = bMotionLog
        Try
            scr.txtCompanyName.Text = "TEST COMPANY"
            ' 2800 lies within the range the next test shows is enforced, 2550 to 3000.
            scr.txtSawRPM.Text = "2800"
            scr.txtMachineID.Text = "M-42"
            scr.tsMotionLog.Checked = True
            scr.tsCheckForUpdate.Checked = True
            ' Cleared so that only messages raised by this save are checked.
            TestHost.Messages.Clear()
            TestHost.Click(scr.btnUpdate)
            ' A save that passes leaves the settings for the main menu. A refused one stays on the
            ' screen, as the next test shows.
            Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
            ' With the update check on, the save reads this customer's data (GetCustomerData) and keeps the check on.
            Assert.True(bCheckForUpdate)
            Assert.DoesNotContain(TestHost.Messages, Function(m) m.StartsWith("ERROR WHEN CHECKING FOR UPDATE"))

            ' The values are blanked so Load_Defaults has to refill them from the database. A
            ' value left in memory would otherwise pass the check.
            MachineIdentifier = "" : SawRPM = 0 : bMotionLog = False
            PID_TPS.Load_Defaults()
            Assert.Equal("M-42", MachineIdentifier)
            Assert.Equal(2800, SawRPM)
            Assert.True(bMotionLog)
            Assert.Equal("TEST COMPANY", Mfg)

            ' Reopening the screen shows the saved id in its box, so the screen fills itself from
            ' the stored settings.
            ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
            scr = ScreenList(CurScreen)
            Assert.Equal("M-42", scr.txtMachineID.Text)
        Finally
            MachineIdentifier = oldMachineID
            Mfg = oldMfg
            SawRPM = oldRPM
            bMotionLog = oldMotionLog
            ' Update_defaults stores the restored globals, so the saved settings return to what
            ' they were, not only the values in memory.
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub SystemSettingsRefuseASawRpmOutOfRangeAndSaveNothing()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim kerf As Single = Saw_Kerf
        scr.txtCompanyName.Text = "TEST COMPANY"
        ' 5000 lies above the 3000 limit that the message quotes, so the whole save is refused.
        scr.txtSawRPM.Text = "5000"
        scr.txtSawKerf.Text = "0.5"
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnUpdate)
        Assert.Contains("SAW RPM MUST BE BETWEEN 2550 and 3000", TestHost.Messages)
        Assert.Equal(ShowScreenTypes.SystemSettings, CurScreen)
        ' The kerf typed alongside is not applied either, so a refusal saves nothing from the
        ' form, not only the RPM.
        Assert.Equal(kerf, Saw_Kerf)
    End Sub

    <Fact>
    Public Sub SecurityChangesThePasskeyOnlyWithTheOldOne()
        Dim old As Integer = MainPasscode
        Try
            ShowScreen(ShowScreenTypes.Security, True, False, True)
            Dim scr As ctlSecurity = ScreenList(CurScreen)
            ' The stored passkey plus one can never match it, so this change must be refused.
            scr.txtOldPasskey.Text = (old + 1).ToString
            scr.txtNewPasskey.Text = "4321"
            TestHost.Messages.Clear()
            TestHost.Click(scr.btnUpdate)
            Assert.Contains("PASSKEY HAS NOT BEEN CHANGED", TestHost.Messages)
            ' The stored passkey must be unchanged after the refusal.
            Assert.Equal(old, CInt(MainPasscode))

            ' The screen is opened again so the second attempt starts with fresh fields.
            ShowScreen(ShowScreenTypes.Security, True, False, True)
            scr = ScreenList(CurScreen)
            scr.txtOldPasskey.Text = old.ToString
            scr.txtNewPasskey.Text = "4321"
            TestHost.Click(scr.btnUpdate)
            Assert.Contains("PASSKEY HAS BEEN CHANGED", TestHost.Messages)
            ' Zeroing the global first means the 4321 seen after Load_Defaults can only have come
            ' from the database.
            MainPasscode = 0
            PID_TPS.Load_Defaults()
            Assert.Equal(4321, CInt(MainPasscode))
        Finally
            ' The original passkey is put back and stored, so later tests that read MainPasscode
            ' still match.
            MainPasscode = old
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedSettingsOpenOnlyWithThePasscode()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim opened As Boolean = False

        ' The keypad answer is queued before the click that asks for it. The stored passcode plus
        ' one is always wrong, so the advanced form must not be among the open forms.
        TestHost.AnswerKeypad((MainPasscode + 1).ToString)
        TestHost.ClickAndAnswer(scr.btnAdvancedSettings)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmAdvancedSettings)

        ' Reads the current switch so the test can flip it either way. Exactly one row with the
        ' flag set counts as on.
        Dim wasOn As Boolean = (Rows("SELECT * FROM Options WHERE AddPartsOnMerge = 1").Count = 1)
        TestHost.AnswerKeypad(MainPasscode.ToString)
        ' This answer runs only if the passcode is accepted, so opened shows that the dialog
        ' really appeared.
        TestHost.AnswerDialog(Of frmAdvancedSettings)(Sub(f)
                                                 opened = True
                                                 f.tsAddPartsOnMerge.Checked = Not wasOn
                                                 f.btnUpdate.PerformClick()
                                             End Sub)
        TestHost.ClickAndAnswer(scr.btnAdvancedSettings)
        Assert.True(opened)
        ' The flipped value must be the one saved. For example, off before means one row with 1
        ' after.
        Assert.Equal(1, Rows("SELECT * FROM Options WHERE AddPartsOnMerge = @p0", If(wasOn, 0, 1)).Count)
        ' The flag is written back straight to the table, without going through the dialog.
        Sql("UPDATE Options SET AddPartsOnMerge = @p0", If(wasOn, 1, 0))
    End Sub

    <Fact>
    Public Sub SettingsDialogsSaveTheirFields()
        ' The PrideLix button shows when PrideLix is used, the custom settings for these customers (saved settings).
        UseCustomer("TORROLIO", PrideLix:=True)
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        ' Each dialog's answer is queued first and the matching ClickAndAnswer opens it. The same
        ' order repeats for the QC, external database, second database, network and custom
        ' settings dialogs.
        TestHost.AnswerDialog(Of frmQCSettings)(Sub(f)
                                           f.tsQCEnabled.Checked = True
                                           f.cboQCType.Text = "TIME"
                                           f.txtQCAmount.Text = "15"
                                           f.btnUpdate.PerformClick()
                                       End Sub)
        TestHost.ClickAndAnswer(scr.btnQCSettings)
        TestHost.AnswerDialog(Of frmExternalDBSettings)(Sub(f)
                                                   f.txtExtServerName.Text = "EXTSERVER"
                                                   f.txtExtDatabaseName.Text = "EXTDB"
                                                   f.txtExtUserID.Text = "user"
                                                   f.txtExtPassword.Text = "pass"
                                                   f.btnUpdate.PerformClick()
                                               End Sub)
        TestHost.ClickAndAnswer(scr.btnExtDBSettings)
        TestHost.AnswerDialog(Of frmPPDBSettings)(Sub(f)
                                             f.txtExtServerName.Text = "PPSERVER"
                                             f.tsDepleteInventory.Checked = True
                                             f.btnUpdate.PerformClick()
                                         End Sub)
        TestHost.ClickAndAnswer(scr.btnPPDBSettings)
        TestHost.AnswerDialog(Of frmRSLogin)(Sub(f)
                                        f.tsNetworkRS.Checked = True
                                        f.txtRSServerName.Text = "RSSERVER"
                                        f.btnUpdate.PerformClick()
                                    End Sub)
        TestHost.ClickAndAnswer(scr.btnRSDBSettings)
        Assert.Equal("CUSTOM SETTINGS", scr.btnMergeFormat.Text)
        TestHost.AnswerDialog(Of frmTorroLioSettings)(Sub(f)
                                                 f.tsHead.Checked = True
                                                 f.txtAutoloadCleats.Text = "3"
                                                 f.btnUpdate.PerformClick()
                                             End Sub)
        TestHost.ClickAndAnswer(scr.btnMergeFormat)

        ' Every global the dialogs set is blanked, so each value checked after Load_Defaults comes
        ' from the stored settings.
        bQCEnabled = False : QCType = "" : QCAmount = 0 : sExtServerName = "" : sExtDatabaseName = ""
        sPPServerName = "" : bDepletePPInventory = False : sPrideLixServer = "" : bRSNetwork = False
        PID_TPS.Load_Defaults()
        Assert.True(bQCEnabled)
        Assert.Equal("TIME", QCType)
        ' 15.0! is a Single literal, matching QCAmount's type, so the comparison does not mix
        ' types.
        Assert.Equal(15.0!, QCAmount)
        Assert.Equal("EXTSERVER", sExtServerName)
        Assert.Equal("EXTDB", sExtDatabaseName)
        Assert.Equal("PPSERVER", sPPServerName)
        Assert.True(bDepletePPInventory)
        Assert.Equal("RSSERVER", sPrideLixServer)
        Assert.True(bRSNetwork)
        ' The custom settings dialog stores its values in Options. The head switch turned on gives
        ' 1, the untouched L jamb switch stays 0, and the typed cleats give 3.
        Assert.Equal(1, Rows("SELECT * FROM Options WHERE MergeHead = 1 AND MergeLJamb = 0 AND AutoloadCleats = 3").Count)
    End Sub

    ''' <summary>
    ''' The printer dialog of the system settings: UPDATE with only PRINT LABELS switched on saves
    ''' the switch and keeps the saved printer.
    ''' </summary>
    <Fact>
    Public Sub PrinterDialogKeepsTheSavedPrinterWhenOnlyASwitchChanges()
        Dim machine As Integer = CInt(RhinoVersion)
        ' The row's printer and tag switch are captured before any change, and Restore writes them
        ' back and reloads.
        Dim old As DataRowView = Rows("SELECT PrinterName, Print_Tags FROM SystemSettings WHERE MachineNumber = @p0", machine)(0)
        Restore = Sub()
                      Sql("UPDATE SystemSettings SET PrinterName = @p0, Print_Tags = @p1 WHERE MachineNumber = @p2", old("PrinterName"), old("Print_Tags"), machine)
                      PID_TPS.Load_Defaults()
                  End Sub
        ' Seeds a known printer with tag printing off, so the dialog has a saved printer to keep
        ' and a switch to turn on.
        Sql("UPDATE SystemSettings SET PrinterName = @p0, Print_Tags = 0 WHERE MachineNumber = @p1", "LABELS 2", machine)
        PID_TPS.Load_Defaults()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        TestHost.AnswerDialog(Of frmSelectPrinter)(Sub(f)
                                                       f.tsPrintLabels.Checked = True
                                                       f.btnUpdate.PerformClick()
                                                   End Sub)
        TestHost.ClickAndAnswer(scr.btnChangePrinter)
        ' Both globals are blanked before reloading, so the printer name found afterwards must
        ' have come from the stored row.
        PrinterName = "" : Print_Tags = False
        PID_TPS.Load_Defaults()
        Assert.True(Print_Tags)
        Assert.Equal("LABELS 2", PrinterName)
    End Sub

    <Fact>
    Public Sub TotalsShowTheLoggedTotals()
        ' Seeds a totals row. The dialog is expected to show the patterns completed as sticks
        ' processed, then yield, cuts and parts created. The manual cuts value is not checked.
        Sql("INSERT INTO TotalsLog (PatternsCompleted, TotalYield, CutsCompleted, PartsCreated, ManualCuts) VALUES (7, 91.5, 40, 35, 2)")
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim shown() As String = Nothing
        ' The answer only copies the four boxes' text. Strings are compared, so the yield must
        ' read exactly "91.5".
        TestHost.AnswerDialog(Of frmTotals)(Sub(f) shown = {f.txtSticksProcessed.Text, f.txtYield.Text, f.txtCutsCompleted.Text, f.txtPartsCreated.Text})
        TestHost.ClickAndAnswer(scr.btnViewTotals)
        Assert.Equal({"7", "91.5", "40", "35"}, shown)
    End Sub

    ''' <summary>Writes the one-line job file and merges it by MERGE LIST with the profile DEFAULT (the merge format).</summary>
    Private Shared Sub MergeListWithTheDefaultProfile(file As String, line As String)
        ' A single line ending in CRLF makes a one-part file in the layout that the saved merge
        ' format describes.
        IO.File.WriteAllText(file, line & vbCrLf)
        ShowScreen(ShowScreenTypes.Fab1Job, True, True, True)
        Dim js As ctlFab1JobSelect = Shown(Of ctlFab1JobSelect)()
        ' The profile is chosen before MERGE LIST, whose file dialog the queued answer fills with
        ' the path and confirms with Open.
        js.cboMergeProfiles.Text = "DEFAULT"
        AnswerFileDialog(file, "Open")
        TestHost.ClickAndAnswer(js.btnMergeList)
    End Sub

    <Fact>
    Public Sub MergeFormatFromSystemSettingsSetsTheColumnsMergeListReads()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        ' The merge format button must be shown for this machine's settings before it is pressed.
        Assert.True(scr.btnMergeFormat.Visible)
        TestHost.Click(scr.btnMergeFormat)
        Dim mf As ctlMergeFormat = Shown(Of ctlMergeFormat)()
        ' The .DAT files' columns: part, finish, quantity, length, order (not the comma layout used without a map).
        mf.cboPart.Text = "1" : mf.cboFinish.Text = "2" : mf.cboQuantity.Text = "3" : mf.cboLength.Text = "4" : mf.cboOrder.Text = "5"
        TestHost.Click(mf.btnUpdate)

        ' The .DAT extension is what ties the file to the format saved just above.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexMap.DAT")
        MergeListWithTheDefaultProfile(file, "PARTM,WHITE,3,50,MAP ORDER")
        ' The order is matched through Orders by its name, so the merged part must belong to the
        ' order taken from column 5.
        Assert.Equal(1, Rows("SELECT * FROM CUTLIST WHERE NAME = @p0 AND FINISH = @p1 AND QTY = 3 AND LENGTH = 50 AND OrderID IN (SELECT PKey FROM Orders WHERE NAME = @p2)", "PARTM", "WHITE", "MAP ORDER").Count)
    End Sub

    <Fact>
    Public Sub MergeFormatShowsTheSavedDelimiterAndSavesItBack()
        ' The .DAT files' format is split on "/"; its batch column was never set.
        Restore = Sub() Sql("DELETE FROM MergeInfo WHERE FileExtension = @p0", ".DAT")
        Restore()
        ' The format is split on "/" with columns 1 to 4, and no batch column is given.
        Sql("INSERT INTO MergeInfo (FileExtension, F_Delimiter, SkipLine, F_Name, F_Finish, F_Quantity, F_Length) VALUES (@p0, '/', 0, 1, 2, 3, 4)", ".DAT")
        ShowScreen(ShowScreenTypes.MergeFileFormat, True, False, True)
        Dim mf As ctlMergeFormat = Shown(Of ctlMergeFormat)()
        ' The screen must show the stored delimiter, not a default comma.
        Assert.Equal("/", mf.cboDelimiter.Text)
        TestHost.Click(mf.btnUpdate)
        ' Saving without edits must keep exactly one .DAT row with the "/" delimiter.
        Assert.Equal(1, Rows("SELECT * FROM MergeInfo WHERE FileExtension = @p0 AND F_Delimiter = '/'", ".DAT").Count)
    End Sub

    <Fact>
    Public Sub MergeListReadsAPartWhoseRemarksHaveNineFields()
        ' A merge format whose sixth column holds the caret-separated remarks.
        Sql("INSERT INTO MergeInfo (FileExtension, F_Delimiter, SkipLine, F_Name, F_Finish, F_Quantity, F_Length, F_Order, F_Remarks) VALUES (@p0, ',', 0, 1, 2, 3, 4, 5, 6)", ".TXR")
        ' Nine remarks fields: order, frame set, frame name, panel, row, function, stick, height, fab data.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexRemarks.TXR")
        ' The sixth comma field splits on carets into nine: the order, FS1, FN1, 0, 0, SILL, 4,
        ' the height 2.5, and an empty fab data field after the last caret.
        MergeListWithTheDefaultProfile(file, "PARTQ,WHITE,2,60,REMARKS ORDER,REMARKS ORDER^FS1^FN1^0^0^SILL^4^2.5^")
        ' PartHeight 2.5 comes from the eighth remarks field, so the whole remarks field must have
        ' been split and read.
        Assert.Equal(1, Rows("SELECT * FROM CUTLIST WHERE NAME = @p0 AND QTY = 2 AND LENGTH = 60 AND PartHeight = 2.5 AND OrderID IN (SELECT PKey FROM Orders WHERE NAME = @p1)", "PARTQ", "REMARKS ORDER").Count)
    End Sub

    <Fact>
    Public Sub AUserAddedInTheUserListLogsInWithItsClearance()
        Dim oldForce As Boolean = bForceLogin
        Dim oldLevel As String = CurrentClearanceLevel
        Try
            ' The user list is offered when the log in is forced (a saved setting).
            bForceLogin = True
            PID_TPS.Update_defaults()
            ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
            Dim scr As ctlSystemSettings = ScreenList(CurScreen)
            Assert.True(scr.btnUserList.Visible)
            TestHost.AnswerDialog(Of frmUsers)(Sub(f)
                                          f.txtUserID.Text = "3030"
                                          f.txtPassword.Text = "4040"
                                          f.txtConfirmPassword.Text = "4040"
                                          ' The level is entered as the text "1", and the query
                                          ' below matches it as text too.
                                          f.cboLevel.Text = "1"
                                          f.btnNewUser.PerformClick()
                                      End Sub)
            TestHost.ClickAndAnswer(scr.btnUserList)
            Assert.Equal(1, Rows("SELECT * FROM Users WHERE UserID = @p0 AND ClearanceLevel = @p1", "3030", "1").Count)

            ' The log in form is shown directly. DoEvents lets its load run before the boxes are
            ' filled.
            Dim login As New frmLogin
            login.Show()
            Application.DoEvents()
            login.txtUserID.Text = "3030"
            login.txtPassword.Text = "4040"
            TestHost.Click(login.btnLogIn)
            ' A successful log in sets both the current user and the clearance level read from
            ' Users.
            Assert.Equal("3030", CurrentUserID)
            Assert.Equal("1", CurrentClearanceLevel)

            ' Clearance 1 locks the libraries on the database menu.
            ShowScreen(ShowScreenTypes.Databases, True, False, True)
            Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
            ' Clearance 1 must disable the parts and tool library buttons on the menu opened next.
            Assert.False(menu.btnPartsLibrary.Enabled)
            Assert.False(menu.btnToolLibrary.Enabled)
        Finally
            ' The forced log in is switched back and stored, and the earlier clearance is put back
            ' in memory.
            bForceLogin = oldForce
            PID_TPS.Update_defaults()
            CurrentClearanceLevel = oldLevel
        End Try
    End Sub
    <Fact>
    Public Sub PartsLibraryAddsAPartToTheLibrary()
        ' A seeded part gives the library at least one row to find when it opens.
        Sql("INSERT INTO EXTRUSION (PART_NAME) VALUES ('LIB PART 0')")
        Dim scr As ctlPartsLibrary = FromDatabaseMenu(Function(menu) menu.btnPartsLibrary, ShowScreenTypes.PartsLibrary)
        ' Its Load sets it up: the library's parts are listed.
        Assert.Same(CurctlPartsLibrary, scr)
        ' FindRow returns -1 when the text is absent and row 0 is the header, so a result above 0
        ' means the part is listed.
        Assert.True(Grid(scr).FindRow("LIB PART 0", 1, Grid(scr).Cols.IndexOf("PART_NAME"), False) > 0)

        TestHost.Click(scr.btnAdd)
        ' ADD leaves the new row current, so the name is typed into that row.
        TypeIn(Grid(scr), Grid(scr).Row, "PART_NAME", "LIB PART 1")
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = @p0", "LIB PART 1").Count)
    End Sub

    <Fact>
    Public Sub PartsLibraryStaysWhenTheSaveAskedForAtExitStopsOnAPartWithoutAName()
        Sql("INSERT INTO EXTRUSION (PART_NAME) VALUES ('LIB PART E')")
        Dim scr As ctlPartsLibrary = FromDatabaseMenu(Function(menu) menu.btnPartsLibrary, ShowScreenTypes.PartsLibrary)
        TestHost.Click(scr.btnAdd)
        ' ADD leaves an unnamed part, and the DEPTH edit on the seeded part makes the screen hold
        ' unsaved changes.
        TypeIn(Grid(scr), Grid(scr).FindRow("LIB PART E", 1, Grid(scr).Cols.IndexOf("PART_NAME"), False), "DEPTH", "2")
        ' Yes to the save question; the added part has no name, so the save stops.
        TestHost.AnswerDialog("Yes")
        TestHost.Messages.Clear()
        ' Exit asks to save and the queued Yes answers it. The save then stops on the unnamed part
        ' and leaves the screen where it is.
        TestHost.Click(scr.btnExit)
        Assert.Contains("PLEASE ENTER A PART NAME", TestHost.Messages)
        Assert.Equal(ShowScreenTypes.PartsLibrary, CurScreen)
        ' The edits are still unsaved, so leaving asks again (closed unanswered: not saved).
        TestHost.Messages.Clear()
        ' No answer is queued this time, so the question is only recorded, and the edits stay
        ' unsaved.
        TestHost.Click(scr.btnExit)
        Assert.Contains("Do you wish to save your changes?", TestHost.Messages)
    End Sub

    <Fact>
    Public Sub StockInventoryAddsStockWithTheDefaultLengthAndQuantity()
        Dim stock As ctlStockInventory = FromDatabaseMenu(Function(menu) menu.btnStockInventory, ShowScreenTypes.StockInventory)

        TestHost.Click(stock.btnAdd)
        TypeIn(Grid(stock), Grid(stock).Row, "PARTNAME", "STOCK PART 1")
        TestHost.Click(stock.btnUpdate)
        ' A stock added without a length or quantity is saved with 999 pieces and the default
        ' stock length.
        Assert.Equal(1, Rows("SELECT * FROM STOCK WHERE PARTNAME = @p0 AND QTY = 999 AND LENGTH = @p1", "STOCK PART 1", dDefaultStockLength).Count)
    End Sub

    <Fact>
    Public Sub StockInventoryKeepsANewStockInPlaceAtItsFirstEdit()
        Sql("INSERT INTO STOCK (RACKNAME, BINNO, PARTNAME, LENGTH, FINISH, QTY) VALUES ('R1', 1, 'STOCK PART M', 144, 'MILL', 5)")
        Dim stock As ctlStockInventory = FromDatabaseMenu(Function(menu) menu.btnStockInventory, ShowScreenTypes.StockInventory)
        TestHost.Click(stock.btnAdd)
        ' The added stock is last; it matches no other stock, so it stays there.
        Dim r As Integer = Grid(stock).Rows.Count - 2
        TypeIn(Grid(stock), r, "PARTNAME", "STOCK PART N")
        ' The edited name must still be in the same row, so the edit did not move the new stock
        ' elsewhere in the grid.
        Assert.Equal("STOCK PART N", Grid(stock)(r, "PARTNAME"))
    End Sub

    <Fact>
    Public Sub ChuckLibraryTakesAChuckTypedIntoItsNewRow()
        Dim scr As ctlChuckLibrary = FromDatabaseMenu(Function(menu) menu.btnChuckLibrary, ShowScreenTypes.ChuckLibrary)

        ' Typing a name (not a Yes/No) into the new row must not stop the program.
        TypeIn(Grid(scr), Grid(scr).Rows.Count - 1, "ChuckName", "CHUCK A")
        TestHost.Click(scr.btnUpdate)
        ' The typed chuck must reach ChuckLibrary2 on UPDATE.
        Assert.Equal(1, Rows("SELECT * FROM ChuckLibrary2 WHERE ChuckName = @p0", "CHUCK A").Count)
    End Sub

    <Fact>
    Public Sub ChuckLibraryAsksToSaveASizeTypedIntoItsBoxAtExit()
        Sql("INSERT INTO ChuckLibrary2 (ChuckName) VALUES ('CHUCK B')")
        Dim scr As ctlChuckLibrary = FromDatabaseMenu(Function(menu) menu.btnChuckLibrary, ShowScreenTypes.ChuckLibrary)
        Grid(scr).Select(Grid(scr).FindRow("CHUCK B", 1, Grid(scr).Cols.IndexOf("ChuckName"), False), 1)
        ' The size is typed into the box, not the grid, and that edit alone must make Exit ask to
        ' save.
        scr.txtDim1.Text = "12.5"
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnExit)
        Assert.Contains("Do you wish to save your changes?", TestHost.Messages)
    End Sub
    <Fact>
    Public Sub ChuckLibraryDeleteWithNoChuckListedLeavesTheButtonInUse()
        ' With the table emptied the grid lists no chuck, which is the case under test.
        Sql("DELETE FROM ChuckLibrary2")
        Dim scr As ctlChuckLibrary = FromDatabaseMenu(Function(menu) menu.btnChuckLibrary, ShowScreenTypes.ChuckLibrary)
        TestHost.Click(scr.btnDelete)
        ' DELETE with nothing to delete must not leave its own button disabled.
        Assert.True(scr.btnDelete.Enabled)
    End Sub

    <Fact>
    Public Sub ChuckLibraryDefaultTickedWhileTheFilterHidesTheOldDefaultLeavesOneDefault()
        Sql("DELETE FROM ChuckLibrary2")
        Sql("INSERT INTO ChuckLibrary2 (ChuckName, IsDefault) VALUES (@p0, 1)", "CHUCK OLD")
        Sql("INSERT INTO ChuckLibrary2 (ChuckName, IsDefault) VALUES (@p0, 0)", "CHUCK NEW")
        Dim scr As ctlChuckLibrary = FromDatabaseMenu(Function(menu) menu.btnChuckLibrary, ShowScreenTypes.ChuckLibrary)
        ' The filter hides CHUCK OLD, so the old default is not on screen when the new one is
        ' ticked.
        scr.txtFilter.Text = "NEW"
        Dim g As C1.Win.C1FlexGrid.C1FlexGrid = Grid(scr)
        g.Select(g.FindRow("CHUCK NEW", 1, g.Cols.IndexOf("ChuckName"), False), g.Cols.IndexOf("IsDefault"))
        ' Starting an edit on CHUCK NEW's IsDefault cell is how the test ticks it.
        g.StartEditing()
        TestHost.Click(scr.btnUpdate)
        ' The hidden old default must be cleared as well, which leaves CHUCK NEW as the only
        ' default.
        Assert.Equal({"CHUCK NEW"}, Rows("SELECT ChuckName FROM ChuckLibrary2 WHERE IsDefault = 1").Cast(Of DataRowView).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub ToolLibraryAddsAToolAndNamesItsTypeFromTheName()
        Dim scr As ctlToolLibrary = FromDatabaseMenu(Function(menu) menu.btnToolLibrary, ShowScreenTypes.ToolLibrary)

        TestHost.Click(scr.btnAdd)
        ' Every dimension, feed, speed, angle, collet and offset box gets 1, so none is left empty
        ' when UPDATE saves the tool.
        For Each t As TextBox In {scr.txtDim1, scr.txtDim2, scr.txtDim3, scr.txtDim4, scr.txtFeed, scr.txtRPM, scr.txtStepFeed,
                                  scr.txtStepRPM, scr.txtCSAngle, scr.txtCollet, scr.txtCSOffset}
            t.Text = "1"
        Next
        scr.txtToolName.Text = "D TEST 1"
        TestHost.Click(scr.btnUpdate)
        ' A name starting with D is a drill.
        Assert.Equal(1, Rows("SELECT * FROM DrillLib WHERE DrillName = @p0 AND DrillType = @p1", "D TEST 1", "Drill").Count)
    End Sub

    <Fact>
    Public Sub StockInventoryExportsItsStockToCsvAndImportsItBack()
        ShowScreen(ShowScreenTypes.StockInventory, True, False, True)
        Dim stock As ctlStockInventory = ScreenList(CurScreen)
        TestHost.Click(stock.btnAdd)
        TypeIn(Grid(stock), Grid(stock).Row, "PARTNAME", "CSV PART")
        TestHost.Click(stock.btnUpdate)
        ' The screen is fetched again after UPDATE, so the export and import clicks go to the
        ' control on screen.
        stock = ScreenList(CurScreen)

        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexStock.csv")
        ' Deleting the file first means the line read back can only have come from the export.
        IO.File.Delete(file)
        AnswerFileDialog(file, "Save")
        TestHost.ClickAndAnswer(stock.btnExport)
        Assert.Contains(IO.File.ReadAllLines(file), Function(l) l.Contains("CSV PART"))

        ' The import reads rack, bin, part, length, finish and quantity by position, after a header line.
        IO.File.WriteAllLines(file, {"RACK,BIN,PART,LENGTH,FINISH,QTY", "R1,2,CSV IMPORTED,144,ANOD,5"})
        AnswerFileDialog(file, "Open")
        TestHost.ClickAndAnswer(stock.btnImport)
        ' The import only fills the grid. UPDATE is what writes the imported stock to STOCK.
        TestHost.Click(stock.btnUpdate)
        ' 144 and 5 are the fourth and sixth fields of the data line, so the fields were read by
        ' position and the header line was skipped.
        Assert.Equal(1, Rows("SELECT * FROM STOCK WHERE PARTNAME = @p0 AND LENGTH = 144 AND QTY = 5", "CSV IMPORTED").Count)
    End Sub

    <Fact>
    Public Sub CarouselLibraryOfARobotMachineKeepsItsPlacesAndLoadsATool()
        ' A robot machine: a carousel motor among its motors and the robot in use, read as at the start.
        Restore = AddressOf TestHost.UseNoRobot
        ' Restore is set before the switch, so the machine goes back to no robot even if the
        ' switch or a later step fails.
        TestHost.UseRobot()
        Sql("INSERT INTO DrillLib (DRILLNAME, DRILLTYPE) VALUES ('D CAROUSEL', 'Drill')")

        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        ' The carousel button must be shown on this robot machine before it is pressed.
        Assert.True(menu.btnCarouselLibrary.Visible)
        TestHost.Click(menu.btnCarouselLibrary)
        Assert.Equal(ShowScreenTypes.CarouselLibrary, CurScreen)
        Dim scr As ctlCarouselLibrary = ScreenList(CurScreen)
        ' The loop pumps messages until the top spindle picker lists the drill, and gives up after
        ' 10 seconds.
        Dim t As Date = Now
        ' The library fills the pickers one by one, the places' before the spindles'.
        While Not scr.cboTopSpindle.Items.Contains("D CAROUSEL") AndAlso (Now - t).TotalSeconds < 10
            Application.DoEvents()
        End While
        ' Choosing the drill for place 3 and for the top spindle gives the save one carousel row
        ' and one assignment to write.
        scr.cboTool3.SelectedItem = "D CAROUSEL"
        scr.cboTopSpindle.SelectedItem = "D CAROUSEL"
        TestHost.Click(scr.btnSave)
        Dim id As Integer = CInt(Rows("SELECT PKey FROM DrillLib WHERE DRILLNAME = @p0", "D CAROUSEL")(0)(0))
        ' Place 3 comes from the third tool picker, and the tool's id must match its DrillLib key.
        Assert.Equal(1, Rows("SELECT * FROM CarouselLibrary WHERE LocationNumber = 3 AND ToolName = @p0 AND ToolID = @p1", "D CAROUSEL", id).Count)
        Assert.Equal(1, Rows("SELECT * FROM DrillAssignments WHERE Drill = @p0 AND ToolName = @p1 AND ToolID = @p2", "TOP", "D CAROUSEL", id).Count)

        ' LOAD TOOLS offers the tools in the carousel and brings the chosen spindle to its load position.
        Dim offered As New List(Of String)
        TestHost.AnswerDialog(Of frmLoadCarouselTools)(Sub(f)
                                                  offered.AddRange(f.cboTool.Items.Cast(Of String))
                                                  f.cboLocation.Text = "TOP"
                                                  f.cboTool.Text = "D CAROUSEL"
                                                  f.btnLoad.PerformClick()
                                              End Sub)
        TestHost.ClickAndAnswer(scr.btnLoadTools)
        ' The load dialog offers only the one tool placed in the carousel.
        Assert.Equal({"D CAROUSEL"}, offered)
        Assert.True(Yas1.IsInLoadPosition("TOP"))

        ' 1-10 parks the top drill's X out of the carousel's way before the carousel turns.
        TestHost.Click(scr.btnMoveTo1_10)
        ' X must be within 3 decimal places of its minimum plus 0.125, the park position.
        Assert.Equal(MinDim(mTX) + 0.125!, Yas1.SMPosition(mTX, False), 3)
    End Sub

    <Fact>
    Public Sub BackupWritesTheUpdateInfoForTheUpdater()
        ' The backup writes UpdateInfo.txt, starts AutoUpdate.exe beside the program and ends the program
        ' (End). Here there is no AutoUpdate.exe, so its start fails before End and the test process lives on.
        Dim dir As String = GetAppPath(True)
        ' A precondition: with the updater present, the click would start it and end the program.
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "AutoUpdate.exe")))
        Dim oldUMID As String = UMID
        Restore = Sub() UMID = oldUMID
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        ' With no id in memory and none shown as stored, the backup has to make one, as the
        ' assertion below shows.
        UMID = ""
        ' The click throws from the process start, after UpdateInfo.txt has been written.
        Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() menu.btnBackupDatabases.PerformClick())
        ' The database folder, then this machine's id (made now, as it had none).
        Assert.NotEqual("", UMID)
        Assert.Equal({"C:\RhinoDB", UMID}, IO.File.ReadAllLines(IO.Path.Combine(dir, "UpdateInfo.txt")))
    End Sub

    <Fact>
    Public Sub BackupWritesTheStoredUMIDWhenNoneIsInMemory()
        Dim oldUMID As String = UMID
        Restore = Sub() UMID = oldUMID
        ' A fresh GUID cannot match any id already in memory or stored, so the file can only carry
        ' it if it was read from SystemSettings.
        Dim stored As String = Guid.NewGuid().ToString()
        Sql("UPDATE SystemSettings SET UMID = @p0 WHERE MachineNumber = @p1", stored, CInt(RhinoVersion))
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        ' The id in memory is blanked so the backup must fall back to the stored one.
        UMID = ""
        Assert.Throws(Of System.ComponentModel.Win32Exception)(Sub() menu.btnBackupDatabases.PerformClick())
        Assert.Equal({"C:\RhinoDB", stored}, IO.File.ReadAllLines(IO.Path.Combine(GetAppPath(True), "UpdateInfo.txt")))
    End Sub

    <Fact>
    Public Sub RacksAddEditAndDeleteARackWithAMinimumOfAtLeast24()
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)

        TestHost.Click(scr.btnAdd)
        scr.txtRackName.Text = "STOCK RACK T"
        ' A minimum of 30 is above 24, so this rack is accepted.
        scr.txtMinLength.Text = "30" : scr.txtMaxLength.Text = "240" : scr.txtNoBins.Text = "4" : scr.txtPerBin.Text = "10"
        TestHost.Click(scr.btnUpdate)
        ' A name with STOCK in it is a stock rack; a new rack accepts every finish and part.
        Assert.Equal(1, Rows("SELECT * FROM RackNames WHERE RackName = @p0 AND RACKTYPE = @p1 AND MinSize = 30 AND MaxSize = 240 AND NoBins = 4 AND PartsPerBin = 10", "STOCK RACK T", "STOCK").Count)
        Assert.Equal(2, Rows("SELECT * FROM AcceptRackItems WHERE AcceptItem = @p0 AND RACKID IN (SELECT RACKID FROM RackNames WHERE RackName = @p1)", "ALL", "STOCK RACK T").Count)

        Dim r As Integer = Grid(scr).FindRow("STOCK RACK T", 1, Grid(scr).Cols.IndexOf("RACKNAME"), False)
        Grid(scr).Select(r, 1)
        ' 12 is below 24, so the save is refused, and the stored minimum stays 30 as the query
        ' below checks.
        scr.txtMinLength.Text = "12"
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnUpdate)
        Assert.Contains("MINIMUM SIZE MUST BE LARGER THAN 24", TestHost.Messages)
        Assert.Equal(1, Rows("SELECT * FROM RackNames WHERE RackName = @p0 AND MinSize = 30", "STOCK RACK T").Count)
        ' 36 passes the check, and the same UPDATE then saves it over 30.
        scr.txtMinLength.Text = "36"
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM RackNames WHERE RackName = @p0 AND MinSize = 36", "STOCK RACK T").Count)

        ' The rack is found again by name rather than by an earlier row index before it is
        ' deleted.
        Grid(scr).Select(Grid(scr).FindRow("STOCK RACK T", 1, Grid(scr).Cols.IndexOf("RACKNAME"), False), 1)
        TestHost.Click(scr.btnDelete)
        ' DELETE only marks the rack, and UPDATE removes it from RackNames.
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(0, Rows("SELECT * FROM RackNames WHERE RackName = @p0", "STOCK RACK T").Count)
    End Sub

    <Fact>
    Public Sub EditingTheLastRackInTheGridKeepsItsRackID()
        Restore = Sub() Sql("DELETE FROM RackNames WHERE RackName = @p0", "ZZ DROP RACK")
        ' The ZZ name is expected to list last, which the assertion below checks before the edit.
        Sql("INSERT INTO RackNames (RACKID, RackName, RACKTYPE, DEFAULTRACK, MinSize, MaxSize, NoBins, PartsPerBin) VALUES (1, @p0, 'DROP', 0, 30, 240, 4, 10)", "ZZ DROP RACK")
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        ' The last rack sits above the add-new row.
        Dim r As Integer = Grid(scr).Rows.Count - 2
        Assert.Equal("ZZ DROP RACK", Grid(scr)(r, "RACKNAME"))
        ' Only the bin count is edited, and the saved row must still carry RACKID 1 with 6 bins.
        TypeIn(Grid(scr), r, "NOBINS", "6")
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM RackNames WHERE RackName = @p0 AND RACKID = 1 AND NoBins = 6", "ZZ DROP RACK").Count)
    End Sub

    <Fact>
    Public Sub RacksStayWhenTheSaveAskedForAtExitStopsOnAMinimumBelow24()
        Sql("INSERT INTO RackNames (RACKID, RackName, RACKTYPE, DEFAULTRACK, MinSize, MaxSize, NoBins, PartsPerBin) VALUES (1, @p0, 'DROP', 0, 30, 240, 4, 10)", "ZZ DROP RACK")
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        ' 12 is below the 24 minimum, so the save that Exit asks for must fail.
        TypeIn(Grid(scr), Grid(scr).Rows.Count - 2, "MINSIZE", "12")
        Restore = Sub() Sql("DELETE FROM RackNames WHERE RackName = @p0", "ZZ DROP RACK")
        ' Yes answers the save question, the check stops it, and the screen stays. The second Exit
        ' asks again with no answer queued.
        TestHost.AnswerDialog("Yes")
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnExit)
        Assert.Contains("MINIMUM SIZE MUST BE LARGER THAN 24", TestHost.Messages)
        Assert.Equal(ShowScreenTypes.Racks, CurScreen)
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnExit)
        Assert.Contains("Do you wish to save your changes?", TestHost.Messages)
    End Sub

    <Fact>
    Public Sub RacksAskToSaveASizeTypedIntoItsBoxAtExit()
        Sql("INSERT INTO RackNames (RACKID, RackName, RACKTYPE, DEFAULTRACK, MinSize, MaxSize, NoBins, PartsPerBin) VALUES (1, @p0, 'DROP', 0, 30, 240, 4, 10)", "ZZ DROP RACK")
        Restore = Sub() Sql("DELETE FROM RackNames WHERE RackName = @p0", "ZZ DROP RACK")
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        Grid(scr).Select(Grid(scr).FindRow("ZZ DROP RACK", 1, Grid(scr).Cols.IndexOf("RACKNAME"), False), 1)
        ' A size typed into the box, with no grid edit, must still count as a change when leaving.
        scr.txtMaxLength.Text = "200"
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnExit)
        Assert.Contains("Do you wish to save your changes?", TestHost.Messages)
    End Sub

    <Fact>
    Public Sub RacksDeleteWithNoRackListedDeletesNothing()
        ' Every rack is deleted, so the grid lists none.
        Sql("DELETE FROM RackNames")
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        TestHost.Click(scr.btnDelete)
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnExit)
        ' DELETE on an empty list changes nothing, so leaving must not ask to save.
        Assert.DoesNotContain("Do you wish to save your changes?", TestHost.Messages)
    End Sub

    <Fact>
    Public Sub ARackAddedAndThenARackAboveItDeletedIsSavedWithItsRackID()
        Sql("INSERT INTO RackNames (RACKID, RackName, RACKTYPE, DEFAULTRACK, MinSize, MaxSize, NoBins, PartsPerBin) VALUES (1, @p0, 'DROP', 0, 30, 240, 4, 10)", "ZZ DROP RACK")
        Restore = Sub() Sql("DELETE FROM RackNames WHERE RackName IN (@p0, @p1)", "ZZ DROP RACK", "STOCK RACK U")
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        ' ADD reserves the new rack's id before its fields are filled.
        TestHost.Click(scr.btnAdd)
        scr.txtRackName.Text = "STOCK RACK U"
        scr.txtMinLength.Text = "30" : scr.txtMaxLength.Text = "240" : scr.txtNoBins.Text = "4" : scr.txtPerBin.Text = "10"
        ' The rack above the new one is deleted before the single UPDATE that saves both changes.
        Grid(scr).Select(Grid(scr).FindRow("ZZ DROP RACK", 1, Grid(scr).Cols.IndexOf("RACKNAME"), False), 1)
        TestHost.Click(scr.btnDelete)
        TestHost.Click(scr.btnUpdate)
        ' The RackID reserved at ADD, which its accept items were written with.
        Assert.NotEmpty(Rows("SELECT * FROM AcceptRackItems WHERE RACKID IN (SELECT RACKID FROM RackNames WHERE RackName = @p0)", "STOCK RACK U"))
    End Sub

    <Fact>
    Public Sub RacksScrollDownTappedMovesOneRow()
        Restore = Sub() Sql("DELETE FROM RackNames WHERE RackName LIKE @p0", "ZZ SCROLL%")
        For i As Integer = 1 To 4
            ' Four racks keyed 901 to 904 give the grid more rows than one scroll step moves.
            Sql("INSERT INTO RackNames (RACKID, RackName, RACKTYPE, DEFAULTRACK, MinSize, MaxSize, NoBins, PartsPerBin) VALUES (@p0, @p1, 'DROP', 0, 30, 240, 4, 10)", 900 + i, "ZZ SCROLL " & i)
        Next
        Dim scr As ctlRacks = FromDatabaseMenu(Function(menu) menu.btnRacks, ShowScreenTypes.Racks)
        Grid(scr).Select(1, 1)
        ' Calls the protected mouse handlers of the scroll button by reflection with a left-button
        ' event, as a touch press and release would raise them.
        Dim mouse = Sub(e As String) GetType(Control).GetMethod(e, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(scr.btnScrollDown, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        ' A tap on the touch screen: its release is already waiting when the press is handled.
        scr.BeginInvoke(Sub() mouse("OnMouseUp"))
        mouse("OnMouseDown")
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        ' Messages are pumped for a full second, so a press that stayed held for longer would have
        ' moved further than one row.
        Do While sw.ElapsedMilliseconds < 1000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' One tap from row 1 must land on row 2.
        Assert.Equal(2, Grid(scr).Row)
    End Sub

    <Fact>
    Public Sub DoorSelectListsADoorWithNoFabRowsWithoutAnError()
        Dim run As FabParams = FabRun
        ' Restore removes the order 990 rows and puts FabRun back to the value read above.
        Restore = Sub()
                      Sql("DELETE FROM Cutlist WHERE OrderID = 990")
                      FabRun = run
                  End Sub
        ' The run is set to the part, finish and batch of the row inserted below, so the door
        ' select screen lists that door.
        FabRun.OrderID = 990 : FabRun.PartName = "DOOR STILE" : FabRun.Finish = "MILL" : FabRun.Batch = "A"
        ' The row is fab-only with a door id and name, and no FabData rows are written for it.
        Sql("INSERT INTO Cutlist (OrderID, NAME, FINISH, BATCH, QTY, QTY_CUT, LENGTH, CutLength, FabOnly, FabData, DoorGUID, DoorName) VALUES (990, @p0, @p1, @p2, 1, 0, 80, 80, 1, 'HOLE', NEWID(), @p3)", "DOOR STILE", "MILL", "A", "DOOR 1")
        TestHost.Messages.Clear()
        ShowScreen(ShowScreenTypes.Fab5SelectDoor, True, False, True)
        ' Row 1 is the first row under the header, and the door's name must be shown there.
        Assert.Equal("DOOR 1", Grid(CurctlFab5DoorSelect)(1, "NAME"))
        ' Listing the door must raise no message.
        Assert.Empty(TestHost.Messages)
    End Sub

    <Fact>
    Public Sub UpdateCheckAtTheStartStoresTheVersionAndFindsNoNewerOne()
        ' The start's Google thread (modGoogle.InitializeGoogleThread) runs GoogleStartup: after a new
        ' version it reads the customer data and stores the running version, then reads the version notes.
        Sql("UPDATE SystemSettings SET LastVersion = NULL")
        ' A NULL LastVersion makes the start treat this as a new version. VersionAvailable and
        ' UpdateUrgency are given values that the check must overwrite.
        VersionAvailable = "" : UpdateUrgency = "OLD"
        TestHost.Messages.Clear()
        InitializeGoogleThread()
        tGoogle.Start()
        ' Messages are pumped while the thread runs, so any work it sends to the UI thread can
        ' complete.
        While tGoogle.IsAlive
            Application.DoEvents()
        End While
        Dim running As String = Global.TelneDex.My.MyProject.Application.Info.Version.ToString
        Assert.Empty(TestHost.Messages)
        Assert.True(bCheckForUpdate)
        ' The running version, taken from the assembly's info, must now be stored as LastVersion.
        Assert.Equal(1, Rows("SELECT * FROM SystemSettings WHERE LastVersion = @p0", running).Count)
        Assert.Equal(running, VersionAvailable)
        Assert.Equal("", UpdateUrgency)
    End Sub

    <Fact>
    Public Sub F4ListsTheChangesMadeToFabsAndFiltersThem()
        Sql("INSERT INTO Orders (NAME) VALUES ('LOG ORDER')")
        ' The order's key is read back and joined into the cut list and fab rows below, so all
        ' three are tied to one order.
        Dim order As String = Rows("SELECT PKey FROM Orders WHERE NAME = @p0", "LOG ORDER")(0)(0).ToString
        Sql("INSERT INTO Cutlist (OrderID, OrderName, NAME, FINISH) VALUES (" & order & ", 'LOG ORDER', 'LOG PART', 'MILL')")
        Dim part As String = Rows("SELECT PKey FROM Cutlist WHERE NAME = @p0", "LOG PART")(0)(0).ToString
        Dim fab As String = Guid.NewGuid.ToString
        Sql("INSERT INTO FabData (OrderID, CutListID, FabLocation, ActionDescriptor, UniqueFabID) VALUES (" & order & ", " & part & ", 'TOP', 'HOLE', '" & fab & "')")
        ' Two changes to the same fab, one to XLocation and one to Tool, give the filter something
        ' to narrow down.
        Sql("INSERT INTO UniqueFabsChangeLog (OrderID, UniqueFabID, ColumnName, OldValue, NewValue, DateModified) VALUES (" & order & ", '" & fab & "', 'XLocation', '1', '2', '2026-12-15 10:00:00'), (" & order & ", '" & fab & "', 'Tool', 'D1', 'D2', '2026-12-15 10:05:00')")

        ' Calls the main form's protected key handler with F4 by reflection, as a key press would.
        ' Single then demands exactly one change log form.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TestHost.MainForm(), New Object() {New KeyEventArgs(Keys.F4)})
        Application.DoEvents()
        Dim f As frmUniqueFabsChangeLog = Application.OpenForms.OfType(Of frmUniqueFabsChangeLog).Single()
        Try
            ' Subtracting the fixed header rows counts the data rows, so both logged changes are
            ' listed.
            Assert.Equal(2, f.fg1.Rows.Count - f.fg1.Rows.Fixed)
            Assert.Contains("LOG ORDER", f.cboOrderName.Items.Cast(Of Object).Select(Function(o) o.ToString))
            f.cboColumnName.Text = "Tool"
            TestHost.Click(f.btnApply)
            ' Filtering on Tool leaves one row, whose NewValue is D2.
            Assert.Equal(1, f.fg1.Rows.Count - f.fg1.Rows.Fixed)
            Assert.Equal("D2", f.fg1(f.fg1.Rows.Fixed, "NewValue").ToString)
        Finally
            ' Closing the form in Finally keeps it from staying open into the next test, even when
            ' an assertion fails.
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MatchPartsOfALibraryPartAreSavedWithIt()
        ' The match part column has its button for these customers (a saved setting).
        UseCustomer("EVLETIA")
        Sql("INSERT INTO EXTRUSION (PART_NAME) VALUES ('MATCH A')")

        ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
        Dim g As C1.Win.C1FlexGrid.C1FlexGrid = Grid(ScreenList(CurScreen))
        ' The dialog puts MATCH B in its first data row, below the fixed rows, with MILL as the
        ' finish, and saves.
        TestHost.AnswerDialog(Of frmMatchParts)(Sub(f)
                                           f.fg1(f.fg1.Rows.Fixed, "Part Name") = "MATCH B"
                                           f.fg1(f.fg1.Rows.Fixed, "Finish") = "MILL"
                                           f.btnUpdate.PerformClick()
                                       End Sub)
        g.Select(g.FindRow("MATCH A", 1, g.Cols.IndexOf("PART_NAME"), False), g.Cols.IndexOf("MatchPart"))
        ' Starting an edit on the MatchPart cell opens the match parts dialog.
        g.StartEditing()
        ' An empty queue shows that the queued answer was used, so the dialog did open.
        Assert.Empty(TestHost.Answers)
        Assert.Equal(1, Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = @p0 AND MatchPart = @p1 AND MatchFinish = @p2", "MATCH A", "MATCH B", "MILL").Count)
    End Sub

    <Fact>
    Public Sub DoorMachineLabelSetupSavesANewLabelAndTheFieldsItPrints()
        ' The door machine's settings screen offers the label setup (the model is the saved settings row's).
        Restore = AddressOf TestHost.UseSeedModel
        ' The door machine model gives the door settings screen, which has the label setup button.
        TestHost.UseModel(RV.vDoorMachine)
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettingsDoor = ScreenList(CurScreen)

        ' NEW LABEL asks the name in an input box and adds the label's first field row; UPDATE saves the fields.
        TestHost.Answers.Add(Function(f)
                                 If TypeOf f IsNot frmLabelSetup Then Return False
                                 Dim ls As frmLabelSetup = f
                                 ' BeginInvoke runs these steps after the label form is up, while
                                 ' the predicate returns True at once.
                                 ls.BeginInvoke(Sub()
                                                    ' The name answer is queued before NEW LABEL asks
                                                    ' for it.
                                                    AnswerInputBox("DOOR LABEL")
                                                    ls.btnNewLabel.PerformClick()
                                                    ' The field name's button opens the field list of that field.
                                                    TestHost.AnswerDialog(Of frmLabelFields)(Sub(lf)
                                                                                                lf.fg1(1, "Field Name") = "NAME"
                                                                                                lf.btnUpdate.PerformClick()
                                                                                            End Sub)
                                                    Dim g As C1.Win.C1FlexGrid.C1FlexGrid = ls.Controls.Find("fgFields", True)(0)
                                                    g.Select(1, g.Cols.IndexOf("FieldName"))
                                                    ' Starting an edit on the first row's FieldName cell
                                                    ' opens the field list, which the queued answer
                                                    ' fills with NAME.
                                                    g.StartEditing()
                                                    ls.btnUpdate.PerformClick()
                                                    ls.Close()
                                                End Sub)
                                 Return True
                             End Function)
        TestHost.ClickAndAnswer(scr.btnLabelSetup)
        Dim id As Integer = CInt(Rows("SELECT ID FROM Labels WHERE LabelName = @p0", "DOOR LABEL")(0)(0))
        ' The field is saved under the new label's ID, with N/A as its FracDec.
        Assert.Equal(1, Rows("SELECT * FROM LabelFields WHERE FieldName = @p0 AND FracDec = @p1 AND LabelID = @p2", "NAME", "N/A", id).Count)
    End Sub

    <Fact>
    Public Sub DoorMachineSettingsUpdateKeepsTheMeasureToleranceAndSavesTheMeasureVelocity()
        ' A measure tolerance of 0 turns the stock length check off (modFabFunctions), so UPDATE must keep the stored one.
        Dim oldVelocity As Single = MeasureVelocity
        Restore = Sub()
                      Sql("UPDATE OPTIONS SET MeasureTolerance = NULL")
                      Sql("UPDATE SystemSettings SET MeasureVelocity = @p0", oldVelocity)
                      TestHost.UseSeedModel()
                  End Sub
        ' A tolerance other than 0 is seeded, so keeping it can be told apart from clearing it.
        Sql("UPDATE OPTIONS SET MeasureTolerance = 0.25")
        TestHost.UseModel(RV.vDoorMachine)
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettingsDoor = ScreenList(CurScreen)

        scr.txtMeasureVelocity.Text = "2.5"
        TestHost.Click(scr.btnUpdate)
        ' UPDATE must leave the stored tolerance at 0.25, because 0 turns the stock length check
        ' off.
        Assert.Equal(1, Rows("SELECT * FROM OPTIONS WHERE MeasureTolerance = 0.25").Count)
        ' The velocity typed into the box must be saved.
        Assert.Equal(1, Rows("SELECT * FROM SystemSettings WHERE MeasureVelocity = 2.5").Count)
    End Sub

    <Fact>
    Public Sub RenamingALabelKeepsItOnThePartsThatPrintIt()
        ' RENAME asks the new name in an input box; a part that prints the label as its custom label follows it.
        Restore = AddressOf TestHost.UseSeedModel
        TestHost.UseModel(RV.vDoorMachine)
        Sql("INSERT INTO Labels (LabelName) VALUES ('OLD LABEL')")
        ' The part prints OLD LABEL as its custom label, so the rename must carry over to it.
        Sql("INSERT INTO EXTRUSION (PART_NAME, CustomLabel) VALUES ('LABEL PART', 'OLD LABEL')")
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettingsDoor = ScreenList(CurScreen)
        TestHost.Answers.Add(Function(f)
                                 If TypeOf f IsNot frmLabelSetup Then Return False
                                 Dim ls As frmLabelSetup = f
                                 ls.BeginInvoke(Sub()
                                                    AnswerInputBox("NEW LABEL")
                                                    ' The old label is selected before RENAME, whose
                                                    ' input box the queued answer fills with NEW LABEL.
                                                    ls.lbLabelName.SelectedItem = "OLD LABEL"
                                                    ls.btnRename.PerformClick()
                                                    ls.Close()
                                                End Sub)
                                 Return True
                             End Function)
        TestHost.ClickAndAnswer(scr.btnLabelSetup)
        Assert.Equal(1, Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = @p0 AND CustomLabel = @p1", "LABEL PART", "NEW LABEL").Count)
    End Sub

    ''' <summary>A query that fails on every try is reported and gives no view; it does not throw to the caller.</summary>
    <Fact>
    Public Sub AQueryThatFailsOnEveryTryIsReportedAndNotThrown()
        TestHost.Messages.Clear()
        ' The table does not exist, so the query fails on every try, and the call must return
        ' Nothing instead of throwing.
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT * FROM NoSuchTable", modDbsUtils.DataDB, "", True)
        Assert.Null(dv)
        ' The reported message must name the failing table.
        Assert.Contains(TestHost.Messages, Function(m) m.Contains("NoSuchTable"))
    End Sub

    ''' <summary>
    ''' An external database that did not answer is not taken as open by the next caller (a cut or a
    ''' stick logged to it): each call connects again and reports False.
    ''' </summary>
    <Fact>
    Public Sub AnExternalDatabaseThatDidNotAnswerIsNotTakenAsOpenLater()
        Dim was() As String = {sExtServerName, sExtDatabaseName, sExtServerUserID, sExtServerPass}
        ' Restore puts the four connection settings back and drops any external connection the
        ' test left behind.
        Restore = Sub()
                      sExtServerName = was(0) : sExtDatabaseName = was(1) : sExtServerUserID = was(2) : sExtServerPass = was(3)
                      modDbsUtils.ExtDB = Nothing
                  End Sub
        ' A server on this machine at a port nothing listens on.
        sExtServerName = "127.0.0.1,1" : sExtDatabaseName = "EXTDB" : sExtServerUserID = "user" : sExtServerPass = "pass"
        ' Starting with no connection makes the first call try to connect.
        modDbsUtils.ExtDB = Nothing
        ' Nothing answers on that port, so the connection fails and the call returns False.
        Assert.False(modDbsUtils.OpenExternalDB())
        ' The second call must try again and fail again, not return True for the connection that
        ' never opened.
        Assert.False(modDbsUtils.OpenExternalDB(), "the connection that did not open was taken as open")
    End Sub
End Class
