' Holds the buttons of the database menu. Each button opens a database screen through ShowScreen,
' and two of them close the program or change settings. Load publishes this control and the bottom
' menu panel through shared variables, then calls LoadScreen. LoadScreen sets each button's state
' from the clearance level and the machine version, and it can be called again to refresh them.
' The backup button writes UpdateInfo.txt, starts AutoUpdate.exe and then ends the application.
Imports System.IO

Public Class ctlDatabaseMenu

  Private Sub btnPartsLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartsLibrary.Click
    ' Disabling the whole control ignores further clicks until ShowScreen returns.
    Me.Enabled = False
    ShowScreen(ShowScreenTypes.PartsLibrary, True, False, True)
    Me.Enabled = True
  End Sub

  Private Sub btnStockInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockInventory.Click
    Me.Enabled = False
    ShowScreen(ShowScreenTypes.StockInventory, True, False, True)
    ' BindData runs after ShowScreen through the shared control reference, so the inventory data
    ' is reloaded every time the screen is opened.
    CurctlStockinventory.BindData()
    Me.Enabled = True
  End Sub

  Private Sub btnDropInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropInventory.Click
    Me.Enabled = False
    ShowScreen(ShowScreenTypes.DropInventory, True, False, True)
    CurctlDropInventory.BindData()
    Me.Enabled = True

  End Sub

  Private Sub btnToolLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToolLibrary.Click
    Me.Enabled = False
    If RhinoVersion = RV.vRhinoPusher_1 Or RhinoVersion = RV.vRhinoPusher_2 Or RhinoVersion = RV.vRhinoStop_1 Or RhinoVersion = RV.vRhinoStop_2 Then 'StopTool 
      ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
    Else
      ShowScreen(ShowScreenTypes.ToolLibrary, True, False, True)
    End If
    Me.Enabled = True
  End Sub


  Private Sub btnChuckLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChuckLibrary.Click
    Me.Enabled = False
    ShowScreen(ShowScreenTypes.ChuckLibrary, True, False, True)
    Me.Enabled = True

  End Sub

  Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
    Me.Enabled = False
    ShowScreen(ShowScreenTypes.Reports, True, False, True)
    Me.Enabled = True
  End Sub

  Private Sub ctlDatabaseMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    BottomMenu = tlpBottomMenu
    ' A value of -1 hides the carousel button, and LoadScreen then leaves its Enabled state
    ' unchanged.
    If mCarousel = -1 Then
      btnCarouselLibrary.Visible = False
    End If
    ' The shared reference is set before LoadScreen so that other code can call LoadScreen again
    ' later.
    CurctlDatabaseMenu = Me
    LoadScreen()
  End Sub

  Public Sub LoadScreen()
    ' The clearance level is compared as a string. Level "1" disables these four buttons, and any
    ' other value enables them. The other buttons keep their designer state.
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
      If mCarousel <> -1 Then
        btnCarouselLibrary.Enabled = True
      End If
    End If

    'Keep this hard coded for now, setting machine by human
    Select Case RhinoVersion

      ' For versions 13 to 16 this step overrides the clearance result. The chuck button is
      ' blanked and disabled at every level. The tool button becomes "COLOR MENU" only when Mfg
      ' contains "EVLETIA" in any letter case.
      Case 13, 14, 15, 16
        btnChuckLibrary.Enabled = False
        btnChuckLibrary.Text = ""
        If Mfg.ToUpper.Contains("EVLETIA") Then
          btnToolLibrary.Text = "COLOR MENU"
          btnToolLibrary.Enabled = True
        Else
          btnToolLibrary.Text = ""
          btnToolLibrary.Enabled = False
        End If

    End Select

  End Sub

  Private Sub btnBackupDatabases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupDatabases.Click

    'Delete the existing UpdateInfo file if it exists, then write the update info
    'and start the auto updater.

    If My.Computer.FileSystem.FileExists(GetAppPath(True) & "\UpdateInfo.txt") Then File.Delete(GetAppPath(True) & "\UpdateInfo.txt")
    ' The writer opens in append mode, so the delete above keeps old lines from coming before the
    ' two new ones.
    Using SW As New System.IO.StreamWriter(GetAppPath(True) & "\UpdateInfo.txt", True)

      SW.WriteLine("C:\RhinoDB")

      ' UMID is read from SystemSettings only when it is empty. If the stored value is blank, a
      ' new GUID is saved back with UpdateTable so that later runs reuse the same id.
      If UMID = "" Then
        Dim dc As New DataCls("SELECT * FROM SystemSettings WHERE MachineNumber = " & CInt(RhinoVersion), DataDB, True, True, True)
        If NullCheckStr(dc.DT.Rows(0).Item("UMID")) = "" Then
          Dim NewUUID As Guid = Guid.NewGuid
          UMID = NewUUID.ToString
          dc.DT.Rows(0).Item("UMID") = NewUUID
          dc.UpdateTable()
        Else
          UMID = NullCheckStr(dc.DT.Rows(0).Item("UMID"))
        End If
        dc.Dispose()
        dc = Nothing
      End If
      SW.WriteLine(UMID)
    End Using

    'To start program. 
    Dim start_info As New ProcessStartInfo
    Dim proc As Process

    start_info.FileName = GetAppPath(True) & "\AutoUpdate.exe"
    start_info.UseShellExecute = True
    start_info.WindowStyle = ProcessWindowStyle.Normal

    proc = Process.Start(start_info)
    ' End stops the application at once without the normal form closing events, so the updater
    ' runs with this program closed.
    Yas1.KillDLLs()
    End


  End Sub

  Private Sub btnChangeDataSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDataSource.Click

    ' InputBox returns an empty string on Cancel, and then the data source is kept.
    Dim sDataSource As String = InputBox("Enter new data source, current data source: " & DBDataSource, "")
    If sDataSource <> "" Then DBDataSource = sDataSource
    ' Update_defaults runs whether or not the data source was changed.
    PID_TPS.Update_defaults()

  End Sub

  Private Sub btnRacks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRacks.Click
    ShowScreen(ShowScreenTypes.Racks, True, False, True)
  End Sub

  Private Sub btnCarouselLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarouselLibrary.Click
    ' LOAD_CAROUSEL runs before ShowScreen, so carousel data is loaded before the screen appears.
    LOAD_CAROUSEL()
    ShowScreen(ShowScreenTypes.CarouselLibrary, True, False, True)
  End Sub
End Class
