Partial Class ctlManualCutting
    Inherits TelneDex.BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlStatusBar = New System.Windows.Forms.Panel()
        Me.lblStatusBar = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStkLen = New System.Windows.Forms.Button()
        Me.txtStkLen = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCutLen = New System.Windows.Forms.Button()
        Me.txtCutLength = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRepeat = New System.Windows.Forms.Button()
        Me.txtRepeat = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelLTrim = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLTrim = New System.Windows.Forms.Button()
        Me.txtLTrim = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelTTrim = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTTrim = New System.Windows.Forms.Button()
        Me.txtTTrim = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCutSteps = New System.Windows.Forms.Button()
        Me.txtCutSteps = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHeight = New System.Windows.Forms.Button()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.btnDepth = New System.Windows.Forms.Button()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.btnSquareFeed = New System.Windows.Forms.Button()
        Me.txtSquareFeed = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnBevelFeed = New System.Windows.Forms.Button()
        Me.txtBevelFeed = New System.Windows.Forms.TextBox()
        Me.btnMiterFeed = New System.Windows.Forms.Button()
        Me.txtMiterFeed = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelLead = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLeadAngle = New System.Windows.Forms.Button()
        Me.txtLAngle = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelTrail = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTrailAngle = New System.Windows.Forms.Button()
        Me.txtTAngle = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLeadType = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboTrailType = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.picLead = New System.Windows.Forms.PictureBox()
        Me.picTrail = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optMiter = New System.Windows.Forms.RadioButton()
        Me.optBevel = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMeasuredLength = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.picDie1 = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel1 = New System.Windows.Forms.Panel()
        Me.lblFence1 = New System.Windows.Forms.Label()
        Me.txtPart = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picDie2 = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel2 = New System.Windows.Forms.Panel()
        Me.lblFence2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnUpdateLibrary = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.toggleOil = New JCS.ToggleSwitch()
        Me.lblRecut = New System.Windows.Forms.Label()
        Me.tsRecut = New JCS.ToggleSwitch()
        Me.lblUseUnloader = New System.Windows.Forms.Label()
        Me.toggleUseUnloader = New JCS.ToggleSwitch()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlStatusBar.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanelLTrim.SuspendLayout()
        Me.TableLayoutPanelTTrim.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanelLead.SuspendLayout()
        Me.TableLayoutPanelTrail.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.panFenceSideLabel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.panFenceSideLabel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.picLead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlStatusBar, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel11, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Location = New System.Drawing.Point(350, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(320, 33)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "MANUAL CUTTING"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel7)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel4.Controls.Add(Me.TableLayoutPanelLTrim)
        Me.Panel4.Controls.Add(Me.TableLayoutPanelTTrim)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel9)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.TableLayoutPanelLead)
        Me.Panel4.Controls.Add(Me.TableLayoutPanelTrail)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel10)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 3
        '
        'pnlStatusBar
        '
        Me.pnlStatusBar.Controls.Add(Me.lblStatusBar)
        Me.pnlStatusBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStatusBar.BackColor = System.Drawing.Color.Gray
        Me.pnlStatusBar.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlStatusBar.Name = "pnlStatusBar"
        Me.pnlStatusBar.TabIndex = 4
        '
        'lblStatusBar
        '
        Me.lblStatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusBar.ForeColor = System.Drawing.Color.White
        Me.lblStatusBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusBar.Location = New System.Drawing.Point(211, 0)
        Me.lblStatusBar.Name = "lblStatusBar"
        Me.lblStatusBar.Size = New System.Drawing.Size(600, 30)
        Me.lblStatusBar.TabIndex = 5
        Me.lblStatusBar.Text = "READY"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.tlpBottomMenu)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.TabIndex = 6
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.BackColor = System.Drawing.Color.Gray
        Me.Panel9.Location = New System.Drawing.Point(8, 6)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(330, 30)
        Me.Panel9.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 30)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "CUT SETTINGS"
        Me.Label4.AutoSize = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnStkLen, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtStkLen, 1, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(8, 42)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'btnStkLen
        '
        Me.btnStkLen.BackColor = System.Drawing.Color.DimGray
        Me.btnStkLen.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStkLen.FlatAppearance.BorderSize = 4
        Me.btnStkLen.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStkLen.ForeColor = System.Drawing.Color.White
        Me.btnStkLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnStkLen.Name = "btnStkLen"
        Me.btnStkLen.TabIndex = 10
        Me.btnStkLen.TabStop = False
        Me.btnStkLen.Text = "STOCK LENGTH"
        Me.btnStkLen.UseVisualStyleBackColor = False
        '
        'txtStkLen
        '
        Me.txtStkLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStkLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStkLen.Name = "txtStkLen"
        Me.txtStkLen.TabIndex = 11
        Me.txtStkLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.btnCutLen, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtCutLength, 1, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(8, 88)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel7.TabIndex = 12
        '
        'btnCutLen
        '
        Me.btnCutLen.BackColor = System.Drawing.Color.DimGray
        Me.btnCutLen.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutLen.FlatAppearance.BorderSize = 4
        Me.btnCutLen.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutLen.ForeColor = System.Drawing.Color.White
        Me.btnCutLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCutLen.Name = "btnCutLen"
        Me.btnCutLen.TabIndex = 13
        Me.btnCutLen.TabStop = False
        Me.btnCutLen.Text = "CUT LENGTH"
        Me.btnCutLen.UseVisualStyleBackColor = False
        '
        'txtCutLength
        '
        Me.txtCutLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCutLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCutLength.Name = "txtCutLength"
        Me.txtCutLength.TabIndex = 14
        Me.txtCutLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnRepeat, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtRepeat, 1, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(8, 134)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel6.TabIndex = 15
        '
        'btnRepeat
        '
        Me.btnRepeat.BackColor = System.Drawing.Color.DimGray
        Me.btnRepeat.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRepeat.FlatAppearance.BorderSize = 4
        Me.btnRepeat.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepeat.ForeColor = System.Drawing.Color.White
        Me.btnRepeat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.TabIndex = 16
        Me.btnRepeat.TabStop = False
        Me.btnRepeat.Text = "REPEAT"
        Me.btnRepeat.UseVisualStyleBackColor = False
        '
        'txtRepeat
        '
        Me.txtRepeat.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepeat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.TabIndex = 17
        Me.txtRepeat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanelLTrim
        '
        Me.TableLayoutPanelLTrim.ColumnCount = 2
        Me.TableLayoutPanelLTrim.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanelLTrim.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanelLTrim.RowCount = 1
        Me.TableLayoutPanelLTrim.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLTrim.Controls.Add(Me.btnLTrim, 0, 0)
        Me.TableLayoutPanelLTrim.Controls.Add(Me.txtLTrim, 1, 0)
        Me.TableLayoutPanelLTrim.Location = New System.Drawing.Point(8, 180)
        Me.TableLayoutPanelLTrim.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLTrim.Name = "TableLayoutPanelLTrim"
        Me.TableLayoutPanelLTrim.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanelLTrim.TabIndex = 18
        '
        'btnLTrim
        '
        Me.btnLTrim.BackColor = System.Drawing.Color.DimGray
        Me.btnLTrim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLTrim.FlatAppearance.BorderSize = 4
        Me.btnLTrim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLTrim.ForeColor = System.Drawing.Color.White
        Me.btnLTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLTrim.Name = "btnLTrim"
        Me.btnLTrim.TabIndex = 19
        Me.btnLTrim.TabStop = False
        Me.btnLTrim.Text = "LEAD TRIM"
        Me.btnLTrim.UseVisualStyleBackColor = False
        '
        'txtLTrim
        '
        Me.txtLTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLTrim.Name = "txtLTrim"
        Me.txtLTrim.TabIndex = 20
        Me.txtLTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanelTTrim
        '
        Me.TableLayoutPanelTTrim.ColumnCount = 2
        Me.TableLayoutPanelTTrim.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanelTTrim.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanelTTrim.RowCount = 1
        Me.TableLayoutPanelTTrim.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTrim.Controls.Add(Me.btnTTrim, 0, 0)
        Me.TableLayoutPanelTTrim.Controls.Add(Me.txtTTrim, 1, 0)
        Me.TableLayoutPanelTTrim.Location = New System.Drawing.Point(8, 226)
        Me.TableLayoutPanelTTrim.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTTrim.Name = "TableLayoutPanelTTrim"
        Me.TableLayoutPanelTTrim.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanelTTrim.TabIndex = 21
        '
        'btnTTrim
        '
        Me.btnTTrim.BackColor = System.Drawing.Color.DimGray
        Me.btnTTrim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTTrim.FlatAppearance.BorderSize = 4
        Me.btnTTrim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTTrim.ForeColor = System.Drawing.Color.White
        Me.btnTTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTTrim.Name = "btnTTrim"
        Me.btnTTrim.TabIndex = 22
        Me.btnTTrim.TabStop = False
        Me.btnTTrim.Text = "TRAIL TRIM"
        Me.btnTTrim.UseVisualStyleBackColor = False
        '
        'txtTTrim
        '
        Me.txtTTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTTrim.Name = "txtTTrim"
        Me.txtTTrim.TabIndex = 23
        Me.txtTTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnCutSteps, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCutSteps, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 272)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel3.TabIndex = 24
        '
        'btnCutSteps
        '
        Me.btnCutSteps.BackColor = System.Drawing.Color.DimGray
        Me.btnCutSteps.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutSteps.FlatAppearance.BorderSize = 4
        Me.btnCutSteps.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutSteps.ForeColor = System.Drawing.Color.White
        Me.btnCutSteps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCutSteps.Name = "btnCutSteps"
        Me.btnCutSteps.TabIndex = 25
        Me.btnCutSteps.TabStop = False
        Me.btnCutSteps.Text = "CUT STEPS"
        Me.btnCutSteps.UseVisualStyleBackColor = False
        '
        'txtCutSteps
        '
        Me.txtCutSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCutSteps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCutSteps.Name = "txtCutSteps"
        Me.txtCutSteps.TabIndex = 26
        Me.txtCutSteps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.btnHeight, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtHeight, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDepth, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDepth, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSquareFeed, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtSquareFeed, 1, 2)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(8, 318)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(330, 130)
        Me.TableLayoutPanel9.TabIndex = 27
        '
        'btnHeight
        '
        Me.btnHeight.BackColor = System.Drawing.Color.DimGray
        Me.btnHeight.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHeight.FlatAppearance.BorderSize = 4
        Me.btnHeight.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHeight.ForeColor = System.Drawing.Color.White
        Me.btnHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.TabIndex = 28
        Me.btnHeight.TabStop = False
        Me.btnHeight.Text = "HEIGHT"
        Me.btnHeight.UseVisualStyleBackColor = False
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.TabIndex = 29
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDepth
        '
        Me.btnDepth.BackColor = System.Drawing.Color.DimGray
        Me.btnDepth.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDepth.FlatAppearance.BorderSize = 4
        Me.btnDepth.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepth.ForeColor = System.Drawing.Color.White
        Me.btnDepth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.TabIndex = 30
        Me.btnDepth.TabStop = False
        Me.btnDepth.Text = "DEPTH"
        Me.btnDepth.UseVisualStyleBackColor = False
        '
        'txtDepth
        '
        Me.txtDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.TabIndex = 31
        Me.txtDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSquareFeed
        '
        Me.btnSquareFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnSquareFeed.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSquareFeed.FlatAppearance.BorderSize = 4
        Me.btnSquareFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSquareFeed.ForeColor = System.Drawing.Color.White
        Me.btnSquareFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSquareFeed.Name = "btnSquareFeed"
        Me.btnSquareFeed.TabIndex = 32
        Me.btnSquareFeed.TabStop = False
        Me.btnSquareFeed.Text = "SAW FEED"
        Me.btnSquareFeed.UseVisualStyleBackColor = False
        '
        'txtSquareFeed
        '
        Me.txtSquareFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSquareFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSquareFeed.Name = "txtSquareFeed"
        Me.txtSquareFeed.TabIndex = 33
        Me.txtSquareFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnBevelFeed, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtBevelFeed, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnMiterFeed, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMiterFeed, 1, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 454)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(330, 88)
        Me.TableLayoutPanel4.TabIndex = 34
        '
        'btnBevelFeed
        '
        Me.btnBevelFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelFeed.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelFeed.FlatAppearance.BorderSize = 4
        Me.btnBevelFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelFeed.ForeColor = System.Drawing.Color.White
        Me.btnBevelFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBevelFeed.Name = "btnBevelFeed"
        Me.btnBevelFeed.TabIndex = 35
        Me.btnBevelFeed.TabStop = False
        Me.btnBevelFeed.Text = "BEVEL FEED"
        Me.btnBevelFeed.UseVisualStyleBackColor = False
        Me.btnBevelFeed.Visible = False
        '
        'txtBevelFeed
        '
        Me.txtBevelFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBevelFeed.Name = "txtBevelFeed"
        Me.txtBevelFeed.TabIndex = 36
        Me.txtBevelFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBevelFeed.Visible = False
        '
        'btnMiterFeed
        '
        Me.btnMiterFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnMiterFeed.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMiterFeed.FlatAppearance.BorderSize = 4
        Me.btnMiterFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiterFeed.ForeColor = System.Drawing.Color.White
        Me.btnMiterFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMiterFeed.Name = "btnMiterFeed"
        Me.btnMiterFeed.TabIndex = 37
        Me.btnMiterFeed.TabStop = False
        Me.btnMiterFeed.Text = "MITER FEED"
        Me.btnMiterFeed.UseVisualStyleBackColor = False
        Me.btnMiterFeed.Visible = False
        '
        'txtMiterFeed
        '
        Me.txtMiterFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMiterFeed.Name = "txtMiterFeed"
        Me.txtMiterFeed.TabIndex = 38
        Me.txtMiterFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMiterFeed.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(346, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 30)
        Me.Panel1.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 30)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ANGLES"
        Me.Label1.AutoSize = False
        '
        'TableLayoutPanelLead
        '
        Me.TableLayoutPanelLead.ColumnCount = 2
        Me.TableLayoutPanelLead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanelLead.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanelLead.RowCount = 1
        Me.TableLayoutPanelLead.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLead.Controls.Add(Me.btnLeadAngle, 0, 0)
        Me.TableLayoutPanelLead.Controls.Add(Me.txtLAngle, 1, 0)
        Me.TableLayoutPanelLead.Location = New System.Drawing.Point(346, 42)
        Me.TableLayoutPanelLead.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLead.Name = "TableLayoutPanelLead"
        Me.TableLayoutPanelLead.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanelLead.TabIndex = 41
        '
        'btnLeadAngle
        '
        Me.btnLeadAngle.BackColor = System.Drawing.Color.DimGray
        Me.btnLeadAngle.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLeadAngle.FlatAppearance.BorderSize = 4
        Me.btnLeadAngle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeadAngle.ForeColor = System.Drawing.Color.White
        Me.btnLeadAngle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLeadAngle.Name = "btnLeadAngle"
        Me.btnLeadAngle.TabIndex = 42
        Me.btnLeadAngle.TabStop = False
        Me.btnLeadAngle.Text = "LEAD ANGLE"
        Me.btnLeadAngle.UseVisualStyleBackColor = False
        '
        'txtLAngle
        '
        Me.txtLAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLAngle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLAngle.Name = "txtLAngle"
        Me.txtLAngle.TabIndex = 43
        Me.txtLAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanelTrail
        '
        Me.TableLayoutPanelTrail.ColumnCount = 2
        Me.TableLayoutPanelTrail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanelTrail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanelTrail.RowCount = 1
        Me.TableLayoutPanelTrail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrail.Controls.Add(Me.btnTrailAngle, 0, 0)
        Me.TableLayoutPanelTrail.Controls.Add(Me.txtTAngle, 1, 0)
        Me.TableLayoutPanelTrail.Location = New System.Drawing.Point(346, 88)
        Me.TableLayoutPanelTrail.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrail.Name = "TableLayoutPanelTrail"
        Me.TableLayoutPanelTrail.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanelTrail.TabIndex = 44
        '
        'btnTrailAngle
        '
        Me.btnTrailAngle.BackColor = System.Drawing.Color.DimGray
        Me.btnTrailAngle.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTrailAngle.FlatAppearance.BorderSize = 4
        Me.btnTrailAngle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrailAngle.ForeColor = System.Drawing.Color.White
        Me.btnTrailAngle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTrailAngle.Name = "btnTrailAngle"
        Me.btnTrailAngle.TabIndex = 45
        Me.btnTrailAngle.TabStop = False
        Me.btnTrailAngle.Text = "TRAIL ANGLE"
        Me.btnTrailAngle.UseVisualStyleBackColor = False
        '
        'txtTAngle
        '
        Me.txtTAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAngle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTAngle.Name = "txtTAngle"
        Me.txtTAngle.TabIndex = 46
        Me.txtTAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboLeadType, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(346, 134)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel2.TabIndex = 47
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "LEAD TYPE"
        '
        'cboLeadType
        '
        Me.cboLeadType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLeadType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLeadType.Name = "cboLeadType"
        Me.cboLeadType.TabIndex = 49
        Me.cboLeadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cboTrailType, 1, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(346, 180)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel11.TabIndex = 50
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "TRAIL TYPE"
        '
        'cboTrailType
        '
        Me.cboTrailType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTrailType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTrailType.Name = "cboTrailType"
        Me.cboTrailType.TabIndex = 52
        Me.cboTrailType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.picLead)
        Me.Panel6.Controls.Add(Me.picTrail)
        Me.Panel6.Location = New System.Drawing.Point(346, 226)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(330, 110)
        Me.Panel6.TabIndex = 53
        '
        'picLead
        '
        Me.picLead.BackColor = System.Drawing.Color.White
        Me.picLead.Location = New System.Drawing.Point(0, 0)
        Me.picLead.Name = "picLead"
        Me.picLead.Size = New System.Drawing.Size(160, 110)
        Me.picLead.TabIndex = 54
        Me.picLead.TabStop = False
        Me.picLead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'picTrail
        '
        Me.picTrail.BackColor = System.Drawing.Color.White
        Me.picTrail.Location = New System.Drawing.Point(170, 0)
        Me.picTrail.Name = "picTrail"
        Me.picTrail.Size = New System.Drawing.Size(160, 110)
        Me.picTrail.TabIndex = 55
        Me.picTrail.TabStop = False
        Me.picTrail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optMiter)
        Me.GroupBox1.Controls.Add(Me.optBevel)
        Me.GroupBox1.Location = New System.Drawing.Point(346, 342)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 56)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.Text = "MATERIAL"
        '
        'optMiter
        '
        Me.optMiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMiter.Location = New System.Drawing.Point(10, 20)
        Me.optMiter.Name = "optMiter"
        Me.optMiter.Size = New System.Drawing.Size(140, 30)
        Me.optMiter.TabIndex = 57
        Me.optMiter.Text = "MITER"
        Me.optMiter.UseVisualStyleBackColor = True
        '
        'optBevel
        '
        Me.optBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBevel.Location = New System.Drawing.Point(170, 20)
        Me.optBevel.Name = "optBevel"
        Me.optBevel.Size = New System.Drawing.Size(140, 30)
        Me.optBevel.TabIndex = 58
        Me.optBevel.Text = "BEVEL"
        Me.optBevel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtAngle, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtPosition, 1, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(346, 404)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(330, 84)
        Me.TableLayoutPanel10.TabIndex = 59
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "SAW ANGLE"
        '
        'txtAngle
        '
        Me.txtAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAngle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.TabIndex = 61
        Me.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAngle.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "PUSHER POSITION"
        '
        'txtPosition
        '
        Me.txtPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.TabIndex = 63
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPosition.ReadOnly = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtMeasuredLength, 1, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(346, 494)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(330, 42)
        Me.TableLayoutPanel8.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "MEASURED LENGTH"
        '
        'txtMeasuredLength
        '
        Me.txtMeasuredLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMeasuredLength.Name = "txtMeasuredLength"
        Me.txtMeasuredLength.TabIndex = 66
        Me.txtMeasuredLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMeasuredLength.ReadOnly = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Location = New System.Drawing.Point(684, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(330, 260)
        Me.Panel7.TabIndex = 67
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.picDie1)
        Me.Panel8.Controls.Add(Me.panFenceSideLabel1)
        Me.Panel8.Controls.Add(Me.txtPart)
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(160, 260)
        Me.Panel8.TabIndex = 68
        '
        'picDie1
        '
        Me.picDie1.BackColor = System.Drawing.Color.White
        Me.picDie1.Image = Global.TelneDex.My.Resources.Resources._162001
        Me.picDie1.Location = New System.Drawing.Point(0, 0)
        Me.picDie1.Name = "picDie1"
        Me.picDie1.Size = New System.Drawing.Size(126, 200)
        Me.picDie1.TabIndex = 69
        Me.picDie1.TabStop = False
        Me.picDie1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'panFenceSideLabel1
        '
        Me.panFenceSideLabel1.Controls.Add(Me.lblFence1)
        Me.panFenceSideLabel1.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel1.Location = New System.Drawing.Point(126, 0)
        Me.panFenceSideLabel1.Name = "panFenceSideLabel1"
        Me.panFenceSideLabel1.Size = New System.Drawing.Size(31, 200)
        Me.panFenceSideLabel1.TabIndex = 70
        '
        'lblFence1
        '
        Me.lblFence1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFence1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence1.Name = "lblFence1"
        Me.lblFence1.TabIndex = 71
        Me.lblFence1.Text = "F
