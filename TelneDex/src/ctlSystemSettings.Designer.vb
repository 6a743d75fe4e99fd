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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelToggleOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnBackupDistance = New System.Windows.Forms.Button()
        Me.txtBackupDistance = New System.Windows.Forms.TextBox()
        Me.btnSawKerf = New System.Windows.Forms.Button()
        Me.txtSawKerf = New System.Windows.Forms.TextBox()
        Me.btnSawRPM = New System.Windows.Forms.Button()
        Me.txtSawRPM = New System.Windows.Forms.TextBox()
        Me.btnBevelRPM = New System.Windows.Forms.Button()
        Me.txtBevelRPM = New System.Windows.Forms.TextBox()
        Me.btnSawBladeDia = New System.Windows.Forms.Button()
        Me.txtSawBladeDia = New System.Windows.Forms.TextBox()
        Me.btnBevelKerf = New System.Windows.Forms.Button()
        Me.txtBevelKerf = New System.Windows.Forms.TextBox()
        Me.btnSawXOffset = New System.Windows.Forms.Button()
        Me.txtSawXOffset = New System.Windows.Forms.TextBox()
        Me.btnFrontYOffset = New System.Windows.Forms.Button()
        Me.txtFrontYOffset = New System.Windows.Forms.TextBox()
        Me.btnSawXTend = New System.Windows.Forms.Button()
        Me.txtSawExtend = New System.Windows.Forms.TextBox()
        Me.btnPreDrillOffset = New System.Windows.Forms.Button()
        Me.txtPreDrillOffset = New System.Windows.Forms.TextBox()
        Me.btnPreSawOffset = New System.Windows.Forms.Button()
        Me.txtPreSawOffset = New System.Windows.Forms.TextBox()
        Me.btnFirstPassDeduction = New System.Windows.Forms.Button()
        Me.txtFirstPassDeduction = New System.Windows.Forms.TextBox()
        Me.btnDefaultStockLength = New System.Windows.Forms.Button()
        Me.txtDefaultStockLength = New System.Windows.Forms.TextBox()
        Me.btnMinAutoload = New System.Windows.Forms.Button()
        Me.txtMinAutoload = New System.Windows.Forms.TextBox()
        Me.btnOutfeedTable = New System.Windows.Forms.Button()
        Me.txtOutfeedTableLength = New System.Windows.Forms.TextBox()
        Me.btnJigTool = New System.Windows.Forms.Button()
        Me.txtJigTool = New System.Windows.Forms.TextBox()
        Me.btnMeasureVelocity = New System.Windows.Forms.Button()
        Me.txtMeasureVelocity = New System.Windows.Forms.TextBox()
        Me.btnBackupVelocity = New System.Windows.Forms.Button()
        Me.txtBackupVelocity = New System.Windows.Forms.TextBox()
        Me.btnDustSawTime = New System.Windows.Forms.Button()
        Me.txtDustSawTime = New System.Windows.Forms.TextBox()
        Me.btnDustFabTime = New System.Windows.Forms.Button()
        Me.txtDustFabTime = New System.Windows.Forms.TextBox()
        Me.btnAccountNumber = New System.Windows.Forms.Button()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.btnMiterOffsetDelay = New System.Windows.Forms.Button()
        Me.txtMiterOffsetDelay = New System.Windows.Forms.TextBox()
        Me.btnPreClampOffset = New System.Windows.Forms.Button()
        Me.txtRollerPreClampOffset = New System.Windows.Forms.TextBox()
        Me.btnRecessedDrillLength = New System.Windows.Forms.Button()
        Me.txtRecessedDrillLength = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tsMeasureStock = New JCS.ToggleSwitch()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tsMotionLog = New JCS.ToggleSwitch()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tsCheckForUpdate = New JCS.ToggleSwitch()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tsCutDropsFirst = New JCS.ToggleSwitch()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tsUsePlunger = New JCS.ToggleSwitch()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tsDropTracking = New JCS.ToggleSwitch()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tsDepleteDrops = New JCS.ToggleSwitch()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tsConveyor = New JCS.ToggleSwitch()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tsMultithreading = New JCS.ToggleSwitch()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tsRemoveEachPart = New JCS.ToggleSwitch()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tsTurnOffDrills = New JCS.ToggleSwitch()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tsUnlimitedStock = New JCS.ToggleSwitch()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tsAskToEject = New JCS.ToggleSwitch()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tsGasketSync = New JCS.ToggleSwitch()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tsTurnOffDrillsBetweenSets = New JCS.ToggleSwitch()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tsTapOncePerFaceHeight = New JCS.ToggleSwitch()
        Me.lblUseRobot = New System.Windows.Forms.Label()
        Me.tsUseRobot = New JCS.ToggleSwitch()
        Me.lblSkipMove = New System.Windows.Forms.Label()
        Me.tsSkipMove = New JCS.ToggleSwitch()
        Me.lblUseUnloader = New System.Windows.Forms.Label()
        Me.tsUseUnloader = New JCS.ToggleSwitch()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMergePath = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMachineID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMinYield = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMaxDrop = New System.Windows.Forms.TextBox()
        Me.btnLabelSetup = New System.Windows.Forms.Button()
        Me.btnViewTotals = New System.Windows.Forms.Button()
        Me.btnClampPositions = New System.Windows.Forms.Button()
        Me.btnQCSettings = New System.Windows.Forms.Button()
        Me.btnChangePrinter = New System.Windows.Forms.Button()
        Me.btnRSDBSettings = New System.Windows.Forms.Button()
        Me.btnExtDBSettings = New System.Windows.Forms.Button()
        Me.btnPPDBSettings = New System.Windows.Forms.Button()
        Me.btnAdvancedSettings = New System.Windows.Forms.Button()
        Me.btnUserList = New System.Windows.Forms.Button()
        Me.btnMergeFormat = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanelToggleOptions.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "SYSTEM SETTINGS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "MACHINE DIMENSIONS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.btnBackupDistance, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBackupDistance, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSawKerf, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSawKerf, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSawRPM, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSawRPM, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnBevelRPM, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBevelRPM, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSawBladeDia, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSawBladeDia, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btnBevelKerf, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBevelKerf, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSawXOffset, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSawXOffset, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnFrontYOffset, 2, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.txtFrontYOffset, 3, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSawXTend, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSawExtend, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPreDrillOffset, 2, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txtPreDrillOffset, 3, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPreSawOffset, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.txtPreSawOffset, 1, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.btnFirstPassDeduction, 2, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.txtFirstPassDeduction, 3, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDefaultStockLength, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDefaultStockLength, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMinAutoload, 2, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMinAutoload, 3, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.btnOutfeedTable, 0, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.txtOutfeedTableLength, 1, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.btnJigTool, 2, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.txtJigTool, 3, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMeasureVelocity, 0, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMeasureVelocity, 1, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.btnBackupVelocity, 2, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBackupVelocity, 3, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDustSawTime, 0, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDustSawTime, 1, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDustFabTime, 2, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDustFabTime, 3, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.btnAccountNumber, 0, 10)
        Me.TableLayoutPanel9.Controls.Add(Me.txtAccountNumber, 1, 10)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMiterOffsetDelay, 2, 10)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMiterOffsetDelay, 3, 10)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPreClampOffset, 0, 11)
        Me.TableLayoutPanel9.Controls.Add(Me.txtRollerPreClampOffset, 1, 11)
        Me.TableLayoutPanel9.Controls.Add(Me.btnRecessedDrillLength, 2, 11)
        Me.TableLayoutPanel9.Controls.Add(Me.txtRecessedDrillLength, 3, 11)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 12
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.3333!))
        Me.btnBackupDistance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackupDistance.BackColor = System.Drawing.Color.DimGray
        Me.btnBackupDistance.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBackupDistance.FlatAppearance.BorderSize = 4
        Me.btnBackupDistance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupDistance.ForeColor = System.Drawing.Color.White
        Me.btnBackupDistance.Name = "btnBackupDistance"
        Me.btnBackupDistance.TabStop = False
        Me.btnBackupDistance.Text = "BACKUP DISTANCE"
        Me.btnBackupDistance.UseVisualStyleBackColor = False
        Me.txtBackupDistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupDistance.Name = "txtBackupDistance"
        Me.txtBackupDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnSawKerf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSawKerf.BackColor = System.Drawing.Color.DimGray
        Me.btnSawKerf.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawKerf.FlatAppearance.BorderSize = 4
        Me.btnSawKerf.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawKerf.ForeColor = System.Drawing.Color.White
        Me.btnSawKerf.Name = "btnSawKerf"
        Me.btnSawKerf.TabStop = False
        Me.btnSawKerf.Text = "SAW KERF"
        Me.btnSawKerf.UseVisualStyleBackColor = False
        Me.txtSawKerf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSawKerf.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawKerf.Name = "txtSawKerf"
        Me.txtSawKerf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnSawRPM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSawRPM.BackColor = System.Drawing.Color.DimGray
        Me.btnSawRPM.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawRPM.FlatAppearance.BorderSize = 4
        Me.btnSawRPM.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawRPM.ForeColor = System.Drawing.Color.White
        Me.btnSawRPM.Name = "btnSawRPM"
        Me.btnSawRPM.TabStop = False
        Me.btnSawRPM.Text = "SAW RPM"
        Me.btnSawRPM.UseVisualStyleBackColor = False
        Me.txtSawRPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSawRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawRPM.Name = "txtSawRPM"
        Me.txtSawRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnBevelRPM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBevelRPM.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelRPM.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelRPM.FlatAppearance.BorderSize = 4
        Me.btnBevelRPM.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelRPM.ForeColor = System.Drawing.Color.White
        Me.btnBevelRPM.Name = "btnBevelRPM"
        Me.btnBevelRPM.TabStop = False
        Me.btnBevelRPM.Text = "BEVEL RPM"
        Me.btnBevelRPM.UseVisualStyleBackColor = False
        Me.txtBevelRPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBevelRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelRPM.Name = "txtBevelRPM"
        Me.txtBevelRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnSawBladeDia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSawBladeDia.BackColor = System.Drawing.Color.DimGray
        Me.btnSawBladeDia.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawBladeDia.FlatAppearance.BorderSize = 4
        Me.btnSawBladeDia.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawBladeDia.ForeColor = System.Drawing.Color.White
        Me.btnSawBladeDia.Name = "btnSawBladeDia"
        Me.btnSawBladeDia.TabStop = False
        Me.btnSawBladeDia.Text = "SAW BLADE DIAMETER"
        Me.btnSawBladeDia.UseVisualStyleBackColor = False
        Me.txtSawBladeDia.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSawBladeDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawBladeDia.Name = "txtSawBladeDia"
        Me.txtSawBladeDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnBevelKerf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBevelKerf.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelKerf.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelKerf.FlatAppearance.BorderSize = 4
        Me.btnBevelKerf.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelKerf.ForeColor = System.Drawing.Color.White
        Me.btnBevelKerf.Name = "btnBevelKerf"
        Me.btnBevelKerf.TabStop = False
        Me.btnBevelKerf.Text = "BEVEL KERF"
        Me.btnBevelKerf.UseVisualStyleBackColor = False
        Me.txtBevelKerf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBevelKerf.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelKerf.Name = "txtBevelKerf"
        Me.txtBevelKerf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnSawXOffset.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSawXOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnSawXOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawXOffset.FlatAppearance.BorderSize = 4
        Me.btnSawXOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawXOffset.ForeColor = System.Drawing.Color.White
        Me.btnSawXOffset.Name = "btnSawXOffset"
        Me.btnSawXOffset.TabStop = False
        Me.btnSawXOffset.Text = "SAW X-OFFSET"
        Me.btnSawXOffset.UseVisualStyleBackColor = False
        Me.txtSawXOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSawXOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawXOffset.Name = "txtSawXOffset"
        Me.txtSawXOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnFrontYOffset.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFrontYOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnFrontYOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFrontYOffset.FlatAppearance.BorderSize = 4
        Me.btnFrontYOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFrontYOffset.ForeColor = System.Drawing.Color.White
        Me.btnFrontYOffset.Name = "btnFrontYOffset"
        Me.btnFrontYOffset.TabStop = False
        Me.btnFrontYOffset.Text = "FRONT Y-OFFSET"
        Me.btnFrontYOffset.UseVisualStyleBackColor = False
        Me.txtFrontYOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrontYOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontYOffset.Name = "txtFrontYOffset"
        Me.txtFrontYOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnSawXTend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSawXTend.BackColor = System.Drawing.Color.DimGray
        Me.btnSawXTend.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawXTend.FlatAppearance.BorderSize = 4
        Me.btnSawXTend.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawXTend.ForeColor = System.Drawing.Color.White
        Me.btnSawXTend.Name = "btnSawXTend"
        Me.btnSawXTend.TabStop = False
        Me.btnSawXTend.Text = "SAW X-EXTEND"
        Me.btnSawXTend.UseVisualStyleBackColor = False
        Me.txtSawExtend.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSawExtend.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawExtend.Name = "txtSawExtend"
        Me.txtSawExtend.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnPreDrillOffset.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreDrillOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnPreDrillOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreDrillOffset.FlatAppearance.BorderSize = 4
        Me.btnPreDrillOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreDrillOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreDrillOffset.Name = "btnPreDrillOffset"
        Me.btnPreDrillOffset.TabStop = False
        Me.btnPreDrillOffset.Text = "PRE DRILL OFFSET"
        Me.btnPreDrillOffset.UseVisualStyleBackColor = False
        Me.txtPreDrillOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreDrillOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreDrillOffset.Name = "txtPreDrillOffset"
        Me.txtPreDrillOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnPreSawOffset.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreSawOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnPreSawOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreSawOffset.FlatAppearance.BorderSize = 4
        Me.btnPreSawOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreSawOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreSawOffset.Name = "btnPreSawOffset"
        Me.btnPreSawOffset.TabStop = False
        Me.btnPreSawOffset.Text = "PRE SAW OFFSET"
        Me.btnPreSawOffset.UseVisualStyleBackColor = False
        Me.txtPreSawOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreSawOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreSawOffset.Name = "txtPreSawOffset"
        Me.txtPreSawOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnFirstPassDeduction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFirstPassDeduction.BackColor = System.Drawing.Color.DimGray
        Me.btnFirstPassDeduction.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFirstPassDeduction.FlatAppearance.BorderSize = 4
        Me.btnFirstPassDeduction.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirstPassDeduction.ForeColor = System.Drawing.Color.White
        Me.btnFirstPassDeduction.Name = "btnFirstPassDeduction"
        Me.btnFirstPassDeduction.TabStop = False
        Me.btnFirstPassDeduction.Text = "FIRST PASS DEDUCTION"
        Me.btnFirstPassDeduction.UseVisualStyleBackColor = False
        Me.txtFirstPassDeduction.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirstPassDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstPassDeduction.Name = "txtFirstPassDeduction"
        Me.txtFirstPassDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnDefaultStockLength.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefaultStockLength.BackColor = System.Drawing.Color.DimGray
        Me.btnDefaultStockLength.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDefaultStockLength.FlatAppearance.BorderSize = 4
        Me.btnDefaultStockLength.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaultStockLength.ForeColor = System.Drawing.Color.White
        Me.btnDefaultStockLength.Name = "btnDefaultStockLength"
        Me.btnDefaultStockLength.TabStop = False
        Me.btnDefaultStockLength.Text = "DEFAULT STOCK LENGTH"
        Me.btnDefaultStockLength.UseVisualStyleBackColor = False
        Me.txtDefaultStockLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDefaultStockLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultStockLength.Name = "txtDefaultStockLength"
        Me.txtDefaultStockLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnMinAutoload.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinAutoload.BackColor = System.Drawing.Color.DimGray
        Me.btnMinAutoload.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMinAutoload.FlatAppearance.BorderSize = 4
        Me.btnMinAutoload.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinAutoload.ForeColor = System.Drawing.Color.White
        Me.btnMinAutoload.Name = "btnMinAutoload"
        Me.btnMinAutoload.TabStop = False
        Me.btnMinAutoload.Text = "MIN AUTOLOAD LENGTH"
        Me.btnMinAutoload.UseVisualStyleBackColor = False
        Me.txtMinAutoload.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinAutoload.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinAutoload.Name = "txtMinAutoload"
        Me.txtMinAutoload.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnOutfeedTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOutfeedTable.BackColor = System.Drawing.Color.DimGray
        Me.btnOutfeedTable.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOutfeedTable.FlatAppearance.BorderSize = 4
        Me.btnOutfeedTable.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutfeedTable.ForeColor = System.Drawing.Color.White
        Me.btnOutfeedTable.Name = "btnOutfeedTable"
        Me.btnOutfeedTable.TabStop = False
        Me.btnOutfeedTable.Text = "OUTFEED TABLE LENGTH"
        Me.btnOutfeedTable.UseVisualStyleBackColor = False
        Me.txtOutfeedTableLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutfeedTableLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutfeedTableLength.Name = "txtOutfeedTableLength"
        Me.txtOutfeedTableLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnJigTool.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJigTool.BackColor = System.Drawing.Color.DimGray
        Me.btnJigTool.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnJigTool.FlatAppearance.BorderSize = 4
        Me.btnJigTool.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJigTool.ForeColor = System.Drawing.Color.White
        Me.btnJigTool.Name = "btnJigTool"
        Me.btnJigTool.TabStop = False
        Me.btnJigTool.Text = "JIG TOOL"
        Me.btnJigTool.UseVisualStyleBackColor = False
        Me.txtJigTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJigTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJigTool.Name = "txtJigTool"
        Me.txtJigTool.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnMeasureVelocity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeasureVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnMeasureVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasureVelocity.FlatAppearance.BorderSize = 4
        Me.btnMeasureVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasureVelocity.ForeColor = System.Drawing.Color.White
        Me.btnMeasureVelocity.Name = "btnMeasureVelocity"
        Me.btnMeasureVelocity.TabStop = False
        Me.btnMeasureVelocity.Text = "MEASURE VELOCITY"
        Me.btnMeasureVelocity.UseVisualStyleBackColor = False
        Me.txtMeasureVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMeasureVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasureVelocity.Name = "txtMeasureVelocity"
        Me.txtMeasureVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnBackupVelocity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackupVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnBackupVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBackupVelocity.FlatAppearance.BorderSize = 4
        Me.btnBackupVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupVelocity.ForeColor = System.Drawing.Color.White
        Me.btnBackupVelocity.Name = "btnBackupVelocity"
        Me.btnBackupVelocity.TabStop = False
        Me.btnBackupVelocity.Text = "BACKUP VELOCITY"
        Me.btnBackupVelocity.UseVisualStyleBackColor = False
        Me.txtBackupVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupVelocity.Name = "txtBackupVelocity"
        Me.txtBackupVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnDustSawTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDustSawTime.BackColor = System.Drawing.Color.DimGray
        Me.btnDustSawTime.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDustSawTime.FlatAppearance.BorderSize = 4
        Me.btnDustSawTime.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDustSawTime.ForeColor = System.Drawing.Color.White
        Me.btnDustSawTime.Name = "btnDustSawTime"
        Me.btnDustSawTime.TabStop = False
        Me.btnDustSawTime.Text = "DUST SAW TIMER"
        Me.btnDustSawTime.UseVisualStyleBackColor = False
        Me.txtDustSawTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDustSawTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDustSawTime.Name = "txtDustSawTime"
        Me.txtDustSawTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnDustFabTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDustFabTime.BackColor = System.Drawing.Color.DimGray
        Me.btnDustFabTime.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDustFabTime.FlatAppearance.BorderSize = 4
        Me.btnDustFabTime.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDustFabTime.ForeColor = System.Drawing.Color.White
        Me.btnDustFabTime.Name = "btnDustFabTime"
        Me.btnDustFabTime.TabStop = False
        Me.btnDustFabTime.Text = "DUST FAB TIMER"
        Me.btnDustFabTime.UseVisualStyleBackColor = False
        Me.txtDustFabTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDustFabTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDustFabTime.Name = "txtDustFabTime"
        Me.txtDustFabTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnAccountNumber.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAccountNumber.BackColor = System.Drawing.Color.DimGray
        Me.btnAccountNumber.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAccountNumber.FlatAppearance.BorderSize = 4
        Me.btnAccountNumber.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccountNumber.ForeColor = System.Drawing.Color.White
        Me.btnAccountNumber.Name = "btnAccountNumber"
        Me.btnAccountNumber.TabStop = False
        Me.btnAccountNumber.Text = "ACCOUNT NUMBER"
        Me.btnAccountNumber.UseVisualStyleBackColor = False
        Me.txtAccountNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnMiterOffsetDelay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMiterOffsetDelay.BackColor = System.Drawing.Color.DimGray
        Me.btnMiterOffsetDelay.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMiterOffsetDelay.FlatAppearance.BorderSize = 4
        Me.btnMiterOffsetDelay.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiterOffsetDelay.ForeColor = System.Drawing.Color.White
        Me.btnMiterOffsetDelay.Name = "btnMiterOffsetDelay"
        Me.btnMiterOffsetDelay.TabStop = False
        Me.btnMiterOffsetDelay.Text = "MITER OFFSET DELAY"
        Me.btnMiterOffsetDelay.UseVisualStyleBackColor = False
        Me.txtMiterOffsetDelay.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMiterOffsetDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterOffsetDelay.Name = "txtMiterOffsetDelay"
        Me.txtMiterOffsetDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnPreClampOffset.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreClampOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnPreClampOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreClampOffset.FlatAppearance.BorderSize = 4
        Me.btnPreClampOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreClampOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreClampOffset.Name = "btnPreClampOffset"
        Me.btnPreClampOffset.TabStop = False
        Me.btnPreClampOffset.Text = "PRE CLAMP OFFSET"
        Me.btnPreClampOffset.UseVisualStyleBackColor = False
        Me.txtRollerPreClampOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRollerPreClampOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollerPreClampOffset.Name = "txtRollerPreClampOffset"
        Me.txtRollerPreClampOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnRecessedDrillLength.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRecessedDrillLength.BackColor = System.Drawing.Color.DimGray
        Me.btnRecessedDrillLength.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRecessedDrillLength.FlatAppearance.BorderSize = 4
        Me.btnRecessedDrillLength.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecessedDrillLength.ForeColor = System.Drawing.Color.White
        Me.btnRecessedDrillLength.Name = "btnRecessedDrillLength"
        Me.btnRecessedDrillLength.TabStop = False
        Me.btnRecessedDrillLength.Text = "RECESSED DRILL LENGTH"
        Me.btnRecessedDrillLength.UseVisualStyleBackColor = False
        Me.txtRecessedDrillLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRecessedDrillLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecessedDrillLength.Name = "txtRecessedDrillLength"
        Me.txtRecessedDrillLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtCompanyName, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMergePath, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMachineID, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMinYield, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMaxDrop, 1, 4)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Company Name"
        Me.txtCompanyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Merge Location"
        Me.txtMergePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMergePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMergePath.Name = "txtMergePath"
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Machine Identifier"
        Me.txtMachineID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMachineID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Name = "txtMachineID"
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Min Yield"
        Me.txtMinYield.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinYield.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinYield.Name = "txtMinYield"
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Max Drop Length"
        Me.txtMaxDrop.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxDrop.Name = "txtMaxDrop"
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "OPTIONS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanelToggleOptions, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 38.0!))
        Me.TableLayoutPanelToggleOptions.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanelToggleOptions.ColumnCount = 4
        Me.TableLayoutPanelToggleOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanelToggleOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanelToggleOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanelToggleOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsMeasureStock, 0, 0)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsMotionLog, 2, 0)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label17, 3, 0)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsCheckForUpdate, 0, 1)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsCutDropsFirst, 2, 1)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label15, 3, 1)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsUsePlunger, 0, 2)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label16, 1, 2)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsDropTracking, 2, 2)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label9, 3, 2)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsDepleteDrops, 0, 3)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label11, 1, 3)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsConveyor, 2, 3)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label18, 3, 3)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsMultithreading, 0, 4)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label22, 1, 4)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsRemoveEachPart, 2, 4)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label21, 3, 4)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsTurnOffDrills, 0, 5)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label23, 1, 5)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsUnlimitedStock, 2, 5)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label24, 3, 5)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsAskToEject, 0, 6)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label28, 1, 6)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsGasketSync, 2, 6)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label29, 3, 6)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsTurnOffDrillsBetweenSets, 0, 7)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label10, 1, 7)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsTapOncePerFaceHeight, 2, 7)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.Label12, 3, 7)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsUseRobot, 0, 8)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.lblUseRobot, 1, 8)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsSkipMove, 2, 8)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.lblSkipMove, 3, 8)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.tsUseUnloader, 0, 9)
        Me.TableLayoutPanelToggleOptions.Controls.Add(Me.lblUseUnloader, 1, 9)
        Me.TableLayoutPanelToggleOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelToggleOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelToggleOptions.Name = "TableLayoutPanelToggleOptions"
        Me.TableLayoutPanelToggleOptions.RowCount = 10
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanelToggleOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tsMeasureStock.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMeasureStock.Name = "tsMeasureStock"
        Me.tsMeasureStock.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMeasureStock.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMeasureStock.Size = New System.Drawing.Size(50, 19)
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Measure Stock"
        Me.tsMotionLog.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMotionLog.Name = "tsMotionLog"
        Me.tsMotionLog.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMotionLog.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMotionLog.Size = New System.Drawing.Size(50, 19)
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Motion Log"
        Me.tsCheckForUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsCheckForUpdate.Name = "tsCheckForUpdate"
        Me.tsCheckForUpdate.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCheckForUpdate.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCheckForUpdate.Size = New System.Drawing.Size(50, 19)
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Check For Updates"
        Me.tsCutDropsFirst.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsCutDropsFirst.Name = "tsCutDropsFirst"
        Me.tsCutDropsFirst.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCutDropsFirst.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCutDropsFirst.Size = New System.Drawing.Size(50, 19)
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Cut Drops First"
        Me.tsUsePlunger.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsUsePlunger.Name = "tsUsePlunger"
        Me.tsUsePlunger.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUsePlunger.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUsePlunger.Size = New System.Drawing.Size(50, 19)
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Use Plunger"
        Me.tsDropTracking.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsDropTracking.Name = "tsDropTracking"
        Me.tsDropTracking.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDropTracking.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDropTracking.Size = New System.Drawing.Size(50, 19)
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Drop Tracking"
        Me.tsDepleteDrops.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsDepleteDrops.Name = "tsDepleteDrops"
        Me.tsDepleteDrops.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteDrops.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteDrops.Size = New System.Drawing.Size(50, 19)
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Deplete Drops"
        Me.tsConveyor.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsConveyor.Name = "tsConveyor"
        Me.tsConveyor.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsConveyor.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsConveyor.Size = New System.Drawing.Size(50, 19)
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Conveyor"
        Me.tsMultithreading.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMultithreading.Name = "tsMultithreading"
        Me.tsMultithreading.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.Size = New System.Drawing.Size(50, 19)
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Multi Threading"
        Me.tsRemoveEachPart.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsRemoveEachPart.Name = "tsRemoveEachPart"
        Me.tsRemoveEachPart.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRemoveEachPart.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRemoveEachPart.Size = New System.Drawing.Size(50, 19)
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Remove Each Part"
        Me.tsTurnOffDrills.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsTurnOffDrills.Name = "tsTurnOffDrills"
        Me.tsTurnOffDrills.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTurnOffDrills.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTurnOffDrills.Size = New System.Drawing.Size(50, 19)
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Drills Off While Cutting"
        Me.tsUnlimitedStock.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsUnlimitedStock.Name = "tsUnlimitedStock"
        Me.tsUnlimitedStock.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUnlimitedStock.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUnlimitedStock.Size = New System.Drawing.Size(50, 19)
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Unlimited Stock"
        Me.tsAskToEject.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsAskToEject.Name = "tsAskToEject"
        Me.tsAskToEject.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAskToEject.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAskToEject.Size = New System.Drawing.Size(50, 19)
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Ask To Eject Part"
        Me.tsGasketSync.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsGasketSync.Name = "tsGasketSync"
        Me.tsGasketSync.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsGasketSync.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsGasketSync.Size = New System.Drawing.Size(50, 19)
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Sync With Gasket"
        Me.tsTurnOffDrillsBetweenSets.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsTurnOffDrillsBetweenSets.Name = "tsTurnOffDrillsBetweenSets"
        Me.tsTurnOffDrillsBetweenSets.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTurnOffDrillsBetweenSets.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTurnOffDrillsBetweenSets.Size = New System.Drawing.Size(50, 19)
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Drills Off Between Sets"
        Me.tsTapOncePerFaceHeight.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsTapOncePerFaceHeight.Name = "tsTapOncePerFaceHeight"
        Me.tsTapOncePerFaceHeight.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTapOncePerFaceHeight.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTapOncePerFaceHeight.Size = New System.Drawing.Size(50, 19)
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Tap Once Per Face Height"
        Me.tsUseRobot.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsUseRobot.Name = "tsUseRobot"
        Me.tsUseRobot.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseRobot.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseRobot.Size = New System.Drawing.Size(50, 19)
        Me.lblUseRobot.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUseRobot.AutoSize = True
        Me.lblUseRobot.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseRobot.Name = "lblUseRobot"
        Me.lblUseRobot.Text = "Use Robot"
        Me.tsSkipMove.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsSkipMove.Name = "tsSkipMove"
        Me.tsSkipMove.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSkipMove.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSkipMove.Size = New System.Drawing.Size(50, 19)
        Me.lblSkipMove.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSkipMove.AutoSize = True
        Me.lblSkipMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkipMove.Name = "lblSkipMove"
        Me.lblSkipMove.Text = "Fab One Side/Pass"
        Me.tsUseUnloader.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsUseUnloader.Name = "tsUseUnloader"
        Me.tsUseUnloader.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseUnloader.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseUnloader.Size = New System.Drawing.Size(50, 19)
        Me.lblUseUnloader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUseUnloader.AutoSize = True
        Me.lblUseUnloader.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseUnloader.Name = "lblUseUnloader"
        Me.lblUseUnloader.Text = "Use Unloader"
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnLabelSetup, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnViewTotals, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnClampPositions, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnQCSettings, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnChangePrinter, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnRSDBSettings, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnExtDBSettings, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPPDBSettings, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.btnAdvancedSettings, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.btnUserList, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.btnMergeFormat, 0, 5)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 6
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.6667!))
        Me.btnLabelSetup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLabelSetup.BackColor = System.Drawing.Color.DimGray
        Me.btnLabelSetup.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLabelSetup.FlatAppearance.BorderSize = 4
        Me.btnLabelSetup.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLabelSetup.ForeColor = System.Drawing.Color.White
        Me.btnLabelSetup.Name = "btnLabelSetup"
        Me.btnLabelSetup.TabStop = False
        Me.btnLabelSetup.Text = "CUSTOM LABEL SETUP"
        Me.btnLabelSetup.UseVisualStyleBackColor = False
        Me.btnViewTotals.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewTotals.BackColor = System.Drawing.Color.DimGray
        Me.btnViewTotals.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnViewTotals.FlatAppearance.BorderSize = 4
        Me.btnViewTotals.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewTotals.ForeColor = System.Drawing.Color.White
        Me.btnViewTotals.Name = "btnViewTotals"
        Me.btnViewTotals.TabStop = False
        Me.btnViewTotals.Text = "VIEW TOTALS"
        Me.btnViewTotals.UseVisualStyleBackColor = False
        Me.btnClampPositions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClampPositions.BackColor = System.Drawing.Color.DimGray
        Me.btnClampPositions.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnClampPositions.FlatAppearance.BorderSize = 4
        Me.btnClampPositions.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClampPositions.ForeColor = System.Drawing.Color.White
        Me.btnClampPositions.Name = "btnClampPositions"
        Me.btnClampPositions.TabStop = False
        Me.btnClampPositions.Text = "SET CLAMP POSITIONS"
        Me.btnClampPositions.UseVisualStyleBackColor = False
        Me.btnQCSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQCSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnQCSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnQCSettings.FlatAppearance.BorderSize = 4
        Me.btnQCSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQCSettings.ForeColor = System.Drawing.Color.White
        Me.btnQCSettings.Name = "btnQCSettings"
        Me.btnQCSettings.TabStop = False
        Me.btnQCSettings.Text = "QC SETTINGS"
        Me.btnQCSettings.UseVisualStyleBackColor = False
        Me.btnChangePrinter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangePrinter.BackColor = System.Drawing.Color.DimGray
        Me.btnChangePrinter.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnChangePrinter.FlatAppearance.BorderSize = 4
        Me.btnChangePrinter.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePrinter.ForeColor = System.Drawing.Color.White
        Me.btnChangePrinter.Name = "btnChangePrinter"
        Me.btnChangePrinter.TabStop = False
        Me.btnChangePrinter.Text = "PRINTER SETTINGS"
        Me.btnChangePrinter.UseVisualStyleBackColor = False
        Me.btnRSDBSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRSDBSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnRSDBSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRSDBSettings.FlatAppearance.BorderSize = 4
        Me.btnRSDBSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRSDBSettings.ForeColor = System.Drawing.Color.White
        Me.btnRSDBSettings.Name = "btnRSDBSettings"
        Me.btnRSDBSettings.TabStop = False
        Me.btnRSDBSettings.Text = "PRIDELIX DB SETTINGS"
        Me.btnRSDBSettings.UseVisualStyleBackColor = False
        Me.btnExtDBSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExtDBSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnExtDBSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExtDBSettings.FlatAppearance.BorderSize = 4
        Me.btnExtDBSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtDBSettings.ForeColor = System.Drawing.Color.White
        Me.btnExtDBSettings.Name = "btnExtDBSettings"
        Me.btnExtDBSettings.TabStop = False
        Me.btnExtDBSettings.Text = "EXT DB SETTINGS"
        Me.btnExtDBSettings.UseVisualStyleBackColor = False
        Me.btnPPDBSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPPDBSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnPPDBSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPPDBSettings.FlatAppearance.BorderSize = 4
        Me.btnPPDBSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPPDBSettings.ForeColor = System.Drawing.Color.White
        Me.btnPPDBSettings.Name = "btnPPDBSettings"
        Me.btnPPDBSettings.TabStop = False
        Me.btnPPDBSettings.Text = "PP DB SETTINGS"
        Me.btnPPDBSettings.UseVisualStyleBackColor = False
        Me.btnAdvancedSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdvancedSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnAdvancedSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdvancedSettings.FlatAppearance.BorderSize = 4
        Me.btnAdvancedSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedSettings.ForeColor = System.Drawing.Color.White
        Me.btnAdvancedSettings.Name = "btnAdvancedSettings"
        Me.btnAdvancedSettings.TabStop = False
        Me.btnAdvancedSettings.Text = "ADVANCED SETTINGS"
        Me.btnAdvancedSettings.UseVisualStyleBackColor = False
        Me.btnUserList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUserList.BackColor = System.Drawing.Color.DimGray
        Me.btnUserList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUserList.FlatAppearance.BorderSize = 4
        Me.btnUserList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserList.ForeColor = System.Drawing.Color.White
        Me.btnUserList.Name = "btnUserList"
        Me.btnUserList.TabStop = False
        Me.btnUserList.Text = "VIEW/EDIT USERS"
        Me.btnUserList.UseVisualStyleBackColor = False
        Me.btnMergeFormat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMergeFormat.BackColor = System.Drawing.Color.DimGray
        Me.btnMergeFormat.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMergeFormat.FlatAppearance.BorderSize = 4
        Me.btnMergeFormat.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeFormat.ForeColor = System.Drawing.Color.White
        Me.btnMergeFormat.Name = "btnMergeFormat"
        Me.btnMergeFormat.TabStop = False
        Me.btnMergeFormat.Text = "MERGE FORMAT"
        Me.btnMergeFormat.UseVisualStyleBackColor = False
        Me.btnUserList.Visible = False
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnUpdate, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(131, 52)
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImage = My.Resources.Resources.Exit1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.Enabled = False
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabStop = False
        Me.ctlMainMenuButton1.Visible = False
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.Enabled = False
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabStop = False
        Me.ctlBackButton1.Visible = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlSystemSettings"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanelToggleOptions.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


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
