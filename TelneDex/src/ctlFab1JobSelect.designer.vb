Partial Class ctlFab1JobSelect
    Inherits BaseUC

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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnScrollUp = New System.Windows.Forms.Button()
        Me.btnScrollDown = New System.Windows.Forms.Button()
        Me.btnCreateList = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnMarkComplete = New System.Windows.Forms.Button()
        Me.btnCancelOrder = New System.Windows.Forms.Button()
        Me.btnRecut = New System.Windows.Forms.Button()
        Me.btnRunTime = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnSendOrder = New System.Windows.Forms.Button()
        Me.btnPrideLixDB = New System.Windows.Forms.Button()
        Me.btnStickMode = New System.Windows.Forms.Button()
        Me.btnDoorMode = New System.Windows.Forms.Button()
        Me.lblFabsOnly = New System.Windows.Forms.Label()
        Me.tsFabsOnly = New JCS.ToggleSwitch()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tsBevelOpt = New JCS.ToggleSwitch()
        Me.lblIgnoreBatch = New System.Windows.Forms.Label()
        Me.tsIgnoreBatch = New JCS.ToggleSwitch()
        Me.chkDefaultMerge = New System.Windows.Forms.CheckBox()
        Me.chkUseCustom = New System.Windows.Forms.CheckBox()
        Me.chkShowComplete = New System.Windows.Forms.CheckBox()
        Me.chkMergeToUseRobot = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMergeProfiles = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMergeList = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSelectList = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.MouseDownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEstimate = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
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
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "SELECT JOB"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.fg1)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel4.Controls.Add(Me.btnCreateList)
        Me.Panel4.Controls.Add(Me.btnRename)
        Me.Panel4.Controls.Add(Me.btnDelete)
        Me.Panel4.Controls.Add(Me.btnDeleteAll)
        Me.Panel4.Controls.Add(Me.btnMarkComplete)
        Me.Panel4.Controls.Add(Me.btnCancelOrder)
        Me.Panel4.Controls.Add(Me.btnRecut)
        Me.Panel4.Controls.Add(Me.btnRunTime)
        Me.Panel4.Controls.Add(Me.btnRefresh)
        Me.Panel4.Controls.Add(Me.btnSendOrder)
        Me.Panel4.Controls.Add(Me.btnPrideLixDB)
        Me.Panel4.Controls.Add(Me.btnStickMode)
        Me.Panel4.Controls.Add(Me.btnDoorMode)
        Me.Panel4.Controls.Add(Me.lblFabsOnly)
        Me.Panel4.Controls.Add(Me.tsFabsOnly)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.tsBevelOpt)
        Me.Panel4.Controls.Add(Me.lblIgnoreBatch)
        Me.Panel4.Controls.Add(Me.tsIgnoreBatch)
        Me.Panel4.Controls.Add(Me.chkDefaultMerge)
        Me.Panel4.Controls.Add(Me.chkUseCustom)
        Me.Panel4.Controls.Add(Me.chkShowComplete)
        Me.Panel4.Controls.Add(Me.chkMergeToUseRobot)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.cboMergeProfiles)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.txtFilter)
        Me.Panel1.Location = New System.Drawing.Point(10, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 36)
        Me.Panel1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 36)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "FILTER"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(90, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.Image = My.Resources.Resources.search_loop_512
        '
        'txtFilter
        '
        Me.txtFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(130, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(466, 29)
        Me.txtFilter.TabIndex = 7
        '
        'fg1
        '
        Me.fg1.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg1.Rows.DefaultSize = 25
        Me.fg1.Location = New System.Drawing.Point(10, 50)
        Me.fg1.Name = "fg1"
        Me.fg1.Size = New System.Drawing.Size(600, 600)
        Me.fg1.TabIndex = 8
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnScrollUp, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnScrollDown, 0, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(612, 250)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(84, 161)
        Me.TableLayoutPanel4.TabIndex = 9
        '
        'btnScrollUp
        '
        Me.btnScrollUp.BackColor = System.Drawing.Color.Transparent
        Me.btnScrollUp.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollUp.FlatAppearance.BorderSize = 4
        Me.btnScrollUp.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollUp.ForeColor = System.Drawing.Color.White
        Me.btnScrollUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollUp.Name = "btnScrollUp"
        Me.btnScrollUp.Size = New System.Drawing.Size(73, 56)
        Me.btnScrollUp.TabIndex = 10
        Me.btnScrollUp.TabStop = False
        Me.btnScrollUp.UseVisualStyleBackColor = False
        Me.btnScrollUp.BackgroundImage = My.Resources.Resources.ButtonUp
        Me.btnScrollUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btnScrollDown
        '
        Me.btnScrollDown.BackColor = System.Drawing.Color.Transparent
        Me.btnScrollDown.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollDown.FlatAppearance.BorderSize = 4
        Me.btnScrollDown.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollDown.ForeColor = System.Drawing.Color.White
        Me.btnScrollDown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollDown.Name = "btnScrollDown"
        Me.btnScrollDown.Size = New System.Drawing.Size(73, 56)
        Me.btnScrollDown.TabIndex = 11
        Me.btnScrollDown.TabStop = False
        Me.btnScrollDown.UseVisualStyleBackColor = False
        Me.btnScrollDown.BackgroundImage = My.Resources.Resources.ButtonDown
        Me.btnScrollDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        '
        'btnCreateList
        '
        Me.btnCreateList.BackColor = System.Drawing.Color.DimGray
        Me.btnCreateList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCreateList.FlatAppearance.BorderSize = 4
        Me.btnCreateList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateList.ForeColor = System.Drawing.Color.White
        Me.btnCreateList.Location = New System.Drawing.Point(702, 8)
        Me.btnCreateList.Name = "btnCreateList"
        Me.btnCreateList.Size = New System.Drawing.Size(150, 42)
        Me.btnCreateList.TabIndex = 12
        Me.btnCreateList.TabStop = False
        Me.btnCreateList.Text = "CREATE LIST"
        Me.btnCreateList.UseVisualStyleBackColor = False
        '
        'btnRename
        '
        Me.btnRename.BackColor = System.Drawing.Color.DimGray
        Me.btnRename.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRename.FlatAppearance.BorderSize = 4
        Me.btnRename.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRename.ForeColor = System.Drawing.Color.White
        Me.btnRename.Location = New System.Drawing.Point(860, 8)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(150, 42)
        Me.btnRename.TabIndex = 13
        Me.btnRename.TabStop = False
        Me.btnRename.Text = "RENAME"
        Me.btnRename.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.DimGray
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDelete.FlatAppearance.BorderSize = 4
        Me.btnDelete.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Location = New System.Drawing.Point(702, 54)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(150, 42)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "DELETE"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.DimGray
        Me.btnDeleteAll.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDeleteAll.FlatAppearance.BorderSize = 4
        Me.btnDeleteAll.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAll.ForeColor = System.Drawing.Color.White
        Me.btnDeleteAll.Location = New System.Drawing.Point(860, 54)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(150, 42)
        Me.btnDeleteAll.TabIndex = 15
        Me.btnDeleteAll.TabStop = False
        Me.btnDeleteAll.Text = "DELETE ALL"
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'btnMarkComplete
        '
        Me.btnMarkComplete.BackColor = System.Drawing.Color.DimGray
        Me.btnMarkComplete.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMarkComplete.FlatAppearance.BorderSize = 4
        Me.btnMarkComplete.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkComplete.ForeColor = System.Drawing.Color.White
        Me.btnMarkComplete.Location = New System.Drawing.Point(702, 100)
        Me.btnMarkComplete.Name = "btnMarkComplete"
        Me.btnMarkComplete.Size = New System.Drawing.Size(150, 42)
        Me.btnMarkComplete.TabIndex = 16
        Me.btnMarkComplete.TabStop = False
        Me.btnMarkComplete.Text = "MARK COMPLETE"
        Me.btnMarkComplete.UseVisualStyleBackColor = False
        '
        'btnCancelOrder
        '
        Me.btnCancelOrder.BackColor = System.Drawing.Color.DimGray
        Me.btnCancelOrder.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCancelOrder.FlatAppearance.BorderSize = 4
        Me.btnCancelOrder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelOrder.ForeColor = System.Drawing.Color.White
        Me.btnCancelOrder.Location = New System.Drawing.Point(860, 100)
        Me.btnCancelOrder.Name = "btnCancelOrder"
        Me.btnCancelOrder.Size = New System.Drawing.Size(150, 42)
        Me.btnCancelOrder.TabIndex = 17
        Me.btnCancelOrder.TabStop = False
        Me.btnCancelOrder.Text = "CANCEL ORDER"
        Me.btnCancelOrder.UseVisualStyleBackColor = False
        Me.btnCancelOrder.Visible = False
        '
        'btnRecut
        '
        Me.btnRecut.BackColor = System.Drawing.Color.DimGray
        Me.btnRecut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRecut.FlatAppearance.BorderSize = 4
        Me.btnRecut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecut.ForeColor = System.Drawing.Color.White
        Me.btnRecut.Location = New System.Drawing.Point(702, 146)
        Me.btnRecut.Name = "btnRecut"
        Me.btnRecut.Size = New System.Drawing.Size(150, 42)
        Me.btnRecut.TabIndex = 18
        Me.btnRecut.TabStop = False
        Me.btnRecut.Text = "RECUT"
        Me.btnRecut.UseVisualStyleBackColor = False
        '
        'btnRunTime
        '
        Me.btnRunTime.BackColor = System.Drawing.Color.DimGray
        Me.btnRunTime.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRunTime.FlatAppearance.BorderSize = 4
        Me.btnRunTime.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunTime.ForeColor = System.Drawing.Color.White
        Me.btnRunTime.Location = New System.Drawing.Point(860, 146)
        Me.btnRunTime.Name = "btnRunTime"
        Me.btnRunTime.Size = New System.Drawing.Size(150, 42)
        Me.btnRunTime.TabIndex = 19
        Me.btnRunTime.TabStop = False
        Me.btnRunTime.Text = "RUN TIME"
        Me.btnRunTime.UseVisualStyleBackColor = False
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.DimGray
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRefresh.FlatAppearance.BorderSize = 4
        Me.btnRefresh.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.White
        Me.btnRefresh.Location = New System.Drawing.Point(702, 192)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(150, 42)
        Me.btnRefresh.TabIndex = 20
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.Text = "REFRESH"
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'btnSendOrder
        '
        Me.btnSendOrder.BackColor = System.Drawing.Color.DimGray
        Me.btnSendOrder.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSendOrder.FlatAppearance.BorderSize = 4
        Me.btnSendOrder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendOrder.ForeColor = System.Drawing.Color.White
        Me.btnSendOrder.Location = New System.Drawing.Point(860, 192)
        Me.btnSendOrder.Name = "btnSendOrder"
        Me.btnSendOrder.Size = New System.Drawing.Size(150, 42)
        Me.btnSendOrder.TabIndex = 21
        Me.btnSendOrder.TabStop = False
        Me.btnSendOrder.Text = "SEND ORDER"
        Me.btnSendOrder.UseVisualStyleBackColor = False
        '
        'btnPrideLixDB
        '
        Me.btnPrideLixDB.BackColor = System.Drawing.Color.DimGray
        Me.btnPrideLixDB.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrideLixDB.FlatAppearance.BorderSize = 4
        Me.btnPrideLixDB.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrideLixDB.ForeColor = System.Drawing.Color.White
        Me.btnPrideLixDB.Location = New System.Drawing.Point(702, 238)
        Me.btnPrideLixDB.Name = "btnPrideLixDB"
        Me.btnPrideLixDB.Size = New System.Drawing.Size(150, 42)
        Me.btnPrideLixDB.TabIndex = 22
        Me.btnPrideLixDB.TabStop = False
        Me.btnPrideLixDB.Text = "PRIDELIX DB"
        Me.btnPrideLixDB.UseVisualStyleBackColor = False
        '
        'btnStickMode
        '
        Me.btnStickMode.BackColor = System.Drawing.Color.DimGray
        Me.btnStickMode.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStickMode.FlatAppearance.BorderSize = 4
        Me.btnStickMode.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStickMode.ForeColor = System.Drawing.Color.White
        Me.btnStickMode.Location = New System.Drawing.Point(860, 238)
        Me.btnStickMode.Name = "btnStickMode"
        Me.btnStickMode.Size = New System.Drawing.Size(150, 42)
        Me.btnStickMode.TabIndex = 23
        Me.btnStickMode.TabStop = False
        Me.btnStickMode.Text = "STICK MODE"
        Me.btnStickMode.UseVisualStyleBackColor = False
        '
        'btnDoorMode
        '
        Me.btnDoorMode.BackColor = System.Drawing.Color.DimGray
        Me.btnDoorMode.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDoorMode.FlatAppearance.BorderSize = 4
        Me.btnDoorMode.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDoorMode.ForeColor = System.Drawing.Color.White
        Me.btnDoorMode.Location = New System.Drawing.Point(702, 284)
        Me.btnDoorMode.Name = "btnDoorMode"
        Me.btnDoorMode.Size = New System.Drawing.Size(150, 42)
        Me.btnDoorMode.TabIndex = 24
        Me.btnDoorMode.TabStop = False
        Me.btnDoorMode.Text = "DOOR MODE"
        Me.btnDoorMode.UseVisualStyleBackColor = False
        '
        'lblFabsOnly
        '
        Me.lblFabsOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFabsOnly.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFabsOnly.Location = New System.Drawing.Point(702, 336)
        Me.lblFabsOnly.Name = "lblFabsOnly"
        Me.lblFabsOnly.Size = New System.Drawing.Size(150, 30)
        Me.lblFabsOnly.TabIndex = 25
        Me.lblFabsOnly.Text = "FABS ONLY"
        '
        'tsFabsOnly
        '
        Me.tsFabsOnly.Location = New System.Drawing.Point(860, 336)
        Me.tsFabsOnly.Name = "tsFabsOnly"
        Me.tsFabsOnly.Size = New System.Drawing.Size(70, 30)
        Me.tsFabsOnly.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(702, 372)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 30)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "BEVEL OPT"
        '
        'tsBevelOpt
        '
        Me.tsBevelOpt.Location = New System.Drawing.Point(860, 372)
        Me.tsBevelOpt.Name = "tsBevelOpt"
        Me.tsBevelOpt.Size = New System.Drawing.Size(70, 30)
        Me.tsBevelOpt.TabIndex = 28
        '
        'lblIgnoreBatch
        '
        Me.lblIgnoreBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoreBatch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIgnoreBatch.Location = New System.Drawing.Point(702, 408)
        Me.lblIgnoreBatch.Name = "lblIgnoreBatch"
        Me.lblIgnoreBatch.Size = New System.Drawing.Size(150, 30)
        Me.lblIgnoreBatch.TabIndex = 29
        Me.lblIgnoreBatch.Text = "IGNORE BATCH"
        '
        'tsIgnoreBatch
        '
        Me.tsIgnoreBatch.Location = New System.Drawing.Point(860, 408)
        Me.tsIgnoreBatch.Name = "tsIgnoreBatch"
        Me.tsIgnoreBatch.Size = New System.Drawing.Size(70, 30)
        Me.tsIgnoreBatch.TabIndex = 30
        '
        'chkDefaultMerge
        '
        Me.chkDefaultMerge.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultMerge.Location = New System.Drawing.Point(702, 444)
        Me.chkDefaultMerge.Name = "chkDefaultMerge"
        Me.chkDefaultMerge.Size = New System.Drawing.Size(300, 28)
        Me.chkDefaultMerge.TabIndex = 31
        Me.chkDefaultMerge.Text = "DEFAULT MERGE"
        Me.chkDefaultMerge.UseVisualStyleBackColor = True
        '
        'chkUseCustom
        '
        Me.chkUseCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseCustom.Location = New System.Drawing.Point(702, 476)
        Me.chkUseCustom.Name = "chkUseCustom"
        Me.chkUseCustom.Size = New System.Drawing.Size(300, 28)
        Me.chkUseCustom.TabIndex = 32
        Me.chkUseCustom.Text = "USE CUSTOM"
        Me.chkUseCustom.UseVisualStyleBackColor = True
        '
        'chkShowComplete
        '
        Me.chkShowComplete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowComplete.Location = New System.Drawing.Point(702, 508)
        Me.chkShowComplete.Name = "chkShowComplete"
        Me.chkShowComplete.Size = New System.Drawing.Size(300, 28)
        Me.chkShowComplete.TabIndex = 33
        Me.chkShowComplete.Text = "SHOW COMPLETE"
        Me.chkShowComplete.UseVisualStyleBackColor = True
        '
        'chkMergeToUseRobot
        '
        Me.chkMergeToUseRobot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMergeToUseRobot.Location = New System.Drawing.Point(702, 540)
        Me.chkMergeToUseRobot.Name = "chkMergeToUseRobot"
        Me.chkMergeToUseRobot.Size = New System.Drawing.Size(300, 28)
        Me.chkMergeToUseRobot.TabIndex = 34
        Me.chkMergeToUseRobot.Text = "MERGE TO USE ROBOT"
        Me.chkMergeToUseRobot.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(702, 572)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 28)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "MERGE PROFILE"
        '
        'cboMergeProfiles
        '
        Me.cboMergeProfiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMergeProfiles.Location = New System.Drawing.Point(702, 602)
        Me.cboMergeProfiles.Name = "cboMergeProfiles"
        Me.cboMergeProfiles.Size = New System.Drawing.Size(300, 30)
        Me.cboMergeProfiles.TabIndex = 36
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tlpBottomMenu)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 37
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
        Me.tlpBottomMenu.TabIndex = 38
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
        Me.btnExit.TabIndex = 39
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
        Me.TableLayoutPanel14.Controls.Add(Me.btnMergeList, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.TabIndex = 40
        '
        'btnMergeList
        '
        Me.btnMergeList.BackColor = System.Drawing.Color.DimGray
        Me.btnMergeList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMergeList.FlatAppearance.BorderSize = 4
        Me.btnMergeList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeList.ForeColor = System.Drawing.Color.White
        Me.btnMergeList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMergeList.Name = "btnMergeList"
        Me.btnMergeList.Size = New System.Drawing.Size(131, 43)
        Me.btnMergeList.TabIndex = 41
        Me.btnMergeList.TabStop = False
        Me.btnMergeList.Text = "MERGE LIST"
        Me.btnMergeList.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnSelectList, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 42
        '
        'btnSelectList
        '
        Me.btnSelectList.BackColor = System.Drawing.Color.Green
        Me.btnSelectList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSelectList.FlatAppearance.BorderSize = 4
        Me.btnSelectList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectList.ForeColor = System.Drawing.Color.White
        Me.btnSelectList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSelectList.Name = "btnSelectList"
        Me.btnSelectList.Size = New System.Drawing.Size(131, 43)
        Me.btnSelectList.TabIndex = 43
        Me.btnSelectList.TabStop = False
        Me.btnSelectList.Text = "SELECT LIST"
        Me.btnSelectList.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 44
        Me.ctlMainMenuButton1.TabStop = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 45
        Me.ctlBackButton1.TabStop = False
        '
        'MouseDownTimer
        '
        '
        'tmrEstimate
        '
        Me.tmrEstimate.Interval = 500
        '
        'ctlFab1JobSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlFab1JobSelect"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnMergeList As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnSelectList As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCreateList As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btnScrollDown As Button
    Friend WithEvents btnScrollUp As Button
    Friend WithEvents tsFabsOnly As JCS.ToggleSwitch
    Friend WithEvents lblFabsOnly As Label
    Friend WithEvents btnRename As Button
    Private WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnPrideLixDB As Button
    Friend WithEvents btnRecut As Button
    Friend WithEvents chkDefaultMerge As CheckBox
    Friend WithEvents chkUseCustom As CheckBox
    Friend WithEvents chkShowComplete As CheckBox
    Friend WithEvents btnMarkComplete As Button
    Friend WithEvents btnRunTime As Button
    Friend WithEvents btnRefresh As Button
    Friend WithEvents MouseDownTimer As Timer
    Friend WithEvents tmrEstimate As Timer
    Friend WithEvents btnCancelOrder As Button
    Friend WithEvents tsBevelOpt As JCS.ToggleSwitch
    Friend WithEvents Label2 As Label
    Friend WithEvents tsIgnoreBatch As JCS.ToggleSwitch
    Friend WithEvents lblIgnoreBatch As Label
    Friend WithEvents btnSendOrder As Button
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cboMergeProfiles As ComboBox
    Friend WithEvents btnStickMode As Button
    Friend WithEvents btnDoorMode As Button
    Friend WithEvents chkMergeToUseRobot As CheckBox

    Public Shared bCreateCutlist As Boolean = False
End Class
