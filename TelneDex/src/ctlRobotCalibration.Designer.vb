Partial Class ctlRobotCalibration
    Inherits BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlRobotCalibration))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRobotCalibration = New System.Windows.Forms.Label()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.btnHomeCarousel = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSaveOffsets = New System.Windows.Forms.Button()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRotationalOrgin = New System.Windows.Forms.TextBox()
        Me.btnRotationalOrgin = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblBTMCrossing = New System.Windows.Forms.Label()
        Me.lblFrontCrossing = New System.Windows.Forms.Label()
        Me.lblSlidePosFrontBottom = New System.Windows.Forms.Label()
        Me.lblJogInterval2 = New System.Windows.Forms.Label()
        Me.BACK2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.BACK2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.btnBottom2 = New System.Windows.Forms.Button()
        Me.txt2BottomZ = New System.Windows.Forms.TextBox()
        Me.txt2BottomY = New System.Windows.Forms.TextBox()
        Me.txt2BottomX = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnFront2 = New System.Windows.Forms.Button()
        Me.btnBack2 = New System.Windows.Forms.Button()
        Me.btnTop2 = New System.Windows.Forms.Button()
        Me.txt2FrontZ = New System.Windows.Forms.TextBox()
        Me.txt2FrontY = New System.Windows.Forms.TextBox()
        Me.txt2FrontX = New System.Windows.Forms.TextBox()
        Me.txt2BackZ = New System.Windows.Forms.TextBox()
        Me.txt2BackY = New System.Windows.Forms.TextBox()
        Me.txt2BackX = New System.Windows.Forms.TextBox()
        Me.txt2TopZ = New System.Windows.Forms.TextBox()
        Me.txt2TopY = New System.Windows.Forms.TextBox()
        Me.txt2TopX = New System.Windows.Forms.TextBox()
        Me.TableLayoutPreload = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPreloadCarousel = New System.Windows.Forms.Button()
        Me.btnPreloadBack = New System.Windows.Forms.Button()
        Me.btnPreloadTop = New System.Windows.Forms.Button()
        Me.btnPreloadBottom = New System.Windows.Forms.Button()
        Me.btnPreloadFront = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGripperColor = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tsPreloadGripperColor = New JCS.ToggleSwitch()
        Me.lblGripRed = New System.Windows.Forms.Label()
        Me.lblGripBlue = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblBackCrossing = New System.Windows.Forms.Label()
        Me.lblTopCrossing = New System.Windows.Forms.Label()
        Me.lblJogInterval = New System.Windows.Forms.Label()
        Me.BackZ_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontZ_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomZ_minus_32 = New System.Windows.Forms.Button()
        Me.TopZ_Minus_32 = New System.Windows.Forms.Button()
        Me.BackZ_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontZ_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomZ_Plus_32 = New System.Windows.Forms.Button()
        Me.TopZ_plus_32 = New System.Windows.Forms.Button()
        Me.BackY_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontY_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomY_Plus_32 = New System.Windows.Forms.Button()
        Me.BackX_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontX_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomX_Plus_32 = New System.Windows.Forms.Button()
        Me.BackY_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontY_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomY_Minus_32 = New System.Windows.Forms.Button()
        Me.BackX_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontX_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomX_Minus_32 = New System.Windows.Forms.Button()
        Me.TopY_plus_32 = New System.Windows.Forms.Button()
        Me.TopY_minus_32 = New System.Windows.Forms.Button()
        Me.TopX_Plus_32 = New System.Windows.Forms.Button()
        Me.TopX_Minus_32 = New System.Windows.Forms.Button()
        Me.btnBottom = New System.Windows.Forms.Button()
        Me.txtBottomZ = New System.Windows.Forms.TextBox()
        Me.txtBottomY = New System.Windows.Forms.TextBox()
        Me.txtBottomX = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFront = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.txtFrontZ = New System.Windows.Forms.TextBox()
        Me.txtFrontY = New System.Windows.Forms.TextBox()
        Me.txtFrontX = New System.Windows.Forms.TextBox()
        Me.txtBackZ = New System.Windows.Forms.TextBox()
        Me.txtBackY = New System.Windows.Forms.TextBox()
        Me.txtBackX = New System.Windows.Forms.TextBox()
        Me.txtTopZ = New System.Windows.Forms.TextBox()
        Me.txtTopY = New System.Windows.Forms.TextBox()
        Me.txtTopX = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutEject = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSpindleChuckEject = New System.Windows.Forms.Label()
        Me.btnTopToolEject = New System.Windows.Forms.Button()
        Me.btnBtmToolEject = New System.Windows.Forms.Button()
        Me.btnFNTToolEject = New System.Windows.Forms.Button()
        Me.btnBackToolEject = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRobotsLocation = New System.Windows.Forms.Label()
        Me.txtRobotLocation = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lstRobotPositions = New System.Windows.Forms.CheckedListBox()
        Me.lblRobotNextPosition = New System.Windows.Forms.Label()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblToolClamped = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTopChuck = New System.Windows.Forms.Label()
        Me.lblBTMChuck = New System.Windows.Forms.Label()
        Me.lblFrontChuck = New System.Windows.Forms.Label()
        Me.lblBackChuck = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPreload.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutEject.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblRobotCalibration, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpBottomMenu, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblRobotCalibration
        '
        Me.lblRobotCalibration.AutoSize = True
        Me.lblRobotCalibration.BackColor = System.Drawing.Color.Gray
        Me.lblRobotCalibration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRobotCalibration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRobotCalibration.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRobotCalibration.ForeColor = System.Drawing.Color.White
        Me.lblRobotCalibration.Location = New System.Drawing.Point(3, 0)
        Me.lblRobotCalibration.Name = "lblRobotCalibration"
        Me.lblRobotCalibration.Size = New System.Drawing.Size(1016, 35)
        Me.lblRobotCalibration.TabIndex = 0
        Me.lblRobotCalibration.Text = "ROBOT CALIBRATION"
        Me.lblRobotCalibration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 6
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.61799!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.33749!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnHomeCarousel, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 5, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel9, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel12, 1, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(3, 702)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1016, 60)
        Me.tlpBottomMenu.TabIndex = 1
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 8
        Me.ctlBackButton1.TabStop = False
        '
        'btnHomeCarousel
        '
        Me.btnHomeCarousel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeCarousel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnHomeCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeCarousel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHomeCarousel.FlatAppearance.BorderSize = 4
        Me.btnHomeCarousel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeCarousel.ForeColor = System.Drawing.Color.White
        Me.btnHomeCarousel.Location = New System.Drawing.Point(554, 7)
        Me.btnHomeCarousel.Name = "btnHomeCarousel"
        Me.btnHomeCarousel.Size = New System.Drawing.Size(125, 46)
        Me.btnHomeCarousel.TabIndex = 44
        Me.btnHomeCarousel.TabStop = False
        Me.btnHomeCarousel.Text = "Home Carousel"
        Me.btnHomeCarousel.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(474, 9)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(38, 41)
        Me.ctlMainMenuButton1.TabIndex = 9
        Me.ctlMainMenuButton1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Location = New System.Drawing.Point(949, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 43
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.btnSaveOffsets, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(709, 2)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(214, 56)
        Me.TableLayoutPanel9.TabIndex = 44
        '
        'btnSaveOffsets
        '
        Me.btnSaveOffsets.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSaveOffsets.BackColor = System.Drawing.Color.DimGray
        Me.btnSaveOffsets.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSaveOffsets.FlatAppearance.BorderSize = 4
        Me.btnSaveOffsets.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveOffsets.ForeColor = System.Drawing.Color.White
        Me.btnSaveOffsets.Location = New System.Drawing.Point(3, 6)
        Me.btnSaveOffsets.Name = "btnSaveOffsets"
        Me.btnSaveOffsets.Size = New System.Drawing.Size(101, 43)
        Me.btnSaveOffsets.TabIndex = 28
        Me.btnSaveOffsets.Text = "SAVE"
        Me.btnSaveOffsets.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.93245!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.94881!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.21938!))
        Me.TableLayoutPanel12.Controls.Add(Me.txtRotationalOrgin, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnRotationalOrgin, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(62, 2)
        Me.TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(396, 56)
        Me.TableLayoutPanel12.TabIndex = 45
        '
        'txtRotationalOrgin
        '
        Me.txtRotationalOrgin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRotationalOrgin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRotationalOrgin.Location = New System.Drawing.Point(145, 13)
        Me.txtRotationalOrgin.Name = "txtRotationalOrgin"
        Me.txtRotationalOrgin.Size = New System.Drawing.Size(88, 29)
        Me.txtRotationalOrgin.TabIndex = 235
        Me.txtRotationalOrgin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRotationalOrgin
        '
        Me.btnRotationalOrgin.BackColor = System.Drawing.Color.DimGray
        Me.btnRotationalOrgin.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRotationalOrgin.FlatAppearance.BorderSize = 4
        Me.btnRotationalOrgin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotationalOrgin.ForeColor = System.Drawing.Color.White
        Me.btnRotationalOrgin.Location = New System.Drawing.Point(3, 3)
        Me.btnRotationalOrgin.Name = "btnRotationalOrgin"
        Me.btnRotationalOrgin.Size = New System.Drawing.Size(136, 45)
        Me.btnRotationalOrgin.TabIndex = 234
        Me.btnRotationalOrgin.TabStop = False
        Me.btnRotationalOrgin.Text = "Rotational Orgin"
        Me.btnRotationalOrgin.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 658.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 658)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPreload, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(870, 652)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblBTMCrossing)
        Me.Panel2.Controls.Add(Me.lblFrontCrossing)
        Me.Panel2.Controls.Add(Me.lblSlidePosFrontBottom)
        Me.Panel2.Controls.Add(Me.lblJogInterval2)
        Me.Panel2.Controls.Add(Me.BACK2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.BACK2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.btnBottom2)
        Me.Panel2.Controls.Add(Me.txt2BottomZ)
        Me.Panel2.Controls.Add(Me.txt2BottomY)
        Me.Panel2.Controls.Add(Me.txt2BottomX)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btnFront2)
        Me.Panel2.Controls.Add(Me.btnBack2)
        Me.Panel2.Controls.Add(Me.btnTop2)
        Me.Panel2.Controls.Add(Me.txt2FrontZ)
        Me.Panel2.Controls.Add(Me.txt2FrontY)
        Me.Panel2.Controls.Add(Me.txt2FrontX)
        Me.Panel2.Controls.Add(Me.txt2BackZ)
        Me.Panel2.Controls.Add(Me.txt2BackY)
        Me.Panel2.Controls.Add(Me.txt2BackX)
        Me.Panel2.Controls.Add(Me.txt2TopZ)
        Me.Panel2.Controls.Add(Me.txt2TopY)
        Me.Panel2.Controls.Add(Me.txt2TopX)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 359)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(864, 290)
        Me.Panel2.TabIndex = 226
        '
        'lblBTMCrossing
        '
        Me.lblBTMCrossing.AutoSize = True
        Me.lblBTMCrossing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBTMCrossing.ForeColor = System.Drawing.Color.Red
        Me.lblBTMCrossing.Location = New System.Drawing.Point(2, 33)
        Me.lblBTMCrossing.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBTMCrossing.Name = "lblBTMCrossing"
        Me.lblBTMCrossing.Size = New System.Drawing.Size(182, 15)
        Me.lblBTMCrossing.TabIndex = 272
        Me.lblBTMCrossing.Text = "Bottom Spindle -Uncrossed"
        '
        'lblFrontCrossing
        '
        Me.lblFrontCrossing.AutoSize = True
        Me.lblFrontCrossing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontCrossing.ForeColor = System.Drawing.Color.Red
        Me.lblFrontCrossing.Location = New System.Drawing.Point(2, 13)
        Me.lblFrontCrossing.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFrontCrossing.Name = "lblFrontCrossing"
        Me.lblFrontCrossing.Size = New System.Drawing.Size(174, 15)
        Me.lblFrontCrossing.TabIndex = 271
        Me.lblFrontCrossing.Text = "Front Spindle - Uncrossed"
        '
        'lblSlidePosFrontBottom
        '
        Me.lblSlidePosFrontBottom.AutoSize = True
        Me.lblSlidePosFrontBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlidePosFrontBottom.Location = New System.Drawing.Point(180, 1)
        Me.lblSlidePosFrontBottom.Name = "lblSlidePosFrontBottom"
        Me.lblSlidePosFrontBottom.Size = New System.Drawing.Size(659, 31)
        Me.lblSlidePosFrontBottom.TabIndex = 270
        Me.lblSlidePosFrontBottom.Text = "SLIDES POSITIONS FOR FRONT AND BOTTOM"
        '
        'lblJogInterval2
        '
        Me.lblJogInterval2.AutoSize = True
        Me.lblJogInterval2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogInterval2.ForeColor = System.Drawing.Color.Red
        Me.lblJogInterval2.Location = New System.Drawing.Point(5, 55)
        Me.lblJogInterval2.Name = "lblJogInterval2"
        Me.lblJogInterval2.Size = New System.Drawing.Size(150, 24)
        Me.lblJogInterval2.TabIndex = 269
        Me.lblJogInterval2.Text = "Jog Interval: 1/32"
        '
        'BACK2Z_MINUS_32
        '
        Me.BACK2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Z_MINUS_32.Location = New System.Drawing.Point(617, 239)
        Me.BACK2Z_MINUS_32.Name = "BACK2Z_MINUS_32"
        Me.BACK2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Z_MINUS_32.TabIndex = 268
        Me.BACK2Z_MINUS_32.TabStop = False
        Me.BACK2Z_MINUS_32.Text = "-"
        Me.BACK2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Z_PLUS_32
        '
        Me.BACK2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Z_PLUS_32.Location = New System.Drawing.Point(776, 240)
        Me.BACK2Z_PLUS_32.Name = "BACK2Z_PLUS_32"
        Me.BACK2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Z_PLUS_32.TabIndex = 267
        Me.BACK2Z_PLUS_32.TabStop = False
        Me.BACK2Z_PLUS_32.Text = "+"
        Me.BACK2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Y_PLUS_32
        '
        Me.BACK2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Y_PLUS_32.Location = New System.Drawing.Point(533, 239)
        Me.BACK2Y_PLUS_32.Name = "BACK2Y_PLUS_32"
        Me.BACK2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Y_PLUS_32.TabIndex = 266
        Me.BACK2Y_PLUS_32.TabStop = False
        Me.BACK2Y_PLUS_32.Text = "+"
        Me.BACK2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2X_PLUS_32
        '
        Me.BACK2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2X_PLUS_32.Location = New System.Drawing.Point(285, 239)
        Me.BACK2X_PLUS_32.Name = "BACK2X_PLUS_32"
        Me.BACK2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2X_PLUS_32.TabIndex = 265
        Me.BACK2X_PLUS_32.TabStop = False
        Me.BACK2X_PLUS_32.Text = "+"
        Me.BACK2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Y_MINUS_32
        '
        Me.BACK2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Y_MINUS_32.Location = New System.Drawing.Point(373, 239)
        Me.BACK2Y_MINUS_32.Name = "BACK2Y_MINUS_32"
        Me.BACK2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Y_MINUS_32.TabIndex = 264
        Me.BACK2Y_MINUS_32.TabStop = False
        Me.BACK2Y_MINUS_32.Text = "-"
        Me.BACK2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'BACK2X_MINUS_32
        '
        Me.BACK2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2X_MINUS_32.Location = New System.Drawing.Point(125, 239)
        Me.BACK2X_MINUS_32.Name = "BACK2X_MINUS_32"
        Me.BACK2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2X_MINUS_32.TabIndex = 263
        Me.BACK2X_MINUS_32.TabStop = False
        Me.BACK2X_MINUS_32.Text = "-"
        Me.BACK2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Z_MINUS_32
        '
        Me.FRONT2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Z_MINUS_32.Location = New System.Drawing.Point(617, 189)
        Me.FRONT2Z_MINUS_32.Name = "FRONT2Z_MINUS_32"
        Me.FRONT2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Z_MINUS_32.TabIndex = 262
        Me.FRONT2Z_MINUS_32.TabStop = False
        Me.FRONT2Z_MINUS_32.Text = "-"
        Me.FRONT2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Z_PLUS_32
        '
        Me.FRONT2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Z_PLUS_32.Location = New System.Drawing.Point(777, 189)
        Me.FRONT2Z_PLUS_32.Name = "FRONT2Z_PLUS_32"
        Me.FRONT2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Z_PLUS_32.TabIndex = 261
        Me.FRONT2Z_PLUS_32.TabStop = False
        Me.FRONT2Z_PLUS_32.Text = "+"
        Me.FRONT2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Y_PLUS_32
        '
        Me.FRONT2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Y_PLUS_32.Location = New System.Drawing.Point(533, 189)
        Me.FRONT2Y_PLUS_32.Name = "FRONT2Y_PLUS_32"
        Me.FRONT2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Y_PLUS_32.TabIndex = 260
        Me.FRONT2Y_PLUS_32.TabStop = False
        Me.FRONT2Y_PLUS_32.Text = "+"
        Me.FRONT2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2X_PLUS_32
        '
        Me.FRONT2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2X_PLUS_32.Location = New System.Drawing.Point(285, 189)
        Me.FRONT2X_PLUS_32.Name = "FRONT2X_PLUS_32"
        Me.FRONT2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2X_PLUS_32.TabIndex = 259
        Me.FRONT2X_PLUS_32.TabStop = False
        Me.FRONT2X_PLUS_32.Text = "+"
        Me.FRONT2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Y_MINUS_32
        '
        Me.FRONT2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Y_MINUS_32.Location = New System.Drawing.Point(373, 189)
        Me.FRONT2Y_MINUS_32.Name = "FRONT2Y_MINUS_32"
        Me.FRONT2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Y_MINUS_32.TabIndex = 258
        Me.FRONT2Y_MINUS_32.TabStop = False
        Me.FRONT2Y_MINUS_32.Text = "-"
        Me.FRONT2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2X_MINUS_32
        '
        Me.FRONT2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2X_MINUS_32.Location = New System.Drawing.Point(125, 189)
        Me.FRONT2X_MINUS_32.Name = "FRONT2X_MINUS_32"
        Me.FRONT2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2X_MINUS_32.TabIndex = 257
        Me.FRONT2X_MINUS_32.TabStop = False
        Me.FRONT2X_MINUS_32.Text = "-"
        Me.FRONT2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Z_MINUS_32
        '
        Me.BOTTOM2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Z_MINUS_32.Location = New System.Drawing.Point(617, 140)
        Me.BOTTOM2Z_MINUS_32.Name = "BOTTOM2Z_MINUS_32"
        Me.BOTTOM2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Z_MINUS_32.TabIndex = 256
        Me.BOTTOM2Z_MINUS_32.TabStop = False
        Me.BOTTOM2Z_MINUS_32.Text = "-"
        Me.BOTTOM2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Z_PLUS_32
        '
        Me.BOTTOM2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Z_PLUS_32.Location = New System.Drawing.Point(777, 140)
        Me.BOTTOM2Z_PLUS_32.Name = "BOTTOM2Z_PLUS_32"
        Me.BOTTOM2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Z_PLUS_32.TabIndex = 255
        Me.BOTTOM2Z_PLUS_32.TabStop = False
        Me.BOTTOM2Z_PLUS_32.Text = "+"
        Me.BOTTOM2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Y_PLUS_32
        '
        Me.BOTTOM2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Y_PLUS_32.Location = New System.Drawing.Point(533, 140)
        Me.BOTTOM2Y_PLUS_32.Name = "BOTTOM2Y_PLUS_32"
        Me.BOTTOM2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Y_PLUS_32.TabIndex = 254
        Me.BOTTOM2Y_PLUS_32.TabStop = False
        Me.BOTTOM2Y_PLUS_32.Text = "+"
        Me.BOTTOM2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2X_PLUS_32
        '
        Me.BOTTOM2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2X_PLUS_32.Location = New System.Drawing.Point(285, 140)
        Me.BOTTOM2X_PLUS_32.Name = "BOTTOM2X_PLUS_32"
        Me.BOTTOM2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2X_PLUS_32.TabIndex = 253
        Me.BOTTOM2X_PLUS_32.TabStop = False
        Me.BOTTOM2X_PLUS_32.Text = "+"
        Me.BOTTOM2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Y_MINUS_32
        '
        Me.BOTTOM2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Y_MINUS_32.Location = New System.Drawing.Point(373, 140)
        Me.BOTTOM2Y_MINUS_32.Name = "BOTTOM2Y_MINUS_32"
        Me.BOTTOM2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Y_MINUS_32.TabIndex = 252
        Me.BOTTOM2Y_MINUS_32.TabStop = False
        Me.BOTTOM2Y_MINUS_32.Text = "-"
        Me.BOTTOM2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2X_MINUS_32
        '
        Me.BOTTOM2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2X_MINUS_32.Location = New System.Drawing.Point(125, 140)
        Me.BOTTOM2X_MINUS_32.Name = "BOTTOM2X_MINUS_32"
        Me.BOTTOM2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2X_MINUS_32.TabIndex = 251
        Me.BOTTOM2X_MINUS_32.TabStop = False
        Me.BOTTOM2X_MINUS_32.Text = "-"
        Me.BOTTOM2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Z_MINUS_32
        '
        Me.TOP2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Z_MINUS_32.Location = New System.Drawing.Point(617, 87)
        Me.TOP2Z_MINUS_32.Name = "TOP2Z_MINUS_32"
        Me.TOP2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Z_MINUS_32.TabIndex = 250
        Me.TOP2Z_MINUS_32.TabStop = False
        Me.TOP2Z_MINUS_32.Text = "-"
        Me.TOP2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Z_PLUS_32
        '
        Me.TOP2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Z_PLUS_32.Location = New System.Drawing.Point(777, 87)
        Me.TOP2Z_PLUS_32.Name = "TOP2Z_PLUS_32"
        Me.TOP2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Z_PLUS_32.TabIndex = 249
        Me.TOP2Z_PLUS_32.TabStop = False
        Me.TOP2Z_PLUS_32.Text = "+"
        Me.TOP2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Y_PLUS_32
        '
        Me.TOP2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Y_PLUS_32.Location = New System.Drawing.Point(533, 87)
        Me.TOP2Y_PLUS_32.Name = "TOP2Y_PLUS_32"
        Me.TOP2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Y_PLUS_32.TabIndex = 248
        Me.TOP2Y_PLUS_32.TabStop = False
        Me.TOP2Y_PLUS_32.Text = "+"
        Me.TOP2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Y_MINUS_32
        '
        Me.TOP2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Y_MINUS_32.Location = New System.Drawing.Point(373, 87)
        Me.TOP2Y_MINUS_32.Name = "TOP2Y_MINUS_32"
        Me.TOP2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Y_MINUS_32.TabIndex = 247
        Me.TOP2Y_MINUS_32.TabStop = False
        Me.TOP2Y_MINUS_32.Text = "-"
        Me.TOP2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2X_PLUS_32
        '
        Me.TOP2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2X_PLUS_32.Location = New System.Drawing.Point(285, 87)
        Me.TOP2X_PLUS_32.Name = "TOP2X_PLUS_32"
        Me.TOP2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2X_PLUS_32.TabIndex = 246
        Me.TOP2X_PLUS_32.TabStop = False
        Me.TOP2X_PLUS_32.Text = "+"
        Me.TOP2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2X_MINUS_32
        '
        Me.TOP2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2X_MINUS_32.Location = New System.Drawing.Point(125, 87)
        Me.TOP2X_MINUS_32.Name = "TOP2X_MINUS_32"
        Me.TOP2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2X_MINUS_32.TabIndex = 245
        Me.TOP2X_MINUS_32.TabStop = False
        Me.TOP2X_MINUS_32.Text = "-"
        Me.TOP2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'btnBottom2
        '
        Me.btnBottom2.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom2.FlatAppearance.BorderSize = 4
        Me.btnBottom2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom2.ForeColor = System.Drawing.Color.White
        Me.btnBottom2.Location = New System.Drawing.Point(5, 136)
        Me.btnBottom2.Name = "btnBottom2"
        Me.btnBottom2.Size = New System.Drawing.Size(100, 43)
        Me.btnBottom2.TabIndex = 219
        Me.btnBottom2.TabStop = False
        Me.btnBottom2.Text = "BOTTOM"
        Me.btnBottom2.UseVisualStyleBackColor = False
        '
        'txt2BottomZ
        '
        Me.txt2BottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomZ.Location = New System.Drawing.Point(677, 141)
        Me.txt2BottomZ.Name = "txt2BottomZ"
        Me.txt2BottomZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomZ.TabIndex = 18
        Me.txt2BottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BottomY
        '
        Me.txt2BottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomY.Location = New System.Drawing.Point(433, 141)
        Me.txt2BottomY.Name = "txt2BottomY"
        Me.txt2BottomY.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomY.TabIndex = 17
        Me.txt2BottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BottomX
        '
        Me.txt2BottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomX.Location = New System.Drawing.Point(185, 141)
        Me.txt2BottomX.Name = "txt2BottomX"
        Me.txt2BottomX.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomX.TabIndex = 16
        Me.txt2BottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(711, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 24)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Z"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(469, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 24)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "Y"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(222, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 24)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "X"
        '
        'btnFront2
        '
        Me.btnFront2.BackColor = System.Drawing.Color.DimGray
        Me.btnFront2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront2.FlatAppearance.BorderSize = 4
        Me.btnFront2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront2.ForeColor = System.Drawing.Color.White
        Me.btnFront2.Location = New System.Drawing.Point(5, 185)
        Me.btnFront2.Name = "btnFront2"
        Me.btnFront2.Size = New System.Drawing.Size(100, 43)
        Me.btnFront2.TabIndex = 210
        Me.btnFront2.TabStop = False
        Me.btnFront2.Text = "FRONT"
        Me.btnFront2.UseVisualStyleBackColor = False
        '
        'btnBack2
        '
        Me.btnBack2.BackColor = System.Drawing.Color.DimGray
        Me.btnBack2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBack2.FlatAppearance.BorderSize = 4
        Me.btnBack2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack2.ForeColor = System.Drawing.Color.White
        Me.btnBack2.Location = New System.Drawing.Point(5, 235)
        Me.btnBack2.Name = "btnBack2"
        Me.btnBack2.Size = New System.Drawing.Size(100, 43)
        Me.btnBack2.TabIndex = 209
        Me.btnBack2.TabStop = False
        Me.btnBack2.Text = "BACK"
        Me.btnBack2.UseVisualStyleBackColor = False
        '
        'btnTop2
        '
        Me.btnTop2.BackColor = System.Drawing.Color.DimGray
        Me.btnTop2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop2.FlatAppearance.BorderSize = 4
        Me.btnTop2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop2.ForeColor = System.Drawing.Color.White
        Me.btnTop2.Location = New System.Drawing.Point(5, 83)
        Me.btnTop2.Name = "btnTop2"
        Me.btnTop2.Size = New System.Drawing.Size(100, 43)
        Me.btnTop2.TabIndex = 207
        Me.btnTop2.TabStop = False
        Me.btnTop2.Text = "TOP"
        Me.btnTop2.UseVisualStyleBackColor = False
        '
        'txt2FrontZ
        '
        Me.txt2FrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontZ.Location = New System.Drawing.Point(677, 191)
        Me.txt2FrontZ.Name = "txt2FrontZ"
        Me.txt2FrontZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontZ.TabIndex = 21
        Me.txt2FrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2FrontY
        '
        Me.txt2FrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontY.Location = New System.Drawing.Point(433, 191)
        Me.txt2FrontY.Name = "txt2FrontY"
        Me.txt2FrontY.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontY.TabIndex = 20
        Me.txt2FrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2FrontX
        '
        Me.txt2FrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontX.Location = New System.Drawing.Point(185, 191)
        Me.txt2FrontX.Name = "txt2FrontX"
        Me.txt2FrontX.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontX.TabIndex = 19
        Me.txt2FrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackZ
        '
        Me.txt2BackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackZ.Location = New System.Drawing.Point(677, 240)
        Me.txt2BackZ.Name = "txt2BackZ"
        Me.txt2BackZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackZ.TabIndex = 24
        Me.txt2BackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackY
        '
        Me.txt2BackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackY.Location = New System.Drawing.Point(433, 240)
        Me.txt2BackY.Name = "txt2BackY"
        Me.txt2BackY.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackY.TabIndex = 23
        Me.txt2BackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackX
        '
        Me.txt2BackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackX.Location = New System.Drawing.Point(185, 240)
        Me.txt2BackX.Name = "txt2BackX"
        Me.txt2BackX.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackX.TabIndex = 22
        Me.txt2BackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopZ
        '
        Me.txt2TopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopZ.Location = New System.Drawing.Point(677, 88)
        Me.txt2TopZ.Name = "txt2TopZ"
        Me.txt2TopZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopZ.TabIndex = 15
        Me.txt2TopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopY
        '
        Me.txt2TopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopY.Location = New System.Drawing.Point(433, 88)
        Me.txt2TopY.Name = "txt2TopY"
        Me.txt2TopY.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopY.TabIndex = 14
        Me.txt2TopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopX
        '
        Me.txt2TopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopX.Location = New System.Drawing.Point(185, 88)
        Me.txt2TopX.Name = "txt2TopX"
        Me.txt2TopX.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopX.TabIndex = 13
        Me.txt2TopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPreload
        '
        Me.TableLayoutPreload.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPreload.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPreload.ColumnCount = 6
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44737!))
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44737!))
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44737!))
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44737!))
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.44737!))
        Me.TableLayoutPreload.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.76315!))
        Me.TableLayoutPreload.Controls.Add(Me.btnPreloadCarousel, 0, 0)
        Me.TableLayoutPreload.Controls.Add(Me.btnPreloadBack, 0, 0)
        Me.TableLayoutPreload.Controls.Add(Me.btnPreloadTop, 0, 0)
        Me.TableLayoutPreload.Controls.Add(Me.btnPreloadBottom, 3, 0)
        Me.TableLayoutPreload.Controls.Add(Me.btnPreloadFront, 4, 0)
        Me.TableLayoutPreload.Controls.Add(Me.TableLayoutPanel5, 5, 0)
        Me.TableLayoutPreload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPreload.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPreload.Name = "TableLayoutPreload"
        Me.TableLayoutPreload.RowCount = 1
        Me.TableLayoutPreload.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPreload.Size = New System.Drawing.Size(864, 54)
        Me.TableLayoutPreload.TabIndex = 0
        '
        'btnPreloadCarousel
        '
        Me.btnPreloadCarousel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreloadCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadCarousel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadCarousel.ForeColor = System.Drawing.Color.White
        Me.btnPreloadCarousel.Location = New System.Drawing.Point(291, 4)
        Me.btnPreloadCarousel.Name = "btnPreloadCarousel"
        Me.btnPreloadCarousel.Size = New System.Drawing.Size(124, 46)
        Me.btnPreloadCarousel.TabIndex = 233
        Me.btnPreloadCarousel.Text = "Preload Carousel"
        Me.btnPreloadCarousel.UseVisualStyleBackColor = False
        '
        'btnPreloadBack
        '
        Me.btnPreloadBack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreloadBack.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadBack.ForeColor = System.Drawing.Color.White
        Me.btnPreloadBack.Location = New System.Drawing.Point(150, 4)
        Me.btnPreloadBack.Name = "btnPreloadBack"
        Me.btnPreloadBack.Size = New System.Drawing.Size(124, 46)
        Me.btnPreloadBack.TabIndex = 230
        Me.btnPreloadBack.Text = "Preload Back"
        Me.btnPreloadBack.UseVisualStyleBackColor = False
        '
        'btnPreloadTop
        '
        Me.btnPreloadTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreloadTop.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadTop.ForeColor = System.Drawing.Color.White
        Me.btnPreloadTop.Location = New System.Drawing.Point(9, 4)
        Me.btnPreloadTop.Name = "btnPreloadTop"
        Me.btnPreloadTop.Size = New System.Drawing.Size(124, 46)
        Me.btnPreloadTop.TabIndex = 227
        Me.btnPreloadTop.Text = "Preload Top"
        Me.btnPreloadTop.UseVisualStyleBackColor = False
        '
        'btnPreloadBottom
        '
        Me.btnPreloadBottom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreloadBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadBottom.ForeColor = System.Drawing.Color.White
        Me.btnPreloadBottom.Location = New System.Drawing.Point(432, 4)
        Me.btnPreloadBottom.Name = "btnPreloadBottom"
        Me.btnPreloadBottom.Size = New System.Drawing.Size(124, 46)
        Me.btnPreloadBottom.TabIndex = 234
        Me.btnPreloadBottom.Text = "Preload Bottom"
        Me.btnPreloadBottom.UseVisualStyleBackColor = False
        '
        'btnPreloadFront
        '
        Me.btnPreloadFront.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreloadFront.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadFront.ForeColor = System.Drawing.Color.White
        Me.btnPreloadFront.Location = New System.Drawing.Point(573, 4)
        Me.btnPreloadFront.Name = "btnPreloadFront"
        Me.btnPreloadFront.Size = New System.Drawing.Size(124, 46)
        Me.btnPreloadFront.TabIndex = 235
        Me.btnPreloadFront.Text = "Preload Front"
        Me.btnPreloadFront.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblGripperColor, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(709, 4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(151, 46)
        Me.TableLayoutPanel5.TabIndex = 236
        '
        'lblGripperColor
        '
        Me.lblGripperColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGripperColor.AutoSize = True
        Me.lblGripperColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripperColor.Location = New System.Drawing.Point(11, 2)
        Me.lblGripperColor.Name = "lblGripperColor"
        Me.lblGripperColor.Size = New System.Drawing.Size(128, 13)
        Me.lblGripperColor.TabIndex = 0
        Me.lblGripperColor.Text = "Preload Gripper Color"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.Controls.Add(Me.tsPreloadGripperColor, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblGripRed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblGripBlue, 2, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(4, 20)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(140, 21)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'tsPreloadGripperColor
        '
        Me.tsPreloadGripperColor.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsPreloadGripperColor.Location = New System.Drawing.Point(52, 3)
        Me.tsPreloadGripperColor.Name = "tsPreloadGripperColor"
        Me.tsPreloadGripperColor.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPreloadGripperColor.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPreloadGripperColor.Size = New System.Drawing.Size(37, 15)
        Me.tsPreloadGripperColor.TabIndex = 42
        '
        'lblGripRed
        '
        Me.lblGripRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGripRed.AutoSize = True
        Me.lblGripRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripRed.Location = New System.Drawing.Point(6, 4)
        Me.lblGripRed.Name = "lblGripRed"
        Me.lblGripRed.Size = New System.Drawing.Size(33, 13)
        Me.lblGripRed.TabIndex = 43
        Me.lblGripRed.Text = "RED"
        Me.lblGripRed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGripBlue
        '
        Me.lblGripBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGripBlue.AutoSize = True
        Me.lblGripBlue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripBlue.Location = New System.Drawing.Point(96, 4)
        Me.lblGripBlue.Name = "lblGripBlue"
        Me.lblGripBlue.Size = New System.Drawing.Size(39, 13)
        Me.lblGripBlue.TabIndex = 44
        Me.lblGripBlue.Text = "BLUE"
        Me.lblGripBlue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblBackCrossing)
        Me.Panel1.Controls.Add(Me.lblTopCrossing)
        Me.Panel1.Controls.Add(Me.lblJogInterval)
        Me.Panel1.Controls.Add(Me.BackZ_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontZ_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomZ_minus_32)
        Me.Panel1.Controls.Add(Me.TopZ_Minus_32)
        Me.Panel1.Controls.Add(Me.BackZ_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontZ_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomZ_Plus_32)
        Me.Panel1.Controls.Add(Me.TopZ_plus_32)
        Me.Panel1.Controls.Add(Me.BackY_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontY_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomY_Plus_32)
        Me.Panel1.Controls.Add(Me.BackX_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontX_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomX_Plus_32)
        Me.Panel1.Controls.Add(Me.BackY_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontY_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomY_Minus_32)
        Me.Panel1.Controls.Add(Me.BackX_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontX_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomX_Minus_32)
        Me.Panel1.Controls.Add(Me.TopY_plus_32)
        Me.Panel1.Controls.Add(Me.TopY_minus_32)
        Me.Panel1.Controls.Add(Me.TopX_Plus_32)
        Me.Panel1.Controls.Add(Me.TopX_Minus_32)
        Me.Panel1.Controls.Add(Me.btnBottom)
        Me.Panel1.Controls.Add(Me.txtBottomZ)
        Me.Panel1.Controls.Add(Me.txtBottomY)
        Me.Panel1.Controls.Add(Me.txtBottomX)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnFront)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.btnTop)
        Me.Panel1.Controls.Add(Me.txtFrontZ)
        Me.Panel1.Controls.Add(Me.txtFrontY)
        Me.Panel1.Controls.Add(Me.txtFrontX)
        Me.Panel1.Controls.Add(Me.txtBackZ)
        Me.Panel1.Controls.Add(Me.txtBackY)
        Me.Panel1.Controls.Add(Me.txtBackX)
        Me.Panel1.Controls.Add(Me.txtTopZ)
        Me.Panel1.Controls.Add(Me.txtTopY)
        Me.Panel1.Controls.Add(Me.txtTopX)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(3, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(864, 290)
        Me.Panel1.TabIndex = 225
        '
        'lblBackCrossing
        '
        Me.lblBackCrossing.AutoSize = True
        Me.lblBackCrossing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackCrossing.ForeColor = System.Drawing.Color.Red
        Me.lblBackCrossing.Location = New System.Drawing.Point(2, 32)
        Me.lblBackCrossing.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBackCrossing.Name = "lblBackCrossing"
        Me.lblBackCrossing.Size = New System.Drawing.Size(190, 17)
        Me.lblBackCrossing.TabIndex = 250
        Me.lblBackCrossing.Text = "Back Spindle -Uncrossed"
        '
        'lblTopCrossing
        '
        Me.lblTopCrossing.AutoSize = True
        Me.lblTopCrossing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopCrossing.ForeColor = System.Drawing.Color.Red
        Me.lblTopCrossing.Location = New System.Drawing.Point(2, 12)
        Me.lblTopCrossing.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTopCrossing.Name = "lblTopCrossing"
        Me.lblTopCrossing.Size = New System.Drawing.Size(188, 17)
        Me.lblTopCrossing.TabIndex = 249
        Me.lblTopCrossing.Text = "Top Spindle - Uncrossed"
        '
        'lblJogInterval
        '
        Me.lblJogInterval.AutoSize = True
        Me.lblJogInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogInterval.ForeColor = System.Drawing.Color.Red
        Me.lblJogInterval.Location = New System.Drawing.Point(-4, 68)
        Me.lblJogInterval.Name = "lblJogInterval"
        Me.lblJogInterval.Size = New System.Drawing.Size(150, 24)
        Me.lblJogInterval.TabIndex = 248
        Me.lblJogInterval.Text = "Jog Interval: 1/32"
        '
        'BackZ_Minus_32
        '
        Me.BackZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackZ_Minus_32.Location = New System.Drawing.Point(617, 249)
        Me.BackZ_Minus_32.Name = "BackZ_Minus_32"
        Me.BackZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackZ_Minus_32.TabIndex = 247
        Me.BackZ_Minus_32.TabStop = False
        Me.BackZ_Minus_32.Text = "-"
        Me.BackZ_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontZ_Minus_32
        '
        Me.FrontZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontZ_Minus_32.Location = New System.Drawing.Point(617, 200)
        Me.FrontZ_Minus_32.Name = "FrontZ_Minus_32"
        Me.FrontZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontZ_Minus_32.TabIndex = 246
        Me.FrontZ_Minus_32.TabStop = False
        Me.FrontZ_Minus_32.Text = "-"
        Me.FrontZ_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomZ_minus_32
        '
        Me.BottomZ_minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomZ_minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomZ_minus_32.FlatAppearance.BorderSize = 4
        Me.BottomZ_minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomZ_minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomZ_minus_32.Location = New System.Drawing.Point(617, 151)
        Me.BottomZ_minus_32.Name = "BottomZ_minus_32"
        Me.BottomZ_minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomZ_minus_32.TabIndex = 245
        Me.BottomZ_minus_32.TabStop = False
        Me.BottomZ_minus_32.Text = "-"
        Me.BottomZ_minus_32.UseVisualStyleBackColor = False
        '
        'TopZ_Minus_32
        '
        Me.TopZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.TopZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.TopZ_Minus_32.Location = New System.Drawing.Point(617, 102)
        Me.TopZ_Minus_32.Name = "TopZ_Minus_32"
        Me.TopZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopZ_Minus_32.TabIndex = 244
        Me.TopZ_Minus_32.TabStop = False
        Me.TopZ_Minus_32.Text = "-"
        Me.TopZ_Minus_32.UseVisualStyleBackColor = False
        '
        'BackZ_Plus_32
        '
        Me.BackZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackZ_Plus_32.Location = New System.Drawing.Point(777, 249)
        Me.BackZ_Plus_32.Name = "BackZ_Plus_32"
        Me.BackZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackZ_Plus_32.TabIndex = 243
        Me.BackZ_Plus_32.TabStop = False
        Me.BackZ_Plus_32.Text = "+"
        Me.BackZ_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontZ_Plus_32
        '
        Me.FrontZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontZ_Plus_32.Location = New System.Drawing.Point(777, 200)
        Me.FrontZ_Plus_32.Name = "FrontZ_Plus_32"
        Me.FrontZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontZ_Plus_32.TabIndex = 242
        Me.FrontZ_Plus_32.TabStop = False
        Me.FrontZ_Plus_32.Text = "+"
        Me.FrontZ_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomZ_Plus_32
        '
        Me.BottomZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomZ_Plus_32.Location = New System.Drawing.Point(777, 151)
        Me.BottomZ_Plus_32.Name = "BottomZ_Plus_32"
        Me.BottomZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomZ_Plus_32.TabIndex = 241
        Me.BottomZ_Plus_32.TabStop = False
        Me.BottomZ_Plus_32.Text = "+"
        Me.BottomZ_Plus_32.UseVisualStyleBackColor = False
        '
        'TopZ_plus_32
        '
        Me.TopZ_plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopZ_plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopZ_plus_32.FlatAppearance.BorderSize = 4
        Me.TopZ_plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopZ_plus_32.ForeColor = System.Drawing.Color.White
        Me.TopZ_plus_32.Location = New System.Drawing.Point(777, 102)
        Me.TopZ_plus_32.Name = "TopZ_plus_32"
        Me.TopZ_plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopZ_plus_32.TabIndex = 240
        Me.TopZ_plus_32.TabStop = False
        Me.TopZ_plus_32.Text = "+"
        Me.TopZ_plus_32.UseVisualStyleBackColor = False
        '
        'BackY_Plus_32
        '
        Me.BackY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackY_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackY_Plus_32.Location = New System.Drawing.Point(533, 249)
        Me.BackY_Plus_32.Name = "BackY_Plus_32"
        Me.BackY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackY_Plus_32.TabIndex = 239
        Me.BackY_Plus_32.TabStop = False
        Me.BackY_Plus_32.Text = "+"
        Me.BackY_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontY_Plus_32
        '
        Me.FrontY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontY_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontY_Plus_32.Location = New System.Drawing.Point(533, 200)
        Me.FrontY_Plus_32.Name = "FrontY_Plus_32"
        Me.FrontY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontY_Plus_32.TabIndex = 238
        Me.FrontY_Plus_32.TabStop = False
        Me.FrontY_Plus_32.Text = "+"
        Me.FrontY_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomY_Plus_32
        '
        Me.BottomY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomY_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomY_Plus_32.Location = New System.Drawing.Point(533, 151)
        Me.BottomY_Plus_32.Name = "BottomY_Plus_32"
        Me.BottomY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomY_Plus_32.TabIndex = 237
        Me.BottomY_Plus_32.TabStop = False
        Me.BottomY_Plus_32.Text = "+"
        Me.BottomY_Plus_32.UseVisualStyleBackColor = False
        '
        'BackX_Plus_32
        '
        Me.BackX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackX_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackX_Plus_32.Location = New System.Drawing.Point(285, 249)
        Me.BackX_Plus_32.Name = "BackX_Plus_32"
        Me.BackX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackX_Plus_32.TabIndex = 236
        Me.BackX_Plus_32.TabStop = False
        Me.BackX_Plus_32.Text = "+"
        Me.BackX_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontX_Plus_32
        '
        Me.FrontX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontX_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontX_Plus_32.Location = New System.Drawing.Point(285, 200)
        Me.FrontX_Plus_32.Name = "FrontX_Plus_32"
        Me.FrontX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontX_Plus_32.TabIndex = 235
        Me.FrontX_Plus_32.TabStop = False
        Me.FrontX_Plus_32.Text = "+"
        Me.FrontX_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomX_Plus_32
        '
        Me.BottomX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomX_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomX_Plus_32.Location = New System.Drawing.Point(285, 151)
        Me.BottomX_Plus_32.Name = "BottomX_Plus_32"
        Me.BottomX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomX_Plus_32.TabIndex = 234
        Me.BottomX_Plus_32.TabStop = False
        Me.BottomX_Plus_32.Text = "+"
        Me.BottomX_Plus_32.UseVisualStyleBackColor = False
        '
        'BackY_Minus_32
        '
        Me.BackY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackY_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackY_Minus_32.Location = New System.Drawing.Point(373, 249)
        Me.BackY_Minus_32.Name = "BackY_Minus_32"
        Me.BackY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackY_Minus_32.TabIndex = 233
        Me.BackY_Minus_32.TabStop = False
        Me.BackY_Minus_32.Text = "-"
        Me.BackY_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontY_Minus_32
        '
        Me.FrontY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontY_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontY_Minus_32.Location = New System.Drawing.Point(373, 200)
        Me.FrontY_Minus_32.Name = "FrontY_Minus_32"
        Me.FrontY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontY_Minus_32.TabIndex = 232
        Me.FrontY_Minus_32.TabStop = False
        Me.FrontY_Minus_32.Text = "-"
        Me.FrontY_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomY_Minus_32
        '
        Me.BottomY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomY_Minus_32.FlatAppearance.BorderSize = 4
        Me.BottomY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomY_Minus_32.Location = New System.Drawing.Point(373, 151)
        Me.BottomY_Minus_32.Name = "BottomY_Minus_32"
        Me.BottomY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomY_Minus_32.TabIndex = 231
        Me.BottomY_Minus_32.TabStop = False
        Me.BottomY_Minus_32.Text = "-"
        Me.BottomY_Minus_32.UseVisualStyleBackColor = False
        '
        'BackX_Minus_32
        '
        Me.BackX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackX_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackX_Minus_32.Location = New System.Drawing.Point(125, 250)
        Me.BackX_Minus_32.Name = "BackX_Minus_32"
        Me.BackX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackX_Minus_32.TabIndex = 230
        Me.BackX_Minus_32.TabStop = False
        Me.BackX_Minus_32.Text = "-"
        Me.BackX_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontX_Minus_32
        '
        Me.FrontX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontX_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontX_Minus_32.Location = New System.Drawing.Point(125, 200)
        Me.FrontX_Minus_32.Name = "FrontX_Minus_32"
        Me.FrontX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontX_Minus_32.TabIndex = 229
        Me.FrontX_Minus_32.TabStop = False
        Me.FrontX_Minus_32.Text = "-"
        Me.FrontX_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomX_Minus_32
        '
        Me.BottomX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomX_Minus_32.FlatAppearance.BorderSize = 4
        Me.BottomX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomX_Minus_32.Location = New System.Drawing.Point(125, 151)
        Me.BottomX_Minus_32.Name = "BottomX_Minus_32"
        Me.BottomX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomX_Minus_32.TabIndex = 228
        Me.BottomX_Minus_32.TabStop = False
        Me.BottomX_Minus_32.Text = "-"
        Me.BottomX_Minus_32.UseVisualStyleBackColor = False
        '
        'TopY_plus_32
        '
        Me.TopY_plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopY_plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopY_plus_32.FlatAppearance.BorderSize = 4
        Me.TopY_plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopY_plus_32.ForeColor = System.Drawing.Color.White
        Me.TopY_plus_32.Location = New System.Drawing.Point(533, 102)
        Me.TopY_plus_32.Name = "TopY_plus_32"
        Me.TopY_plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopY_plus_32.TabIndex = 227
        Me.TopY_plus_32.TabStop = False
        Me.TopY_plus_32.Text = "+"
        Me.TopY_plus_32.UseVisualStyleBackColor = False
        '
        'TopY_minus_32
        '
        Me.TopY_minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopY_minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopY_minus_32.FlatAppearance.BorderSize = 4
        Me.TopY_minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopY_minus_32.ForeColor = System.Drawing.Color.White
        Me.TopY_minus_32.Location = New System.Drawing.Point(373, 102)
        Me.TopY_minus_32.Name = "TopY_minus_32"
        Me.TopY_minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopY_minus_32.TabIndex = 226
        Me.TopY_minus_32.TabStop = False
        Me.TopY_minus_32.Text = "-"
        Me.TopY_minus_32.UseVisualStyleBackColor = False
        '
        'TopX_Plus_32
        '
        Me.TopX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopX_Plus_32.FlatAppearance.BorderSize = 4
        Me.TopX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.TopX_Plus_32.Location = New System.Drawing.Point(285, 102)
        Me.TopX_Plus_32.Name = "TopX_Plus_32"
        Me.TopX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopX_Plus_32.TabIndex = 225
        Me.TopX_Plus_32.TabStop = False
        Me.TopX_Plus_32.Text = "+"
        Me.TopX_Plus_32.UseVisualStyleBackColor = False
        '
        'TopX_Minus_32
        '
        Me.TopX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopX_Minus_32.FlatAppearance.BorderSize = 4
        Me.TopX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.TopX_Minus_32.Location = New System.Drawing.Point(125, 102)
        Me.TopX_Minus_32.Name = "TopX_Minus_32"
        Me.TopX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopX_Minus_32.TabIndex = 224
        Me.TopX_Minus_32.TabStop = False
        Me.TopX_Minus_32.Text = "-"
        Me.TopX_Minus_32.UseVisualStyleBackColor = False
        '
        'btnBottom
        '
        Me.btnBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom.FlatAppearance.BorderSize = 4
        Me.btnBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom.ForeColor = System.Drawing.Color.White
        Me.btnBottom.Location = New System.Drawing.Point(5, 147)
        Me.btnBottom.Name = "btnBottom"
        Me.btnBottom.Size = New System.Drawing.Size(100, 43)
        Me.btnBottom.TabIndex = 223
        Me.btnBottom.TabStop = False
        Me.btnBottom.Text = "BOTTOM"
        Me.btnBottom.UseVisualStyleBackColor = False
        '
        'txtBottomZ
        '
        Me.txtBottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomZ.Location = New System.Drawing.Point(677, 152)
        Me.txtBottomZ.Name = "txtBottomZ"
        Me.txtBottomZ.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomZ.TabIndex = 6
        Me.txtBottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomY
        '
        Me.txtBottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomY.Location = New System.Drawing.Point(433, 153)
        Me.txtBottomY.Name = "txtBottomY"
        Me.txtBottomY.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomY.TabIndex = 5
        Me.txtBottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomX
        '
        Me.txtBottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomX.Location = New System.Drawing.Point(185, 153)
        Me.txtBottomX.Name = "txtBottomX"
        Me.txtBottomX.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomX.TabIndex = 4
        Me.txtBottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(711, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 24)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Z"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(469, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 24)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(222, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 24)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "X"
        '
        'btnFront
        '
        Me.btnFront.BackColor = System.Drawing.Color.DimGray
        Me.btnFront.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront.FlatAppearance.BorderSize = 4
        Me.btnFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront.ForeColor = System.Drawing.Color.White
        Me.btnFront.Location = New System.Drawing.Point(5, 196)
        Me.btnFront.Name = "btnFront"
        Me.btnFront.Size = New System.Drawing.Size(100, 43)
        Me.btnFront.TabIndex = 188
        Me.btnFront.TabStop = False
        Me.btnFront.Text = "FRONT"
        Me.btnFront.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.DimGray
        Me.btnBack.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBack.FlatAppearance.BorderSize = 4
        Me.btnBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(5, 245)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(100, 43)
        Me.btnBack.TabIndex = 187
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnTop
        '
        Me.btnTop.BackColor = System.Drawing.Color.DimGray
        Me.btnTop.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop.FlatAppearance.BorderSize = 4
        Me.btnTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Location = New System.Drawing.Point(5, 98)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(100, 43)
        Me.btnTop.TabIndex = 185
        Me.btnTop.TabStop = False
        Me.btnTop.Text = "TOP"
        Me.btnTop.UseVisualStyleBackColor = False
        '
        'txtFrontZ
        '
        Me.txtFrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontZ.Location = New System.Drawing.Point(677, 201)
        Me.txtFrontZ.Name = "txtFrontZ"
        Me.txtFrontZ.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontZ.TabIndex = 9
        Me.txtFrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontY
        '
        Me.txtFrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontY.Location = New System.Drawing.Point(433, 201)
        Me.txtFrontY.Name = "txtFrontY"
        Me.txtFrontY.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontY.TabIndex = 8
        Me.txtFrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontX
        '
        Me.txtFrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontX.Location = New System.Drawing.Point(185, 201)
        Me.txtFrontX.Name = "txtFrontX"
        Me.txtFrontX.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontX.TabIndex = 7
        Me.txtFrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackZ
        '
        Me.txtBackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackZ.Location = New System.Drawing.Point(677, 250)
        Me.txtBackZ.Name = "txtBackZ"
        Me.txtBackZ.Size = New System.Drawing.Size(94, 29)
        Me.txtBackZ.TabIndex = 12
        Me.txtBackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackY
        '
        Me.txtBackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackY.Location = New System.Drawing.Point(433, 251)
        Me.txtBackY.Name = "txtBackY"
        Me.txtBackY.Size = New System.Drawing.Size(94, 29)
        Me.txtBackY.TabIndex = 11
        Me.txtBackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackX
        '
        Me.txtBackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackX.Location = New System.Drawing.Point(185, 250)
        Me.txtBackX.Name = "txtBackX"
        Me.txtBackX.Size = New System.Drawing.Size(94, 29)
        Me.txtBackX.TabIndex = 10
        Me.txtBackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopZ
        '
        Me.txtTopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopZ.Location = New System.Drawing.Point(677, 104)
        Me.txtTopZ.Name = "txtTopZ"
        Me.txtTopZ.Size = New System.Drawing.Size(94, 29)
        Me.txtTopZ.TabIndex = 3
        Me.txtTopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopY
        '
        Me.txtTopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopY.Location = New System.Drawing.Point(433, 104)
        Me.txtTopY.Name = "txtTopY"
        Me.txtTopY.Size = New System.Drawing.Size(94, 29)
        Me.txtTopY.TabIndex = 2
        Me.txtTopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopX
        '
        Me.txtTopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopX.Location = New System.Drawing.Point(185, 104)
        Me.txtTopX.Name = "txtTopX"
        Me.txtTopX.Size = New System.Drawing.Size(94, 29)
        Me.txtTopX.TabIndex = 1
        Me.txtTopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(202, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(574, 31)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "SLIDES POSITIONS FOR TOP AND BACK"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutEject, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel11, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel13, 0, 3)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(878, 2)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.56219!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.79104!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.22886!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(136, 654)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'TableLayoutEject
        '
        Me.TableLayoutEject.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutEject.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutEject.ColumnCount = 1
        Me.TableLayoutEject.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutEject.Controls.Add(Me.lblSpindleChuckEject, 0, 0)
        Me.TableLayoutEject.Controls.Add(Me.btnTopToolEject, 0, 1)
        Me.TableLayoutEject.Controls.Add(Me.btnBtmToolEject, 0, 2)
        Me.TableLayoutEject.Controls.Add(Me.btnFNTToolEject, 0, 3)
        Me.TableLayoutEject.Controls.Add(Me.btnBackToolEject, 0, 4)
        Me.TableLayoutEject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutEject.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutEject.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutEject.Name = "TableLayoutEject"
        Me.TableLayoutEject.RowCount = 5
        Me.TableLayoutEject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.88435!))
        Me.TableLayoutEject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.7483!))
        Me.TableLayoutEject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.67002!))
        Me.TableLayoutEject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.67002!))
        Me.TableLayoutEject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.67002!))
        Me.TableLayoutEject.Size = New System.Drawing.Size(132, 241)
        Me.TableLayoutEject.TabIndex = 0
        '
        'lblSpindleChuckEject
        '
        Me.lblSpindleChuckEject.BackColor = System.Drawing.Color.Gray
        Me.lblSpindleChuckEject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSpindleChuckEject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpindleChuckEject.Location = New System.Drawing.Point(4, 1)
        Me.lblSpindleChuckEject.Name = "lblSpindleChuckEject"
        Me.lblSpindleChuckEject.Size = New System.Drawing.Size(124, 25)
        Me.lblSpindleChuckEject.TabIndex = 173
        Me.lblSpindleChuckEject.Text = "Robot Tool Eject"
        Me.lblSpindleChuckEject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTopToolEject
        '
        Me.btnTopToolEject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTopToolEject.BackColor = System.Drawing.Color.DimGray
        Me.btnTopToolEject.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnTopToolEject.ForeColor = System.Drawing.Color.White
        Me.btnTopToolEject.Location = New System.Drawing.Point(4, 29)
        Me.btnTopToolEject.Margin = New System.Windows.Forms.Padding(2)
        Me.btnTopToolEject.Name = "btnTopToolEject"
        Me.btnTopToolEject.Size = New System.Drawing.Size(124, 44)
        Me.btnTopToolEject.TabIndex = 0
        Me.btnTopToolEject.Text = "Top Spindle"
        Me.btnTopToolEject.UseVisualStyleBackColor = False
        '
        'btnBtmToolEject
        '
        Me.btnBtmToolEject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBtmToolEject.BackColor = System.Drawing.Color.DimGray
        Me.btnBtmToolEject.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnBtmToolEject.ForeColor = System.Drawing.Color.White
        Me.btnBtmToolEject.Location = New System.Drawing.Point(4, 79)
        Me.btnBtmToolEject.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBtmToolEject.Name = "btnBtmToolEject"
        Me.btnBtmToolEject.Size = New System.Drawing.Size(124, 47)
        Me.btnBtmToolEject.TabIndex = 1
        Me.btnBtmToolEject.Text = "Bottom Spindle"
        Me.btnBtmToolEject.UseVisualStyleBackColor = False
        '
        'btnFNTToolEject
        '
        Me.btnFNTToolEject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFNTToolEject.BackColor = System.Drawing.Color.DimGray
        Me.btnFNTToolEject.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnFNTToolEject.ForeColor = System.Drawing.Color.White
        Me.btnFNTToolEject.Location = New System.Drawing.Point(4, 133)
        Me.btnFNTToolEject.Margin = New System.Windows.Forms.Padding(2)
        Me.btnFNTToolEject.Name = "btnFNTToolEject"
        Me.btnFNTToolEject.Size = New System.Drawing.Size(124, 47)
        Me.btnFNTToolEject.TabIndex = 2
        Me.btnFNTToolEject.Text = "Front Spindle"
        Me.btnFNTToolEject.UseVisualStyleBackColor = False
        '
        'btnBackToolEject
        '
        Me.btnBackToolEject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBackToolEject.BackColor = System.Drawing.Color.DimGray
        Me.btnBackToolEject.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnBackToolEject.ForeColor = System.Drawing.Color.White
        Me.btnBackToolEject.Location = New System.Drawing.Point(4, 188)
        Me.btnBackToolEject.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBackToolEject.Name = "btnBackToolEject"
        Me.btnBackToolEject.Size = New System.Drawing.Size(124, 47)
        Me.btnBackToolEject.TabIndex = 3
        Me.btnBackToolEject.Text = "Back Spindle"
        Me.btnBackToolEject.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblRobotsLocation, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtRobotLocation, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(2, 247)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.76191!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.23809!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(132, 105)
        Me.TableLayoutPanel10.TabIndex = 46
        '
        'lblRobotsLocation
        '
        Me.lblRobotsLocation.BackColor = System.Drawing.Color.Gray
        Me.lblRobotsLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRobotsLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRobotsLocation.Location = New System.Drawing.Point(3, 1)
        Me.lblRobotsLocation.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRobotsLocation.Name = "lblRobotsLocation"
        Me.lblRobotsLocation.Size = New System.Drawing.Size(126, 45)
        Me.lblRobotsLocation.TabIndex = 242
        Me.lblRobotsLocation.Text = "Robot's Location"
        Me.lblRobotsLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRobotLocation
        '
        Me.txtRobotLocation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRobotLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRobotLocation.Location = New System.Drawing.Point(19, 61)
        Me.txtRobotLocation.Name = "txtRobotLocation"
        Me.txtRobotLocation.Size = New System.Drawing.Size(94, 29)
        Me.txtRobotLocation.TabIndex = 237
        Me.txtRobotLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.lstRobotPositions, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.lblRobotNextPosition, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(2, 356)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.71429!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.28571!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(132, 104)
        Me.TableLayoutPanel11.TabIndex = 241
        '
        'lstRobotPositions
        '
        Me.lstRobotPositions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstRobotPositions.FormattingEnabled = True
        Me.lstRobotPositions.Location = New System.Drawing.Point(4, 41)
        Me.lstRobotPositions.Name = "lstRobotPositions"
        Me.lstRobotPositions.Size = New System.Drawing.Size(124, 59)
        Me.lstRobotPositions.TabIndex = 240
        '
        'lblRobotNextPosition
        '
        Me.lblRobotNextPosition.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRobotNextPosition.AutoSize = True
        Me.lblRobotNextPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRobotNextPosition.Location = New System.Drawing.Point(26, 6)
        Me.lblRobotNextPosition.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblRobotNextPosition.Name = "lblRobotNextPosition"
        Me.lblRobotNextPosition.Size = New System.Drawing.Size(80, 26)
        Me.lblRobotNextPosition.TabIndex = 241
        Me.lblRobotNextPosition.Text = "Robot's Next Position"
        Me.lblRobotNextPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel13.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.lblToolClamped, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel14, 0, 1)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(2, 464)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.08696!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 83.91304!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(132, 188)
        Me.TableLayoutPanel13.TabIndex = 242
        '
        'lblToolClamped
        '
        Me.lblToolClamped.BackColor = System.Drawing.Color.Gray
        Me.lblToolClamped.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblToolClamped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToolClamped.Location = New System.Drawing.Point(3, 1)
        Me.lblToolClamped.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblToolClamped.Name = "lblToolClamped"
        Me.lblToolClamped.Size = New System.Drawing.Size(126, 29)
        Me.lblToolClamped.TabIndex = 242
        Me.lblToolClamped.Text = "Drill Chuck Locked"
        Me.lblToolClamped.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.lblTopChuck, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblBTMChuck, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.lblFrontChuck, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.lblBackChuck, 0, 3)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 4
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(126, 152)
        Me.TableLayoutPanel14.TabIndex = 243
        '
        'lblTopChuck
        '
        Me.lblTopChuck.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTopChuck.AutoSize = True
        Me.lblTopChuck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopChuck.Location = New System.Drawing.Point(26, 4)
        Me.lblTopChuck.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTopChuck.Name = "lblTopChuck"
        Me.lblTopChuck.Size = New System.Drawing.Size(74, 30)
        Me.lblTopChuck.TabIndex = 0
        Me.lblTopChuck.Text = "Top Chuck Unlocked"
        Me.lblTopChuck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBTMChuck
        '
        Me.lblBTMChuck.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBTMChuck.AutoSize = True
        Me.lblBTMChuck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBTMChuck.Location = New System.Drawing.Point(15, 42)
        Me.lblBTMChuck.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBTMChuck.Name = "lblBTMChuck"
        Me.lblBTMChuck.Size = New System.Drawing.Size(95, 30)
        Me.lblBTMChuck.TabIndex = 1
        Me.lblBTMChuck.Text = "Bottom Chuck Unlocked"
        Me.lblBTMChuck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFrontChuck
        '
        Me.lblFrontChuck.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFrontChuck.AutoSize = True
        Me.lblFrontChuck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontChuck.Location = New System.Drawing.Point(21, 80)
        Me.lblFrontChuck.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFrontChuck.Name = "lblFrontChuck"
        Me.lblFrontChuck.Size = New System.Drawing.Size(83, 30)
        Me.lblFrontChuck.TabIndex = 2
        Me.lblFrontChuck.Text = "Front Chuck Unlocked"
        Me.lblFrontChuck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackChuck
        '
        Me.lblBackChuck.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBackChuck.AutoSize = True
        Me.lblBackChuck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackChuck.Location = New System.Drawing.Point(22, 118)
        Me.lblBackChuck.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBackChuck.Name = "lblBackChuck"
        Me.lblBackChuck.Size = New System.Drawing.Size(81, 30)
        Me.lblBackChuck.TabIndex = 3
        Me.lblBackChuck.Text = "Back Chuck Unlocked"
        Me.lblBackChuck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.Color.Yellow
        Me.btnCancel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(249, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(133, 45)
        Me.btnCancel.TabIndex = 236
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'ctlRobotCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(1024, 767)
        Me.MinimumSize = New System.Drawing.Size(680, 480)
        Me.Name = "ctlRobotCalibration"
        Me.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPreload.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutEject.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
