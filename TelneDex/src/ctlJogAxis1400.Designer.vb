Partial Class ctlJogAxis1400
    Inherits TelneDex.BaseUC

    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAnglePos As System.Windows.Forms.TextBox
    Friend WithEvents btnAngleNeg As System.Windows.Forms.Button
    Friend WithEvents btnAnglePos As System.Windows.Forms.Button
    Friend WithEvents btnAngleMove As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVelocity As System.Windows.Forms.TextBox
    Friend WithEvents btnVelocity As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnHomePusher As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPusherNeg As System.Windows.Forms.Button
    Friend WithEvents btnPusherPos As System.Windows.Forms.Button
    Friend WithEvents btnPusherMove As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPusherPos As System.Windows.Forms.TextBox
    Friend WithEvents tmrJog As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnTop As System.Windows.Forms.Button
    Friend WithEvents btnFront As System.Windows.Forms.Button
    Friend WithEvents btnBottom As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnXNeg As System.Windows.Forms.Button
    Friend WithEvents lblXPos As System.Windows.Forms.TextBox
    Friend WithEvents btnXPos As System.Windows.Forms.Button
    Friend WithEvents btnXMoveTo As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDoublePosZZLabel As System.Windows.Forms.Label
    Friend WithEvents btnYNeg As System.Windows.Forms.Button
    Friend WithEvents btnZNeg As System.Windows.Forms.Button
    Friend WithEvents btnDoubleNeg As System.Windows.Forms.Button
    Friend WithEvents lblYPos As System.Windows.Forms.TextBox
    Friend WithEvents lblZPos As System.Windows.Forms.TextBox
    Friend WithEvents lblDoublePos As System.Windows.Forms.TextBox
    Friend WithEvents btnYPos As System.Windows.Forms.Button
    Friend WithEvents btnZPos As System.Windows.Forms.Button
    Friend WithEvents btnDoublePos As System.Windows.Forms.Button
    Friend WithEvents btnYMoveTo As System.Windows.Forms.Button
    Friend WithEvents btnZMoveTo As System.Windows.Forms.Button
    Friend WithEvents btnDoubleMoveTo As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblFabPosition As System.Windows.Forms.Label


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtGripperVelocity = New System.Windows.Forms.TextBox()
        Me.btnGripperVelocity = New System.Windows.Forms.Button()
        Me.btnHomeGripper = New System.Windows.Forms.Button()
        Me.lblGripperPos = New System.Windows.Forms.TextBox()
        Me.btnGripperNeg = New System.Windows.Forms.Button()
        Me.btnGripperPos = New System.Windows.Forms.Button()
        Me.btnGripperMove = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.components = New System.ComponentModel.Container()
        Me.tmrJog = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDoublePosZZLabel = New System.Windows.Forms.Label()
        Me.btnDoubleNeg = New System.Windows.Forms.Button()
        Me.lblDoublePos = New System.Windows.Forms.TextBox()
        Me.btnDoublePos = New System.Windows.Forms.Button()
        Me.btnDoubleMoveTo = New System.Windows.Forms.Button()
        Me.btnMiterSaw = New System.Windows.Forms.Button()
        Me.btnBevelSaw = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picFab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.picSaw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tmrJog.Interval = 150
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.tlpBottomMenu, 0, 4)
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
        Me.btnGripperNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnGripperPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnGripperMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1363, 41)
        Me.Panel1.TabIndex = 33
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
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 193)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1355, 529)
        Me.TableLayoutPanel1.TabIndex = 105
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
        Me.TableLayoutPanel8.Controls.Add(Me.btnYNeg, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZNeg, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblYPos, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblZPos, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.btnYPos, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZPos, 3, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.btnYMoveTo, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.btnZMoveTo, 4, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblDoublePosZZLabel, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.btnDoubleNeg, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.lblDoublePos, 2, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.btnDoublePos, 3, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.btnDoubleMoveTo, 4, 3)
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
        Me.btnXNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnXPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnXMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnYNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnZNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnYPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnZPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnYMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnZMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Panel5.Controls.Add(Me.lblFabPosition)
        Me.Panel5.Controls.Add(Me.picFab)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(497, 286)
        Me.Panel5.TabIndex = 3
        Me.lblFabPosition.AutoSize = True
        Me.lblFabPosition.BackColor = System.Drawing.Color.White
        Me.lblFabPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFabPosition.Location = New System.Drawing.Point(20, 22)
        Me.lblFabPosition.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFabPosition.Name = "lblFabPosition"
        Me.lblFabPosition.Size = New System.Drawing.Size(50, 25)
        Me.lblFabPosition.TabIndex = 11
        Me.lblFabPosition.Text = "Top"
        Me.picFab.BackColor = System.Drawing.Color.White
        Me.picFab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFab.Location = New System.Drawing.Point(9, 9)
        Me.picFab.Margin = New System.Windows.Forms.Padding(4)
        Me.picFab.Name = "picFab"
        Me.picFab.Size = New System.Drawing.Size(479, 272)
        Me.picFab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFab.TabIndex = 10
        Me.picFab.TabStop = False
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
        Me.picSaw.BackColor = System.Drawing.Color.White
        Me.picSaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSaw.Location = New System.Drawing.Point(4, 4)
        Me.picSaw.Margin = New System.Windows.Forms.Padding(4)
        Me.picSaw.Name = "picSaw"
        Me.picSaw.Size = New System.Drawing.Size(443, 265)
        Me.picSaw.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSaw.TabIndex = 0
        Me.picSaw.TabStop = False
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
        Me.btnAngleNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnAnglePos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnAngleMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.lblStroke.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnStrokeNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnStrokePos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnStrokeMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.TableLayoutPanel16.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.TableLayoutPanel17, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.btnHomeGripper, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.btnGripperVelocity, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.txtGripperVelocity, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnGripperNeg, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblGripperPos, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnGripperPos, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.btnGripperMove, 4, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(613, 461)
        Me.TableLayoutPanel16.TabIndex = 3
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.39506!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.60494!))
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(4, 327)
        Me.TableLayoutPanel18.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(441, 50)
        Me.TableLayoutPanel18.TabIndex = 2
        Me.TableLayoutPanel19.ColumnCount = 5
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(4, 263)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(443, 56)
        Me.TableLayoutPanel19.TabIndex = 1
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnPusherNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnPusherPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.btnPusherMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1355, 140)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.TableLayoutPanel16)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 868)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1363, 74)
        Me.Panel3.TabIndex = 107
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
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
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
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(653, 10)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(11, 10)
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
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
        Me.chkReSetOrigins.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkReSetOrigins.AutoSize = True
        Me.chkReSetOrigins.Location = New System.Drawing.Point(160, 22)
        Me.chkReSetOrigins.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReSetOrigins.Name = "chkReSetOrigins"
        Me.chkReSetOrigins.Size = New System.Drawing.Size(116, 21)
        Me.chkReSetOrigins.TabIndex = 56
        Me.chkReSetOrigins.Text = "Reset Origins"
        Me.chkReSetOrigins.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(1365, 944)
        Me.MinimumSize = New System.Drawing.Size(906, 590)
        Me.Name = "ctlJogAxis1400"
        Me.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.ResumeLayout(False)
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
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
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
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "BUTTON1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "BUTTON2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Y"
        Me.Label3.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "LABEL4"
        Me.Label4.AutoSize = True
        Me.lblDoublePosZZLabel.Name = "lblDoublePosZZLabel"
        Me.lblDoublePosZZLabel.Text = "DOUBLE POS ZZLABEL"
        Me.lblDoublePosZZLabel.AutoSize = True
        Me.btnDoubleNeg.Name = "btnDoubleNeg"
        Me.btnDoubleNeg.Text = "DOUBLE NEG"
        Me.btnDoubleNeg.Size = New System.Drawing.Size(120, 40)
        Me.lblDoublePos.Name = "lblDoublePos"
        Me.btnDoublePos.Name = "btnDoublePos"
        Me.btnDoublePos.Text = "DOUBLE POS"
        Me.btnDoublePos.Size = New System.Drawing.Size(120, 40)
        Me.btnDoubleMoveTo.Name = "btnDoubleMoveTo"
        Me.btnDoubleMoveTo.Text = "DOUBLE MOVE TO"
        Me.btnDoubleMoveTo.Size = New System.Drawing.Size(120, 40)
        Me.btnMiterSaw.Name = "btnMiterSaw"
        Me.btnMiterSaw.Text = "MITER SAW"
        Me.btnMiterSaw.Size = New System.Drawing.Size(120, 40)
        Me.btnBevelSaw.Name = "btnBevelSaw"
        Me.btnBevelSaw.Text = "BEVEL SAW"
        Me.btnBevelSaw.Size = New System.Drawing.Size(120, 40)
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.Button1)
        pnlControls.Controls.Add(Me.Button2)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.btnMiterSaw)
        pnlControls.Controls.Add(Me.btnBevelSaw)
        pnlControls.Controls.Add(Me.Label5)
        Me.Controls.Add(pnlControls)
        pnlControls.SendToBack()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
