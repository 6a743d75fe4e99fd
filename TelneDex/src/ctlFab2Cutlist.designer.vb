Partial Class ctlFab2Cutlist
    Inherits BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlFab2Cutlist))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnFabList = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.fgFabs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExportFabData = New System.Windows.Forms.Button()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fgCutList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chkShowMore = New System.Windows.Forms.CheckBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnExportCutlist = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRunInFabTest = New System.Windows.Forms.Button()
        Me.btnResetAllQtyCut = New System.Windows.Forms.Button()
        Me.btnViewPatternData = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPrintTag = New System.Windows.Forms.Button()
        Me.chkMiterTag = New System.Windows.Forms.CheckBox()
        Me.btnViewFabs = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.fgFabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgCutList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.fgFabs, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.fgCutList, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.56512!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.56512!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.86977!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 704)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1022, 62)
        Me.Panel9.TabIndex = 111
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
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 62)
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
        Me.btnExit.Location = New System.Drawing.Point(970, 9)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnCopy, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnAdd, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 62)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCopy.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCopy.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCopy.FlatAppearance.BorderSize = 4
        Me.btnCopy.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.White
        Me.btnCopy.Location = New System.Drawing.Point(254, 9)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(131, 43)
        Me.btnCopy.TabIndex = 6
        Me.btnCopy.Text = "COPY"
        Me.btnCopy.UseVisualStyleBackColor = False
        Me.btnCopy.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAdd.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnAdd.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdd.FlatAppearance.BorderSize = 4
        Me.btnAdd.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(41, 9)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(131, 43)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "ADD"
        Me.btnAdd.UseVisualStyleBackColor = False
        Me.btnAdd.Visible = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnViewFabs, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnFabList, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 62)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnFabList
        '
        Me.btnFabList.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFabList.BackColor = System.Drawing.Color.Green
        Me.btnFabList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFabList.FlatAppearance.BorderSize = 4
        Me.btnFabList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFabList.ForeColor = System.Drawing.Color.White
        Me.btnFabList.Location = New System.Drawing.Point(275, 9)
        Me.btnFabList.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnFabList.Name = "btnFabList"
        Me.btnFabList.Size = New System.Drawing.Size(131, 43)
        Me.btnFabList.TabIndex = 7
        Me.btnFabList.Text = "FAB LIST"
        Me.btnFabList.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(489, 9)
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
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 9)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'fgFabs
        '
        Me.fgFabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgFabs.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me.fgFabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.fgFabs.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFabs.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFabs.Location = New System.Drawing.Point(3, 369)
        Me.fgFabs.Name = "fgFabs"
        Me.fgFabs.Rows.DefaultSize = 21
        Me.fgFabs.Size = New System.Drawing.Size(1016, 255)
        Me.fgFabs.StyleInfo = resources.GetString("fgFabs.StyleInfo")
        Me.fgFabs.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Controls.Add(Me.btnExportFabData)
        Me.Panel2.Controls.Add(Me.txtFilter2)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(3, 332)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 31)
        Me.Panel2.TabIndex = 14
        '
        'btnExportFabData
        '
        Me.btnExportFabData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnExportFabData.BackColor = System.Drawing.Color.Gray
        Me.btnExportFabData.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportFabData.ForeColor = System.Drawing.Color.White
        Me.btnExportFabData.Location = New System.Drawing.Point(823, 1)
        Me.btnExportFabData.Name = "btnExportFabData"
        Me.btnExportFabData.Size = New System.Drawing.Size(185, 30)
        Me.btnExportFabData.TabIndex = 192
        Me.btnExportFabData.TabStop = False
        Me.btnExportFabData.Text = "EXPORT TO EXCEL"
        Me.btnExportFabData.UseVisualStyleBackColor = False
        '
        'txtFilter2
        '
        Me.txtFilter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter2.Location = New System.Drawing.Point(5, 2)
        Me.txtFilter2.Name = "txtFilter2"
        Me.txtFilter2.Size = New System.Drawing.Size(238, 26)
        Me.txtFilter2.TabIndex = 3
        Me.txtFilter2.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.search_loop_512
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(246, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 191
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1016, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FAB INFORMATION"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fgCutList
        '
        Me.fgCutList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fgCutList.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me.fgCutList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.fgCutList.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCutList.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCutList.Location = New System.Drawing.Point(3, 71)
        Me.fgCutList.Name = "fgCutList"
        Me.fgCutList.Rows.DefaultSize = 21
        Me.fgCutList.Size = New System.Drawing.Size(1016, 255)
        Me.fgCutList.StyleInfo = resources.GetString("fgCutList.StyleInfo")
        Me.fgCutList.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.chkShowMore)
        Me.Panel7.Controls.Add(Me.lblTitle)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1022, 33)
        Me.Panel7.TabIndex = 12
        '
        'chkShowMore
        '
        Me.chkShowMore.AutoSize = True
        Me.chkShowMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowMore.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkShowMore.Location = New System.Drawing.Point(895, 9)
        Me.chkShowMore.Name = "chkShowMore"
        Me.chkShowMore.Size = New System.Drawing.Size(118, 20)
        Me.chkShowMore.TabIndex = 191
        Me.chkShowMore.Text = "Show ALL Data"
        Me.chkShowMore.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(1022, 33)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "CUT LIST"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.Controls.Add(Me.btnExportCutlist)
        Me.Panel1.Controls.Add(Me.txtFilter)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 29)
        Me.Panel1.TabIndex = 8
        '
        'btnExportCutlist
        '
        Me.btnExportCutlist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnExportCutlist.BackColor = System.Drawing.Color.Gray
        Me.btnExportCutlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportCutlist.ForeColor = System.Drawing.Color.White
        Me.btnExportCutlist.Location = New System.Drawing.Point(823, 0)
        Me.btnExportCutlist.Name = "btnExportCutlist"
        Me.btnExportCutlist.Size = New System.Drawing.Size(185, 30)
        Me.btnExportCutlist.TabIndex = 190
        Me.btnExportCutlist.TabStop = False
        Me.btnExportCutlist.Text = "EXPORT TO EXCEL"
        Me.btnExportCutlist.UseVisualStyleBackColor = False
        '
        'txtFilter
        '
        Me.txtFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(5, 1)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(238, 26)
        Me.txtFilter.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.search_loop_512
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(246, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 189
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1016, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CUT LIST ITEMS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnRunInFabTest, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnResetAllQtyCut, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnViewPatternData, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 630)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 71)
        Me.TableLayoutPanel2.TabIndex = 16
        '
        'btnRunInFabTest
        '
        Me.btnRunInFabTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRunInFabTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnRunInFabTest.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRunInFabTest.FlatAppearance.BorderSize = 4
        Me.btnRunInFabTest.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunInFabTest.ForeColor = System.Drawing.Color.White
        Me.btnRunInFabTest.Location = New System.Drawing.Point(556, 14)
        Me.btnRunInFabTest.Name = "btnRunInFabTest"
        Me.btnRunInFabTest.Size = New System.Drawing.Size(157, 43)
        Me.btnRunInFabTest.TabIndex = 58
        Me.btnRunInFabTest.TabStop = False
        Me.btnRunInFabTest.Text = "RUN IN FAB TEST"
        Me.btnRunInFabTest.UseVisualStyleBackColor = False
        Me.btnRunInFabTest.Visible = False
        '
        'btnResetAllQtyCut
        '
        Me.btnResetAllQtyCut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnResetAllQtyCut.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnResetAllQtyCut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnResetAllQtyCut.FlatAppearance.BorderSize = 4
        Me.btnResetAllQtyCut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetAllQtyCut.ForeColor = System.Drawing.Color.White
        Me.btnResetAllQtyCut.Location = New System.Drawing.Point(22, 14)
        Me.btnResetAllQtyCut.Name = "btnResetAllQtyCut"
        Me.btnResetAllQtyCut.Size = New System.Drawing.Size(209, 43)
        Me.btnResetAllQtyCut.TabIndex = 54
        Me.btnResetAllQtyCut.TabStop = False
        Me.btnResetAllQtyCut.Text = "RESET ALL QTY CUT"
        Me.btnResetAllQtyCut.UseVisualStyleBackColor = False
        '
        'btnViewPatternData
        '
        Me.btnViewPatternData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnViewPatternData.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnViewPatternData.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnViewPatternData.FlatAppearance.BorderSize = 4
        Me.btnViewPatternData.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPatternData.ForeColor = System.Drawing.Color.White
        Me.btnViewPatternData.Location = New System.Drawing.Point(818, 14)
        Me.btnViewPatternData.Name = "btnViewPatternData"
        Me.btnViewPatternData.Size = New System.Drawing.Size(142, 43)
        Me.btnViewPatternData.TabIndex = 57
        Me.btnViewPatternData.TabStop = False
        Me.btnViewPatternData.Text = "VIEW PATTERN"
        Me.btnViewPatternData.UseVisualStyleBackColor = False
        Me.btnViewPatternData.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnPrintTag, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkMiterTag, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(257, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.77311!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 67.22689!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(248, 65)
        Me.TableLayoutPanel3.TabIndex = 58
        '
        'btnPrintTag
        '
        Me.btnPrintTag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintTag.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnPrintTag.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrintTag.FlatAppearance.BorderSize = 4
        Me.btnPrintTag.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTag.ForeColor = System.Drawing.Color.White
        Me.btnPrintTag.Location = New System.Drawing.Point(58, 24)
        Me.btnPrintTag.Name = "btnPrintTag"
        Me.btnPrintTag.Size = New System.Drawing.Size(131, 38)
        Me.btnPrintTag.TabIndex = 56
        Me.btnPrintTag.TabStop = False
        Me.btnPrintTag.Text = "PRINT TAG"
        Me.btnPrintTag.UseVisualStyleBackColor = False
        '
        'chkMiterTag
        '
        Me.chkMiterTag.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkMiterTag.AutoSize = True
        Me.chkMiterTag.Location = New System.Drawing.Point(63, 3)
        Me.chkMiterTag.Name = "chkMiterTag"
        Me.chkMiterTag.Size = New System.Drawing.Size(121, 15)
        Me.chkMiterTag.TabIndex = 57
        Me.chkMiterTag.Text = "PRINT MITER TAG"
        Me.chkMiterTag.UseVisualStyleBackColor = True
        Me.chkMiterTag.Visible = False
        '
        'btnViewFabs
        '
        Me.btnViewFabs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnViewFabs.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnViewFabs.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnViewFabs.FlatAppearance.BorderSize = 4
        Me.btnViewFabs.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewFabs.ForeColor = System.Drawing.Color.White
        Me.btnViewFabs.Location = New System.Drawing.Point(32, 9)
        Me.btnViewFabs.Name = "btnViewFabs"
        Me.btnViewFabs.Size = New System.Drawing.Size(148, 43)
        Me.btnViewFabs.TabIndex = 55
        Me.btnViewFabs.TabStop = False
        Me.btnViewFabs.Text = "VIEW FABS"
        Me.btnViewFabs.UseVisualStyleBackColor = False
        '
        'ctlFab2Cutlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ctlFab2Cutlist"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.fgFabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgCutList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
