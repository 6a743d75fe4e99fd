<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctlSystemSettingsDoor
    Inherits BaseUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPrinterSettings = New System.Windows.Forms.Button()
        Me.btnExtDBSettings = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLabelSetup = New System.Windows.Forms.Button()
        Me.btnUserList = New System.Windows.Forms.Button()
        Me.btnClampPositions = New System.Windows.Forms.Button()
        Me.btnMergeFormat = New System.Windows.Forms.Button()
        Me.btnAdvancedSettings = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tsCheckForUpdate = New JCS.ToggleSwitch()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tsMeasureStock = New JCS.ToggleSwitch()
        Me.tsMotionLog = New JCS.ToggleSwitch()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tsMultithreading = New JCS.ToggleSwitch()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tsAskToEject = New JCS.ToggleSwitch()
        Me.lblGasketSync = New System.Windows.Forms.Label()
        Me.tsGasketSync = New JCS.ToggleSwitch()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMergePath = New System.Windows.Forms.TextBox()
        Me.txtMachineID = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnBackupDistance = New System.Windows.Forms.Button()
        Me.txtBackupDistance = New System.Windows.Forms.TextBox()
        Me.btnPreDrillOffset = New System.Windows.Forms.Button()
        Me.txtPreDrillOffset = New System.Windows.Forms.TextBox()
        Me.btnFirstPassDeduction = New System.Windows.Forms.Button()
        Me.txtFirstPassDeduction = New System.Windows.Forms.TextBox()
        Me.btnMeasureVelocity = New System.Windows.Forms.Button()
        Me.txtMeasureVelocity = New System.Windows.Forms.TextBox()
        Me.btnBackupVelocity = New System.Windows.Forms.Button()
        Me.txtBackupVelocity = New System.Windows.Forms.TextBox()
        Me.btnAccountNumber = New System.Windows.Forms.Button()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.btnPreClampOffset = New System.Windows.Forms.Button()
        Me.txtPreClampOffset = New System.Windows.Forms.TextBox()
        Me.btnMeasureTolerance = New System.Windows.Forms.Button()
        Me.btnDustFabTime = New System.Windows.Forms.Button()
        Me.txtDustFabTime = New System.Windows.Forms.TextBox()
        Me.txtMeasureTolerance = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1018, 761)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 701)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1018, 60)
        Me.Panel9.TabIndex = 108
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1018, 60)
        Me.tlpBottomMenu.TabIndex = 105
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImage = My.Resources.Resources.Exit1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Location = New System.Drawing.Point(966, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 4
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.74534!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.51402!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.64486!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnPrinterSettings, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnExtDBSettings, 2, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(54, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'btnPrinterSettings
        '
        Me.btnPrinterSettings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrinterSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnPrinterSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrinterSettings.FlatAppearance.BorderSize = 4
        Me.btnPrinterSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrinterSettings.ForeColor = System.Drawing.Color.White
        Me.btnPrinterSettings.Location = New System.Drawing.Point(3, 6)
        Me.btnPrinterSettings.Name = "btnPrinterSettings"
        Me.btnPrinterSettings.Size = New System.Drawing.Size(84, 48)
        Me.btnPrinterSettings.TabIndex = 110
        Me.btnPrinterSettings.TabStop = False
        Me.btnPrinterSettings.Text = "PRINTER SETTINGS"
        Me.btnPrinterSettings.UseVisualStyleBackColor = False
        '
        'btnExtDBSettings
        '
        Me.btnExtDBSettings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExtDBSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnExtDBSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExtDBSettings.FlatAppearance.BorderSize = 4
        Me.btnExtDBSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtDBSettings.ForeColor = System.Drawing.Color.White
        Me.btnExtDBSettings.Location = New System.Drawing.Point(197, 6)
        Me.btnExtDBSettings.Name = "btnExtDBSettings"
        Me.btnExtDBSettings.Size = New System.Drawing.Size(92, 48)
        Me.btnExtDBSettings.TabIndex = 111
        Me.btnExtDBSettings.TabStop = False
        Me.btnExtDBSettings.Text = "EXT DB SETTINGS"
        Me.btnExtDBSettings.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnUpdate, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(531, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(276, 4)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(131, 52)
        Me.btnUpdate.TabIndex = 53
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.83333!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.16666!))
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(267, 54)
        Me.TableLayoutPanel10.TabIndex = 54
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.Enabled = False
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(485, 8)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(42, 43)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
        Me.ctlMainMenuButton1.Visible = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.Enabled = False
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(5, 8)
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        Me.ctlBackButton1.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1018, 33)
        Me.Panel7.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1018, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "SYSTEM SETTINGS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1012, 662)
        Me.Panel1.TabIndex = 10
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.47036!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.52964!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1012, 662)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(534, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.95662!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.09978!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.9436!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(475, 656)
        Me.TableLayoutPanel4.TabIndex = 8
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnLabelSetup, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnUserList, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnClampPositions, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnMergeFormat, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnAdvancedSettings, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 489)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.99813!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(469, 164)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'btnLabelSetup
        '
        Me.btnLabelSetup.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnLabelSetup.BackColor = System.Drawing.Color.DimGray
        Me.btnLabelSetup.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLabelSetup.FlatAppearance.BorderSize = 4
        Me.btnLabelSetup.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLabelSetup.ForeColor = System.Drawing.Color.White
        Me.btnLabelSetup.Location = New System.Drawing.Point(15, 5)
        Me.btnLabelSetup.Name = "btnLabelSetup"
        Me.btnLabelSetup.Size = New System.Drawing.Size(203, 33)
        Me.btnLabelSetup.TabIndex = 113
        Me.btnLabelSetup.TabStop = False
        Me.btnLabelSetup.Text = "CUSTOM LABEL SETUP"
        Me.btnLabelSetup.UseVisualStyleBackColor = False
        '
        'btnUserList
        '
        Me.btnUserList.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnUserList.BackColor = System.Drawing.Color.DimGray
        Me.btnUserList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUserList.FlatAppearance.BorderSize = 4
        Me.btnUserList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserList.ForeColor = System.Drawing.Color.White
        Me.btnUserList.Location = New System.Drawing.Point(15, 86)
        Me.btnUserList.Name = "btnUserList"
        Me.btnUserList.Size = New System.Drawing.Size(203, 34)
        Me.btnUserList.TabIndex = 109
        Me.btnUserList.TabStop = False
        Me.btnUserList.Text = "VIEW/EDIT USERS"
        Me.btnUserList.UseVisualStyleBackColor = False
        Me.btnUserList.Visible = False
        '
        'btnClampPositions
        '
        Me.btnClampPositions.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClampPositions.BackColor = System.Drawing.Color.DimGray
        Me.btnClampPositions.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnClampPositions.FlatAppearance.BorderSize = 4
        Me.btnClampPositions.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClampPositions.ForeColor = System.Drawing.Color.White
        Me.btnClampPositions.Location = New System.Drawing.Point(250, 5)
        Me.btnClampPositions.Name = "btnClampPositions"
        Me.btnClampPositions.Size = New System.Drawing.Size(203, 33)
        Me.btnClampPositions.TabIndex = 111
        Me.btnClampPositions.TabStop = False
        Me.btnClampPositions.Text = "SET CLAMP POSITIONS"
        Me.btnClampPositions.UseVisualStyleBackColor = False
        '
        'btnMergeFormat
        '
        Me.btnMergeFormat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMergeFormat.BackColor = System.Drawing.Color.DimGray
        Me.btnMergeFormat.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMergeFormat.FlatAppearance.BorderSize = 4
        Me.btnMergeFormat.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeFormat.ForeColor = System.Drawing.Color.White
        Me.btnMergeFormat.Location = New System.Drawing.Point(250, 45)
        Me.btnMergeFormat.Name = "btnMergeFormat"
        Me.btnMergeFormat.Size = New System.Drawing.Size(203, 34)
        Me.btnMergeFormat.TabIndex = 110
        Me.btnMergeFormat.TabStop = False
        Me.btnMergeFormat.Text = "MERGE FORMAT"
        Me.btnMergeFormat.UseVisualStyleBackColor = False
        Me.btnMergeFormat.Visible = False
        '
        'btnAdvancedSettings
        '
        Me.btnAdvancedSettings.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAdvancedSettings.BackColor = System.Drawing.Color.DimGray
        Me.btnAdvancedSettings.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdvancedSettings.FlatAppearance.BorderSize = 4
        Me.btnAdvancedSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedSettings.ForeColor = System.Drawing.Color.White
        Me.btnAdvancedSettings.Location = New System.Drawing.Point(15, 46)
        Me.btnAdvancedSettings.Name = "btnAdvancedSettings"
        Me.btnAdvancedSettings.Size = New System.Drawing.Size(203, 33)
        Me.btnAdvancedSettings.TabIndex = 114
        Me.btnAdvancedSettings.TabStop = False
        Me.btnAdvancedSettings.Text = "ADVANCED SETTINGS"
        Me.btnAdvancedSettings.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 120)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.13636!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.86364!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(469, 59)
        Me.TableLayoutPanel8.TabIndex = 8
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(475, 22)
        Me.Panel5.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(475, 22)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "OPTIONS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.tsCheckForUpdate, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label14, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.tsMeasureStock, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.tsMotionLog, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label17, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.tsMultithreading, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label28, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.tsAskToEject, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblGasketSync, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.tsGasketSync, 2, 2)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 185)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.10872!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.10872!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11072!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.1137!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(469, 298)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'tsCheckForUpdate
        '
        Me.tsCheckForUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsCheckForUpdate.Location = New System.Drawing.Point(12, 27)
        Me.tsCheckForUpdate.Name = "tsCheckForUpdate"
        Me.tsCheckForUpdate.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCheckForUpdate.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCheckForUpdate.Size = New System.Drawing.Size(50, 19)
        Me.tsCheckForUpdate.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(68, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 18)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Check For Updates"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(68, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 18)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Measure Stock"
        '
        'tsMeasureStock
        '
        Me.tsMeasureStock.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMeasureStock.Location = New System.Drawing.Point(12, 101)
        Me.tsMeasureStock.Name = "tsMeasureStock"
        Me.tsMeasureStock.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMeasureStock.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMeasureStock.Size = New System.Drawing.Size(50, 19)
        Me.tsMeasureStock.TabIndex = 45
        '
        'tsMotionLog
        '
        Me.tsMotionLog.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMotionLog.Location = New System.Drawing.Point(245, 27)
        Me.tsMotionLog.Name = "tsMotionLog"
        Me.tsMotionLog.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMotionLog.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMotionLog.Size = New System.Drawing.Size(50, 19)
        Me.tsMotionLog.TabIndex = 52
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(301, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 18)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Motion Log"
        '
        'tsMultithreading
        '
        Me.tsMultithreading.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsMultithreading.Location = New System.Drawing.Point(12, 175)
        Me.tsMultithreading.Name = "tsMultithreading"
        Me.tsMultithreading.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.Size = New System.Drawing.Size(50, 19)
        Me.tsMultithreading.TabIndex = 54
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(68, 176)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(123, 18)
        Me.Label22.TabIndex = 56
        Me.Label22.Text = "Multi Threading"
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(301, 102)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(140, 18)
        Me.Label28.TabIndex = 65
        Me.Label28.Text = "Ask To Eject Part"
        '
        'tsAskToEject
        '
        Me.tsAskToEject.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsAskToEject.Location = New System.Drawing.Point(245, 101)
        Me.tsAskToEject.Name = "tsAskToEject"
        Me.tsAskToEject.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAskToEject.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAskToEject.Size = New System.Drawing.Size(50, 19)
        Me.tsAskToEject.TabIndex = 64
        '
        'lblGasketSync
        '
        Me.lblGasketSync.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGasketSync.AutoSize = True
        Me.lblGasketSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasketSync.Location = New System.Drawing.Point(301, 176)
        Me.lblGasketSync.Name = "lblGasketSync"
        Me.lblGasketSync.Size = New System.Drawing.Size(143, 18)
        Me.lblGasketSync.TabIndex = 67
        Me.lblGasketSync.Text = "Sync WIth Gasket"
        '
        'tsGasketSync
        '
        Me.tsGasketSync.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsGasketSync.Location = New System.Drawing.Point(245, 175)
        Me.tsGasketSync.Name = "tsGasketSync"
        Me.tsGasketSync.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsGasketSync.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsGasketSync.Size = New System.Drawing.Size(50, 19)
        Me.tsGasketSync.TabIndex = 66
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.6887!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.3113!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label20, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txtCompanyName, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMergePath, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txtMachineID, 1, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 28)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(469, 86)
        Me.TableLayoutPanel7.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 18)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Company Name"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(140, 18)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "Machine Identifier"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(161, 3)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(305, 24)
        Me.txtCompanyName.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Merge Location"
        '
        'txtMergePath
        '
        Me.txtMergePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMergePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMergePath.Location = New System.Drawing.Point(161, 59)
        Me.txtMergePath.Name = "txtMergePath"
        Me.txtMergePath.Size = New System.Drawing.Size(305, 24)
        Me.txtMergePath.TabIndex = 38
        '
        'txtMachineID
        '
        Me.txtMachineID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMachineID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Location = New System.Drawing.Point(161, 31)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Size = New System.Drawing.Size(305, 24)
        Me.txtMachineID.TabIndex = 40
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(525, 656)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.btnBackupDistance, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBackupDistance, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPreDrillOffset, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtPreDrillOffset, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnFirstPassDeduction, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtFirstPassDeduction, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMeasureVelocity, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMeasureVelocity, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnBackupVelocity, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtBackupVelocity, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btnAccountNumber, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtAccountNumber, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPreClampOffset, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.txtPreClampOffset, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMeasureTolerance, 2, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDustFabTime, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDustFabTime, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMeasureTolerance, 3, 3)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 26)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 5
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(519, 627)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'btnBackupDistance
        '
        Me.btnBackupDistance.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBackupDistance.BackColor = System.Drawing.Color.DimGray
        Me.btnBackupDistance.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBackupDistance.FlatAppearance.BorderSize = 4
        Me.btnBackupDistance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupDistance.ForeColor = System.Drawing.Color.White
        Me.btnBackupDistance.Location = New System.Drawing.Point(6, 32)
        Me.btnBackupDistance.Name = "btnBackupDistance"
        Me.btnBackupDistance.Size = New System.Drawing.Size(164, 61)
        Me.btnBackupDistance.TabIndex = 22
        Me.btnBackupDistance.TabStop = False
        Me.btnBackupDistance.Text = "BACKUP DISTANCE"
        Me.btnBackupDistance.UseVisualStyleBackColor = False
        '
        'txtBackupDistance
        '
        Me.txtBackupDistance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackupDistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupDistance.Location = New System.Drawing.Point(179, 48)
        Me.txtBackupDistance.Name = "txtBackupDistance"
        Me.txtBackupDistance.Size = New System.Drawing.Size(74, 29)
        Me.txtBackupDistance.TabIndex = 1
        Me.txtBackupDistance.Text = "25.8655"
        Me.txtBackupDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPreDrillOffset
        '
        Me.btnPreDrillOffset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreDrillOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnPreDrillOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreDrillOffset.FlatAppearance.BorderSize = 4
        Me.btnPreDrillOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreDrillOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreDrillOffset.Location = New System.Drawing.Point(265, 32)
        Me.btnPreDrillOffset.Name = "btnPreDrillOffset"
        Me.btnPreDrillOffset.Size = New System.Drawing.Size(164, 61)
        Me.btnPreDrillOffset.TabIndex = 74
        Me.btnPreDrillOffset.TabStop = False
        Me.btnPreDrillOffset.Text = "PRE DRILL OFFSET"
        Me.btnPreDrillOffset.UseVisualStyleBackColor = False
        '
        'txtPreDrillOffset
        '
        Me.txtPreDrillOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPreDrillOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreDrillOffset.Location = New System.Drawing.Point(438, 48)
        Me.txtPreDrillOffset.Name = "txtPreDrillOffset"
        Me.txtPreDrillOffset.Size = New System.Drawing.Size(74, 29)
        Me.txtPreDrillOffset.TabIndex = 4
        Me.txtPreDrillOffset.Text = "25.865"
        Me.txtPreDrillOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnFirstPassDeduction
        '
        Me.btnFirstPassDeduction.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFirstPassDeduction.BackColor = System.Drawing.Color.DimGray
        Me.btnFirstPassDeduction.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFirstPassDeduction.FlatAppearance.BorderSize = 4
        Me.btnFirstPassDeduction.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirstPassDeduction.ForeColor = System.Drawing.Color.White
        Me.btnFirstPassDeduction.Location = New System.Drawing.Point(4, 157)
        Me.btnFirstPassDeduction.Name = "btnFirstPassDeduction"
        Me.btnFirstPassDeduction.Size = New System.Drawing.Size(167, 61)
        Me.btnFirstPassDeduction.TabIndex = 86
        Me.btnFirstPassDeduction.TabStop = False
        Me.btnFirstPassDeduction.Text = "FIRST PASS DEDUCTION"
        Me.btnFirstPassDeduction.UseVisualStyleBackColor = False
        '
        'txtFirstPassDeduction
        '
        Me.txtFirstPassDeduction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFirstPassDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstPassDeduction.Location = New System.Drawing.Point(179, 173)
        Me.txtFirstPassDeduction.Name = "txtFirstPassDeduction"
        Me.txtFirstPassDeduction.Size = New System.Drawing.Size(74, 29)
        Me.txtFirstPassDeduction.TabIndex = 7
        Me.txtFirstPassDeduction.Text = "0"
        Me.txtFirstPassDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMeasureVelocity
        '
        Me.btnMeasureVelocity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMeasureVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnMeasureVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasureVelocity.FlatAppearance.BorderSize = 4
        Me.btnMeasureVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasureVelocity.ForeColor = System.Drawing.Color.White
        Me.btnMeasureVelocity.Location = New System.Drawing.Point(265, 157)
        Me.btnMeasureVelocity.Name = "btnMeasureVelocity"
        Me.btnMeasureVelocity.Size = New System.Drawing.Size(164, 61)
        Me.btnMeasureVelocity.TabIndex = 98
        Me.btnMeasureVelocity.TabStop = False
        Me.btnMeasureVelocity.Text = "MEASURE VELOCITY"
        Me.btnMeasureVelocity.UseVisualStyleBackColor = False
        '
        'txtMeasureVelocity
        '
        Me.txtMeasureVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasureVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasureVelocity.Location = New System.Drawing.Point(438, 173)
        Me.txtMeasureVelocity.Name = "txtMeasureVelocity"
        Me.txtMeasureVelocity.Size = New System.Drawing.Size(74, 29)
        Me.txtMeasureVelocity.TabIndex = 10
        Me.txtMeasureVelocity.Text = "2"
        Me.txtMeasureVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBackupVelocity
        '
        Me.btnBackupVelocity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBackupVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnBackupVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBackupVelocity.FlatAppearance.BorderSize = 4
        Me.btnBackupVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupVelocity.ForeColor = System.Drawing.Color.White
        Me.btnBackupVelocity.Location = New System.Drawing.Point(6, 282)
        Me.btnBackupVelocity.Name = "btnBackupVelocity"
        Me.btnBackupVelocity.Size = New System.Drawing.Size(164, 61)
        Me.btnBackupVelocity.TabIndex = 88
        Me.btnBackupVelocity.Text = "BACKUP VELOCITY"
        Me.btnBackupVelocity.UseVisualStyleBackColor = False
        '
        'txtBackupVelocity
        '
        Me.txtBackupVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackupVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupVelocity.Location = New System.Drawing.Point(179, 298)
        Me.txtBackupVelocity.Name = "txtBackupVelocity"
        Me.txtBackupVelocity.Size = New System.Drawing.Size(76, 29)
        Me.txtBackupVelocity.TabIndex = 89
        Me.txtBackupVelocity.Text = "0"
        Me.txtBackupVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAccountNumber
        '
        Me.btnAccountNumber.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAccountNumber.BackColor = System.Drawing.Color.DimGray
        Me.btnAccountNumber.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAccountNumber.FlatAppearance.BorderSize = 4
        Me.btnAccountNumber.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccountNumber.ForeColor = System.Drawing.Color.White
        Me.btnAccountNumber.Location = New System.Drawing.Point(265, 282)
        Me.btnAccountNumber.Name = "btnAccountNumber"
        Me.btnAccountNumber.Size = New System.Drawing.Size(164, 61)
        Me.btnAccountNumber.TabIndex = 108
        Me.btnAccountNumber.TabStop = False
        Me.btnAccountNumber.Text = "ACCOUNT NUMBER"
        Me.btnAccountNumber.UseVisualStyleBackColor = False
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtAccountNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.Location = New System.Drawing.Point(438, 298)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(76, 29)
        Me.txtAccountNumber.TabIndex = 36
        Me.txtAccountNumber.Text = "0"
        Me.txtAccountNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPreClampOffset
        '
        Me.btnPreClampOffset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreClampOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnPreClampOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreClampOffset.FlatAppearance.BorderSize = 4
        Me.btnPreClampOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreClampOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreClampOffset.Location = New System.Drawing.Point(6, 407)
        Me.btnPreClampOffset.Name = "btnPreClampOffset"
        Me.btnPreClampOffset.Size = New System.Drawing.Size(164, 61)
        Me.btnPreClampOffset.TabIndex = 109
        Me.btnPreClampOffset.TabStop = False
        Me.btnPreClampOffset.Text = "PRE CLAMP OFFSET"
        Me.btnPreClampOffset.UseVisualStyleBackColor = False
        '
        'txtPreClampOffset
        '
        Me.txtPreClampOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPreClampOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreClampOffset.Location = New System.Drawing.Point(179, 423)
        Me.txtPreClampOffset.Name = "txtPreClampOffset"
        Me.txtPreClampOffset.Size = New System.Drawing.Size(74, 29)
        Me.txtPreClampOffset.TabIndex = 110
        Me.txtPreClampOffset.Text = "0"
        Me.txtPreClampOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMeasureTolerance
        '
        Me.btnMeasureTolerance.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMeasureTolerance.BackColor = System.Drawing.Color.DimGray
        Me.btnMeasureTolerance.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasureTolerance.FlatAppearance.BorderSize = 4
        Me.btnMeasureTolerance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasureTolerance.ForeColor = System.Drawing.Color.White
        Me.btnMeasureTolerance.Location = New System.Drawing.Point(265, 407)
        Me.btnMeasureTolerance.Name = "btnMeasureTolerance"
        Me.btnMeasureTolerance.Size = New System.Drawing.Size(164, 61)
        Me.btnMeasureTolerance.TabIndex = 111
        Me.btnMeasureTolerance.TabStop = False
        Me.btnMeasureTolerance.Text = "MEASURE TOLERANCE"
        Me.btnMeasureTolerance.UseVisualStyleBackColor = False
        '
        'btnDustFabTime
        '
        Me.btnDustFabTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDustFabTime.BackColor = System.Drawing.Color.DimGray
        Me.btnDustFabTime.Enabled = False
        Me.btnDustFabTime.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDustFabTime.FlatAppearance.BorderSize = 4
        Me.btnDustFabTime.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDustFabTime.ForeColor = System.Drawing.Color.White
        Me.btnDustFabTime.Location = New System.Drawing.Point(6, 533)
        Me.btnDustFabTime.Name = "btnDustFabTime"
        Me.btnDustFabTime.Size = New System.Drawing.Size(164, 61)
        Me.btnDustFabTime.TabIndex = 106
        Me.btnDustFabTime.TabStop = False
        Me.btnDustFabTime.Text = "DUST FAB TIMER"
        Me.btnDustFabTime.UseVisualStyleBackColor = False
        '
        'txtDustFabTime
        '
        Me.txtDustFabTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDustFabTime.Enabled = False
        Me.txtDustFabTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDustFabTime.Location = New System.Drawing.Point(179, 549)
        Me.txtDustFabTime.Name = "txtDustFabTime"
        Me.txtDustFabTime.Size = New System.Drawing.Size(74, 29)
        Me.txtDustFabTime.TabIndex = 12
        Me.txtDustFabTime.Text = "0"
        Me.txtDustFabTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMeasureTolerance
        '
        Me.txtMeasureTolerance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasureTolerance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasureTolerance.Location = New System.Drawing.Point(438, 423)
        Me.txtMeasureTolerance.Name = "txtMeasureTolerance"
        Me.txtMeasureTolerance.Size = New System.Drawing.Size(74, 29)
        Me.txtMeasureTolerance.TabIndex = 112
        Me.txtMeasureTolerance.Text = "0"
        Me.txtMeasureTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(525, 23)
        Me.Panel3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(525, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MACHINE DIMENSIONS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlSystemSettingsDoor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlSystemSettingsDoor"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
End Class