E
N
C
E"
        '
        'txtPart
        '
        Me.txtPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPart.Location = New System.Drawing.Point(0, 206)
        Me.txtPart.Name = "txtPart"
        Me.txtPart.Size = New System.Drawing.Size(157, 29)
        Me.txtPart.TabIndex = 72
        Me.txtPart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPart.ReadOnly = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Controls.Add(Me.picDie2)
        Me.Panel10.Controls.Add(Me.panFenceSideLabel2)
        Me.Panel10.Location = New System.Drawing.Point(166, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(164, 260)
        Me.Panel10.TabIndex = 73
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(0, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 29)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "SECOND DIE"
        Me.Label5.AutoSize = False
        '
        'picDie2
        '
        Me.picDie2.BackColor = System.Drawing.Color.White
        Me.picDie2.Image = Global.TelneDex.My.Resources.Resources._162001
        Me.picDie2.Location = New System.Drawing.Point(0, 0)
        Me.picDie2.Name = "picDie2"
        Me.picDie2.Size = New System.Drawing.Size(130, 200)
        Me.picDie2.TabIndex = 75
        Me.picDie2.TabStop = False
        Me.picDie2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'panFenceSideLabel2
        '
        Me.panFenceSideLabel2.Controls.Add(Me.lblFence2)
        Me.panFenceSideLabel2.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel2.Location = New System.Drawing.Point(130, 0)
        Me.panFenceSideLabel2.Name = "panFenceSideLabel2"
        Me.panFenceSideLabel2.Size = New System.Drawing.Size(31, 200)
        Me.panFenceSideLabel2.TabIndex = 76
        '
        'lblFence2
        '
        Me.lblFence2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFence2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence2.Name = "lblFence2"
        Me.lblFence2.TabIndex = 77
        Me.lblFence2.Text = "F
E
N
C
E"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSelect)
        Me.Panel5.Controls.Add(Me.btnUpdateLibrary)
        Me.Panel5.Controls.Add(Me.txtBarcode)
        Me.Panel5.Controls.Add(Me.btnClear)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Location = New System.Drawing.Point(684, 272)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(330, 380)
        Me.Panel5.TabIndex = 78
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.DimGray
        Me.btnSelect.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSelect.FlatAppearance.BorderSize = 4
        Me.btnSelect.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.ForeColor = System.Drawing.Color.White
        Me.btnSelect.Location = New System.Drawing.Point(0, 0)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(160, 42)
        Me.btnSelect.TabIndex = 79
        Me.btnSelect.TabStop = False
        Me.btnSelect.Text = "SELECT PART"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnUpdateLibrary
        '
        Me.btnUpdateLibrary.BackColor = System.Drawing.Color.DimGray
        Me.btnUpdateLibrary.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdateLibrary.FlatAppearance.BorderSize = 4
        Me.btnUpdateLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateLibrary.ForeColor = System.Drawing.Color.White
        Me.btnUpdateLibrary.Location = New System.Drawing.Point(170, 0)
        Me.btnUpdateLibrary.Name = "btnUpdateLibrary"
        Me.btnUpdateLibrary.Size = New System.Drawing.Size(160, 42)
        Me.btnUpdateLibrary.TabIndex = 80
        Me.btnUpdateLibrary.TabStop = False
        Me.btnUpdateLibrary.Text = "UPDATE LIBRARY"
        Me.btnUpdateLibrary.UseVisualStyleBackColor = False
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(0, 48)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(240, 29)
        Me.txtBarcode.TabIndex = 81
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.DimGray
        Me.btnClear.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnClear.FlatAppearance.BorderSize = 4
        Me.btnClear.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(246, 46)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(84, 34)
        Me.btnClear.TabIndex = 82
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "CLEAR"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.toggleOil)
        Me.Panel2.Controls.Add(Me.lblRecut)
        Me.Panel2.Controls.Add(Me.tsRecut)
        Me.Panel2.Controls.Add(Me.lblUseUnloader)
        Me.Panel2.Controls.Add(Me.toggleUseUnloader)
        Me.Panel2.Location = New System.Drawing.Point(0, 86)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(330, 150)
        Me.Panel2.TabIndex = 83
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 30)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "OIL"
        '
        'toggleOil
        '
        Me.toggleOil.Location = New System.Drawing.Point(210, 0)
        Me.toggleOil.Name = "toggleOil"
        Me.toggleOil.Size = New System.Drawing.Size(70, 30)
        Me.toggleOil.TabIndex = 85
        '
        'lblRecut
        '
        Me.lblRecut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRecut.Location = New System.Drawing.Point(0, 38)
        Me.lblRecut.Name = "lblRecut"
        Me.lblRecut.Size = New System.Drawing.Size(200, 30)
        Me.lblRecut.TabIndex = 86
        Me.lblRecut.Text = "RECUT"
        '
        'tsRecut
        '
        Me.tsRecut.Location = New System.Drawing.Point(210, 38)
        Me.tsRecut.Name = "tsRecut"
        Me.tsRecut.Size = New System.Drawing.Size(70, 30)
        Me.tsRecut.TabIndex = 87
        '
        'lblUseUnloader
        '
        Me.lblUseUnloader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseUnloader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUseUnloader.Location = New System.Drawing.Point(0, 76)
        Me.lblUseUnloader.Name = "lblUseUnloader"
        Me.lblUseUnloader.Size = New System.Drawing.Size(200, 30)
        Me.lblUseUnloader.TabIndex = 88
        Me.lblUseUnloader.Text = "USE UNLOADER"
        '
        'toggleUseUnloader
        '
        Me.toggleUseUnloader.Location = New System.Drawing.Point(210, 76)
        Me.toggleUseUnloader.Name = "toggleUseUnloader"
        Me.toggleUseUnloader.Size = New System.Drawing.Size(70, 30)
        Me.toggleUseUnloader.TabIndex = 89
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button1.FlatAppearance.BorderSize = 4
        Me.Button1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(0, 240)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 42)
        Me.Button1.TabIndex = 90
        Me.Button1.TabStop = False
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.TabIndex = 91
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExit.FlatAppearance.BorderSize = 4
        Me.btnExit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 92
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        Me.btnExit.BackgroundImage = My.Resources.Resources.Exit1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnStop, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.TabIndex = 93
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Red
        Me.btnStop.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStop.FlatAppearance.BorderSize = 4
        Me.btnStop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.White
        Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(131, 43)
        Me.btnStop.TabIndex = 94
        Me.btnStop.TabStop = False
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnStart, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 95
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Green
        Me.btnStart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStart.FlatAppearance.BorderSize = 4
        Me.btnStart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(131, 43)
        Me.btnStart.TabIndex = 96
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 97
        Me.ctlMainMenuButton1.TabStop = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 98
        Me.ctlBackButton1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'ctlManualCutting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlManualCutting"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlStatusBar.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanelLTrim.ResumeLayout(False)
        Me.TableLayoutPanelTTrim.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanelLead.ResumeLayout(False)
        Me.TableLayoutPanelTrail.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.panFenceSideLabel1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.panFenceSideLabel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.picLead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnTrailAngle As Button
    Friend WithEvents txtTAngle As TextBox
    Friend WithEvents TableLayoutPanelLead As TableLayoutPanel
    Friend WithEvents btnLeadAngle As Button
    Friend WithEvents txtLAngle As TextBox
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents btnCutLen As Button
    Friend WithEvents txtCutLength As TextBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnRepeat As Button
    Friend WithEvents txtRepeat As TextBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents btnStkLen As Button
    Friend WithEvents txtStkLen As TextBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents btnSelect As Button
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents btnHeight As Button
    Friend WithEvents btnDepth As Button
    Friend WithEvents btnSquareFeed As Button
    Friend WithEvents txtHeight As TextBox
    Friend WithEvents txtDepth As TextBox
    Friend WithEvents txtSquareFeed As TextBox
    Friend WithEvents toggleOil As JCS.ToggleSwitch
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents txtAngle As TextBox
    Friend WithEvents txtPosition As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnUpdateLibrary As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnStop As Button
    Friend WithEvents btnStart As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents picDie2 As PictureBox
    Friend WithEvents panFenceSideLabel2 As Panel
    Friend WithEvents lblFence2 As Label
    Friend WithEvents txtPart As TextBox
    Friend WithEvents picDie1 As PictureBox
    Friend WithEvents panFenceSideLabel1 As Panel
    Friend WithEvents lblFence1 As Label
    Friend WithEvents optMiter As RadioButton
    Friend WithEvents optBevel As RadioButton
    Friend WithEvents picTrail As PictureBox
    Friend WithEvents picLead As PictureBox
End Class
