<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlSystemSettings
    Inherits TelneDex.BaseUC

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelToggleOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tsMeasureStock As JCS.ToggleSwitch
    Friend WithEvents tsMotionLog As JCS.ToggleSwitch
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tsCheckForUpdate As JCS.ToggleSwitch
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tsCutDropsFirst As JCS.ToggleSwitch
    Friend WithEvents tsUsePlunger As JCS.ToggleSwitch
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tsDropTracking As JCS.ToggleSwitch
    Friend WithEvents tsDepleteDrops As JCS.ToggleSwitch
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tsConveyor As JCS.ToggleSwitch
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtMergePath As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnAccountNumber As System.Windows.Forms.Button
    Friend WithEvents txtDustFabTime As System.Windows.Forms.TextBox
    Friend WithEvents btnDustFabTime As System.Windows.Forms.Button
    Friend WithEvents txtSawExtend As System.Windows.Forms.TextBox
    Friend WithEvents btnSawXTend As System.Windows.Forms.Button
    Friend WithEvents txtDustSawTime As System.Windows.Forms.TextBox
    Friend WithEvents btnDustSawTime As System.Windows.Forms.Button
    Friend WithEvents txtPreSawOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnPreSawOffset As System.Windows.Forms.Button
    Friend WithEvents txtMeasureVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnMeasureVelocity As System.Windows.Forms.Button
    Friend WithEvents txtFrontYOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnFrontYOffset As System.Windows.Forms.Button
    Friend WithEvents txtJigTool As System.Windows.Forms.TextBox
    Friend WithEvents btnJigTool As System.Windows.Forms.Button
    Friend WithEvents txtSawXOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnSawXOffset As System.Windows.Forms.Button
    Friend WithEvents txtOutfeedTableLength As System.Windows.Forms.TextBox
    Friend WithEvents btnOutfeedTable As System.Windows.Forms.Button
    Friend WithEvents txtBackupVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnBackupVelocity As System.Windows.Forms.Button
    Friend WithEvents txtFirstPassDeduction As System.Windows.Forms.TextBox
    Friend WithEvents btnFirstPassDeduction As System.Windows.Forms.Button
    Friend WithEvents txtBevelKerf As System.Windows.Forms.TextBox
    Friend WithEvents btnBevelKerf As System.Windows.Forms.Button
    Friend WithEvents txtMinAutoload As System.Windows.Forms.TextBox
    Friend WithEvents btnMinAutoload As System.Windows.Forms.Button
    Friend WithEvents txtPreDrillOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnPreDrillOffset As System.Windows.Forms.Button
    Friend WithEvents txtSawBladeDia As System.Windows.Forms.TextBox
    Friend WithEvents btnSawBladeDia As System.Windows.Forms.Button
    Friend WithEvents txtBevelRPM As System.Windows.Forms.TextBox
    Friend WithEvents btnBevelRPM As System.Windows.Forms.Button
    Friend WithEvents txtSawRPM As System.Windows.Forms.TextBox
    Friend WithEvents btnSawRPM As System.Windows.Forms.Button
    Friend WithEvents txtDefaultStockLength As System.Windows.Forms.TextBox
    Friend WithEvents btnDefaultStockLength As System.Windows.Forms.Button
    Friend WithEvents txtSawKerf As System.Windows.Forms.TextBox
    Friend WithEvents btnBackupDistance As System.Windows.Forms.Button
    Friend WithEvents txtBackupDistance As System.Windows.Forms.TextBox
    Friend WithEvents btnSawKerf As System.Windows.Forms.Button
    Friend WithEvents txtMachineID As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tsMultithreading As JCS.ToggleSwitch
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaxDrop As System.Windows.Forms.TextBox
    Friend WithEvents txtMinYield As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tsRemoveEachPart As JCS.ToggleSwitch
    Friend WithEvents tsTurnOffDrills As JCS.ToggleSwitch
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tsUnlimitedStock As JCS.ToggleSwitch
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnLabelSetup As System.Windows.Forms.Button
    Friend WithEvents btnViewTotals As System.Windows.Forms.Button
    Friend WithEvents btnMergeFormat As System.Windows.Forms.Button
    Friend WithEvents btnUserList As System.Windows.Forms.Button
    Friend WithEvents btnClampPositions As System.Windows.Forms.Button
    Friend WithEvents btnQCSettings As System.Windows.Forms.Button
    Friend WithEvents btnRSDBSettings As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnChangePrinter As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExtDBSettings As System.Windows.Forms.Button
    Friend WithEvents tsAskToEject As JCS.ToggleSwitch
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnPPDBSettings As System.Windows.Forms.Button
    Friend WithEvents tsGasketSync As JCS.ToggleSwitch
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnAdvancedSettings As System.Windows.Forms.Button
    Friend WithEvents tsTurnOffDrillsBetweenSets As JCS.ToggleSwitch
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tsTapOncePerFaceHeight As JCS.ToggleSwitch
    Friend WithEvents btnMiterOffsetDelay As System.Windows.Forms.Button
    Friend WithEvents txtMiterOffsetDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtRollerPreClampOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnPreClampOffset As System.Windows.Forms.Button
    Friend WithEvents tsUseRobot As JCS.ToggleSwitch
    Friend WithEvents lblUseRobot As System.Windows.Forms.Label
    Friend WithEvents lblSkipMove As System.Windows.Forms.Label
    Friend WithEvents tsSkipMove As JCS.ToggleSwitch
    Friend WithEvents txtRecessedDrillLength As System.Windows.Forms.TextBox
    Friend WithEvents btnRecessedDrillLength As System.Windows.Forms.Button
    Friend WithEvents tsUseUnloader As JCS.ToggleSwitch
    Friend WithEvents lblUseUnloader As System.Windows.Forms.Label
End Class
