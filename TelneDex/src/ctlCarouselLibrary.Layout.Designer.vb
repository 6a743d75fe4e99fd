Partial Class ctlCarouselLibrary
    Inherits TelneDex.BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel
        Me.btnExit = New System.Windows.Forms.Button
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.btnCalibrate = New System.Windows.Forms.Button
        Me.btnLoadTools = New System.Windows.Forms.Button
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.btnToolLibrary = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton
        Me.ctlBackButton1 = New TelneDex.ctlBackButton
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblGripperC1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel47 = New System.Windows.Forms.TableLayoutPanel
        Me.chkGripperRed1Crossed = New System.Windows.Forms.CheckBox
        Me.cboGripCross = New System.Windows.Forms.ComboBox
        Me.lblGripperC2 = New System.Windows.Forms.Label
        Me.cboGripperC1Red = New System.Windows.Forms.ComboBox
        Me.cboGripperC2Blue = New System.Windows.Forms.ComboBox
        Me.chkGripperBlue2Crossed = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTool1 = New System.Windows.Forms.Label
        Me.lblTool2 = New System.Windows.Forms.Label
        Me.lblTool3 = New System.Windows.Forms.Label
        Me.lblTool4 = New System.Windows.Forms.Label
        Me.lblTool5 = New System.Windows.Forms.Label
        Me.lblTool6 = New System.Windows.Forms.Label
        Me.lblTool7 = New System.Windows.Forms.Label
        Me.lblTool8 = New System.Windows.Forms.Label
        Me.lblTool9 = New System.Windows.Forms.Label
        Me.lblTool10 = New System.Windows.Forms.Label
        Me.cboTool1 = New System.Windows.Forms.ComboBox
        Me.cboTool2 = New System.Windows.Forms.ComboBox
        Me.cboTool3 = New System.Windows.Forms.ComboBox
        Me.cboTool4 = New System.Windows.Forms.ComboBox
        Me.cboTool5 = New System.Windows.Forms.ComboBox
        Me.cboTool6 = New System.Windows.Forms.ComboBox
        Me.cboTool7 = New System.Windows.Forms.ComboBox
        Me.cboTool8 = New System.Windows.Forms.ComboBox
        Me.cboTool9 = New System.Windows.Forms.ComboBox
        Me.cboTool10 = New System.Windows.Forms.ComboBox
        Me.lblTool11 = New System.Windows.Forms.Label
        Me.lblTool12 = New System.Windows.Forms.Label
        Me.lblTool13 = New System.Windows.Forms.Label
        Me.lblTool14 = New System.Windows.Forms.Label
        Me.lblTool15 = New System.Windows.Forms.Label
        Me.lblTool16 = New System.Windows.Forms.Label
        Me.lblTool17 = New System.Windows.Forms.Label
        Me.lblTool18 = New System.Windows.Forms.Label
        Me.lblTool19 = New System.Windows.Forms.Label
        Me.lblTool20 = New System.Windows.Forms.Label
        Me.cboTool11 = New System.Windows.Forms.ComboBox
        Me.cboTool12 = New System.Windows.Forms.ComboBox
        Me.cboTool13 = New System.Windows.Forms.ComboBox
        Me.cboTool14 = New System.Windows.Forms.ComboBox
        Me.cboTool15 = New System.Windows.Forms.ComboBox
        Me.cboTool16 = New System.Windows.Forms.ComboBox
        Me.cboTool17 = New System.Windows.Forms.ComboBox
        Me.cboTool18 = New System.Windows.Forms.ComboBox
        Me.cboTool19 = New System.Windows.Forms.ComboBox
        Me.cboTool20 = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel53 = New System.Windows.Forms.TableLayoutPanel
        Me.btnMoveTo11_20 = New System.Windows.Forms.Button
        Me.btnMoveTo1_10 = New System.Windows.Forms.Button
        Me.TableLayoutPanel46 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel51 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblBottomSpindle = New System.Windows.Forms.Label
        Me.cboBottomSpindle = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel48 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTopSpindle = New System.Windows.Forms.Label
        Me.cboTopSpindle = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanelFrontDrill = New System.Windows.Forms.TableLayoutPanel
        Me.lblFrontSpindle = New System.Windows.Forms.Label
        Me.cboFrontSpindle = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanelBackDrill = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblBackSpindle = New System.Windows.Forms.Label
        Me.cboBackSpindle = New System.Windows.Forms.ComboBox
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.timerLoadCombos = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel47.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel53.SuspendLayout()
        Me.TableLayoutPanel46.SuspendLayout()
        Me.TableLayoutPanel51.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel48.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelFrontDrill.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelBackDrill.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, -1)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.TableLayoutPanel1.MinimumSize = New System.Drawing.Size(640, 480)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.tlpBottomMenu)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 706)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1022, 60)
        Me.Panel8.TabIndex = 114
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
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
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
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
        Me.btnExit.Location = New System.Drawing.Point(970, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 42
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnCalibrate, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnLoadTools, 2, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCalibrate.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrate.ForeColor = System.Drawing.Color.White
        Me.btnCalibrate.Location = New System.Drawing.Point(145, 5)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(136, 50)
        Me.btnCalibrate.TabIndex = 32
        Me.btnCalibrate.Text = "CALIBRATE"
        Me.btnCalibrate.UseVisualStyleBackColor = False
        '
        'btnLoadTools
        '
        Me.btnLoadTools.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnLoadTools.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnLoadTools.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTools.ForeColor = System.Drawing.Color.White
        Me.btnLoadTools.Location = New System.Drawing.Point(287, 5)
        Me.btnLoadTools.Name = "btnLoadTools"
        Me.btnLoadTools.Size = New System.Drawing.Size(136, 50)
        Me.btnLoadTools.TabIndex = 33
        Me.btnLoadTools.Text = "ROBOT LOAD TOOL"
        Me.btnLoadTools.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnToolLibrary, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnSave, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnToolLibrary
        '
        Me.btnToolLibrary.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnToolLibrary.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnToolLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToolLibrary.ForeColor = System.Drawing.Color.White
        Me.btnToolLibrary.Location = New System.Drawing.Point(3, 5)
        Me.btnToolLibrary.Name = "btnToolLibrary"
        Me.btnToolLibrary.Size = New System.Drawing.Size(142, 50)
        Me.btnToolLibrary.TabIndex = 34
        Me.btnToolLibrary.Text = "TOOL LIBRARY"
        Me.btnToolLibrary.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSave.FlatAppearance.BorderSize = 4
        Me.btnSave.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(278, 6)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(128, 48)
        Me.btnSave.TabIndex = 29
        Me.btnSave.Text = "SAVE"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(489, 8)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1022, 33)
        Me.Panel7.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1022, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "AUTOMATIC TOOL MANAGEMENT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 36)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1016, 667)
        Me.Panel3.TabIndex = 115
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1016, 667)
        Me.Panel4.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblGripperC1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel47, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel46, 2, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(15, 15)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.477308!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.52269!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(983, 639)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Gray
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(788, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(192, 34)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "SPINDLES"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGripperC1
        '
        Me.lblGripperC1.AutoSize = True
        Me.lblGripperC1.BackColor = System.Drawing.Color.Gray
        Me.lblGripperC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGripperC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripperC1.ForeColor = System.Drawing.Color.White
        Me.lblGripperC1.Location = New System.Drawing.Point(3, 0)
        Me.lblGripperC1.Name = "lblGripperC1"
        Me.lblGripperC1.Size = New System.Drawing.Size(190, 34)
        Me.lblGripperC1.TabIndex = 5
        Me.lblGripperC1.Text = "GRIPPER RED"
        Me.lblGripperC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel47
        '
        Me.TableLayoutPanel47.ColumnCount = 1
        Me.TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel47.Controls.Add(Me.chkGripperRed1Crossed, 0, 1)
        Me.TableLayoutPanel47.Controls.Add(Me.cboGripCross, 0, 5)
        Me.TableLayoutPanel47.Controls.Add(Me.lblGripperC2, 0, 2)
        Me.TableLayoutPanel47.Controls.Add(Me.cboGripperC1Red, 0, 0)
        Me.TableLayoutPanel47.Controls.Add(Me.cboGripperC2Blue, 0, 3)
        Me.TableLayoutPanel47.Controls.Add(Me.chkGripperBlue2Crossed, 0, 4)
        Me.TableLayoutPanel47.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel47.Name = "TableLayoutPanel47"
        Me.TableLayoutPanel47.RowCount = 6
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.47715!))
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.61631!))
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.47715!))
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.481158!))
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.54082!))
        Me.TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.407408!))
        Me.TableLayoutPanel47.Size = New System.Drawing.Size(190, 599)
        Me.TableLayoutPanel47.TabIndex = 2
        '
        'chkGripperRed1Crossed
        '
        Me.chkGripperRed1Crossed.AutoSize = True
        Me.chkGripperRed1Crossed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGripperRed1Crossed.Location = New System.Drawing.Point(10, 47)
        Me.chkGripperRed1Crossed.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkGripperRed1Crossed.Name = "chkGripperRed1Crossed"
        Me.chkGripperRed1Crossed.Size = New System.Drawing.Size(91, 22)
        Me.chkGripperRed1Crossed.TabIndex = 2
        Me.chkGripperRed1Crossed.Text = "Crossed"
        Me.chkGripperRed1Crossed.UseVisualStyleBackColor = True
        '
        'cboGripCross
        '
        Me.cboGripCross.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGripCross.DropDownWidth = 184
        Me.cboGripCross.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGripCross.FormattingEnabled = True
        Me.cboGripCross.Items.AddRange(New Object() {"CROSSED", "UNCROSSED"})
        Me.cboGripCross.Location = New System.Drawing.Point(3, 559)
        Me.cboGripCross.Name = "cboGripCross"
        Me.cboGripCross.Size = New System.Drawing.Size(184, 32)
        Me.cboGripCross.TabIndex = 10
        Me.cboGripCross.Visible = False
        '
        'lblGripperC2
        '
        Me.lblGripperC2.AutoSize = True
        Me.lblGripperC2.BackColor = System.Drawing.Color.Gray
        Me.lblGripperC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGripperC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripperC2.ForeColor = System.Drawing.Color.White
        Me.lblGripperC2.Location = New System.Drawing.Point(3, 245)
        Me.lblGripperC2.Name = "lblGripperC2"
        Me.lblGripperC2.Size = New System.Drawing.Size(184, 44)
        Me.lblGripperC2.TabIndex = 7
        Me.lblGripperC2.Text = "GRIPPER BLUE"
        Me.lblGripperC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboGripperC1Red
        '
        Me.cboGripperC1Red.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGripperC1Red.DropDownWidth = 184
        Me.cboGripperC1Red.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGripperC1Red.FormattingEnabled = True
        Me.cboGripperC1Red.Location = New System.Drawing.Point(3, 6)
        Me.cboGripperC1Red.Name = "cboGripperC1Red"
        Me.cboGripperC1Red.Size = New System.Drawing.Size(184, 32)
        Me.cboGripperC1Red.TabIndex = 1
        '
        'cboGripperC2Blue
        '
        Me.cboGripperC2Blue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGripperC2Blue.DropDownWidth = 184
        Me.cboGripperC2Blue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGripperC2Blue.FormattingEnabled = True
        Me.cboGripperC2Blue.Location = New System.Drawing.Point(3, 295)
        Me.cboGripperC2Blue.Name = "cboGripperC2Blue"
        Me.cboGripperC2Blue.Size = New System.Drawing.Size(184, 32)
        Me.cboGripperC2Blue.TabIndex = 3
        '
        'chkGripperBlue2Crossed
        '
        Me.chkGripperBlue2Crossed.AutoSize = True
        Me.chkGripperBlue2Crossed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGripperBlue2Crossed.Location = New System.Drawing.Point(10, 336)
        Me.chkGripperBlue2Crossed.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkGripperBlue2Crossed.Name = "chkGripperBlue2Crossed"
        Me.chkGripperBlue2Crossed.Size = New System.Drawing.Size(91, 22)
        Me.chkGripperBlue2Crossed.TabIndex = 4
        Me.chkGripperBlue2Crossed.Text = "Crossed"
        Me.chkGripperBlue2Crossed.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Gray
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(199, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(583, 34)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "CAROUSEL"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel53, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(199, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.66443!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.33557!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(583, 596)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool2, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool4, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool5, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool6, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool7, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool8, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool9, 0, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool10, 0, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool2, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool3, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool4, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool5, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool6, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool7, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool8, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool9, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool10, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool11, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool12, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool13, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool14, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool15, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool16, 3, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool17, 3, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool18, 3, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool19, 3, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.lblTool20, 3, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool11, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool12, 4, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool13, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool14, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool15, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool16, 4, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool17, 4, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool18, 4, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool19, 4, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.cboTool20, 4, 9)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 10
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(577, 438)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'lblTool1
        '
        Me.lblTool1.AutoSize = True
        Me.lblTool1.BackColor = System.Drawing.Color.Gray
        Me.lblTool1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool1.ForeColor = System.Drawing.Color.White
        Me.lblTool1.Location = New System.Drawing.Point(4, 4)
        Me.lblTool1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool1.Name = "lblTool1"
        Me.lblTool1.Size = New System.Drawing.Size(131, 36)
        Me.lblTool1.TabIndex = 2
        Me.lblTool1.Text = "TOOL 1"
        Me.lblTool1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool2
        '
        Me.lblTool2.AutoSize = True
        Me.lblTool2.BackColor = System.Drawing.Color.Gray
        Me.lblTool2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool2.ForeColor = System.Drawing.Color.White
        Me.lblTool2.Location = New System.Drawing.Point(4, 48)
        Me.lblTool2.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool2.Name = "lblTool2"
        Me.lblTool2.Size = New System.Drawing.Size(131, 36)
        Me.lblTool2.TabIndex = 3
        Me.lblTool2.Text = "TOOL 2"
        Me.lblTool2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool3
        '
        Me.lblTool3.AutoSize = True
        Me.lblTool3.BackColor = System.Drawing.Color.Gray
        Me.lblTool3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool3.ForeColor = System.Drawing.Color.White
        Me.lblTool3.Location = New System.Drawing.Point(4, 92)
        Me.lblTool3.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool3.Name = "lblTool3"
        Me.lblTool3.Size = New System.Drawing.Size(131, 36)
        Me.lblTool3.TabIndex = 4
        Me.lblTool3.Text = "TOOL 3"
        Me.lblTool3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool4
        '
        Me.lblTool4.AutoSize = True
        Me.lblTool4.BackColor = System.Drawing.Color.Gray
        Me.lblTool4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool4.ForeColor = System.Drawing.Color.White
        Me.lblTool4.Location = New System.Drawing.Point(4, 136)
        Me.lblTool4.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool4.Name = "lblTool4"
        Me.lblTool4.Size = New System.Drawing.Size(131, 36)
        Me.lblTool4.TabIndex = 5
        Me.lblTool4.Text = "TOOL 4"
        Me.lblTool4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool5
        '
        Me.lblTool5.AutoSize = True
        Me.lblTool5.BackColor = System.Drawing.Color.Gray
        Me.lblTool5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool5.ForeColor = System.Drawing.Color.White
        Me.lblTool5.Location = New System.Drawing.Point(4, 180)
        Me.lblTool5.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool5.Name = "lblTool5"
        Me.lblTool5.Size = New System.Drawing.Size(131, 36)
        Me.lblTool5.TabIndex = 7
        Me.lblTool5.Text = "TOOL 5"
        Me.lblTool5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool6
        '
        Me.lblTool6.AutoSize = True
        Me.lblTool6.BackColor = System.Drawing.Color.Gray
        Me.lblTool6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool6.ForeColor = System.Drawing.Color.White
        Me.lblTool6.Location = New System.Drawing.Point(4, 224)
        Me.lblTool6.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool6.Name = "lblTool6"
        Me.lblTool6.Size = New System.Drawing.Size(131, 36)
        Me.lblTool6.TabIndex = 8
        Me.lblTool6.Text = "TOOL 6"
        Me.lblTool6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool7
        '
        Me.lblTool7.AutoSize = True
        Me.lblTool7.BackColor = System.Drawing.Color.Gray
        Me.lblTool7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool7.ForeColor = System.Drawing.Color.White
        Me.lblTool7.Location = New System.Drawing.Point(4, 268)
        Me.lblTool7.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool7.Name = "lblTool7"
        Me.lblTool7.Size = New System.Drawing.Size(131, 36)
        Me.lblTool7.TabIndex = 9
        Me.lblTool7.Text = "TOOL 7"
        Me.lblTool7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool8
        '
        Me.lblTool8.AutoSize = True
        Me.lblTool8.BackColor = System.Drawing.Color.Gray
        Me.lblTool8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool8.ForeColor = System.Drawing.Color.White
        Me.lblTool8.Location = New System.Drawing.Point(4, 312)
        Me.lblTool8.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool8.Name = "lblTool8"
        Me.lblTool8.Size = New System.Drawing.Size(131, 36)
        Me.lblTool8.TabIndex = 10
        Me.lblTool8.Text = "TOOL 8"
        Me.lblTool8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool9
        '
        Me.lblTool9.AutoSize = True
        Me.lblTool9.BackColor = System.Drawing.Color.Gray
        Me.lblTool9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool9.ForeColor = System.Drawing.Color.White
        Me.lblTool9.Location = New System.Drawing.Point(4, 356)
        Me.lblTool9.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool9.Name = "lblTool9"
        Me.lblTool9.Size = New System.Drawing.Size(131, 36)
        Me.lblTool9.TabIndex = 11
        Me.lblTool9.Text = "TOOL 9"
        Me.lblTool9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool10
        '
        Me.lblTool10.AutoSize = True
        Me.lblTool10.BackColor = System.Drawing.Color.Gray
        Me.lblTool10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool10.ForeColor = System.Drawing.Color.White
        Me.lblTool10.Location = New System.Drawing.Point(4, 400)
        Me.lblTool10.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool10.Name = "lblTool10"
        Me.lblTool10.Size = New System.Drawing.Size(131, 34)
        Me.lblTool10.TabIndex = 6
        Me.lblTool10.Text = "TOOL 10"
        Me.lblTool10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTool1
        '
        Me.cboTool1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool1.DropDownWidth = 132
        Me.cboTool1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool1.FormattingEnabled = True
        Me.cboTool1.Location = New System.Drawing.Point(142, 6)
        Me.cboTool1.Name = "cboTool1"
        Me.cboTool1.Size = New System.Drawing.Size(133, 32)
        Me.cboTool1.TabIndex = 5
        '
        'cboTool2
        '
        Me.cboTool2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool2.DropDownWidth = 132
        Me.cboTool2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool2.FormattingEnabled = True
        Me.cboTool2.Location = New System.Drawing.Point(142, 50)
        Me.cboTool2.Name = "cboTool2"
        Me.cboTool2.Size = New System.Drawing.Size(133, 32)
        Me.cboTool2.TabIndex = 6
        '
        'cboTool3
        '
        Me.cboTool3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool3.DropDownWidth = 132
        Me.cboTool3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool3.FormattingEnabled = True
        Me.cboTool3.Location = New System.Drawing.Point(142, 94)
        Me.cboTool3.Name = "cboTool3"
        Me.cboTool3.Size = New System.Drawing.Size(133, 32)
        Me.cboTool3.TabIndex = 7
        '
        'cboTool4
        '
        Me.cboTool4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool4.DropDownWidth = 132
        Me.cboTool4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool4.FormattingEnabled = True
        Me.cboTool4.Location = New System.Drawing.Point(142, 138)
        Me.cboTool4.Name = "cboTool4"
        Me.cboTool4.Size = New System.Drawing.Size(133, 32)
        Me.cboTool4.TabIndex = 8
        '
        'cboTool5
        '
        Me.cboTool5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool5.DropDownWidth = 132
        Me.cboTool5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool5.FormattingEnabled = True
        Me.cboTool5.Location = New System.Drawing.Point(142, 182)
        Me.cboTool5.Name = "cboTool5"
        Me.cboTool5.Size = New System.Drawing.Size(133, 32)
        Me.cboTool5.TabIndex = 9
        '
        'cboTool6
        '
        Me.cboTool6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool6.DropDownWidth = 132
        Me.cboTool6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool6.FormattingEnabled = True
        Me.cboTool6.Location = New System.Drawing.Point(142, 226)
        Me.cboTool6.Name = "cboTool6"
        Me.cboTool6.Size = New System.Drawing.Size(133, 32)
        Me.cboTool6.TabIndex = 10
        '
        'cboTool7
        '
        Me.cboTool7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool7.DropDownWidth = 132
        Me.cboTool7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool7.FormattingEnabled = True
        Me.cboTool7.Location = New System.Drawing.Point(142, 270)
        Me.cboTool7.Name = "cboTool7"
        Me.cboTool7.Size = New System.Drawing.Size(133, 32)
        Me.cboTool7.TabIndex = 11
        '
        'cboTool8
        '
        Me.cboTool8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool8.DropDownWidth = 132
        Me.cboTool8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool8.FormattingEnabled = True
        Me.cboTool8.Location = New System.Drawing.Point(142, 314)
        Me.cboTool8.Name = "cboTool8"
        Me.cboTool8.Size = New System.Drawing.Size(133, 32)
        Me.cboTool8.TabIndex = 12
        '
        'cboTool9
        '
        Me.cboTool9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool9.DropDownWidth = 132
        Me.cboTool9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool9.FormattingEnabled = True
        Me.cboTool9.Location = New System.Drawing.Point(142, 358)
        Me.cboTool9.Name = "cboTool9"
        Me.cboTool9.Size = New System.Drawing.Size(133, 32)
        Me.cboTool9.TabIndex = 13
        '
        'cboTool10
        '
        Me.cboTool10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool10.DropDownWidth = 132
        Me.cboTool10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool10.FormattingEnabled = True
        Me.cboTool10.Location = New System.Drawing.Point(142, 401)
        Me.cboTool10.Name = "cboTool10"
        Me.cboTool10.Size = New System.Drawing.Size(133, 32)
        Me.cboTool10.TabIndex = 14
        '
        'lblTool11
        '
        Me.lblTool11.AutoSize = True
        Me.lblTool11.BackColor = System.Drawing.Color.Gray
        Me.lblTool11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool11.ForeColor = System.Drawing.Color.White
        Me.lblTool11.Location = New System.Drawing.Point(302, 4)
        Me.lblTool11.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool11.Name = "lblTool11"
        Me.lblTool11.Size = New System.Drawing.Size(131, 36)
        Me.lblTool11.TabIndex = 12
        Me.lblTool11.Text = "TOOL 11"
        Me.lblTool11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool12
        '
        Me.lblTool12.AutoSize = True
        Me.lblTool12.BackColor = System.Drawing.Color.Gray
        Me.lblTool12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool12.ForeColor = System.Drawing.Color.White
        Me.lblTool12.Location = New System.Drawing.Point(302, 48)
        Me.lblTool12.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool12.Name = "lblTool12"
        Me.lblTool12.Size = New System.Drawing.Size(131, 36)
        Me.lblTool12.TabIndex = 13
        Me.lblTool12.Text = "TOOL 12"
        Me.lblTool12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool13
        '
        Me.lblTool13.AutoSize = True
        Me.lblTool13.BackColor = System.Drawing.Color.Gray
        Me.lblTool13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool13.ForeColor = System.Drawing.Color.White
        Me.lblTool13.Location = New System.Drawing.Point(302, 92)
        Me.lblTool13.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool13.Name = "lblTool13"
        Me.lblTool13.Size = New System.Drawing.Size(131, 36)
        Me.lblTool13.TabIndex = 14
        Me.lblTool13.Text = "TOOL 13"
        Me.lblTool13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool14
        '
        Me.lblTool14.AutoSize = True
        Me.lblTool14.BackColor = System.Drawing.Color.Gray
        Me.lblTool14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool14.ForeColor = System.Drawing.Color.White
        Me.lblTool14.Location = New System.Drawing.Point(302, 136)
        Me.lblTool14.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool14.Name = "lblTool14"
        Me.lblTool14.Size = New System.Drawing.Size(131, 36)
        Me.lblTool14.TabIndex = 15
        Me.lblTool14.Text = "TOOL 14"
        Me.lblTool14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool15
        '
        Me.lblTool15.AutoSize = True
        Me.lblTool15.BackColor = System.Drawing.Color.Gray
        Me.lblTool15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool15.ForeColor = System.Drawing.Color.White
        Me.lblTool15.Location = New System.Drawing.Point(302, 180)
        Me.lblTool15.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool15.Name = "lblTool15"
        Me.lblTool15.Size = New System.Drawing.Size(131, 36)
        Me.lblTool15.TabIndex = 20
        Me.lblTool15.Text = "TOOL 15"
        Me.lblTool15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool16
        '
        Me.lblTool16.AutoSize = True
        Me.lblTool16.BackColor = System.Drawing.Color.Gray
        Me.lblTool16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool16.ForeColor = System.Drawing.Color.White
        Me.lblTool16.Location = New System.Drawing.Point(302, 224)
        Me.lblTool16.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool16.Name = "lblTool16"
        Me.lblTool16.Size = New System.Drawing.Size(131, 36)
        Me.lblTool16.TabIndex = 16
        Me.lblTool16.Text = "TOOL 16"
        Me.lblTool16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool17
        '
        Me.lblTool17.AutoSize = True
        Me.lblTool17.BackColor = System.Drawing.Color.Gray
        Me.lblTool17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool17.ForeColor = System.Drawing.Color.White
        Me.lblTool17.Location = New System.Drawing.Point(302, 268)
        Me.lblTool17.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool17.Name = "lblTool17"
        Me.lblTool17.Size = New System.Drawing.Size(131, 36)
        Me.lblTool17.TabIndex = 17
        Me.lblTool17.Text = "TOOL 17"
        Me.lblTool17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool18
        '
        Me.lblTool18.AutoSize = True
        Me.lblTool18.BackColor = System.Drawing.Color.Gray
        Me.lblTool18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool18.ForeColor = System.Drawing.Color.White
        Me.lblTool18.Location = New System.Drawing.Point(302, 312)
        Me.lblTool18.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool18.Name = "lblTool18"
        Me.lblTool18.Size = New System.Drawing.Size(131, 36)
        Me.lblTool18.TabIndex = 18
        Me.lblTool18.Text = "TOOL 18"
        Me.lblTool18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool19
        '
        Me.lblTool19.AutoSize = True
        Me.lblTool19.BackColor = System.Drawing.Color.Gray
        Me.lblTool19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool19.ForeColor = System.Drawing.Color.White
        Me.lblTool19.Location = New System.Drawing.Point(302, 356)
        Me.lblTool19.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool19.Name = "lblTool19"
        Me.lblTool19.Size = New System.Drawing.Size(131, 36)
        Me.lblTool19.TabIndex = 19
        Me.lblTool19.Text = "TOOL 19"
        Me.lblTool19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTool20
        '
        Me.lblTool20.AutoSize = True
        Me.lblTool20.BackColor = System.Drawing.Color.Gray
        Me.lblTool20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTool20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTool20.ForeColor = System.Drawing.Color.White
        Me.lblTool20.Location = New System.Drawing.Point(302, 400)
        Me.lblTool20.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTool20.Name = "lblTool20"
        Me.lblTool20.Size = New System.Drawing.Size(131, 34)
        Me.lblTool20.TabIndex = 21
        Me.lblTool20.Text = "TOOL 20"
        Me.lblTool20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTool11
        '
        Me.cboTool11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool11.DropDownWidth = 132
        Me.cboTool11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool11.FormattingEnabled = True
        Me.cboTool11.Location = New System.Drawing.Point(440, 6)
        Me.cboTool11.Name = "cboTool11"
        Me.cboTool11.Size = New System.Drawing.Size(134, 32)
        Me.cboTool11.TabIndex = 15
        '
        'cboTool12
        '
        Me.cboTool12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool12.DropDownWidth = 132
        Me.cboTool12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool12.FormattingEnabled = True
        Me.cboTool12.Location = New System.Drawing.Point(440, 50)
        Me.cboTool12.Name = "cboTool12"
        Me.cboTool12.Size = New System.Drawing.Size(134, 32)
        Me.cboTool12.TabIndex = 16
        '
        'cboTool13
        '
        Me.cboTool13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool13.DropDownWidth = 132
        Me.cboTool13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool13.FormattingEnabled = True
        Me.cboTool13.Location = New System.Drawing.Point(440, 94)
        Me.cboTool13.Name = "cboTool13"
        Me.cboTool13.Size = New System.Drawing.Size(134, 32)
        Me.cboTool13.TabIndex = 17
        '
        'cboTool14
        '
        Me.cboTool14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool14.DropDownWidth = 132
        Me.cboTool14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool14.FormattingEnabled = True
        Me.cboTool14.Location = New System.Drawing.Point(440, 138)
        Me.cboTool14.Name = "cboTool14"
        Me.cboTool14.Size = New System.Drawing.Size(134, 32)
        Me.cboTool14.TabIndex = 18
        '
        'cboTool15
        '
        Me.cboTool15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool15.DropDownWidth = 132
        Me.cboTool15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool15.FormattingEnabled = True
        Me.cboTool15.Location = New System.Drawing.Point(440, 182)
        Me.cboTool15.Name = "cboTool15"
        Me.cboTool15.Size = New System.Drawing.Size(134, 32)
        Me.cboTool15.TabIndex = 19
        '
        'cboTool16
        '
        Me.cboTool16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool16.DropDownWidth = 133
        Me.cboTool16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool16.FormattingEnabled = True
        Me.cboTool16.Location = New System.Drawing.Point(440, 226)
        Me.cboTool16.Name = "cboTool16"
        Me.cboTool16.Size = New System.Drawing.Size(134, 32)
        Me.cboTool16.TabIndex = 20
        '
        'cboTool17
        '
        Me.cboTool17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool17.DropDownWidth = 133
        Me.cboTool17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool17.FormattingEnabled = True
        Me.cboTool17.Location = New System.Drawing.Point(440, 270)
        Me.cboTool17.Name = "cboTool17"
        Me.cboTool17.Size = New System.Drawing.Size(134, 32)
        Me.cboTool17.TabIndex = 21
        '
        'cboTool18
        '
        Me.cboTool18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool18.DropDownWidth = 133
        Me.cboTool18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool18.FormattingEnabled = True
        Me.cboTool18.Location = New System.Drawing.Point(440, 314)
        Me.cboTool18.Name = "cboTool18"
        Me.cboTool18.Size = New System.Drawing.Size(134, 32)
        Me.cboTool18.TabIndex = 22
        '
        'cboTool19
        '
        Me.cboTool19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool19.DropDownWidth = 133
        Me.cboTool19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool19.FormattingEnabled = True
        Me.cboTool19.Location = New System.Drawing.Point(440, 358)
        Me.cboTool19.Name = "cboTool19"
        Me.cboTool19.Size = New System.Drawing.Size(134, 32)
        Me.cboTool19.TabIndex = 23
        '
        'cboTool20
        '
        Me.cboTool20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTool20.DropDownWidth = 133
        Me.cboTool20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTool20.FormattingEnabled = True
        Me.cboTool20.Location = New System.Drawing.Point(440, 401)
        Me.cboTool20.Name = "cboTool20"
        Me.cboTool20.Size = New System.Drawing.Size(134, 32)
        Me.cboTool20.TabIndex = 24
        '
        'TableLayoutPanel53
        '
        Me.TableLayoutPanel53.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel53.ColumnCount = 2
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel53.Controls.Add(Me.btnMoveTo11_20, 1, 1)
        Me.TableLayoutPanel53.Controls.Add(Me.btnMoveTo1_10, 0, 1)
        Me.TableLayoutPanel53.Location = New System.Drawing.Point(3, 447)
        Me.TableLayoutPanel53.Name = "TableLayoutPanel53"
        Me.TableLayoutPanel53.RowCount = 2
        Me.TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel53.Size = New System.Drawing.Size(577, 146)
        Me.TableLayoutPanel53.TabIndex = 2
        '
        'btnMoveTo11_20
        '
        Me.btnMoveTo11_20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btnMoveTo11_20.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMoveTo11_20.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveTo11_20.ForeColor = System.Drawing.Color.White
        Me.btnMoveTo11_20.Location = New System.Drawing.Point(361, 100)
        Me.btnMoveTo11_20.Name = "btnMoveTo11_20"
        Me.btnMoveTo11_20.Size = New System.Drawing.Size(142, 43)
        Me.btnMoveTo11_20.TabIndex = 31
        Me.btnMoveTo11_20.Text = "11-20"
        Me.btnMoveTo11_20.UseVisualStyleBackColor = False
        '
        'btnMoveTo1_10
        '
        Me.btnMoveTo1_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btnMoveTo1_10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMoveTo1_10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveTo1_10.ForeColor = System.Drawing.Color.White
        Me.btnMoveTo1_10.Location = New System.Drawing.Point(73, 100)
        Me.btnMoveTo1_10.Name = "btnMoveTo1_10"
        Me.btnMoveTo1_10.Size = New System.Drawing.Size(142, 43)
        Me.btnMoveTo1_10.TabIndex = 30
        Me.btnMoveTo1_10.Text = "1-10"
        Me.btnMoveTo1_10.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel46
        '
        Me.TableLayoutPanel46.ColumnCount = 1
        Me.TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel46.Controls.Add(Me.TableLayoutPanel51, 0, 3)
        Me.TableLayoutPanel46.Controls.Add(Me.TableLayoutPanel48, 0, 0)
        Me.TableLayoutPanel46.Controls.Add(Me.TableLayoutPanelFrontDrill, 0, 1)
        Me.TableLayoutPanel46.Controls.Add(Me.TableLayoutPanelBackDrill, 0, 2)
        Me.TableLayoutPanel46.Location = New System.Drawing.Point(788, 37)
        Me.TableLayoutPanel46.Name = "TableLayoutPanel46"
        Me.TableLayoutPanel46.RowCount = 4
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel46.Size = New System.Drawing.Size(192, 599)
        Me.TableLayoutPanel46.TabIndex = 1
        '
        'TableLayoutPanel51
        '
        Me.TableLayoutPanel51.ColumnCount = 1
        Me.TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel51.Controls.Add(Me.PictureBox4, 0, 1)
        Me.TableLayoutPanel51.Controls.Add(Me.lblBottomSpindle, 0, 0)
        Me.TableLayoutPanel51.Controls.Add(Me.cboBottomSpindle, 0, 2)
        Me.TableLayoutPanel51.Location = New System.Drawing.Point(3, 450)
        Me.TableLayoutPanel51.Name = "TableLayoutPanel51"
        Me.TableLayoutPanel51.RowCount = 3
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.27972!))
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615!))
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.87413!))
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel51.Size = New System.Drawing.Size(186, 143)
        Me.TableLayoutPanel51.TabIndex = 3
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = My.Resources.Resources.RF900_500_F
        Me.PictureBox4.Location = New System.Drawing.Point(3, 32)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(180, 70)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        '
        'lblBottomSpindle
        '
        Me.lblBottomSpindle.AutoSize = True
        Me.lblBottomSpindle.BackColor = System.Drawing.Color.Gray
        Me.lblBottomSpindle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBottomSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomSpindle.ForeColor = System.Drawing.Color.White
        Me.lblBottomSpindle.Location = New System.Drawing.Point(3, 0)
        Me.lblBottomSpindle.Name = "lblBottomSpindle"
        Me.lblBottomSpindle.Size = New System.Drawing.Size(180, 29)
        Me.lblBottomSpindle.TabIndex = 7
        Me.lblBottomSpindle.Text = "BOTTOM"
        Me.lblBottomSpindle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboBottomSpindle
        '
        Me.cboBottomSpindle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBottomSpindle.DropDownWidth = 180
        Me.cboBottomSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBottomSpindle.FormattingEnabled = True
        Me.cboBottomSpindle.Location = New System.Drawing.Point(3, 108)
        Me.cboBottomSpindle.Name = "cboBottomSpindle"
        Me.cboBottomSpindle.Size = New System.Drawing.Size(180, 32)
        Me.cboBottomSpindle.TabIndex = 28
        '
        'TableLayoutPanel48
        '
        Me.TableLayoutPanel48.ColumnCount = 1
        Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel48.Controls.Add(Me.lblTopSpindle, 0, 0)
        Me.TableLayoutPanel48.Controls.Add(Me.cboTopSpindle, 0, 2)
        Me.TableLayoutPanel48.Controls.Add(Me.PictureBox1, 0, 1)
        Me.TableLayoutPanel48.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel48.Name = "TableLayoutPanel48"
        Me.TableLayoutPanel48.RowCount = 3
        Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.27972!))
        Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615!))
        Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.87413!))
        Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel48.Size = New System.Drawing.Size(186, 143)
        Me.TableLayoutPanel48.TabIndex = 0
        '
        'lblTopSpindle
        '
        Me.lblTopSpindle.AutoSize = True
        Me.lblTopSpindle.BackColor = System.Drawing.Color.Gray
        Me.lblTopSpindle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopSpindle.ForeColor = System.Drawing.Color.White
        Me.lblTopSpindle.Location = New System.Drawing.Point(3, 0)
        Me.lblTopSpindle.Name = "lblTopSpindle"
        Me.lblTopSpindle.Size = New System.Drawing.Size(180, 29)
        Me.lblTopSpindle.TabIndex = 7
        Me.lblTopSpindle.Text = "TOP"
        Me.lblTopSpindle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTopSpindle
        '
        Me.cboTopSpindle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTopSpindle.DropDownWidth = 180
        Me.cboTopSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTopSpindle.FormattingEnabled = True
        Me.cboTopSpindle.Location = New System.Drawing.Point(3, 108)
        Me.cboTopSpindle.Name = "cboTopSpindle"
        Me.cboTopSpindle.Size = New System.Drawing.Size(180, 32)
        Me.cboTopSpindle.TabIndex = 25
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.RF900_500_T
        Me.PictureBox1.Location = New System.Drawing.Point(3, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(180, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanelFrontDrill
        '
        Me.TableLayoutPanelFrontDrill.ColumnCount = 1
        Me.TableLayoutPanelFrontDrill.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFrontDrill.Controls.Add(Me.lblFrontSpindle, 0, 0)
        Me.TableLayoutPanelFrontDrill.Controls.Add(Me.cboFrontSpindle, 0, 2)
        Me.TableLayoutPanelFrontDrill.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanelFrontDrill.Location = New System.Drawing.Point(3, 152)
        Me.TableLayoutPanelFrontDrill.Name = "TableLayoutPanelFrontDrill"
        Me.TableLayoutPanelFrontDrill.RowCount = 3
        Me.TableLayoutPanelFrontDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.27972!))
        Me.TableLayoutPanelFrontDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615!))
        Me.TableLayoutPanelFrontDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.87413!))
        Me.TableLayoutPanelFrontDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelFrontDrill.Size = New System.Drawing.Size(186, 143)
        Me.TableLayoutPanelFrontDrill.TabIndex = 1
        '
        'lblFrontSpindle
        '
        Me.lblFrontSpindle.AutoSize = True
        Me.lblFrontSpindle.BackColor = System.Drawing.Color.Gray
        Me.lblFrontSpindle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFrontSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontSpindle.ForeColor = System.Drawing.Color.White
        Me.lblFrontSpindle.Location = New System.Drawing.Point(3, 0)
        Me.lblFrontSpindle.Name = "lblFrontSpindle"
        Me.lblFrontSpindle.Size = New System.Drawing.Size(180, 29)
        Me.lblFrontSpindle.TabIndex = 6
        Me.lblFrontSpindle.Text = "FRONT"
        Me.lblFrontSpindle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboFrontSpindle
        '
        Me.cboFrontSpindle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFrontSpindle.DropDownWidth = 180
        Me.cboFrontSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFrontSpindle.FormattingEnabled = True
        Me.cboFrontSpindle.Location = New System.Drawing.Point(3, 108)
        Me.cboFrontSpindle.Name = "cboFrontSpindle"
        Me.cboFrontSpindle.Size = New System.Drawing.Size(180, 32)
        Me.cboFrontSpindle.TabIndex = 26
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Resources.RF900_500_F
        Me.PictureBox2.Location = New System.Drawing.Point(3, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(180, 70)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanelBackDrill
        '
        Me.TableLayoutPanelBackDrill.ColumnCount = 1
        Me.TableLayoutPanelBackDrill.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBackDrill.Controls.Add(Me.PictureBox3, 0, 1)
        Me.TableLayoutPanelBackDrill.Controls.Add(Me.lblBackSpindle, 0, 0)
        Me.TableLayoutPanelBackDrill.Controls.Add(Me.cboBackSpindle, 0, 2)
        Me.TableLayoutPanelBackDrill.Location = New System.Drawing.Point(3, 301)
        Me.TableLayoutPanelBackDrill.Name = "TableLayoutPanelBackDrill"
        Me.TableLayoutPanelBackDrill.RowCount = 3
        Me.TableLayoutPanelBackDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.27972!))
        Me.TableLayoutPanelBackDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615!))
        Me.TableLayoutPanelBackDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.87413!))
        Me.TableLayoutPanelBackDrill.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBackDrill.Size = New System.Drawing.Size(186, 143)
        Me.TableLayoutPanelBackDrill.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Image = My.Resources.Resources.RF900_500_F
        Me.PictureBox3.Location = New System.Drawing.Point(3, 32)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(180, 70)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 8
        Me.PictureBox3.TabStop = False
        '
        'lblBackSpindle
        '
        Me.lblBackSpindle.AutoSize = True
        Me.lblBackSpindle.BackColor = System.Drawing.Color.Gray
        Me.lblBackSpindle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBackSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackSpindle.ForeColor = System.Drawing.Color.White
        Me.lblBackSpindle.Location = New System.Drawing.Point(3, 0)
        Me.lblBackSpindle.Name = "lblBackSpindle"
        Me.lblBackSpindle.Size = New System.Drawing.Size(180, 29)
        Me.lblBackSpindle.TabIndex = 7
        Me.lblBackSpindle.Text = "BACK"
        Me.lblBackSpindle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboBackSpindle
        '
        Me.cboBackSpindle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBackSpindle.DropDownWidth = 180
        Me.cboBackSpindle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBackSpindle.FormattingEnabled = True
        Me.cboBackSpindle.Location = New System.Drawing.Point(3, 108)
        Me.cboBackSpindle.Name = "cboBackSpindle"
        Me.cboBackSpindle.Size = New System.Drawing.Size(180, 32)
        Me.cboBackSpindle.TabIndex = 27
        '
        'ctlCarouselLibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ctlCarouselLibrary"
        Me.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel47.ResumeLayout(False)
        Me.TableLayoutPanel47.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel53.ResumeLayout(False)
        Me.TableLayoutPanel46.ResumeLayout(False)
        Me.TableLayoutPanel51.ResumeLayout(False)
        Me.TableLayoutPanel51.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel48.ResumeLayout(False)
        Me.TableLayoutPanel48.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelFrontDrill.ResumeLayout(False)
        Me.TableLayoutPanelFrontDrill.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelBackDrill.ResumeLayout(False)
        Me.TableLayoutPanelBackDrill.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
