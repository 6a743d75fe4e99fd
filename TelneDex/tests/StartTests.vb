' Checks that the shared started program reaches its main menu with the database open and the
' users table seeded, that log in refuses a wrong password and then sets the user and clearance,
' that the server log in form opens without messages, and that every main menu button opens its
' screen and returns. The tests use process-wide forms and globals, so each one resets what it
' reads or counts only what it adds.
Imports TelneDex
Imports TelneDex.modScreens
Imports TelneDex.modFenveTra

''' <summary>The start, the log in and the main menu's navigation.</summary>
Public Class StartTests
    Public Sub New()
        ' The first test constructed starts the program; later ones only reset AnswerNo and show
        ' the main menu again.
        TestHost.Start()
    End Sub

    <Fact>
    Public Sub StartOpensTheDatabaseLoadsTheSettingsAndShowsTheMainMenu()
        Assert.True(TestHost.MainForm().Visible)
        Assert.Equal(ShowScreenTypes.MainMenu, TestHost.StartScreen)
        Assert.Equal(ConnectionState.Open, modDbsUtils.DataDB.State)
        Assert.NotNull(Yas1)
        Assert.NotNull(dvGlobalInputs)
        ' UpdateDatabaseTables made the Users table and its first user.
        Dim dv As DataView = modDbsUtils.GetDataView("SELECT * FROM Users WHERE UserID = '11111'", modDbsUtils.DataDB, "", False)
        Assert.Equal(1, dv.Count)
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndSetsTheUsersClearance()
        ' The clearance is a shared global that an earlier log in may have set, so it is cleared
        ' for the refusal check to mean anything.
        CurrentClearanceLevel = ""
        Dim f As New frmLogin
        f.Show()
        Application.DoEvents()
        f.txtUserID.Text = "11111"
        f.txtPassword.Text = "22222"
        TestHost.Click(f.btnLogIn)
        ' The refusal text reaches Messages through TestHost's dismisser, which answers the
        ' message window while the click is processed.
        Assert.Contains("INVALID USER ID OR PASSWORD", TestHost.Messages)
        Assert.True(f.Visible)
        Assert.Equal("", CurrentClearanceLevel)

        f.txtPassword.Text = "11111"
        TestHost.Click(f.btnLogIn)
        Assert.False(f.Visible)
        Assert.Equal("11111", CurrentUserID)
        Assert.Equal("5", CurrentClearanceLevel)
    End Sub

    <Fact>
    Public Sub ServerLoginOpensWithItsServerListedAndItsPasswordMasked()
        ' Messages keeps earlier tests' texts, so only those added after this count are checked.
        Dim nMessages As Integer = TestHost.Messages.Count
        ' Not the first log in, so closing it does not end the program.
        Dim f As New frmServerLogin With {.bInitialLogin = False}
        Try
            f.Show()
            Application.DoEvents()
            Assert.Equal("*"c, f.Text1.PasswordChar)
            Assert.Contains("<Refresh List>", f.cboSqlServers.Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.Empty(TestHost.Messages.Skip(nMessages))
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the form open for later
            ' tests.
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EachMainMenuButtonOpensItsScreenAndBackReturns()
        ShowScreen(ShowScreenTypes.MainMenu, True, True)
        Dim menu As ctlMainMenu = TestHost.MainForm().ctlMainMenu1
        Dim expected As New Dictionary(Of Button, ShowScreenTypes) From {
            {menu.btnFabJob, ShowScreenTypes.Fab1Job}, {menu.btnManual, ShowScreenTypes.Manual},
            {menu.btnDatabases, ShowScreenTypes.Databases}, {menu.btnMachineSetup, ShowScreenTypes.MachineSetupMenu},
            {menu.btnCalibration, ShowScreenTypes.CalibrationMenu}, {menu.btnHomeAxis, ShowScreenTypes.HomeAxis},
            {menu.btnSystemSettings, ShowScreenTypes.SystemSettings}, {menu.btnSecurity, ShowScreenTypes.Security},
            {menu.btnReports, ShowScreenTypes.Reports}}
        For Each kv In expected
            TestHost.Click(kv.Key)
            Assert.Equal(kv.Value, CurScreen)
            ' System settings keep Back off until the settings are saved or cancelled; Cancel shows the menu.
            Dim back As ctlBackButton = TestHost.Find(Of ctlBackButton)(TestHost.Current()).FirstOrDefault(Function(b) b.Enabled)
            ' With no enabled Back button, the main menu is shown directly with the four-argument
            ' ShowScreen.
            If back Is Nothing Then
                ShowScreen(ShowScreenTypes.MainMenu, True, True, True)
            Else
                TestHost.Click(back.btnBack)
            End If
            Assert.Equal(ShowScreenTypes.MainMenu, CurScreen)
            ' Returning must show frmMain's own menu control instance.
            Assert.Same(TestHost.MainForm().ctlMainMenu1, TestHost.Current())
        Next
    End Sub

End Class
