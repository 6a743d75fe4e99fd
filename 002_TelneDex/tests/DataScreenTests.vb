Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>
''' The database menu's libraries, the system settings and their dialogs, security and users: each
''' opened the way the program opens it, its buttons clicked, the database read back.
''' </summary>
Public Class DataScreenTests
    Implements IDisposable
    Public Sub New()
        TestHost.Start()
    End Sub

    ''' <summary>Each test ends back on the main menu, where the operator starts.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestHost.Answers.Clear()
        ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next file dialog as the operator does: types FileName into its name box and presses
    ''' the button named Button ("Save" or "Open").
    ''' </summary>
    Private Shared Sub AnswerFileDialog(FileName As String, Button As String)
        TestHost.Answers.Add(Function(f)
                        If f.GetType().Assembly Is GetType(frmMain).Assembly Then Return False
                        Dim all As List(Of Control) = TestHost.Find(Of Control)(f)
                        Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "").Trim = Button)
                        Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        If ok Is Nothing OrElse box Is Nothing Then Return False
                        box.Text = FileName
                        ok.PerformClick()
                        Return True
                    End Function)
    End Sub

    ''' <summary>Types Text into a grid cell as the operator does: the cell editor opens, takes the text, closes.</summary>
    Private Shared Sub TypeIn(g As C1.Win.C1FlexGrid.C1FlexGrid, r As Integer, col As String, text As String)
        g.Select(r, g.Cols.IndexOf(col))
        Assert.True(g.StartEditing())
        g.Controls.Cast(Of Control).First(Function(c) TypeOf c IsNot ScrollBar).Text = text
        g.FinishEditing()
        Application.DoEvents()
    End Sub

    ''' <summary>The screen's grid fg1 (private in some designers).</summary>
    Private Shared Function Grid(scr As Control) As C1.Win.C1FlexGrid.C1FlexGrid
        Return DirectCast(scr.Controls.Find("fg1", True)(0), C1.Win.C1FlexGrid.C1FlexGrid)
    End Function

    Private Shared Function Rows(sql As String) As Integer
        Return modDbsUtils.GetDataView(sql, modDbsUtils.DataDB, "", False).Count
    End Function

    <Fact>
    Public Sub DatabaseMenuOpensTheDropLibraryWhichAddsEditsAndDeletesDrops()
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        TestHost.Click(menu.btnDropInventory)
        Assert.Equal(ShowScreenTypes.DropInventory, CurScreen)
        Dim drops As ctlDropInventory = ScreenList(CurScreen)

        ' The pull list hands its part on: ADD fills it in.
        drops.sJobPartName = "DROP TEST"
        drops.sJobFinish = "MILL"
        TestHost.Click(drops.btnAdd)
        drops.fg1(drops.fg1.Row, "LENGTH") = 48
        TestHost.Click(drops.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM DROPS WHERE PARTNAME = 'DROP TEST' AND FINISH = 'MILL' AND LENGTH = 48"))

        Dim r As Integer = drops.fg1.FindRow("DROP TEST", 1, drops.fg1.Cols.IndexOf("PARTNAME"), False)
        drops.fg1.Select(r, 1)
        TestHost.Click(drops.btnDelete)
        TestHost.Click(drops.btnUpdate)
        Assert.Equal(0, Rows("SELECT * FROM DROPS WHERE PARTNAME = 'DROP TEST'"))
    End Sub

    <Fact>
    Public Sub AcceptableItemsOfARackAreSavedForThatRack()
        ' As the racks screen's "Acceptable Items" button does.
        ShowScreen(ShowScreenTypes.AcceptableParts, True, False, True)
        CurctlAcceptableParts.Rackname = "RACK 7"
        CurctlAcceptableParts.RackID = 7
        CurctlAcceptableParts.SetupScreen()
        Dim scr As ctlAcceptableParts = ScreenList(CurScreen)
        Assert.Same(CurctlAcceptableParts, scr)

        Dim r As Integer = scr.fg1.Rows.Add().Index
        scr.fg1(r, "AcceptCategory") = "FINISH"
        scr.fg1(r, "AcceptItem") = "ANOD"
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM AcceptRackItems WHERE RACKID = 7 AND AcceptCategory = 'FINISH' AND AcceptItem = 'ANOD'"))
    End Sub

    <Fact>
    Public Sub SystemSettingsAreSavedAndReadBackAtTheNextLoad()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim oldMachineID As String = MachineIdentifier
        Dim oldMfg As String = Mfg
        Dim oldRPM As Single = SawRPM
        Dim oldMotionLog As Boolean = bMotionLog
        Try
            scr.txtCompanyName.Text = "TEST COMPANY"
            scr.txtSawRPM.Text = "2800"
            scr.txtMachineID.Text = "M-42"
            scr.tsMotionLog.Checked = True
            TestHost.Click(scr.btnUpdate)
            Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)

            MachineIdentifier = "" : SawRPM = 0 : bMotionLog = False
            PID_TPS.Load_Defaults()
            Assert.Equal("M-42", MachineIdentifier)
            Assert.Equal(2800, SawRPM)
            Assert.True(bMotionLog)
            Assert.Equal("TEST COMPANY", Mfg)

            ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
            scr = ScreenList(CurScreen)
            Assert.Equal("M-42", scr.txtMachineID.Text)
        Finally
            MachineIdentifier = oldMachineID
            Mfg = oldMfg
            SawRPM = oldRPM
            bMotionLog = oldMotionLog
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub SystemSettingsRefuseASawRpmOutOfRangeAndSaveNothing()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim kerf As Single = Saw_Kerf
        scr.txtCompanyName.Text = "TEST COMPANY"
        scr.txtSawRPM.Text = "5000"
        scr.txtSawKerf.Text = "0.5"
        TestHost.Messages.Clear()
        TestHost.Click(scr.btnUpdate)
        Assert.Contains("SAW RPM MUST BE BETWEEN 2550 and 3000", TestHost.Messages)
        Assert.Equal(ShowScreenTypes.SystemSettings, CurScreen)
        Assert.Equal(kerf, Saw_Kerf)
    End Sub

    <Fact>
    Public Sub SecurityChangesThePasskeyOnlyWithTheOldOne()
        Dim old As Integer = MainPasscode
        Try
            ShowScreen(ShowScreenTypes.Security, True, False, True)
            Dim scr As ctlSecurity = ScreenList(CurScreen)
            scr.txtOldPasskey.Text = (old + 1).ToString
            scr.txtNewPasskey.Text = "4321"
            TestHost.Messages.Clear()
            TestHost.Click(scr.btnUpdate)
            Assert.Contains("PASSKEY HAS NOT BEEN CHANGED", TestHost.Messages)
            Assert.Equal(old, CInt(MainPasscode))

            ShowScreen(ShowScreenTypes.Security, True, False, True)
            scr = ScreenList(CurScreen)
            scr.txtOldPasskey.Text = old.ToString
            scr.txtNewPasskey.Text = "4321"
            TestHost.Click(scr.btnUpdate)
            Assert.Contains("PASSKEY HAS BEEN CHANGED", TestHost.Messages)
            MainPasscode = 0
            PID_TPS.Load_Defaults()
            Assert.Equal(4321, CInt(MainPasscode))
        Finally
            MainPasscode = old
            PID_TPS.Update_defaults()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedSettingsOpenOnlyWithThePasscode()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
        Dim opened As Boolean = False

        TestHost.AnswerKeypad((MainPasscode + 1).ToString)
        TestHost.ClickAndAnswer(scr.btnAdvancedSettings)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmAdvancedSettings)

        Dim wasOn As Boolean = (Rows("SELECT * FROM Options WHERE AddPartsOnMerge = 1") = 1)
        TestHost.AnswerKeypad(MainPasscode.ToString)
        TestHost.AnswerDialog(Of frmAdvancedSettings)(Sub(f)
                                                 opened = True
                                                 f.tsAddPartsOnMerge.Checked = Not wasOn
                                                 f.btnUpdate.PerformClick()
                                             End Sub)
        TestHost.ClickAndAnswer(scr.btnAdvancedSettings)
        Assert.True(opened)
        Assert.Equal(1, Rows("SELECT * FROM Options WHERE AddPartsOnMerge = " & If(wasOn, 0, 1)))
        modDbsUtils.ExecuteSQL("UPDATE Options SET AddPartsOnMerge = " & If(wasOn, 1, 0), modDbsUtils.DataDB)
    End Sub

    <Fact>
    Public Sub QcAndExternalDatabaseSettingsAreSaved()
        ShowScreen(ShowScreenTypes.SystemSettings, True, False, True)
        Dim scr As ctlSystemSettings = ScreenList(CurScreen)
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

        bQCEnabled = False : QCType = "" : QCAmount = 0 : sExtServerName = "" : sExtDatabaseName = ""
        PID_TPS.Load_Defaults()
        Assert.True(bQCEnabled)
        Assert.Equal("TIME", QCType)
        Assert.Equal(15.0!, QCAmount)
        Assert.Equal("EXTSERVER", sExtServerName)
        Assert.Equal("EXTDB", sExtDatabaseName)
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
                                          f.cboLevel.Text = "1"
                                          f.btnNewUser.PerformClick()
                                      End Sub)
            TestHost.ClickAndAnswer(scr.btnUserList)
            Assert.Equal(1, Rows("SELECT * FROM Users WHERE UserID = '3030' AND ClearanceLevel = '1'"))

            Dim login As New frmLogin
            login.Show()
            Application.DoEvents()
            login.txtUserID.Text = "3030"
            login.txtPassword.Text = "4040"
            TestHost.Click(login.btnLogIn)
            Assert.Equal("3030", CurrentUserID)
            Assert.Equal("1", CurrentClearanceLevel)

            ' Clearance 1 locks the libraries on the database menu.
            ShowScreen(ShowScreenTypes.Databases, True, False, True)
            Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
            Assert.False(menu.btnPartsLibrary.Enabled)
            Assert.False(menu.btnToolLibrary.Enabled)
        Finally
            bForceLogin = oldForce
            PID_TPS.Update_defaults()
            CurrentClearanceLevel = oldLevel
        End Try
    End Sub
    <Fact>
    Public Sub PartsLibraryAddsAPartToTheLibrary()
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        TestHost.Click(menu.btnPartsLibrary)
        Assert.Equal(ShowScreenTypes.PartsLibrary, CurScreen)
        Dim scr As ctlPartsLibrary = ScreenList(CurScreen)
        Assert.Same(CurctlPartsLibrary, scr)

        TestHost.Click(scr.btnAdd)
        TypeIn(Grid(scr), Grid(scr).Row, "PART_NAME", "LIB PART 1")
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM EXTRUSION WHERE PART_NAME = 'LIB PART 1'"))
    End Sub

    <Fact>
    Public Sub StockInventoryAddsStockWithTheDefaultLengthAndQuantity()
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        TestHost.Click(menu.btnStockInventory)
        Assert.Equal(ShowScreenTypes.StockInventory, CurScreen)
        Dim stock As ctlStockInventory = ScreenList(CurScreen)

        TestHost.Click(stock.btnAdd)
        TypeIn(Grid(stock), Grid(stock).Row, "PARTNAME", "STOCK PART 1")
        TestHost.Click(stock.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM STOCK WHERE PARTNAME = 'STOCK PART 1' AND QTY = 999 AND LENGTH = " & dDefaultStockLength))
    End Sub

    <Fact>
    Public Sub ChuckLibraryTakesAChuckTypedIntoItsNewRow()
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        TestHost.Click(menu.btnChuckLibrary)
        Assert.Equal(ShowScreenTypes.ChuckLibrary, CurScreen)
        Dim scr As ctlChuckLibrary = ScreenList(CurScreen)

        ' Typing a name (not a Yes/No) into the new row must not stop the program.
        TypeIn(Grid(scr), Grid(scr).Rows.Count - 1, "ChuckName", "CHUCK A")
        TestHost.Click(scr.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM ChuckLibrary2 WHERE ChuckName = 'CHUCK A'"))
    End Sub
    <Fact>
    Public Sub ToolLibraryAddsAToolAndNamesItsTypeFromTheName()
        ShowScreen(ShowScreenTypes.Databases, True, False, True)
        Dim menu As ctlDatabaseMenu = ScreenList(CurScreen)
        TestHost.Click(menu.btnToolLibrary)
        Assert.Equal(ShowScreenTypes.ToolLibrary, CurScreen)
        Dim scr As ctlToolLibrary = ScreenList(CurScreen)

        TestHost.Click(scr.btnAdd)
        For Each t As TextBox In {scr.txtDim1, scr.txtDim2, scr.txtDim3, scr.txtDim4, scr.txtFeed, scr.txtRPM, scr.txtStepFeed,
                                  scr.txtStepRPM, scr.txtCSAngle, scr.txtCollet, scr.txtCSOffset}
            t.Text = "1"
        Next
        scr.txtToolName.Text = "D TEST 1"
        TestHost.Click(scr.btnUpdate)
        ' A name starting with D is a drill.
        Assert.Equal(1, Rows("SELECT * FROM DrillLib WHERE DrillName = 'D TEST 1' AND DrillType = 'Drill'"))
    End Sub

    <Fact>
    Public Sub StockInventoryExportsItsStockToCsvAndImportsItBack()
        ShowScreen(ShowScreenTypes.StockInventory, True, False, True)
        Dim stock As ctlStockInventory = ScreenList(CurScreen)
        TestHost.Click(stock.btnAdd)
        TypeIn(Grid(stock), Grid(stock).Row, "PARTNAME", "CSV PART")
        TestHost.Click(stock.btnUpdate)
        stock = ScreenList(CurScreen)

        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelneDexStock.csv")
        IO.File.Delete(file)
        AnswerFileDialog(file, "Save")
        TestHost.ClickAndAnswer(stock.btnExport)
        Assert.Contains(IO.File.ReadAllLines(file), Function(l) l.Contains("CSV PART"))

        ' The import reads rack, bin, part, length, finish and quantity by position, after a header line.
        IO.File.WriteAllLines(file, {"RACK,BIN,PART,LENGTH,FINISH,QTY", "R1,2,CSV IMPORTED,144,ANOD,5"})
        AnswerFileDialog(file, "Open")
        TestHost.ClickAndAnswer(stock.btnImport)
        TestHost.Click(stock.btnUpdate)
        Assert.Equal(1, Rows("SELECT * FROM STOCK WHERE PARTNAME = 'CSV IMPORTED' AND LENGTH = 144 AND QTY = 5"))
    End Sub
End Class
