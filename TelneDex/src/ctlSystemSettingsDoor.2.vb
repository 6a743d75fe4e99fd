''' <summary>
''' Sets up a settings screen control. On load it registers itself as the current instance and fills
''' itself through LoadScreen. It then hides the gasket-sync and dust-fab-time controls, and hides
''' the user-list button unless bForceLogin is set. Most buttons open a settings dialog modally,
''' while the merge-format and exit buttons switch screens through ShowScreen. The constructor sends
''' nine value buttons to one shared click handler and gives btnUpdate its own.
''' </summary>
Public Class ctlSystemSettingsDoor

    Public Sub New()
        InitializeComponent()
        ' These handlers are added after InitializeComponent, when the buttons exist. Because all
        ' these buttons share btnBackupDistance_Click, that handler can only tell them apart by
        ' sender.
        AddHandler btnDustFabTime.Click, AddressOf btnBackupDistance_Click
        AddHandler btnMeasureVelocity.Click, AddressOf btnBackupDistance_Click
        AddHandler btnBackupDistance.Click, AddressOf btnBackupDistance_Click
        AddHandler btnPreDrillOffset.Click, AddressOf btnBackupDistance_Click
        AddHandler btnFirstPassDeduction.Click, AddressOf btnBackupDistance_Click
        AddHandler btnBackupVelocity.Click, AddressOf btnBackupDistance_Click
        AddHandler btnAccountNumber.Click, AddressOf btnBackupDistance_Click
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
        AddHandler btnPreClampOffset.Click, AddressOf btnBackupDistance_Click
        AddHandler btnMeasureTolerance.Click, AddressOf btnBackupDistance_Click
    End Sub

    Private Sub ctlSystemSettingsDoor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This is assigned before LoadScreen, so CurctlSystemSettingsDoor already refers to this
        ' instance while the screen is filled.
        CurctlSystemSettingsDoor = Me
        LoadScreen()
        ' These are hidden after LoadScreen, so they stay invisible whatever LoadScreen sets.
        ' btnDustFabTime keeps its handler but cannot be clicked.
        tsGasketSync.Visible = False
        lblGasketSync.Visible = False
        btnDustFabTime.Visible = False
        txtDustFabTime.Visible = False
        If Not bForceLogin Then
            btnUserList.Visible = False
        End If
    End Sub

    Private Sub btnPrinterSettings_Click(sender As Object, e As EventArgs) Handles btnPrinterSettings.Click
        frmSelectPrinter.ShowDialog()
    End Sub

    Private Sub btnExtDBSettings_Click(sender As Object, e As EventArgs) Handles btnExtDBSettings.Click
        frmExternalDBSettings.ShowDialog()
    End Sub

    Private Sub btnLabelSetup_Click(sender As Object, e As EventArgs) Handles btnLabelSetup.Click
        frmLabelSetup.ShowDialog()
    End Sub

    Private Sub btnClampPositions_Click(sender As Object, e As EventArgs) Handles btnClampPositions.Click
        frmClampPositions.ShowDialog()
    End Sub

    Private Sub btnMergeFormat_Click(sender As Object, e As EventArgs) Handles btnMergeFormat.Click
        ShowScreen(ShowScreenTypes.ctlMergeFormat, True, False, True)
    End Sub

    Private Sub btnAdvancedSettings_Click(sender As Object, e As EventArgs) Handles btnAdvancedSettings.Click
        frmAdvancedSettings.ShowDialog()
    End Sub

    Private Sub btnUserList_Click(sender As Object, e As EventArgs) Handles btnUserList.Click
        frmUsers.ShowDialog()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ShowScreen(ShowScreenTypes.ctlMainMenuDoor, True, False, True)
    End Sub
End Class
