Partial Class ctlAxisParameter1
    Inherits BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeTorque = New System.Windows.Forms.Button()
        Me.btnHomeVelocity = New System.Windows.Forms.Button()
        Me.txtHomeVelocity = New System.Windows.Forms.TextBox()
        Me.btnMoveVelocity = New System.Windows.Forms.Button()
        Me.btnAcceleration = New System.Windows.Forms.Button()
        Me.btnTorqueLimit = New System.Windows.Forms.Button()
        Me.txtMoveVelocity = New System.Windows.Forms.TextBox()
        Me.txtAcceleration = New System.Windows.Forms.TextBox()
        Me.txtTorqueLimit = New System.Windows.Forms.TextBox()
        Me.txtHomeTorque = New System.Windows.Forms.TextBox()
        Me.txtTolerance = New System.Windows.Forms.TextBox()
        Me.btnTolerance = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConveyorStep = New System.Windows.Forms.Button()
        Me.btnMinimum = New System.Windows.Forms.Button()
        Me.txtMinimum = New System.Windows.Forms.TextBox()
        Me.btnMaximum = New System.Windows.Forms.Button()
        Me.btnCalibration = New System.Windows.Forms.Button()
        Me.btnToolIndex = New System.Windows.Forms.Button()
        Me.txtMaximum = New System.Windows.Forms.TextBox()
        Me.txtCalibration = New System.Windows.Forms.TextBox()
        Me.txtToolIndex = New System.Windows.Forms.TextBox()
        Me.txtConveyorStep = New System.Windows.Forms.TextBox()
        Me.txtYOffset = New System.Windows.Forms.TextBox()
        Me.btnYOffset = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPusher = New System.Windows.Forms.Button()
        Me.btnBottom = New System.Windows.Forms.Button()
        Me.btnFront = New System.Windows.Forms.Button()
        Me.btnConveyor = New System.Windows.Forms.Button()
        Me.btnMiter = New System.Windows.Forms.Button()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.btnY = New System.Windows.Forms.Button()
        Me.btnZ = New System.Windows.Forms.Button()
        Me.btnX = New System.Windows.Forms.Button()
        Me.btnR = New System.Windows.Forms.Button()
        Me.btnStroke45 = New System.Windows.Forms.Button()
        Me.btnStroke135 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 706)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1022, 60)
        Me.Panel9.TabIndex = 109
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
        Me.tlpBottomMenu.TabIndex = 105
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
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
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnCancel, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnUpdate, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.Color.Red
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCancel.FlatAppearance.BorderSize = 4
        Me.btnCancel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(31, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(151, 43)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.btnCancel.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdate.FlatAppearance.BorderSize = 4
        Me.btnUpdate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(244, 8)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(151, 43)
        Me.btnUpdate.TabIndex = 12
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(490, 8)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(42, 43)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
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
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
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
        Me.Panel7.TabIndex = 10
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
        Me.Label3.Text = "AXIS PARAMETER"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 36)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 548)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 542)
        Me.Panel1.TabIndex = 5
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.17791!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.82209!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnHomeTorque, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.btnHomeVelocity, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtHomeVelocity, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnMoveVelocity, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnAcceleration, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnTorqueLimit, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMoveVelocity, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtAcceleration, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTorqueLimit, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtHomeTorque, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTolerance, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.btnTolerance, 0, 5)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 40)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(326, 499)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'btnHomeTorque
        '
        Me.btnHomeTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHomeTorque.FlatAppearance.BorderSize = 4
        Me.btnHomeTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeTorque.ForeColor = System.Drawing.Color.White
        Me.btnHomeTorque.Location = New System.Drawing.Point(33, 352)
        Me.btnHomeTorque.Name = "btnHomeTorque"
        Me.btnHomeTorque.Size = New System.Drawing.Size(151, 43)
        Me.btnHomeTorque.TabIndex = 28
        Me.btnHomeTorque.TabStop = False
        Me.btnHomeTorque.Text = "HOME TORQUE %"
        Me.btnHomeTorque.UseVisualStyleBackColor = False
        '
        'btnHomeVelocity
        '
        Me.btnHomeVelocity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHomeVelocity.FlatAppearance.BorderSize = 4
        Me.btnHomeVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeVelocity.ForeColor = System.Drawing.Color.White
        Me.btnHomeVelocity.Location = New System.Drawing.Point(33, 20)
        Me.btnHomeVelocity.Name = "btnHomeVelocity"
        Me.btnHomeVelocity.Size = New System.Drawing.Size(151, 43)
        Me.btnHomeVelocity.TabIndex = 23
        Me.btnHomeVelocity.TabStop = False
        Me.btnHomeVelocity.Text = "HOME VELOCITY"
        Me.btnHomeVelocity.UseVisualStyleBackColor = False
        '
        'txtHomeVelocity
        '
        Me.txtHomeVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHomeVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomeVelocity.Location = New System.Drawing.Point(221, 27)
        Me.txtHomeVelocity.Name = "txtHomeVelocity"
        Me.txtHomeVelocity.Size = New System.Drawing.Size(80, 29)
        Me.txtHomeVelocity.TabIndex = 1
        Me.txtHomeVelocity.Text = "255.865"
        Me.txtHomeVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveVelocity
        '
        Me.btnMoveVelocity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMoveVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnMoveVelocity.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMoveVelocity.FlatAppearance.BorderSize = 4
        Me.btnMoveVelocity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveVelocity.ForeColor = System.Drawing.Color.White
        Me.btnMoveVelocity.Location = New System.Drawing.Point(33, 103)
        Me.btnMoveVelocity.Name = "btnMoveVelocity"
        Me.btnMoveVelocity.Size = New System.Drawing.Size(151, 43)
        Me.btnMoveVelocity.TabIndex = 25
        Me.btnMoveVelocity.TabStop = False
        Me.btnMoveVelocity.Text = "MOVE VELOCITY"
        Me.btnMoveVelocity.UseVisualStyleBackColor = False
        '
        'btnAcceleration
        '
        Me.btnAcceleration.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAcceleration.BackColor = System.Drawing.Color.DimGray
        Me.btnAcceleration.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAcceleration.FlatAppearance.BorderSize = 4
        Me.btnAcceleration.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcceleration.ForeColor = System.Drawing.Color.White
        Me.btnAcceleration.Location = New System.Drawing.Point(33, 186)
        Me.btnAcceleration.Name = "btnAcceleration"
        Me.btnAcceleration.Size = New System.Drawing.Size(151, 43)
        Me.btnAcceleration.TabIndex = 26
        Me.btnAcceleration.TabStop = False
        Me.btnAcceleration.Text = "ACCELERATION"
        Me.btnAcceleration.UseVisualStyleBackColor = False
        '
        'btnTorqueLimit
        '
        Me.btnTorqueLimit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTorqueLimit.BackColor = System.Drawing.Color.DimGray
        Me.btnTorqueLimit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTorqueLimit.FlatAppearance.BorderSize = 4
        Me.btnTorqueLimit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTorqueLimit.ForeColor = System.Drawing.Color.White
        Me.btnTorqueLimit.Location = New System.Drawing.Point(33, 269)
        Me.btnTorqueLimit.Name = "btnTorqueLimit"
        Me.btnTorqueLimit.Size = New System.Drawing.Size(151, 43)
        Me.btnTorqueLimit.TabIndex = 27
        Me.btnTorqueLimit.TabStop = False
        Me.btnTorqueLimit.Text = "TORQUE LIMIT %"
        Me.btnTorqueLimit.UseVisualStyleBackColor = False
        '
        'txtMoveVelocity
        '
        Me.txtMoveVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMoveVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoveVelocity.Location = New System.Drawing.Point(221, 110)
        Me.txtMoveVelocity.Name = "txtMoveVelocity"
        Me.txtMoveVelocity.Size = New System.Drawing.Size(80, 29)
        Me.txtMoveVelocity.TabIndex = 2
        Me.txtMoveVelocity.Text = "25.865"
        Me.txtMoveVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAcceleration
        '
        Me.txtAcceleration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtAcceleration.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcceleration.Location = New System.Drawing.Point(221, 193)
        Me.txtAcceleration.Name = "txtAcceleration"
        Me.txtAcceleration.Size = New System.Drawing.Size(80, 29)
        Me.txtAcceleration.TabIndex = 3
        Me.txtAcceleration.Text = "25.865"
        Me.txtAcceleration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTorqueLimit
        '
        Me.txtTorqueLimit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTorqueLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTorqueLimit.Location = New System.Drawing.Point(221, 276)
        Me.txtTorqueLimit.Name = "txtTorqueLimit"
        Me.txtTorqueLimit.Size = New System.Drawing.Size(80, 29)
        Me.txtTorqueLimit.TabIndex = 4
        Me.txtTorqueLimit.Text = "25.865"
        Me.txtTorqueLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHomeTorque
        '
        Me.txtHomeTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHomeTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomeTorque.Location = New System.Drawing.Point(221, 359)
        Me.txtHomeTorque.Name = "txtHomeTorque"
        Me.txtHomeTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtHomeTorque.TabIndex = 5
        Me.txtHomeTorque.Text = "25.865"
        Me.txtHomeTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTolerance
        '
        Me.txtTolerance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTolerance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerance.Location = New System.Drawing.Point(221, 442)
        Me.txtTolerance.Name = "txtTolerance"
        Me.txtTolerance.Size = New System.Drawing.Size(80, 29)
        Me.txtTolerance.TabIndex = 30
        Me.txtTolerance.Text = "0"
        Me.txtTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTolerance
        '
        Me.btnTolerance.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTolerance.BackColor = System.Drawing.Color.DimGray
        Me.btnTolerance.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTolerance.FlatAppearance.BorderSize = 4
        Me.btnTolerance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTolerance.ForeColor = System.Drawing.Color.White
        Me.btnTolerance.Location = New System.Drawing.Point(33, 435)
        Me.btnTolerance.Name = "btnTolerance"
        Me.btnTolerance.Size = New System.Drawing.Size(151, 43)
        Me.btnTolerance.TabIndex = 29
        Me.btnTolerance.TabStop = False
        Me.btnTolerance.Text = "TOLERANCE (+/-)"
        Me.btnTolerance.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(-2, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(333, 34)
        Me.Panel3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(333, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MOTION PARAMETERS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Location = New System.Drawing.Point(679, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(334, 542)
        Me.Panel2.TabIndex = 6
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnConveyorStep, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.btnMinimum, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMinimum, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnMaximum, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnCalibration, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.btnToolIndex, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMaximum, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCalibration, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtToolIndex, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtConveyorStep, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtYOffset, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.btnYOffset, 0, 5)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 40)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(328, 499)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'btnConveyorStep
        '
        Me.btnConveyorStep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnConveyorStep.BackColor = System.Drawing.Color.DimGray
        Me.btnConveyorStep.Enabled = False
        Me.btnConveyorStep.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnConveyorStep.FlatAppearance.BorderSize = 4
        Me.btnConveyorStep.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConveyorStep.ForeColor = System.Drawing.Color.White
        Me.btnConveyorStep.Location = New System.Drawing.Point(39, 352)
        Me.btnConveyorStep.Name = "btnConveyorStep"
        Me.btnConveyorStep.Size = New System.Drawing.Size(151, 43)
        Me.btnConveyorStep.TabIndex = 28
        Me.btnConveyorStep.TabStop = False
        Me.btnConveyorStep.Text = "CONVEYOR STEP"
        Me.btnConveyorStep.UseVisualStyleBackColor = False
        '
        'btnMinimum
        '
        Me.btnMinimum.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMinimum.BackColor = System.Drawing.Color.DimGray
        Me.btnMinimum.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMinimum.FlatAppearance.BorderSize = 4
        Me.btnMinimum.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimum.ForeColor = System.Drawing.Color.White
        Me.btnMinimum.Location = New System.Drawing.Point(39, 20)
        Me.btnMinimum.Name = "btnMinimum"
        Me.btnMinimum.Size = New System.Drawing.Size(151, 43)
        Me.btnMinimum.TabIndex = 23
        Me.btnMinimum.TabStop = False
        Me.btnMinimum.Text = "MINIMUM"
        Me.btnMinimum.UseVisualStyleBackColor = False
        '
        'txtMinimum
        '
        Me.txtMinimum.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMinimum.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinimum.Location = New System.Drawing.Point(232, 27)
        Me.txtMinimum.Name = "txtMinimum"
        Me.txtMinimum.Size = New System.Drawing.Size(80, 29)
        Me.txtMinimum.TabIndex = 6
        Me.txtMinimum.Text = "25.865"
        Me.txtMinimum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMaximum
        '
        Me.btnMaximum.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMaximum.BackColor = System.Drawing.Color.DimGray
        Me.btnMaximum.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMaximum.FlatAppearance.BorderSize = 4
        Me.btnMaximum.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMaximum.ForeColor = System.Drawing.Color.White
        Me.btnMaximum.Location = New System.Drawing.Point(39, 103)
        Me.btnMaximum.Name = "btnMaximum"
        Me.btnMaximum.Size = New System.Drawing.Size(151, 43)
        Me.btnMaximum.TabIndex = 25
        Me.btnMaximum.TabStop = False
        Me.btnMaximum.Text = "MAXIMUM"
        Me.btnMaximum.UseVisualStyleBackColor = False
        '
        'btnCalibration
        '
        Me.btnCalibration.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibration.BackColor = System.Drawing.Color.DimGray
        Me.btnCalibration.Enabled = False
        Me.btnCalibration.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCalibration.FlatAppearance.BorderSize = 4
        Me.btnCalibration.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibration.ForeColor = System.Drawing.Color.White
        Me.btnCalibration.Location = New System.Drawing.Point(39, 186)
        Me.btnCalibration.Name = "btnCalibration"
        Me.btnCalibration.Size = New System.Drawing.Size(151, 43)
        Me.btnCalibration.TabIndex = 26
        Me.btnCalibration.TabStop = False
        Me.btnCalibration.Text = "CALIBRATION"
        Me.btnCalibration.UseVisualStyleBackColor = False
        '
        'btnToolIndex
        '
        Me.btnToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnToolIndex.BackColor = System.Drawing.Color.DimGray
        Me.btnToolIndex.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnToolIndex.FlatAppearance.BorderSize = 4
        Me.btnToolIndex.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToolIndex.ForeColor = System.Drawing.Color.White
        Me.btnToolIndex.Location = New System.Drawing.Point(39, 269)
        Me.btnToolIndex.Name = "btnToolIndex"
        Me.btnToolIndex.Size = New System.Drawing.Size(151, 43)
        Me.btnToolIndex.TabIndex = 27
        Me.btnToolIndex.TabStop = False
        Me.btnToolIndex.Text = "TOOL INDEX"
        Me.btnToolIndex.UseVisualStyleBackColor = False
        '
        'txtMaximum
        '
        Me.txtMaximum.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaximum.Location = New System.Drawing.Point(232, 110)
        Me.txtMaximum.Name = "txtMaximum"
        Me.txtMaximum.Size = New System.Drawing.Size(80, 29)
        Me.txtMaximum.TabIndex = 7
        Me.txtMaximum.Text = "25.865"
        Me.txtMaximum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCalibration
        '
        Me.txtCalibration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCalibration.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalibration.Location = New System.Drawing.Point(232, 193)
        Me.txtCalibration.Name = "txtCalibration"
        Me.txtCalibration.Size = New System.Drawing.Size(80, 29)
        Me.txtCalibration.TabIndex = 8
        Me.txtCalibration.Text = "25.865"
        Me.txtCalibration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndex
        '
        Me.txtToolIndex.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtToolIndex.Enabled = False
        Me.txtToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndex.Location = New System.Drawing.Point(232, 276)
        Me.txtToolIndex.Name = "txtToolIndex"
        Me.txtToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtToolIndex.TabIndex = 9
        Me.txtToolIndex.Text = "25.865"
        Me.txtToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConveyorStep
        '
        Me.txtConveyorStep.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtConveyorStep.Enabled = False
        Me.txtConveyorStep.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConveyorStep.Location = New System.Drawing.Point(232, 359)
        Me.txtConveyorStep.Name = "txtConveyorStep"
        Me.txtConveyorStep.Size = New System.Drawing.Size(80, 29)
        Me.txtConveyorStep.TabIndex = 10
        Me.txtConveyorStep.Text = "0"
        Me.txtConveyorStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYOffset
        '
        Me.txtYOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtYOffset.Enabled = False
        Me.txtYOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYOffset.Location = New System.Drawing.Point(232, 442)
        Me.txtYOffset.Name = "txtYOffset"
        Me.txtYOffset.Size = New System.Drawing.Size(80, 29)
        Me.txtYOffset.TabIndex = 32
        Me.txtYOffset.Text = "0"
        Me.txtYOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtYOffset.Visible = False
        '
        'btnYOffset
        '
        Me.btnYOffset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnYOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnYOffset.Enabled = False
        Me.btnYOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnYOffset.FlatAppearance.BorderSize = 4
        Me.btnYOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYOffset.ForeColor = System.Drawing.Color.White
        Me.btnYOffset.Location = New System.Drawing.Point(39, 435)
        Me.btnYOffset.Name = "btnYOffset"
        Me.btnYOffset.Size = New System.Drawing.Size(151, 43)
        Me.btnYOffset.TabIndex = 31
        Me.btnYOffset.TabStop = False
        Me.btnYOffset.Text = "Y-OFFSET"
        Me.btnYOffset.UseVisualStyleBackColor = False
        Me.btnYOffset.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Location = New System.Drawing.Point(-24, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(358, 34)
        Me.Panel4.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(358, 34)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "POSITION DIMENSIONS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.RF345_500_R2
        Me.PictureBox1.Location = New System.Drawing.Point(341, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(332, 542)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel5.ColumnCount = 6
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnStroke135, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnPusher, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnBottom, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnFront, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnConveyor, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnMiter, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnTop, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnY, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnZ, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnX, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnR, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnStroke45, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 590)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1016, 113)
        Me.TableLayoutPanel5.TabIndex = 12
        '
        'btnPusher
        '
        Me.btnPusher.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPusher.BackColor = System.Drawing.Color.DimGray
        Me.btnPusher.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPusher.FlatAppearance.BorderSize = 4
        Me.btnPusher.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusher.ForeColor = System.Drawing.Color.White
        Me.btnPusher.Location = New System.Drawing.Point(178, 63)
        Me.btnPusher.Name = "btnPusher"
        Me.btnPusher.Size = New System.Drawing.Size(151, 43)
        Me.btnPusher.TabIndex = 38
        Me.btnPusher.TabStop = False
        Me.btnPusher.Text = "PUSHER"
        Me.btnPusher.UseVisualStyleBackColor = False
        '
        'btnBottom
        '
        Me.btnBottom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom.FlatAppearance.BorderSize = 4
        Me.btnBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom.ForeColor = System.Drawing.Color.White
        Me.btnBottom.Location = New System.Drawing.Point(9, 63)
        Me.btnBottom.Name = "btnBottom"
        Me.btnBottom.Size = New System.Drawing.Size(151, 43)
        Me.btnBottom.TabIndex = 37
        Me.btnBottom.TabStop = False
        Me.btnBottom.Text = "BOTTOM FAB"
        Me.btnBottom.UseVisualStyleBackColor = False
        '
        'btnFront
        '
        Me.btnFront.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFront.BackColor = System.Drawing.Color.DimGray
        Me.btnFront.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront.FlatAppearance.BorderSize = 4
        Me.btnFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront.ForeColor = System.Drawing.Color.White
        Me.btnFront.Location = New System.Drawing.Point(855, 63)
        Me.btnFront.Name = "btnFront"
        Me.btnFront.Size = New System.Drawing.Size(151, 43)
        Me.btnFront.TabIndex = 36
        Me.btnFront.TabStop = False
        Me.btnFront.Text = "FRONT FAB"
        Me.btnFront.UseVisualStyleBackColor = False
        '
        'btnConveyor
        '
        Me.btnConveyor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnConveyor.BackColor = System.Drawing.Color.DimGray
        Me.btnConveyor.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnConveyor.FlatAppearance.BorderSize = 4
        Me.btnConveyor.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConveyor.ForeColor = System.Drawing.Color.White
        Me.btnConveyor.Location = New System.Drawing.Point(685, 63)
        Me.btnConveyor.Name = "btnConveyor"
        Me.btnConveyor.Size = New System.Drawing.Size(151, 43)
        Me.btnConveyor.TabIndex = 35
        Me.btnConveyor.TabStop = False
        Me.btnConveyor.Text = "CONVEYOR"
        Me.btnConveyor.UseVisualStyleBackColor = False
        '
        'btnMiter
        '
        Me.btnMiter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMiter.BackColor = System.Drawing.Color.DimGray
        Me.btnMiter.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMiter.FlatAppearance.BorderSize = 4
        Me.btnMiter.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiter.ForeColor = System.Drawing.Color.White
        Me.btnMiter.Location = New System.Drawing.Point(347, 63)
        Me.btnMiter.Name = "btnMiter"
        Me.btnMiter.Size = New System.Drawing.Size(151, 43)
        Me.btnMiter.TabIndex = 34
        Me.btnMiter.TabStop = False
        Me.btnMiter.Text = "MITER SAW"
        Me.btnMiter.UseVisualStyleBackColor = False
        '
        'btnTop
        '
        Me.btnTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTop.BackColor = System.Drawing.Color.DimGray
        Me.btnTop.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop.FlatAppearance.BorderSize = 4
        Me.btnTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Location = New System.Drawing.Point(516, 63)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(151, 43)
        Me.btnTop.TabIndex = 32
        Me.btnTop.TabStop = False
        Me.btnTop.Text = "TOP FAB"
        Me.btnTop.UseVisualStyleBackColor = False
        '
        'btnY
        '
        Me.btnY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnY.BackColor = System.Drawing.Color.DimGray
        Me.btnY.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnY.FlatAppearance.BorderSize = 4
        Me.btnY.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.ForeColor = System.Drawing.Color.White
        Me.btnY.Location = New System.Drawing.Point(397, 7)
        Me.btnY.Name = "btnY"
        Me.btnY.Size = New System.Drawing.Size(50, 42)
        Me.btnY.TabIndex = 29
        Me.btnY.TabStop = False
        Me.btnY.Text = "Y"
        Me.btnY.UseVisualStyleBackColor = False
        '
        'btnZ
        '
        Me.btnZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnZ.BackColor = System.Drawing.Color.DimGray
        Me.btnZ.Enabled = False
        Me.btnZ.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnZ.FlatAppearance.BorderSize = 4
        Me.btnZ.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.ForeColor = System.Drawing.Color.White
        Me.btnZ.Location = New System.Drawing.Point(566, 7)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Size = New System.Drawing.Size(50, 42)
        Me.btnZ.TabIndex = 33
        Me.btnZ.TabStop = False
        Me.btnZ.Text = "Z"
        Me.btnZ.UseVisualStyleBackColor = False
        '
        'btnX
        '
        Me.btnX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnX.BackColor = System.Drawing.Color.DimGray
        Me.btnX.Enabled = False
        Me.btnX.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnX.FlatAppearance.BorderSize = 4
        Me.btnX.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.ForeColor = System.Drawing.Color.White
        Me.btnX.Location = New System.Drawing.Point(228, 7)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(50, 42)
        Me.btnX.TabIndex = 30
        Me.btnX.TabStop = False
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = False
        '
        'btnR
        '
        Me.btnR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnR.BackColor = System.Drawing.Color.DimGray
        Me.btnR.Enabled = False
        Me.btnR.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnR.FlatAppearance.BorderSize = 4
        Me.btnR.Font = New System.Drawing.Font("Arial Rounded MT Bold", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.ForeColor = System.Drawing.Color.White
        Me.btnR.Location = New System.Drawing.Point(735, 7)
        Me.btnR.Name = "btnR"
        Me.btnR.Size = New System.Drawing.Size(50, 42)
        Me.btnR.TabIndex = 31
        Me.btnR.TabStop = False
        Me.btnR.Text = "R"
        Me.btnR.UseVisualStyleBackColor = False
        '
        'btnStroke45
        '
        Me.btnStroke45.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStroke45.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke45.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnStroke45.ForeColor = System.Drawing.Color.White
        Me.btnStroke45.Location = New System.Drawing.Point(9, 6)
        Me.btnStroke45.Name = "btnStroke45"
        Me.btnStroke45.Size = New System.Drawing.Size(151, 43)
        Me.btnStroke45.TabIndex = 39
        Me.btnStroke45.Text = "STROKE 45"
        Me.btnStroke45.UseVisualStyleBackColor = False
        Me.btnStroke45.Visible = False
        '
        'btnStroke135
        '
        Me.btnStroke135.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStroke135.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke135.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnStroke135.ForeColor = System.Drawing.Color.White
        Me.btnStroke135.Location = New System.Drawing.Point(855, 6)
        Me.btnStroke135.Name = "btnStroke135"
        Me.btnStroke135.Size = New System.Drawing.Size(151, 43)
        Me.btnStroke135.TabIndex = 40
        Me.btnStroke135.Text = "STROKE 135"
        Me.btnStroke135.UseVisualStyleBackColor = False
        Me.btnStroke135.Visible = False
        '
        'ctlAxisParameter1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ctlAxisParameter1"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
