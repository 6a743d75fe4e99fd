Partial Class ctlJogAxis
    Inherits TelneDex.BaseUC

    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnTopXpos As Button
    Friend WithEvents btnTopYpos As Button
    Friend WithEvents btnTopZpos As Button
    Friend WithEvents btnTopZneg As Button
    Friend WithEvents btnTopYneg As Button
    Friend WithEvents btnTopXneg As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents lblTopZpos As TextBox
    Friend WithEvents lblTopYpos As TextBox
    Friend WithEvents btnTopXmove As Button
    Friend WithEvents btnTopYmove As Button
    Friend WithEvents btnTopZmove As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblTopXpos As TextBox
    Friend WithEvents picSaw As PictureBox
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents lblAnglePos As TextBox
    Friend WithEvents btnAngleNeg As Button
    Friend WithEvents btnAnglePos As Button
    Friend WithEvents btnAngleMove As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents lblVelocity As TextBox
    Friend WithEvents btnVelocity As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnHomePusher As Button
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents btnPusherNeg As Button
    Friend WithEvents btnPusherPos As Button
    Friend WithEvents btnPusherMove As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents Label13 As Label
    Friend WithEvents btnStrokeNeg As Button
    Friend WithEvents lblStrokePos As TextBox
    Friend WithEvents btnStrokePos As Button
    Friend WithEvents btnStrokeMove As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnHomeDrills As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStrokeNeg = New System.Windows.Forms.Button()
        Me.lblStrokePos = New System.Windows.Forms.TextBox()
        Me.btnStrokePos = New System.Windows.Forms.Button()
        Me.btnStrokeMove = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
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
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New PictureBox()
        Me.btnTopXpos = New Button()
        Me.btnTopYpos = New Button()
        Me.btnTopZpos = New Button()
        Me.btnTopZneg = New Button()
        Me.btnTopYneg = New Button()
        Me.btnTopXneg = New Button()
        Me.lblTopZpos = New TextBox()
        Me.lblTopYpos = New TextBox()
        Me.btnTopXmove = New Button()
        Me.btnTopYmove = New Button()
        Me.btnTopZmove = New Button()
        Me.Label3 = New Label()
        Me.Label4 = New Label()
        Me.lblTopXpos = New TextBox()
        Me.lblFntZpos = New TextBox()
        Me.lblFntYpos = New TextBox()
        Me.btnFntXneg = New Button()
        Me.btnFntYneg = New Button()
        Me.btnFntZneg = New Button()
        Me.btnFntXpos = New Button()
        Me.btnFntYpos = New Button()
        Me.btnFntZpos = New Button()
        Me.btnFntXmove = New Button()
        Me.btnFntYmove = New Button()
        Me.btnFntZmove = New Button()
        Me.Label7 = New Label()
        Me.lblFntXpos = New TextBox()
        Me.lblBtnYpos = New TextBox()
        Me.btnBtmXneg = New Button()
        Me.btnBtmYneg = New Button()
        Me.btnBtmZneg = New Button()
        Me.btnBtmXpos = New Button()
        Me.btnBtmYpos = New Button()
        Me.btnBtmZpos = New Button()
        Me.btnBtmXmove = New Button()
        Me.btnBtmYmove = New Button()
        Me.btnBtmZmove = New Button()
        Me.Label9 = New Label()
        Me.Label10 = New Label()
        Me.lblBtnXpos = New TextBox()
        Me.lblBtnZpos = New TextBox()
        Me.tmrJog = New Timer(Me.components)
        Me.Button1 = New Button()
        Me.Button2 = New Button()
        Me.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.picSaw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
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
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel12, 1, 0)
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
        Me.TableLayoutPanel12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Panel2.Controls.Add(Me.btnHomePusher)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 45)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1355, 140)
        Me.Panel2.TabIndex = 106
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
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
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
        Me.Name = "ctlJogAxis"
        Me.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.picSaw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox3.Name = "PictureBox3"
        Me.btnTopXpos.Name = "btnTopXpos"
        Me.btnTopXpos.Text = "TOP XPOS"
        Me.btnTopXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYpos.Name = "btnTopYpos"
        Me.btnTopYpos.Text = "TOP YPOS"
        Me.btnTopYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZpos.Name = "btnTopZpos"
        Me.btnTopZpos.Text = "TOP ZPOS"
        Me.btnTopZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZneg.Name = "btnTopZneg"
        Me.btnTopZneg.Text = "TOP ZNEG"
        Me.btnTopZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYneg.Name = "btnTopYneg"
        Me.btnTopYneg.Text = "TOP YNEG"
        Me.btnTopYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnTopXneg.Name = "btnTopXneg"
        Me.btnTopXneg.Text = "TOP XNEG"
        Me.btnTopXneg.Size = New System.Drawing.Size(120, 40)
        Me.lblTopZpos.Name = "lblTopZpos"
        Me.lblTopYpos.Name = "lblTopYpos"
        Me.btnTopXmove.Name = "btnTopXmove"
        Me.btnTopXmove.Text = "TOP XMOVE"
        Me.btnTopXmove.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYmove.Name = "btnTopYmove"
        Me.btnTopYmove.Text = "TOP YMOVE"
        Me.btnTopYmove.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZmove.Name = "btnTopZmove"
        Me.btnTopZmove.Text = "TOP ZMOVE"
        Me.btnTopZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "LABEL3"
        Me.Label3.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "LABEL4"
        Me.Label4.AutoSize = True
        Me.lblTopXpos.Name = "lblTopXpos"
        Me.lblFntZpos.Name = "lblFntZpos"
        Me.lblFntYpos.Name = "lblFntYpos"
        Me.btnFntXneg.Name = "btnFntXneg"
        Me.btnFntXneg.Text = "FNT XNEG"
        Me.btnFntXneg.Size = New System.Drawing.Size(120, 40)
        Me.btnFntYneg.Name = "btnFntYneg"
        Me.btnFntYneg.Text = "FNT YNEG"
        Me.btnFntYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnFntZneg.Name = "btnFntZneg"
        Me.btnFntZneg.Text = "FNT ZNEG"
        Me.btnFntZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnFntXpos.Name = "btnFntXpos"
        Me.btnFntXpos.Text = "FNT XPOS"
        Me.btnFntXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnFntYpos.Name = "btnFntYpos"
        Me.btnFntYpos.Text = "FNT YPOS"
        Me.btnFntYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnFntZpos.Name = "btnFntZpos"
        Me.btnFntZpos.Text = "FNT ZPOS"
        Me.btnFntZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnFntXmove.Name = "btnFntXmove"
        Me.btnFntXmove.Text = "FNT XMOVE"
        Me.btnFntXmove.Size = New System.Drawing.Size(120, 40)
        Me.btnFntYmove.Name = "btnFntYmove"
        Me.btnFntYmove.Text = "FNT YMOVE"
        Me.btnFntYmove.Size = New System.Drawing.Size(120, 40)
        Me.btnFntZmove.Name = "btnFntZmove"
        Me.btnFntZmove.Text = "FNT ZMOVE"
        Me.btnFntZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "LABEL7"
        Me.Label7.AutoSize = True
        Me.lblFntXpos.Name = "lblFntXpos"
        Me.lblBtnYpos.Name = "lblBtnYpos"
        Me.btnBtmXneg.Name = "btnBtmXneg"
        Me.btnBtmXneg.Text = "BTM XNEG"
        Me.btnBtmXneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmYneg.Name = "btnBtmYneg"
        Me.btnBtmYneg.Text = "BTM YNEG"
        Me.btnBtmYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmZneg.Name = "btnBtmZneg"
        Me.btnBtmZneg.Text = "BTM ZNEG"
        Me.btnBtmZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmXpos.Name = "btnBtmXpos"
        Me.btnBtmXpos.Text = "BTM XPOS"
        Me.btnBtmXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmYpos.Name = "btnBtmYpos"
        Me.btnBtmYpos.Text = "BTM YPOS"
        Me.btnBtmYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmZpos.Name = "btnBtmZpos"
        Me.btnBtmZpos.Text = "BTM ZPOS"
        Me.btnBtmZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmXmove.Name = "btnBtmXmove"
        Me.btnBtmXmove.Text = "BTM XMOVE"
        Me.btnBtmXmove.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmYmove.Name = "btnBtmYmove"
        Me.btnBtmYmove.Text = "BTM YMOVE"
        Me.btnBtmYmove.Size = New System.Drawing.Size(120, 40)
        Me.btnBtmZmove.Name = "btnBtmZmove"
        Me.btnBtmZmove.Text = "BTM ZMOVE"
        Me.btnBtmZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "LABEL9"
        Me.Label9.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "LABEL10"
        Me.Label10.AutoSize = True
        Me.lblBtnXpos.Name = "lblBtnXpos"
        Me.lblBtnZpos.Name = "lblBtnZpos"
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "BUTTON1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "BUTTON2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.PictureBox4)
        pnlControls.Controls.Add(Me.PictureBox3)
        pnlControls.Controls.Add(Me.btnTopXpos)
        pnlControls.Controls.Add(Me.btnTopYpos)
        pnlControls.Controls.Add(Me.btnTopZpos)
        pnlControls.Controls.Add(Me.btnTopZneg)
        pnlControls.Controls.Add(Me.btnTopYneg)
        pnlControls.Controls.Add(Me.btnTopXneg)
        pnlControls.Controls.Add(Me.lblTopZpos)
        pnlControls.Controls.Add(Me.lblTopYpos)
        pnlControls.Controls.Add(Me.btnTopXmove)
        pnlControls.Controls.Add(Me.btnTopYmove)
        pnlControls.Controls.Add(Me.btnTopZmove)
        pnlControls.Controls.Add(Me.Label3)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.lblTopXpos)
        pnlControls.Controls.Add(Me.lblFntZpos)
        pnlControls.Controls.Add(Me.lblFntYpos)
        pnlControls.Controls.Add(Me.btnFntXneg)
        pnlControls.Controls.Add(Me.btnFntYneg)
        pnlControls.Controls.Add(Me.btnFntZneg)
        pnlControls.Controls.Add(Me.btnFntXpos)
        pnlControls.Controls.Add(Me.btnFntYpos)
        pnlControls.Controls.Add(Me.btnFntZpos)
        pnlControls.Controls.Add(Me.btnFntXmove)
        pnlControls.Controls.Add(Me.btnFntYmove)
        pnlControls.Controls.Add(Me.btnFntZmove)
        pnlControls.Controls.Add(Me.Label7)
        pnlControls.Controls.Add(Me.lblFntXpos)
        pnlControls.Controls.Add(Me.lblBtnYpos)
        pnlControls.Controls.Add(Me.btnBtmXneg)
        pnlControls.Controls.Add(Me.btnBtmYneg)
        pnlControls.Controls.Add(Me.btnBtmZneg)
        pnlControls.Controls.Add(Me.btnBtmXpos)
        pnlControls.Controls.Add(Me.btnBtmYpos)
        pnlControls.Controls.Add(Me.btnBtmZpos)
        pnlControls.Controls.Add(Me.btnBtmXmove)
        pnlControls.Controls.Add(Me.btnBtmYmove)
        pnlControls.Controls.Add(Me.btnBtmZmove)
        pnlControls.Controls.Add(Me.Label9)
        pnlControls.Controls.Add(Me.Label10)
        pnlControls.Controls.Add(Me.lblBtnXpos)
        pnlControls.Controls.Add(Me.lblBtnZpos)
        pnlControls.Controls.Add(Me.Button1)
        pnlControls.Controls.Add(Me.Button2)
        pnlControls.Controls.Add(Me.PictureBox2)
        pnlControls.Controls.Add(Me.Label5)
        pnlControls.Controls.Add(Me.Label13)
        pnlControls.Controls.Add(Me.PictureBox1)
        pnlControls.Controls.Add(Me.Label6)
        pnlControls.Controls.Add(Me.Label8)
        pnlControls.Controls.Add(Me.Label2)
        Me.TableLayoutPanel7.Controls.Add(pnlControls, 0, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
