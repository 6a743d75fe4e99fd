Partial Class ctlJogAxis9700
    Inherits BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlJogAxis9700))
        Me.tmrJog = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtGripperVelocity = New System.Windows.Forms.TextBox()
        Me.btnGripperVelocity = New System.Windows.Forms.Button()
        Me.btnHomeGripper = New System.Windows.Forms.Button()
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGripperPos = New System.Windows.Forms.TextBox()
        Me.btnGripperNeg = New System.Windows.Forms.Button()
        Me.btnGripperPos = New System.Windows.Forms.Button()
        Me.btnGripperMove = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDLLError = New System.Windows.Forms.Button()
        Me.btnConnectToYaskawa = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.btnFront = New System.Windows.Forms.Button()
        Me.btnBottom = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtBevelRPM = New System.Windows.Forms.TextBox()
        Me.btnBevelRPM = New System.Windows.Forms.Button()
        Me.btnBevelDrive = New System.Windows.Forms.Button()
        Me.txtDrillVelocity = New System.Windows.Forms.TextBox()
        Me.btnDrillVelocity = New System.Windows.Forms.Button()
        Me.btnEnableBevel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnXNeg = New System.Windows.Forms.Button()
        Me.lblXPos = New System.Windows.Forms.TextBox()
        Me.btnXPos = New System.Windows.Forms.Button()
        Me.btnXMoveTo = New System.Windows.Forms.Button()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblZ = New System.Windows.Forms.Label()
        Me.btnYNeg = New System.Windows.Forms.Button()
        Me.btnZNeg = New System.Windows.Forms.Button()
        Me.lblYPos = New System.Windows.Forms.TextBox()
        Me.lblZPos = New System.Windows.Forms.TextBox()
        Me.btnYPos = New System.Windows.Forms.Button()
        Me.btnZPos = New System.Windows.Forms.Button()
        Me.btnYMoveTo = New System.Windows.Forms.Button()
        Me.btnZMoveTo = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblFabPosition = New System.Windows.Forms.Label()
        Me.picFab = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabMiter = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeSaw = New System.Windows.Forms.Button()
        Me.picSaw = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVelocity = New System.Windows.Forms.TextBox()
        Me.btnVelocity = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAnglePos = New System.Windows.Forms.TextBox()
        Me.btnAngleNeg = New System.Windows.Forms.Button()
        Me.btnAnglePos = New System.Windows.Forms.Button()
        Me.btnAngleMove = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnClampsOn = New System.Windows.Forms.Button()
        Me.txtVelocityStroke = New System.Windows.Forms.TextBox()
        Me.btnVelocityStroke = New System.Windows.Forms.Button()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStroke = New System.Windows.Forms.Label()
        Me.btnStrokeNeg = New System.Windows.Forms.Button()
        Me.lblStrokePos = New System.Windows.Forms.TextBox()
        Me.btnStrokePos = New System.Windows.Forms.Button()
        Me.btnStrokeMove = New System.Windows.Forms.Button()
        Me.tabBevel = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeBevelStroke = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVelocityBevel = New System.Windows.Forms.TextBox()
        Me.btnVelocityBevel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAnglePosBevel = New System.Windows.Forms.TextBox()
        Me.btnAngleNegBevel = New System.Windows.Forms.Button()
        Me.btnAnglePosBevel = New System.Windows.Forms.Button()
        Me.btnAngleMoveBevel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnClampsOnBevel = New System.Windows.Forms.Button()
        Me.txtVelocityStrokeBevel = New System.Windows.Forms.TextBox()
        Me.btnVelocityStrokeBevel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStrokeBevel = New System.Windows.Forms.Label()
        Me.btnStrokeNegBevel = New System.Windows.Forms.Button()
        Me.lblStrokePosBevel = New System.Windows.Forms.TextBox()
        Me.btnStrokePosBevel = New System.Windows.Forms.Button()
        Me.btnStrokeMoveBevel = New System.Windows.Forms.Button()
        Me.tabRollers = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.picRollers = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRollerVelocity = New System.Windows.Forms.TextBox()
        Me.btnRollerVelocity = New System.Windows.Forms.Button()
        Me.btnHomeRollers = New System.Windows.Forms.Button()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRoller4Pos = New System.Windows.Forms.TextBox()
        Me.btnRoller4Neg = New System.Windows.Forms.Button()
        Me.lblRoller3Pos = New System.Windows.Forms.TextBox()
        Me.lblRoller2Pos = New System.Windows.Forms.TextBox()
        Me.btnRoller1Neg = New System.Windows.Forms.Button()
        Me.btnRoller2Neg = New System.Windows.Forms.Button()
        Me.btnRoller3Neg = New System.Windows.Forms.Button()
        Me.btnRoller1Pos = New System.Windows.Forms.Button()
        Me.btnRoller2Pos = New System.Windows.Forms.Button()
        Me.btnRoller3Pos = New System.Windows.Forms.Button()
        Me.btnRoller1Move = New System.Windows.Forms.Button()
        Me.btnRoller2Move = New System.Windows.Forms.Button()
        Me.btnRoller3Move = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblRoller1Pos = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnRoller4Move = New System.Windows.Forms.Button()
        Me.btnRoller4Pos = New System.Windows.Forms.Button()
        Me.tabCarousel = New System.Windows.Forms.TabPage()
        Me.btnHomeCarousel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnMoveCarousel = New System.Windows.Forms.Button()
        Me.numCarousel = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPusherVelocity = New System.Windows.Forms.TextBox()
        Me.btnPusherVelocity = New System.Windows.Forms.Button()
        Me.btnHomePusher = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPusherPos = New System.Windows.Forms.TextBox()
        Me.btnPusherNeg = New System.Windows.Forms.Button()
        Me.btnPusherPos = New System.Windows.Forms.Button()
        Me.btnPusherMove = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New ctlMainMenuButton()
        Me.ctlBackButton1 = New ctlBackButton()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeDrills = New System.Windows.Forms.Button()
        Me.chkReSetOrigins = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TableLayoutPanel26.SuspendLayout()
        Me.TableLayoutPanel27.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picFab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabMiter.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.picSaw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tabBevel.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.tabRollers.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.tabCarousel.SuspendLayout()
        CType(Me.numCarousel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrJog
        '
        Me.tmrJog.Interval = 150
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel8, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 4)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.TabIndex = 102
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.TableLayoutPanel26)
        Me.Panel8.Controls.Add(Me.btnHomeGripper)
        Me.Panel8.Controls.Add(Me.TableLayoutPanel27)
        Me.Panel8.Controls.Add(Me.PictureBox2)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(4, 730)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1355, 134)
        Me.Panel8.TabIndex = 108
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel26.ColumnCount = 2
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.48553!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.51447!))
        Me.TableLayoutPanel26.Controls.Add(Me.txtGripperVelocity, 0, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.btnGripperVelocity, 0, 0)
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(52, 9)
        Me.TableLayoutPanel26.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 1
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(415, 57)
        Me.TableLayoutPanel26.TabIndex = 59
        '
        'txtGripperVelocity
        '
        Me.txtGripperVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtGripperVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGripperVelocity.Location = New System.Drawing.Point(250, 10)
        Me.txtGripperVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGripperVelocity.Name = "txtGripperVelocity"
        Me.txtGripperVelocity.ReadOnly = True
        Me.txtGripperVelocity.Size = New System.Drawing.Size(125, 37)
        Me.txtGripperVelocity.TabIndex = 76
        Me.txtGripperVelocity.TabStop = False
        Me.txtGripperVelocity.Text = "3"
        Me.txtGripperVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGripperVelocity
        '
        Me.btnGripperVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnGripperVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnGripperVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGripperVelocity.ForeColor = System.Drawing.Color.White
        Me.btnGripperVelocity.Location = New System.Drawing.Point(5, 5)
        Me.btnGripperVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGripperVelocity.Name = "btnGripperVelocity"
        Me.btnGripperVelocity.Size = New System.Drawing.Size(237, 47)
        Me.btnGripperVelocity.TabIndex = 57
        Me.btnGripperVelocity.TabStop = False
        Me.btnGripperVelocity.Text = "GRIPPER JOG VELOCITY"
        Me.btnGripperVelocity.UseVisualStyleBackColor = False
        '
        'btnHomeGripper
        '
        Me.btnHomeGripper.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHomeGripper.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeGripper.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeGripper.ForeColor = System.Drawing.Color.White
        Me.btnHomeGripper.Location = New System.Drawing.Point(1064, 14)
        Me.btnHomeGripper.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeGripper.Name = "btnHomeGripper"
        Me.btnHomeGripper.Size = New System.Drawing.Size(185, 47)
        Me.btnHomeGripper.TabIndex = 58
        Me.btnHomeGripper.TabStop = False
        Me.btnHomeGripper.Text = "HOME GRIPPER"
        Me.btnHomeGripper.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel27
        '
        Me.TableLayoutPanel27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel27.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel27.ColumnCount = 5
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel27.Controls.Add(Me.lblGripperPos, 0, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.btnGripperNeg, 0, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.btnGripperPos, 1, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.btnGripperMove, 1, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(475, 9)
        Me.TableLayoutPanel27.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 1
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(436, 58)
        Me.TableLayoutPanel27.TabIndex = 2
        '
        'lblGripperPos
        '
        Me.lblGripperPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGripperPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGripperPos.Location = New System.Drawing.Point(160, 12)
        Me.lblGripperPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGripperPos.Name = "lblGripperPos"
        Me.lblGripperPos.ReadOnly = True
        Me.lblGripperPos.Size = New System.Drawing.Size(107, 34)
        Me.lblGripperPos.TabIndex = 75
        Me.lblGripperPos.TabStop = False
        Me.lblGripperPos.Text = "3"
        Me.lblGripperPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGripperNeg
        '
        Me.btnGripperNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGripperNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnGripperNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGripperNeg.ForeColor = System.Drawing.Color.White
        Me.btnGripperNeg.Location = New System.Drawing.Point(80, 0)
        Me.btnGripperNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnGripperNeg.Name = "btnGripperNeg"
        Me.btnGripperNeg.Size = New System.Drawing.Size(80, 58)
        Me.btnGripperNeg.TabIndex = 71
        Me.btnGripperNeg.TabStop = False
        Me.btnGripperNeg.Text = "-"
        Me.btnGripperNeg.UseVisualStyleBackColor = False
        '
        'btnGripperPos
        '
        Me.btnGripperPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGripperPos.BackColor = System.Drawing.Color.DimGray
        Me.btnGripperPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGripperPos.ForeColor = System.Drawing.Color.White
        Me.btnGripperPos.Location = New System.Drawing.Point(267, 0)
        Me.btnGripperPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnGripperPos.Name = "btnGripperPos"
        Me.btnGripperPos.Size = New System.Drawing.Size(80, 58)
        Me.btnGripperPos.TabIndex = 72
        Me.btnGripperPos.TabStop = False
        Me.btnGripperPos.Text = "+"
        Me.btnGripperPos.UseVisualStyleBackColor = False
        '
        'btnGripperMove
        '
        Me.btnGripperMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGripperMove.BackColor = System.Drawing.Color.Gold
        Me.btnGripperMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGripperMove.ForeColor = System.Drawing.Color.Black
        Me.btnGripperMove.Location = New System.Drawing.Point(347, 0)
        Me.btnGripperMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnGripperMove.Name = "btnGripperMove"
        Me.btnGripperMove.Size = New System.Drawing.Size(89, 58)
        Me.btnGripperMove.TabIndex = 73
        Me.btnGripperMove.TabStop = False
        Me.btnGripperMove.Text = "MOVE TO"
        Me.btnGripperMove.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(72, 50)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Y"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Resources.UnloaderGripperRail
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1355, 134)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.btnDLLError)
        Me.Panel1.Controls.Add(Me.btnConnectToYaskawa)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1363, 41)
        Me.Panel1.TabIndex = 33
        '
        'btnDLLError
        '
        Me.btnDLLError.Location = New System.Drawing.Point(189, 9)
        Me.btnDLLError.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDLLError.Name = "btnDLLError"
        Me.btnDLLError.Size = New System.Drawing.Size(100, 28)
        Me.btnDLLError.TabIndex = 2
        Me.btnDLLError.Text = "DLL Error?"
        Me.btnDLLError.UseVisualStyleBackColor = True
        Me.btnDLLError.Visible = False
        '
        'btnConnectToYaskawa
        '
        Me.btnConnectToYaskawa.Location = New System.Drawing.Point(56, 9)
        Me.btnConnectToYaskawa.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConnectToYaskawa.Name = "btnConnectToYaskawa"
        Me.btnConnectToYaskawa.Size = New System.Drawing.Size(100, 28)
        Me.btnConnectToYaskawa.TabIndex = 1
        Me.btnConnectToYaskawa.Text = "Connected?"
        Me.btnConnectToYaskawa.UseVisualStyleBackColor = True
        Me.btnConnectToYaskawa.Visible = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1363, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "JOG AXIS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 193)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1355, 529)
        Me.TableLayoutPanel1.TabIndex = 105
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.81955!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.18045!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(710, 521)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnTop, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnFront, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.btnBottom, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btnBack, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel4, 0, 4)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(189, 513)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'btnTop
        '
        Me.btnTop.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnTop.BackColor = System.Drawing.Color.DimGray
        Me.btnTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Location = New System.Drawing.Point(29, 4)
        Me.btnTop.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(156, 56)
        Me.btnTop.TabIndex = 59
        Me.btnTop.TabStop = False
        Me.btnTop.Text = "TOP FAB"
        Me.btnTop.UseVisualStyleBackColor = False
        '
        'btnFront
        '
        Me.btnFront.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFront.BackColor = System.Drawing.Color.DimGray
        Me.btnFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront.ForeColor = System.Drawing.Color.White
        Me.btnFront.Location = New System.Drawing.Point(29, 68)
        Me.btnFront.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFront.Name = "btnFront"
        Me.btnFront.Size = New System.Drawing.Size(156, 56)
        Me.btnFront.TabIndex = 60
        Me.btnFront.TabStop = False
        Me.btnFront.Text = "FRONT FAB"
        Me.btnFront.UseVisualStyleBackColor = False
        '
        'btnBottom
        '
        Me.btnBottom.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom.ForeColor = System.Drawing.Color.White
        Me.btnBottom.Location = New System.Drawing.Point(29, 132)
        Me.btnBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBottom.Name = "btnBottom"
        Me.btnBottom.Size = New System.Drawing.Size(156, 56)
        Me.btnBottom.TabIndex = 61
        Me.btnBottom.TabStop = False
        Me.btnBottom.Text = "BOTTOM FAB"
        Me.btnBottom.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBack.BackColor = System.Drawing.Color.DimGray
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(29, 196)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(156, 56)
        Me.btnBack.TabIndex = 62
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "BACK FAB"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtBevelRPM)
        Me.Panel4.Controls.Add(Me.btnBevelRPM)
        Me.Panel4.Controls.Add(Me.btnBevelDrive)
        Me.Panel4.Controls.Add(Me.txtDrillVelocity)
        Me.Panel4.Controls.Add(Me.btnDrillVelocity)
        Me.Panel4.Controls.Add(Me.btnEnableBevel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 260)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(181, 249)
        Me.Panel4.TabIndex = 63
        '
        'txtBevelRPM
        '
        Me.txtBevelRPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBevelRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelRPM.Location = New System.Drawing.Point(25, 87)
        Me.txtBevelRPM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBevelRPM.Name = "txtBevelRPM"
        Me.txtBevelRPM.ReadOnly = True
        Me.txtBevelRPM.Size = New System.Drawing.Size(125, 37)
        Me.txtBevelRPM.TabIndex = 80
        Me.txtBevelRPM.TabStop = False
        Me.txtBevelRPM.Text = "3"
        Me.txtBevelRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBevelRPM.Visible = False
        '
        'btnBevelRPM
        '
        Me.btnBevelRPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBevelRPM.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelRPM.ForeColor = System.Drawing.Color.White
        Me.btnBevelRPM.Location = New System.Drawing.Point(11, 46)
        Me.btnBevelRPM.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBevelRPM.Name = "btnBevelRPM"
        Me.btnBevelRPM.Size = New System.Drawing.Size(156, 42)
        Me.btnBevelRPM.TabIndex = 79
        Me.btnBevelRPM.TabStop = False
        Me.btnBevelRPM.Text = "BEVEL RPM"
        Me.btnBevelRPM.UseVisualStyleBackColor = False
        Me.btnBevelRPM.Visible = False
        '
        'btnBevelDrive
        '
        Me.btnBevelDrive.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelDrive.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelDrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelDrive.ForeColor = System.Drawing.Color.White
        Me.btnBevelDrive.Location = New System.Drawing.Point(11, 5)
        Me.btnBevelDrive.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBevelDrive.Name = "btnBevelDrive"
        Me.btnBevelDrive.Size = New System.Drawing.Size(156, 39)
        Me.btnBevelDrive.TabIndex = 78
        Me.btnBevelDrive.TabStop = False
        Me.btnBevelDrive.Text = "BEVEL DRIVE"
        Me.btnBevelDrive.UseVisualStyleBackColor = False
        Me.btnBevelDrive.Visible = False
        '
        'txtDrillVelocity
        '
        Me.txtDrillVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDrillVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrillVelocity.Location = New System.Drawing.Point(25, 184)
        Me.txtDrillVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDrillVelocity.Name = "txtDrillVelocity"
        Me.txtDrillVelocity.ReadOnly = True
        Me.txtDrillVelocity.Size = New System.Drawing.Size(125, 37)
        Me.txtDrillVelocity.TabIndex = 77
        Me.txtDrillVelocity.TabStop = False
        Me.txtDrillVelocity.Text = "3"
        Me.txtDrillVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDrillVelocity.Visible = False
        '
        'btnDrillVelocity
        '
        Me.btnDrillVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDrillVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnDrillVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrillVelocity.ForeColor = System.Drawing.Color.White
        Me.btnDrillVelocity.Location = New System.Drawing.Point(11, 130)
        Me.btnDrillVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDrillVelocity.Name = "btnDrillVelocity"
        Me.btnDrillVelocity.Size = New System.Drawing.Size(156, 50)
        Me.btnDrillVelocity.TabIndex = 58
        Me.btnDrillVelocity.TabStop = False
        Me.btnDrillVelocity.Text = "DRILL JOG VELOCITY"
        Me.btnDrillVelocity.UseVisualStyleBackColor = False
        Me.btnDrillVelocity.Visible = False
        '
        'btnEnableBevel
        '
        Me.btnEnableBevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnableBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnEnableBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnableBevel.ForeColor = System.Drawing.Color.White
        Me.btnEnableBevel.Location = New System.Drawing.Point(11, 202)
        Me.btnEnableBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEnableBevel.Name = "btnEnableBevel"
        Me.btnEnableBevel.Size = New System.Drawing.Size(156, 43)
        Me.btnEnableBevel.TabIndex = 81
        Me.btnEnableBevel.TabStop = False
        Me.btnEnableBevel.Text = "Disable Bevel"
        Me.btnEnableBevel.UseVisualStyleBackColor = False
        Me.btnEnableBevel.Visible = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(201, 4)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.39645!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.60355!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(505, 513)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel8.Controls.Add(Me.btnXNeg, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblXPos, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnXPos, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnXMoveTo, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblX, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblY, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblZ, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.btnYNeg, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZNeg, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblYPos, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblZPos, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.btnYPos, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZPos, 3, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.btnYMoveTo, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZMoveTo, 4, 2)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(13, 306)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.Padding = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(479, 195)
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'btnXNeg
        '
        Me.btnXNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnXNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXNeg.ForeColor = System.Drawing.Color.White
        Me.btnXNeg.Location = New System.Drawing.Point(96, 12)
        Me.btnXNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnXNeg.Name = "btnXNeg"
        Me.btnXNeg.Size = New System.Drawing.Size(83, 57)
        Me.btnXNeg.TabIndex = 76
        Me.btnXNeg.TabStop = False
        Me.btnXNeg.Text = "-"
        Me.btnXNeg.UseVisualStyleBackColor = False
        '
        'lblXPos
        '
        Me.lblXPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblXPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXPos.Location = New System.Drawing.Point(179, 22)
        Me.lblXPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblXPos.Name = "lblXPos"
        Me.lblXPos.ReadOnly = True
        Me.lblXPos.Size = New System.Drawing.Size(112, 37)
        Me.lblXPos.TabIndex = 77
        Me.lblXPos.TabStop = False
        Me.lblXPos.Text = "3"
        Me.lblXPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnXPos
        '
        Me.btnXPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXPos.BackColor = System.Drawing.Color.DimGray
        Me.btnXPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXPos.ForeColor = System.Drawing.Color.White
        Me.btnXPos.Location = New System.Drawing.Point(291, 12)
        Me.btnXPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnXPos.Name = "btnXPos"
        Me.btnXPos.Size = New System.Drawing.Size(83, 57)
        Me.btnXPos.TabIndex = 78
        Me.btnXPos.TabStop = False
        Me.btnXPos.Text = "+"
        Me.btnXPos.UseVisualStyleBackColor = False
        '
        'btnXMoveTo
        '
        Me.btnXMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXMoveTo.BackColor = System.Drawing.Color.Gold
        Me.btnXMoveTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXMoveTo.ForeColor = System.Drawing.Color.Black
        Me.btnXMoveTo.Location = New System.Drawing.Point(374, 12)
        Me.btnXMoveTo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnXMoveTo.Name = "btnXMoveTo"
        Me.btnXMoveTo.Size = New System.Drawing.Size(92, 57)
        Me.btnXMoveTo.TabIndex = 79
        Me.btnXMoveTo.TabStop = False
        Me.btnXMoveTo.Text = "MOVE TO"
        Me.btnXMoveTo.UseVisualStyleBackColor = False
        '
        'lblX
        '
        Me.lblX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblX.BackColor = System.Drawing.Color.Blue
        Me.lblX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.White
        Me.lblX.Location = New System.Drawing.Point(17, 16)
        Me.lblX.Margin = New System.Windows.Forms.Padding(4)
        Me.lblX.Name = "lblX"
        Me.lblX.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblX.Size = New System.Drawing.Size(75, 49)
        Me.lblX.TabIndex = 80
        Me.lblX.Text = "X"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblY
        '
        Me.lblY.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblY.BackColor = System.Drawing.Color.Red
        Me.lblY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY.ForeColor = System.Drawing.Color.White
        Me.lblY.Location = New System.Drawing.Point(17, 73)
        Me.lblY.Margin = New System.Windows.Forms.Padding(4)
        Me.lblY.Name = "lblY"
        Me.lblY.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblY.Size = New System.Drawing.Size(75, 49)
        Me.lblY.TabIndex = 81
        Me.lblY.Text = "Y"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZ
        '
        Me.lblZ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZ.BackColor = System.Drawing.Color.Green
        Me.lblZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZ.ForeColor = System.Drawing.Color.White
        Me.lblZ.Location = New System.Drawing.Point(17, 130)
        Me.lblZ.Margin = New System.Windows.Forms.Padding(4)
        Me.lblZ.Name = "lblZ"
        Me.lblZ.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblZ.Size = New System.Drawing.Size(75, 49)
        Me.lblZ.TabIndex = 82
        Me.lblZ.Text = "Z"
        Me.lblZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnYNeg
        '
        Me.btnYNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnYNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYNeg.ForeColor = System.Drawing.Color.White
        Me.btnYNeg.Location = New System.Drawing.Point(96, 69)
        Me.btnYNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnYNeg.Name = "btnYNeg"
        Me.btnYNeg.Size = New System.Drawing.Size(83, 57)
        Me.btnYNeg.TabIndex = 84
        Me.btnYNeg.TabStop = False
        Me.btnYNeg.Text = "-"
        Me.btnYNeg.UseVisualStyleBackColor = False
        '
        'btnZNeg
        '
        Me.btnZNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnZNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZNeg.ForeColor = System.Drawing.Color.White
        Me.btnZNeg.Location = New System.Drawing.Point(96, 126)
        Me.btnZNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZNeg.Name = "btnZNeg"
        Me.btnZNeg.Size = New System.Drawing.Size(83, 57)
        Me.btnZNeg.TabIndex = 85
        Me.btnZNeg.TabStop = False
        Me.btnZNeg.Text = "-"
        Me.btnZNeg.UseVisualStyleBackColor = False
        '
        'lblYPos
        '
        Me.lblYPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblYPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYPos.Location = New System.Drawing.Point(179, 79)
        Me.lblYPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblYPos.Name = "lblYPos"
        Me.lblYPos.ReadOnly = True
        Me.lblYPos.Size = New System.Drawing.Size(112, 37)
        Me.lblYPos.TabIndex = 87
        Me.lblYPos.TabStop = False
        Me.lblYPos.Text = "3"
        Me.lblYPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblZPos
        '
        Me.lblZPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZPos.Location = New System.Drawing.Point(179, 136)
        Me.lblZPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblZPos.Name = "lblZPos"
        Me.lblZPos.ReadOnly = True
        Me.lblZPos.Size = New System.Drawing.Size(112, 37)
        Me.lblZPos.TabIndex = 88
        Me.lblZPos.TabStop = False
        Me.lblZPos.Text = "3"
        Me.lblZPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnYPos
        '
        Me.btnYPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYPos.BackColor = System.Drawing.Color.DimGray
        Me.btnYPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYPos.ForeColor = System.Drawing.Color.White
        Me.btnYPos.Location = New System.Drawing.Point(291, 69)
        Me.btnYPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnYPos.Name = "btnYPos"
        Me.btnYPos.Size = New System.Drawing.Size(83, 57)
        Me.btnYPos.TabIndex = 90
        Me.btnYPos.TabStop = False
        Me.btnYPos.Text = "+"
        Me.btnYPos.UseVisualStyleBackColor = False
        '
        'btnZPos
        '
        Me.btnZPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZPos.BackColor = System.Drawing.Color.DimGray
        Me.btnZPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZPos.ForeColor = System.Drawing.Color.White
        Me.btnZPos.Location = New System.Drawing.Point(291, 126)
        Me.btnZPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZPos.Name = "btnZPos"
        Me.btnZPos.Size = New System.Drawing.Size(83, 57)
        Me.btnZPos.TabIndex = 91
        Me.btnZPos.TabStop = False
        Me.btnZPos.Text = "+"
        Me.btnZPos.UseVisualStyleBackColor = False
        '
        'btnYMoveTo
        '
        Me.btnYMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYMoveTo.BackColor = System.Drawing.Color.Gold
        Me.btnYMoveTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYMoveTo.ForeColor = System.Drawing.Color.Black
        Me.btnYMoveTo.Location = New System.Drawing.Point(374, 69)
        Me.btnYMoveTo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnYMoveTo.Name = "btnYMoveTo"
        Me.btnYMoveTo.Size = New System.Drawing.Size(92, 57)
        Me.btnYMoveTo.TabIndex = 93
        Me.btnYMoveTo.TabStop = False
        Me.btnYMoveTo.Text = "MOVE TO"
        Me.btnYMoveTo.UseVisualStyleBackColor = False
        '
        'btnZMoveTo
        '
        Me.btnZMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZMoveTo.BackColor = System.Drawing.Color.Gold
        Me.btnZMoveTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZMoveTo.ForeColor = System.Drawing.Color.Black
        Me.btnZMoveTo.Location = New System.Drawing.Point(374, 126)
        Me.btnZMoveTo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZMoveTo.Name = "btnZMoveTo"
        Me.btnZMoveTo.Size = New System.Drawing.Size(92, 57)
        Me.btnZMoveTo.TabIndex = 94
        Me.btnZMoveTo.TabStop = False
        Me.btnZMoveTo.Text = "MOVE TO"
        Me.btnZMoveTo.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblFabPosition)
        Me.Panel5.Controls.Add(Me.picFab)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(497, 286)
        Me.Panel5.TabIndex = 3
        '
        'lblFabPosition
        '
        Me.lblFabPosition.AutoSize = True
        Me.lblFabPosition.BackColor = System.Drawing.Color.White
        Me.lblFabPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFabPosition.Location = New System.Drawing.Point(20, 22)
        Me.lblFabPosition.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFabPosition.Name = "lblFabPosition"
        Me.lblFabPosition.Size = New System.Drawing.Size(50, 25)
        Me.lblFabPosition.TabIndex = 11
        Me.lblFabPosition.Text = "Top"
        '
        'picFab
        '
        Me.picFab.BackColor = System.Drawing.Color.White
        Me.picFab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFab.Image = CType(resources.GetObject("picFab.Image"), System.Drawing.Image)
        Me.picFab.Location = New System.Drawing.Point(9, 9)
        Me.picFab.Margin = New System.Windows.Forms.Padding(4)
        Me.picFab.Name = "picFab"
        Me.picFab.Size = New System.Drawing.Size(479, 272)
        Me.picFab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFab.TabIndex = 10
        Me.picFab.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabMiter)
        Me.TabControl1.Controls.Add(Me.tabBevel)
        Me.TabControl1.Controls.Add(Me.tabRollers)
        Me.TabControl1.Controls.Add(Me.tabCarousel)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(722, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(629, 521)
        Me.TabControl1.TabIndex = 3
        '
        'tabMiter
        '
        Me.tabMiter.Controls.Add(Me.TableLayoutPanel3)
        Me.tabMiter.Location = New System.Drawing.Point(4, 48)
        Me.tabMiter.Margin = New System.Windows.Forms.Padding(4)
        Me.tabMiter.Name = "tabMiter"
        Me.tabMiter.Padding = New System.Windows.Forms.Padding(4)
        Me.tabMiter.Size = New System.Drawing.Size(621, 469)
        Me.tabMiter.TabIndex = 0
        Me.tabMiter.Text = "Miter"
        Me.tabMiter.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(613, 461)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnHomeSaw, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.picSaw, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 68.42105!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.78947!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.78947!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(451, 453)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'btnHomeSaw
        '
        Me.btnHomeSaw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeSaw.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeSaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeSaw.ForeColor = System.Drawing.Color.White
        Me.btnHomeSaw.Location = New System.Drawing.Point(131, 401)
        Me.btnHomeSaw.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeSaw.Name = "btnHomeSaw"
        Me.btnHomeSaw.Size = New System.Drawing.Size(188, 48)
        Me.btnHomeSaw.TabIndex = 58
        Me.btnHomeSaw.Text = "HOME MITER"
        Me.btnHomeSaw.UseVisualStyleBackColor = False
        '
        'picSaw
        '
        Me.picSaw.BackColor = System.Drawing.Color.White
        Me.picSaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSaw.Image = CType(resources.GetObject("picSaw.Image"), System.Drawing.Image)
        Me.picSaw.Location = New System.Drawing.Point(4, 4)
        Me.picSaw.Margin = New System.Windows.Forms.Padding(4)
        Me.picSaw.Name = "picSaw"
        Me.picSaw.Size = New System.Drawing.Size(443, 265)
        Me.picSaw.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSaw.TabIndex = 0
        Me.picSaw.TabStop = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.39506!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.60494!))
        Me.TableLayoutPanel10.Controls.Add(Me.lblVelocity, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btnVelocity, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(4, 339)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(441, 47)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'lblVelocity
        '
        Me.lblVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocity.Location = New System.Drawing.Point(239, 5)
        Me.lblVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.lblVelocity.Name = "lblVelocity"
        Me.lblVelocity.ReadOnly = True
        Me.lblVelocity.Size = New System.Drawing.Size(125, 37)
        Me.lblVelocity.TabIndex = 76
        Me.lblVelocity.TabStop = False
        Me.lblVelocity.Text = "3"
        Me.lblVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVelocity
        '
        Me.btnVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocity.ForeColor = System.Drawing.Color.White
        Me.btnVelocity.Location = New System.Drawing.Point(15, 4)
        Me.btnVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVelocity.Name = "btnVelocity"
        Me.btnVelocity.Size = New System.Drawing.Size(216, 39)
        Me.btnVelocity.TabIndex = 57
        Me.btnVelocity.TabStop = False
        Me.btnVelocity.Text = "ANGLE JOG VELOCITY"
        Me.btnVelocity.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel9.Controls.Add(Me.lblAnglePos, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnAngleNeg, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnAnglePos, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnAngleMove, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(4, 277)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(443, 54)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'lblAnglePos
        '
        Me.lblAnglePos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAnglePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnglePos.Location = New System.Drawing.Point(162, 8)
        Me.lblAnglePos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAnglePos.Name = "lblAnglePos"
        Me.lblAnglePos.ReadOnly = True
        Me.lblAnglePos.Size = New System.Drawing.Size(109, 37)
        Me.lblAnglePos.TabIndex = 75
        Me.lblAnglePos.TabStop = False
        Me.lblAnglePos.Text = "3"
        Me.lblAnglePos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAngleNeg
        '
        Me.btnAngleNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAngleNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnAngleNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAngleNeg.ForeColor = System.Drawing.Color.White
        Me.btnAngleNeg.Location = New System.Drawing.Point(81, 0)
        Me.btnAngleNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAngleNeg.Name = "btnAngleNeg"
        Me.btnAngleNeg.Size = New System.Drawing.Size(81, 54)
        Me.btnAngleNeg.TabIndex = 71
        Me.btnAngleNeg.TabStop = False
        Me.btnAngleNeg.Text = "-"
        Me.btnAngleNeg.UseVisualStyleBackColor = False
        '
        'btnAnglePos
        '
        Me.btnAnglePos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnglePos.BackColor = System.Drawing.Color.DimGray
        Me.btnAnglePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnglePos.ForeColor = System.Drawing.Color.White
        Me.btnAnglePos.Location = New System.Drawing.Point(271, 0)
        Me.btnAnglePos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAnglePos.Name = "btnAnglePos"
        Me.btnAnglePos.Size = New System.Drawing.Size(81, 54)
        Me.btnAnglePos.TabIndex = 72
        Me.btnAnglePos.TabStop = False
        Me.btnAnglePos.Text = "+"
        Me.btnAnglePos.UseVisualStyleBackColor = False
        '
        'btnAngleMove
        '
        Me.btnAngleMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAngleMove.BackColor = System.Drawing.Color.Gold
        Me.btnAngleMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAngleMove.ForeColor = System.Drawing.Color.Black
        Me.btnAngleMove.Location = New System.Drawing.Point(352, 0)
        Me.btnAngleMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAngleMove.Name = "btnAngleMove"
        Me.btnAngleMove.Size = New System.Drawing.Size(91, 54)
        Me.btnAngleMove.TabIndex = 73
        Me.btnAngleMove.TabStop = False
        Me.btnAngleMove.Text = "MOVE TO"
        Me.btnAngleMove.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Purple
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(4, 4)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(73, 46)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "R"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnClampsOn)
        Me.Panel6.Controls.Add(Me.txtVelocityStroke)
        Me.Panel6.Controls.Add(Me.btnVelocityStroke)
        Me.Panel6.Controls.Add(Me.TableLayoutPanel12)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(463, 4)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(146, 453)
        Me.Panel6.TabIndex = 1
        '
        'btnClampsOn
        '
        Me.btnClampsOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnClampsOn.BackColor = System.Drawing.Color.DimGray
        Me.btnClampsOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClampsOn.ForeColor = System.Drawing.Color.White
        Me.btnClampsOn.Location = New System.Drawing.Point(1, 282)
        Me.btnClampsOn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClampsOn.Name = "btnClampsOn"
        Me.btnClampsOn.Size = New System.Drawing.Size(141, 48)
        Me.btnClampsOn.TabIndex = 82
        Me.btnClampsOn.TabStop = False
        Me.btnClampsOn.Text = "Clamps On"
        Me.btnClampsOn.UseVisualStyleBackColor = False
        Me.btnClampsOn.Visible = False
        '
        'txtVelocityStroke
        '
        Me.txtVelocityStroke.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVelocityStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelocityStroke.Location = New System.Drawing.Point(19, 410)
        Me.txtVelocityStroke.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVelocityStroke.Name = "txtVelocityStroke"
        Me.txtVelocityStroke.ReadOnly = True
        Me.txtVelocityStroke.Size = New System.Drawing.Size(101, 37)
        Me.txtVelocityStroke.TabIndex = 79
        Me.txtVelocityStroke.TabStop = False
        Me.txtVelocityStroke.Text = "3"
        Me.txtVelocityStroke.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVelocityStroke.Visible = False
        '
        'btnVelocityStroke
        '
        Me.btnVelocityStroke.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVelocityStroke.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocityStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocityStroke.ForeColor = System.Drawing.Color.White
        Me.btnVelocityStroke.Location = New System.Drawing.Point(1, 336)
        Me.btnVelocityStroke.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVelocityStroke.Name = "btnVelocityStroke"
        Me.btnVelocityStroke.Size = New System.Drawing.Size(141, 68)
        Me.btnVelocityStroke.TabIndex = 78
        Me.btnVelocityStroke.TabStop = False
        Me.btnVelocityStroke.Text = "STROKE JOG VELOCITY"
        Me.btnVelocityStroke.UseVisualStyleBackColor = False
        Me.btnVelocityStroke.Visible = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.lblStroke, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStrokeNeg, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.lblStrokePos, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStrokePos, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStrokeMove, 0, 4)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(15, -8)
        Me.TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 5
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(116, 283)
        Me.TableLayoutPanel12.TabIndex = 3
        '
        'lblStroke
        '
        Me.lblStroke.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStroke.BackColor = System.Drawing.Color.Green
        Me.lblStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStroke.ForeColor = System.Drawing.Color.White
        Me.lblStroke.Location = New System.Drawing.Point(4, 4)
        Me.lblStroke.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStroke.Name = "lblStroke"
        Me.lblStroke.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblStroke.Size = New System.Drawing.Size(108, 48)
        Me.lblStroke.TabIndex = 74
        Me.lblStroke.Text = "Z"
        Me.lblStroke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStrokeNeg
        '
        Me.btnStrokeNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokeNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnStrokeNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokeNeg.ForeColor = System.Drawing.Color.White
        Me.btnStrokeNeg.Location = New System.Drawing.Point(0, 56)
        Me.btnStrokeNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokeNeg.Name = "btnStrokeNeg"
        Me.btnStrokeNeg.Size = New System.Drawing.Size(116, 56)
        Me.btnStrokeNeg.TabIndex = 71
        Me.btnStrokeNeg.TabStop = False
        Me.btnStrokeNeg.Text = "-"
        Me.btnStrokeNeg.UseVisualStyleBackColor = False
        '
        'lblStrokePos
        '
        Me.lblStrokePos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStrokePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokePos.Location = New System.Drawing.Point(4, 121)
        Me.lblStrokePos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStrokePos.Name = "lblStrokePos"
        Me.lblStrokePos.ReadOnly = True
        Me.lblStrokePos.Size = New System.Drawing.Size(108, 37)
        Me.lblStrokePos.TabIndex = 75
        Me.lblStrokePos.TabStop = False
        Me.lblStrokePos.Text = "3"
        Me.lblStrokePos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStrokePos
        '
        Me.btnStrokePos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokePos.BackColor = System.Drawing.Color.DimGray
        Me.btnStrokePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokePos.ForeColor = System.Drawing.Color.White
        Me.btnStrokePos.Location = New System.Drawing.Point(0, 168)
        Me.btnStrokePos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokePos.Name = "btnStrokePos"
        Me.btnStrokePos.Size = New System.Drawing.Size(116, 56)
        Me.btnStrokePos.TabIndex = 72
        Me.btnStrokePos.TabStop = False
        Me.btnStrokePos.Text = "+"
        Me.btnStrokePos.UseVisualStyleBackColor = False
        '
        'btnStrokeMove
        '
        Me.btnStrokeMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokeMove.BackColor = System.Drawing.Color.Gold
        Me.btnStrokeMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokeMove.ForeColor = System.Drawing.Color.Black
        Me.btnStrokeMove.Location = New System.Drawing.Point(0, 224)
        Me.btnStrokeMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokeMove.Name = "btnStrokeMove"
        Me.btnStrokeMove.Size = New System.Drawing.Size(116, 59)
        Me.btnStrokeMove.TabIndex = 73
        Me.btnStrokeMove.TabStop = False
        Me.btnStrokeMove.Text = "MOVE TO"
        Me.btnStrokeMove.UseVisualStyleBackColor = False
        '
        'tabBevel
        '
        Me.tabBevel.Controls.Add(Me.TableLayoutPanel16)
        Me.tabBevel.Location = New System.Drawing.Point(4, 48)
        Me.tabBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.tabBevel.Name = "tabBevel"
        Me.tabBevel.Padding = New System.Windows.Forms.Padding(4)
        Me.tabBevel.Size = New System.Drawing.Size(621, 469)
        Me.tabBevel.TabIndex = 1
        Me.tabBevel.Text = "Bevel"
        Me.tabBevel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.TableLayoutPanel17, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Panel7, 1, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(613, 461)
        Me.TableLayoutPanel16.TabIndex = 3
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.btnHomeBevelStroke, 0, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel18, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel17.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 4
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(451, 453)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'btnHomeBevelStroke
        '
        Me.btnHomeBevelStroke.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeBevelStroke.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeBevelStroke.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeBevelStroke.ForeColor = System.Drawing.Color.White
        Me.btnHomeBevelStroke.Location = New System.Drawing.Point(131, 393)
        Me.btnHomeBevelStroke.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeBevelStroke.Name = "btnHomeBevelStroke"
        Me.btnHomeBevelStroke.Size = New System.Drawing.Size(188, 53)
        Me.btnHomeBevelStroke.TabIndex = 57
        Me.btnHomeBevelStroke.Text = "HOME BEVEL STROKE"
        Me.btnHomeBevelStroke.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.RF1350_600_1
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(443, 251)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.39506!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.60494!))
        Me.TableLayoutPanel18.Controls.Add(Me.lblVelocityBevel, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.btnVelocityBevel, 0, 0)
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(4, 327)
        Me.TableLayoutPanel18.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(441, 50)
        Me.TableLayoutPanel18.TabIndex = 2
        '
        'lblVelocityBevel
        '
        Me.lblVelocityBevel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVelocityBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocityBevel.Location = New System.Drawing.Point(239, 6)
        Me.lblVelocityBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.lblVelocityBevel.Name = "lblVelocityBevel"
        Me.lblVelocityBevel.ReadOnly = True
        Me.lblVelocityBevel.Size = New System.Drawing.Size(125, 37)
        Me.lblVelocityBevel.TabIndex = 76
        Me.lblVelocityBevel.TabStop = False
        Me.lblVelocityBevel.Text = "3"
        Me.lblVelocityBevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVelocityBevel
        '
        Me.btnVelocityBevel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnVelocityBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocityBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocityBevel.ForeColor = System.Drawing.Color.White
        Me.btnVelocityBevel.Location = New System.Drawing.Point(15, 5)
        Me.btnVelocityBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVelocityBevel.Name = "btnVelocityBevel"
        Me.btnVelocityBevel.Size = New System.Drawing.Size(216, 39)
        Me.btnVelocityBevel.TabIndex = 57
        Me.btnVelocityBevel.TabStop = False
        Me.btnVelocityBevel.Text = "ANGLE JOG VELOCITY"
        Me.btnVelocityBevel.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 5
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel19.Controls.Add(Me.lblAnglePosBevel, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnAngleNegBevel, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnAnglePosBevel, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnAngleMoveBevel, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(4, 263)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(443, 56)
        Me.TableLayoutPanel19.TabIndex = 1
        '
        'lblAnglePosBevel
        '
        Me.lblAnglePosBevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAnglePosBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnglePosBevel.Location = New System.Drawing.Point(162, 9)
        Me.lblAnglePosBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAnglePosBevel.Name = "lblAnglePosBevel"
        Me.lblAnglePosBevel.ReadOnly = True
        Me.lblAnglePosBevel.Size = New System.Drawing.Size(109, 37)
        Me.lblAnglePosBevel.TabIndex = 75
        Me.lblAnglePosBevel.TabStop = False
        Me.lblAnglePosBevel.Text = "3"
        Me.lblAnglePosBevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAngleNegBevel
        '
        Me.btnAngleNegBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAngleNegBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnAngleNegBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAngleNegBevel.ForeColor = System.Drawing.Color.White
        Me.btnAngleNegBevel.Location = New System.Drawing.Point(81, 0)
        Me.btnAngleNegBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAngleNegBevel.Name = "btnAngleNegBevel"
        Me.btnAngleNegBevel.Size = New System.Drawing.Size(81, 56)
        Me.btnAngleNegBevel.TabIndex = 71
        Me.btnAngleNegBevel.TabStop = False
        Me.btnAngleNegBevel.Text = "-"
        Me.btnAngleNegBevel.UseVisualStyleBackColor = False
        '
        'btnAnglePosBevel
        '
        Me.btnAnglePosBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnglePosBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnAnglePosBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnglePosBevel.ForeColor = System.Drawing.Color.White
        Me.btnAnglePosBevel.Location = New System.Drawing.Point(271, 0)
        Me.btnAnglePosBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAnglePosBevel.Name = "btnAnglePosBevel"
        Me.btnAnglePosBevel.Size = New System.Drawing.Size(81, 56)
        Me.btnAnglePosBevel.TabIndex = 72
        Me.btnAnglePosBevel.TabStop = False
        Me.btnAnglePosBevel.Text = "+"
        Me.btnAnglePosBevel.UseVisualStyleBackColor = False
        '
        'btnAngleMoveBevel
        '
        Me.btnAngleMoveBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAngleMoveBevel.BackColor = System.Drawing.Color.Gold
        Me.btnAngleMoveBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAngleMoveBevel.ForeColor = System.Drawing.Color.Black
        Me.btnAngleMoveBevel.Location = New System.Drawing.Point(352, 0)
        Me.btnAngleMoveBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAngleMoveBevel.Name = "btnAngleMoveBevel"
        Me.btnAngleMoveBevel.Size = New System.Drawing.Size(91, 56)
        Me.btnAngleMoveBevel.TabIndex = 73
        Me.btnAngleMoveBevel.TabStop = False
        Me.btnAngleMoveBevel.Text = "MOVE TO"
        Me.btnAngleMoveBevel.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Purple
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(73, 48)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "R"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnClampsOnBevel)
        Me.Panel7.Controls.Add(Me.txtVelocityStrokeBevel)
        Me.Panel7.Controls.Add(Me.btnVelocityStrokeBevel)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel20)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(463, 4)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(146, 453)
        Me.Panel7.TabIndex = 1
        '
        'btnClampsOnBevel
        '
        Me.btnClampsOnBevel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnClampsOnBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnClampsOnBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClampsOnBevel.ForeColor = System.Drawing.Color.White
        Me.btnClampsOnBevel.Location = New System.Drawing.Point(1, 282)
        Me.btnClampsOnBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClampsOnBevel.Name = "btnClampsOnBevel"
        Me.btnClampsOnBevel.Size = New System.Drawing.Size(141, 48)
        Me.btnClampsOnBevel.TabIndex = 82
        Me.btnClampsOnBevel.TabStop = False
        Me.btnClampsOnBevel.Text = "Clamps On"
        Me.btnClampsOnBevel.UseVisualStyleBackColor = False
        Me.btnClampsOnBevel.Visible = False
        '
        'txtVelocityStrokeBevel
        '
        Me.txtVelocityStrokeBevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVelocityStrokeBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelocityStrokeBevel.Location = New System.Drawing.Point(19, 410)
        Me.txtVelocityStrokeBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVelocityStrokeBevel.Name = "txtVelocityStrokeBevel"
        Me.txtVelocityStrokeBevel.ReadOnly = True
        Me.txtVelocityStrokeBevel.Size = New System.Drawing.Size(101, 37)
        Me.txtVelocityStrokeBevel.TabIndex = 79
        Me.txtVelocityStrokeBevel.TabStop = False
        Me.txtVelocityStrokeBevel.Text = "3"
        Me.txtVelocityStrokeBevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVelocityStrokeBevel.Visible = False
        '
        'btnVelocityStrokeBevel
        '
        Me.btnVelocityStrokeBevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVelocityStrokeBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocityStrokeBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocityStrokeBevel.ForeColor = System.Drawing.Color.White
        Me.btnVelocityStrokeBevel.Location = New System.Drawing.Point(1, 336)
        Me.btnVelocityStrokeBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVelocityStrokeBevel.Name = "btnVelocityStrokeBevel"
        Me.btnVelocityStrokeBevel.Size = New System.Drawing.Size(141, 68)
        Me.btnVelocityStrokeBevel.TabIndex = 78
        Me.btnVelocityStrokeBevel.TabStop = False
        Me.btnVelocityStrokeBevel.Text = "STROKE JOG VELOCITY"
        Me.btnVelocityStrokeBevel.UseVisualStyleBackColor = False
        Me.btnVelocityStrokeBevel.Visible = False
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.lblStrokeBevel, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.btnStrokeNegBevel, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.lblStrokePosBevel, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.btnStrokePosBevel, 0, 3)
        Me.TableLayoutPanel20.Controls.Add(Me.btnStrokeMoveBevel, 0, 4)
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(15, -8)
        Me.TableLayoutPanel20.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 5
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(116, 283)
        Me.TableLayoutPanel20.TabIndex = 3
        '
        'lblStrokeBevel
        '
        Me.lblStrokeBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStrokeBevel.BackColor = System.Drawing.Color.Green
        Me.lblStrokeBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokeBevel.ForeColor = System.Drawing.Color.White
        Me.lblStrokeBevel.Location = New System.Drawing.Point(4, 4)
        Me.lblStrokeBevel.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStrokeBevel.Name = "lblStrokeBevel"
        Me.lblStrokeBevel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblStrokeBevel.Size = New System.Drawing.Size(108, 48)
        Me.lblStrokeBevel.TabIndex = 74
        Me.lblStrokeBevel.Text = "Z"
        Me.lblStrokeBevel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStrokeNegBevel
        '
        Me.btnStrokeNegBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokeNegBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnStrokeNegBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokeNegBevel.ForeColor = System.Drawing.Color.White
        Me.btnStrokeNegBevel.Location = New System.Drawing.Point(0, 56)
        Me.btnStrokeNegBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokeNegBevel.Name = "btnStrokeNegBevel"
        Me.btnStrokeNegBevel.Size = New System.Drawing.Size(116, 56)
        Me.btnStrokeNegBevel.TabIndex = 71
        Me.btnStrokeNegBevel.TabStop = False
        Me.btnStrokeNegBevel.Text = "-"
        Me.btnStrokeNegBevel.UseVisualStyleBackColor = False
        '
        'lblStrokePosBevel
        '
        Me.lblStrokePosBevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStrokePosBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrokePosBevel.Location = New System.Drawing.Point(4, 121)
        Me.lblStrokePosBevel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStrokePosBevel.Name = "lblStrokePosBevel"
        Me.lblStrokePosBevel.ReadOnly = True
        Me.lblStrokePosBevel.Size = New System.Drawing.Size(108, 37)
        Me.lblStrokePosBevel.TabIndex = 75
        Me.lblStrokePosBevel.TabStop = False
        Me.lblStrokePosBevel.Text = "3"
        Me.lblStrokePosBevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStrokePosBevel
        '
        Me.btnStrokePosBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokePosBevel.BackColor = System.Drawing.Color.DimGray
        Me.btnStrokePosBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokePosBevel.ForeColor = System.Drawing.Color.White
        Me.btnStrokePosBevel.Location = New System.Drawing.Point(0, 168)
        Me.btnStrokePosBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokePosBevel.Name = "btnStrokePosBevel"
        Me.btnStrokePosBevel.Size = New System.Drawing.Size(116, 56)
        Me.btnStrokePosBevel.TabIndex = 72
        Me.btnStrokePosBevel.TabStop = False
        Me.btnStrokePosBevel.Text = "+"
        Me.btnStrokePosBevel.UseVisualStyleBackColor = False
        '
        'btnStrokeMoveBevel
        '
        Me.btnStrokeMoveBevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStrokeMoveBevel.BackColor = System.Drawing.Color.Gold
        Me.btnStrokeMoveBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStrokeMoveBevel.ForeColor = System.Drawing.Color.Black
        Me.btnStrokeMoveBevel.Location = New System.Drawing.Point(0, 224)
        Me.btnStrokeMoveBevel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStrokeMoveBevel.Name = "btnStrokeMoveBevel"
        Me.btnStrokeMoveBevel.Size = New System.Drawing.Size(116, 59)
        Me.btnStrokeMoveBevel.TabIndex = 73
        Me.btnStrokeMoveBevel.TabStop = False
        Me.btnStrokeMoveBevel.Text = "MOVE TO"
        Me.btnStrokeMoveBevel.UseVisualStyleBackColor = False
        '
        'tabRollers
        '
        Me.tabRollers.Controls.Add(Me.TableLayoutPanel21)
        Me.tabRollers.Location = New System.Drawing.Point(4, 48)
        Me.tabRollers.Margin = New System.Windows.Forms.Padding(4)
        Me.tabRollers.Name = "tabRollers"
        Me.tabRollers.Padding = New System.Windows.Forms.Padding(4)
        Me.tabRollers.Size = New System.Drawing.Size(621, 469)
        Me.tabRollers.TabIndex = 2
        Me.tabRollers.Text = "Rollers"
        Me.tabRollers.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel21.ColumnCount = 1
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.picRollers, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.TableLayoutPanel22, 0, 1)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel21.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 2
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(613, 461)
        Me.TableLayoutPanel21.TabIndex = 2
        '
        'picRollers
        '
        Me.picRollers.BackColor = System.Drawing.Color.White
        Me.picRollers.Image = My.Resources.Resources.RF9500_300_Inffed_Outfeed
        Me.picRollers.Location = New System.Drawing.Point(4, 4)
        Me.picRollers.Margin = New System.Windows.Forms.Padding(4)
        Me.picRollers.Name = "picRollers"
        Me.picRollers.Size = New System.Drawing.Size(603, 103)
        Me.picRollers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRollers.TabIndex = 7
        Me.picRollers.TabStop = False
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel24, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel23, 0, 0)
        Me.TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(4, 115)
        Me.TableLayoutPanel22.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 2
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 79.13669!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.86331!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(605, 342)
        Me.TableLayoutPanel22.TabIndex = 8
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 265.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.TableLayoutPanel25, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.btnHomeRollers, 1, 0)
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(0, 270)
        Me.TableLayoutPanel24.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(605, 72)
        Me.TableLayoutPanel24.TabIndex = 8
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel25.ColumnCount = 2
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.5!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.TableLayoutPanel25.Controls.Add(Me.txtRollerVelocity, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.btnRollerVelocity, 0, 0)
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel25.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 1
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(332, 64)
        Me.TableLayoutPanel25.TabIndex = 63
        '
        'txtRollerVelocity
        '
        Me.txtRollerVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRollerVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollerVelocity.Location = New System.Drawing.Point(211, 13)
        Me.txtRollerVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRollerVelocity.Name = "txtRollerVelocity"
        Me.txtRollerVelocity.ReadOnly = True
        Me.txtRollerVelocity.Size = New System.Drawing.Size(92, 37)
        Me.txtRollerVelocity.TabIndex = 76
        Me.txtRollerVelocity.TabStop = False
        Me.txtRollerVelocity.Text = "3"
        Me.txtRollerVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRollerVelocity
        '
        Me.btnRollerVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRollerVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnRollerVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRollerVelocity.ForeColor = System.Drawing.Color.White
        Me.btnRollerVelocity.Location = New System.Drawing.Point(47, 4)
        Me.btnRollerVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRollerVelocity.Name = "btnRollerVelocity"
        Me.btnRollerVelocity.Size = New System.Drawing.Size(156, 56)
        Me.btnRollerVelocity.TabIndex = 57
        Me.btnRollerVelocity.TabStop = False
        Me.btnRollerVelocity.Text = "ROLLER JOG VELOCITY"
        Me.btnRollerVelocity.UseVisualStyleBackColor = False
        '
        'btnHomeRollers
        '
        Me.btnHomeRollers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeRollers.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeRollers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeRollers.ForeColor = System.Drawing.Color.White
        Me.btnHomeRollers.Location = New System.Drawing.Point(378, 9)
        Me.btnHomeRollers.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeRollers.Name = "btnHomeRollers"
        Me.btnHomeRollers.Size = New System.Drawing.Size(188, 53)
        Me.btnHomeRollers.TabIndex = 56
        Me.btnHomeRollers.Text = "HOME ROLLERS"
        Me.btnHomeRollers.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel23.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel23.ColumnCount = 5
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller4Pos, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Neg, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller3Pos, 2, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller2Pos, 2, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Neg, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Neg, 1, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Neg, 1, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Pos, 3, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Pos, 3, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Pos, 3, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Move, 4, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Move, 4, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Move, 4, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller1Pos, 2, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Move, 4, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Pos, 3, 3)
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel23.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel23.RowCount = 4
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.99813!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(597, 262)
        Me.TableLayoutPanel23.TabIndex = 7
        '
        'lblRoller4Pos
        '
        Me.lblRoller4Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller4Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller4Pos.Location = New System.Drawing.Point(286, 207)
        Me.lblRoller4Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller4Pos.Name = "lblRoller4Pos"
        Me.lblRoller4Pos.ReadOnly = True
        Me.lblRoller4Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller4Pos.TabIndex = 75
        Me.lblRoller4Pos.TabStop = False
        Me.lblRoller4Pos.Text = "3"
        Me.lblRoller4Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRoller4Neg
        '
        Me.btnRoller4Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Neg.Location = New System.Drawing.Point(184, 193)
        Me.btnRoller4Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Neg.Name = "btnRoller4Neg"
        Me.btnRoller4Neg.Size = New System.Drawing.Size(102, 65)
        Me.btnRoller4Neg.TabIndex = 71
        Me.btnRoller4Neg.TabStop = False
        Me.btnRoller4Neg.Text = "-"
        Me.btnRoller4Neg.UseVisualStyleBackColor = False
        '
        'lblRoller3Pos
        '
        Me.lblRoller3Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller3Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller3Pos.Location = New System.Drawing.Point(286, 143)
        Me.lblRoller3Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller3Pos.Name = "lblRoller3Pos"
        Me.lblRoller3Pos.ReadOnly = True
        Me.lblRoller3Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller3Pos.TabIndex = 70
        Me.lblRoller3Pos.TabStop = False
        Me.lblRoller3Pos.Text = "3"
        Me.lblRoller3Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRoller2Pos
        '
        Me.lblRoller2Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller2Pos.Location = New System.Drawing.Point(286, 80)
        Me.lblRoller2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller2Pos.Name = "lblRoller2Pos"
        Me.lblRoller2Pos.ReadOnly = True
        Me.lblRoller2Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller2Pos.TabIndex = 69
        Me.lblRoller2Pos.TabStop = False
        Me.lblRoller2Pos.Text = "3"
        Me.lblRoller2Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRoller1Neg
        '
        Me.btnRoller1Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller1Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller1Neg.Location = New System.Drawing.Point(184, 4)
        Me.btnRoller1Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Neg.Name = "btnRoller1Neg"
        Me.btnRoller1Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller1Neg.TabIndex = 56
        Me.btnRoller1Neg.TabStop = False
        Me.btnRoller1Neg.Text = "-"
        Me.btnRoller1Neg.UseVisualStyleBackColor = False
        '
        'btnRoller2Neg
        '
        Me.btnRoller2Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Neg.Location = New System.Drawing.Point(184, 67)
        Me.btnRoller2Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Neg.Name = "btnRoller2Neg"
        Me.btnRoller2Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller2Neg.TabIndex = 57
        Me.btnRoller2Neg.TabStop = False
        Me.btnRoller2Neg.Text = "-"
        Me.btnRoller2Neg.UseVisualStyleBackColor = False
        '
        'btnRoller3Neg
        '
        Me.btnRoller3Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller3Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller3Neg.Location = New System.Drawing.Point(184, 130)
        Me.btnRoller3Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Neg.Name = "btnRoller3Neg"
        Me.btnRoller3Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller3Neg.TabIndex = 58
        Me.btnRoller3Neg.TabStop = False
        Me.btnRoller3Neg.Text = "-"
        Me.btnRoller3Neg.UseVisualStyleBackColor = False
        '
        'btnRoller1Pos
        '
        Me.btnRoller1Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller1Pos.Location = New System.Drawing.Point(388, 4)
        Me.btnRoller1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Pos.Name = "btnRoller1Pos"
        Me.btnRoller1Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller1Pos.TabIndex = 61
        Me.btnRoller1Pos.TabStop = False
        Me.btnRoller1Pos.Text = "+"
        Me.btnRoller1Pos.UseVisualStyleBackColor = False
        '
        'btnRoller2Pos
        '
        Me.btnRoller2Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Pos.Location = New System.Drawing.Point(388, 67)
        Me.btnRoller2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Pos.Name = "btnRoller2Pos"
        Me.btnRoller2Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller2Pos.TabIndex = 60
        Me.btnRoller2Pos.TabStop = False
        Me.btnRoller2Pos.Text = "+"
        Me.btnRoller2Pos.UseVisualStyleBackColor = False
        '
        'btnRoller3Pos
        '
        Me.btnRoller3Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller3Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller3Pos.Location = New System.Drawing.Point(388, 130)
        Me.btnRoller3Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Pos.Name = "btnRoller3Pos"
        Me.btnRoller3Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller3Pos.TabIndex = 59
        Me.btnRoller3Pos.TabStop = False
        Me.btnRoller3Pos.Text = "+"
        Me.btnRoller3Pos.UseVisualStyleBackColor = False
        '
        'btnRoller1Move
        '
        Me.btnRoller1Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller1Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller1Move.Location = New System.Drawing.Point(490, 4)
        Me.btnRoller1Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Move.Name = "btnRoller1Move"
        Me.btnRoller1Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller1Move.TabIndex = 64
        Me.btnRoller1Move.TabStop = False
        Me.btnRoller1Move.Text = "MOVE TO"
        Me.btnRoller1Move.UseVisualStyleBackColor = False
        '
        'btnRoller2Move
        '
        Me.btnRoller2Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller2Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller2Move.Location = New System.Drawing.Point(490, 67)
        Me.btnRoller2Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Move.Name = "btnRoller2Move"
        Me.btnRoller2Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller2Move.TabIndex = 62
        Me.btnRoller2Move.TabStop = False
        Me.btnRoller2Move.Text = "MOVE TO"
        Me.btnRoller2Move.UseVisualStyleBackColor = False
        '
        'btnRoller3Move
        '
        Me.btnRoller3Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller3Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller3Move.Location = New System.Drawing.Point(490, 130)
        Me.btnRoller3Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Move.Name = "btnRoller3Move"
        Me.btnRoller3Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller3Move.TabIndex = 63
        Me.btnRoller3Move.TabStop = False
        Me.btnRoller3Move.Text = "MOVE TO"
        Me.btnRoller3Move.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(172, 55)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "TENSION ROLLER IN"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(8, 71)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(172, 55)
        Me.Label13.TabIndex = 66
        Me.Label13.Text = "ROLLER FAB IN"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(8, 134)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(172, 55)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "ROLLER FAB OUT"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoller1Pos
        '
        Me.lblRoller1Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller1Pos.Location = New System.Drawing.Point(286, 17)
        Me.lblRoller1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller1Pos.Name = "lblRoller1Pos"
        Me.lblRoller1Pos.ReadOnly = True
        Me.lblRoller1Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller1Pos.TabIndex = 68
        Me.lblRoller1Pos.TabStop = False
        Me.lblRoller1Pos.Text = "3"
        Me.lblRoller1Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(8, 197)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label18.Size = New System.Drawing.Size(172, 57)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "TENSION ROLLER OUT"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRoller4Move
        '
        Me.btnRoller4Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller4Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller4Move.Location = New System.Drawing.Point(490, 193)
        Me.btnRoller4Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Move.Name = "btnRoller4Move"
        Me.btnRoller4Move.Size = New System.Drawing.Size(103, 65)
        Me.btnRoller4Move.TabIndex = 73
        Me.btnRoller4Move.TabStop = False
        Me.btnRoller4Move.Text = "MOVE TO"
        Me.btnRoller4Move.UseVisualStyleBackColor = False
        '
        'btnRoller4Pos
        '
        Me.btnRoller4Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Pos.Location = New System.Drawing.Point(388, 193)
        Me.btnRoller4Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Pos.Name = "btnRoller4Pos"
        Me.btnRoller4Pos.Size = New System.Drawing.Size(102, 65)
        Me.btnRoller4Pos.TabIndex = 72
        Me.btnRoller4Pos.TabStop = False
        Me.btnRoller4Pos.Text = "+"
        Me.btnRoller4Pos.UseVisualStyleBackColor = False
        '
        'tabCarousel
        '
        Me.tabCarousel.BackColor = System.Drawing.Color.Gray
        Me.tabCarousel.Controls.Add(Me.btnHomeCarousel)
        Me.tabCarousel.Controls.Add(Me.Label5)
        Me.tabCarousel.Controls.Add(Me.btnMoveCarousel)
        Me.tabCarousel.Controls.Add(Me.numCarousel)
        Me.tabCarousel.Location = New System.Drawing.Point(4, 48)
        Me.tabCarousel.Margin = New System.Windows.Forms.Padding(4)
        Me.tabCarousel.Name = "tabCarousel"
        Me.tabCarousel.Padding = New System.Windows.Forms.Padding(4)
        Me.tabCarousel.Size = New System.Drawing.Size(621, 469)
        Me.tabCarousel.TabIndex = 3
        Me.tabCarousel.Text = "Carousel"
        '
        'btnHomeCarousel
        '
        Me.btnHomeCarousel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHomeCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeCarousel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeCarousel.ForeColor = System.Drawing.Color.White
        Me.btnHomeCarousel.Location = New System.Drawing.Point(206, 24)
        Me.btnHomeCarousel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeCarousel.Name = "btnHomeCarousel"
        Me.btnHomeCarousel.Size = New System.Drawing.Size(176, 55)
        Me.btnHomeCarousel.TabIndex = 67
        Me.btnHomeCarousel.TabStop = False
        Me.btnHomeCarousel.Text = "HOME CAROUSEL"
        Me.btnHomeCarousel.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(68, 128)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(172, 53)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Carousel Number"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMoveCarousel
        '
        Me.btnMoveCarousel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveCarousel.BackColor = System.Drawing.Color.Gold
        Me.btnMoveCarousel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveCarousel.ForeColor = System.Drawing.Color.Black
        Me.btnMoveCarousel.Location = New System.Drawing.Point(415, 128)
        Me.btnMoveCarousel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveCarousel.Name = "btnMoveCarousel"
        Me.btnMoveCarousel.Size = New System.Drawing.Size(103, 53)
        Me.btnMoveCarousel.TabIndex = 65
        Me.btnMoveCarousel.TabStop = False
        Me.btnMoveCarousel.Text = "MOVE TO"
        Me.btnMoveCarousel.UseVisualStyleBackColor = False
        '
        'numCarousel
        '
        Me.numCarousel.Location = New System.Drawing.Point(251, 133)
        Me.numCarousel.Margin = New System.Windows.Forms.Padding(4)
        Me.numCarousel.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numCarousel.Name = "numCarousel"
        Me.numCarousel.Size = New System.Drawing.Size(160, 46)
        Me.numCarousel.TabIndex = 0
        Me.numCarousel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel13)
        Me.Panel2.Controls.Add(Me.btnHomePusher)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 45)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1355, 140)
        Me.Panel2.TabIndex = 106
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.48553!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.51447!))
        Me.TableLayoutPanel13.Controls.Add(Me.txtPusherVelocity, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.btnPusherVelocity, 0, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(52, 9)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(415, 57)
        Me.TableLayoutPanel13.TabIndex = 59
        '
        'txtPusherVelocity
        '
        Me.txtPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPusherVelocity.Location = New System.Drawing.Point(250, 10)
        Me.txtPusherVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPusherVelocity.Name = "txtPusherVelocity"
        Me.txtPusherVelocity.ReadOnly = True
        Me.txtPusherVelocity.Size = New System.Drawing.Size(125, 37)
        Me.txtPusherVelocity.TabIndex = 76
        Me.txtPusherVelocity.TabStop = False
        Me.txtPusherVelocity.Text = "3"
        Me.txtPusherVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPusherVelocity
        '
        Me.btnPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnPusherVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherVelocity.ForeColor = System.Drawing.Color.White
        Me.btnPusherVelocity.Location = New System.Drawing.Point(4, 5)
        Me.btnPusherVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPusherVelocity.Name = "btnPusherVelocity"
        Me.btnPusherVelocity.Size = New System.Drawing.Size(238, 47)
        Me.btnPusherVelocity.TabIndex = 57
        Me.btnPusherVelocity.TabStop = False
        Me.btnPusherVelocity.Text = "PUSHER JOG VELOCITY"
        Me.btnPusherVelocity.UseVisualStyleBackColor = False
        '
        'btnHomePusher
        '
        Me.btnHomePusher.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHomePusher.BackColor = System.Drawing.Color.DimGray
        Me.btnHomePusher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomePusher.ForeColor = System.Drawing.Color.White
        Me.btnHomePusher.Location = New System.Drawing.Point(1064, 17)
        Me.btnHomePusher.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomePusher.Name = "btnHomePusher"
        Me.btnHomePusher.Size = New System.Drawing.Size(185, 47)
        Me.btnHomePusher.TabIndex = 58
        Me.btnHomePusher.TabStop = False
        Me.btnHomePusher.Text = "HOME PUSHER"
        Me.btnHomePusher.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel11.ColumnCount = 5
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel11.Controls.Add(Me.lblPusherPos, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherNeg, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherPos, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherMove, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(475, 9)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(436, 58)
        Me.TableLayoutPanel11.TabIndex = 2
        '
        'lblPusherPos
        '
        Me.lblPusherPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPusherPos.Location = New System.Drawing.Point(160, 12)
        Me.lblPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPusherPos.Name = "lblPusherPos"
        Me.lblPusherPos.ReadOnly = True
        Me.lblPusherPos.Size = New System.Drawing.Size(107, 34)
        Me.lblPusherPos.TabIndex = 75
        Me.lblPusherPos.TabStop = False
        Me.lblPusherPos.Text = "3"
        Me.lblPusherPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPusherNeg
        '
        Me.btnPusherNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherNeg.ForeColor = System.Drawing.Color.White
        Me.btnPusherNeg.Location = New System.Drawing.Point(80, 0)
        Me.btnPusherNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherNeg.Name = "btnPusherNeg"
        Me.btnPusherNeg.Size = New System.Drawing.Size(80, 58)
        Me.btnPusherNeg.TabIndex = 71
        Me.btnPusherNeg.TabStop = False
        Me.btnPusherNeg.Text = "-"
        Me.btnPusherNeg.UseVisualStyleBackColor = False
        '
        'btnPusherPos
        '
        Me.btnPusherPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherPos.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherPos.ForeColor = System.Drawing.Color.White
        Me.btnPusherPos.Location = New System.Drawing.Point(267, 0)
        Me.btnPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherPos.Name = "btnPusherPos"
        Me.btnPusherPos.Size = New System.Drawing.Size(80, 58)
        Me.btnPusherPos.TabIndex = 72
        Me.btnPusherPos.TabStop = False
        Me.btnPusherPos.Text = "+"
        Me.btnPusherPos.UseVisualStyleBackColor = False
        '
        'btnPusherMove
        '
        Me.btnPusherMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherMove.BackColor = System.Drawing.Color.Gold
        Me.btnPusherMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherMove.ForeColor = System.Drawing.Color.Black
        Me.btnPusherMove.Location = New System.Drawing.Point(347, 0)
        Me.btnPusherMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherMove.Name = "btnPusherMove"
        Me.btnPusherMove.Size = New System.Drawing.Size(89, 58)
        Me.btnPusherMove.TabIndex = 73
        Me.btnPusherMove.TabStop = False
        Me.btnPusherMove.Text = "MOVE TO"
        Me.btnPusherMove.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Red
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(4, 4)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(72, 50)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "Y"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1355, 140)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 868)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1363, 74)
        Me.Panel3.TabIndex = 107
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1363, 74)
        Me.tlpBottomMenu.TabIndex = 105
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
        Me.btnExit.Location = New System.Drawing.Point(1294, 10)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 53)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(715, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(568, 74)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(653, 10)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(11, 10)
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnHomeDrills, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.chkReSetOrigins, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(84, 4)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(560, 66)
        Me.TableLayoutPanel14.TabIndex = 8
        '
        'btnHomeDrills
        '
        Me.btnHomeDrills.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeDrills.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeDrills.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeDrills.ForeColor = System.Drawing.Color.White
        Me.btnHomeDrills.Location = New System.Drawing.Point(326, 6)
        Me.btnHomeDrills.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeDrills.Name = "btnHomeDrills"
        Me.btnHomeDrills.Size = New System.Drawing.Size(188, 54)
        Me.btnHomeDrills.TabIndex = 55
        Me.btnHomeDrills.Text = "HOME DRILLS"
        Me.btnHomeDrills.UseVisualStyleBackColor = False
        '
        'chkReSetOrigins
        '
        Me.chkReSetOrigins.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkReSetOrigins.AutoSize = True
        Me.chkReSetOrigins.Location = New System.Drawing.Point(160, 22)
        Me.chkReSetOrigins.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReSetOrigins.Name = "chkReSetOrigins"
        Me.chkReSetOrigins.Size = New System.Drawing.Size(116, 21)
        Me.chkReSetOrigins.TabIndex = 56
        Me.chkReSetOrigins.Text = "Reset Origins"
        Me.chkReSetOrigins.UseVisualStyleBackColor = True
        '
        'ctlJogAxis9700
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(1365, 944)
        Me.MinimumSize = New System.Drawing.Size(906, 590)
        Me.Name = "ctlJogAxis9700"
        Me.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TableLayoutPanel26.ResumeLayout(False)
        Me.TableLayoutPanel26.PerformLayout()
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TableLayoutPanel27.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.picFab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabMiter.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.picSaw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tabBevel.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel20.PerformLayout()
        Me.tabRollers.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel25.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.tabCarousel.ResumeLayout(False)
        CType(Me.numCarousel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
