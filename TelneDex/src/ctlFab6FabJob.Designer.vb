Partial Class ctlFab6FabJob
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
        Me.lblCutListName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStockSize = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMinLength = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtYield = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTrim = New System.Windows.Forms.TextBox()
        Me.lblDrop = New System.Windows.Forms.Label()
        Me.txtDrop = New System.Windows.Forms.TextBox()
        Me.lblMultiplier = New System.Windows.Forms.Label()
        Me.tlpExtrusion1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpExtrusion2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpExtrusion3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpExtrusion4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpExtrusion5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCurrentPattern = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalPatterns = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPrevPattern = New System.Windows.Forms.Button()
        Me.btnNextPattern = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnPrevRecord = New System.Windows.Forms.Button()
        Me.btnNextRecord = New System.Windows.Forms.Button()
        Me.btnChangeMillSize = New System.Windows.Forms.Button()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.lblUnloaderMethod = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.picDie = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel = New System.Windows.Forms.Panel()
        Me.lblFence = New System.Windows.Forms.Label()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.txtFinish = New System.Windows.Forms.TextBox()
        Me.picUser = New System.Windows.Forms.PictureBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtUserLevel = New System.Windows.Forms.TextBox()
        Me.fgPatternDetails = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgRawData = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPusherPosition = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMeasuredLength = New System.Windows.Forms.TextBox()
        Me.lblAngle = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.lblSawRPM = New System.Windows.Forms.Label()
        Me.txtSawRPM = New System.Windows.Forms.TextBox()
        Me.lblSawTorque = New System.Windows.Forms.Label()
        Me.txtSawTorque = New System.Windows.Forms.TextBox()
        Me.lblDrillTemp = New System.Windows.Forms.Label()
        Me.txtDrillTemp = New System.Windows.Forms.TextBox()
        Me.tsSawInfo = New JCS.ToggleSwitch()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fgFabList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCutList = New System.Windows.Forms.Button()
        Me.btnPullList = New System.Windows.Forms.Button()
        Me.btnPrintTag = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlpExtrusion1.SuspendLayout()
        Me.tlpExtrusion2.SuspendLayout()
        Me.tlpExtrusion3.SuspendLayout()
        Me.tlpExtrusion4.SuspendLayout()
        Me.tlpExtrusion5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.panFenceSideLabel.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgPatternDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgRawData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgFabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.fgFabList, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 6)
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
        Me.Label3.Text = "FAB JOB"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Controls.Add(Me.lblMultiplier)
        Me.Panel4.Controls.Add(Me.tlpExtrusion1)
        Me.Panel4.Controls.Add(Me.tlpExtrusion2)
        Me.Panel4.Controls.Add(Me.tlpExtrusion3)
        Me.Panel4.Controls.Add(Me.tlpExtrusion4)
        Me.Panel4.Controls.Add(Me.tlpExtrusion5)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.txtCurrentPattern)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.txtTotalPatterns)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.btnChangeMillSize)
        Me.Panel4.Controls.Add(Me.btnSkip)
        Me.Panel4.Controls.Add(Me.lblUnloaderMethod)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblCutListName)
        Me.Panel1.Location = New System.Drawing.Point(10, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 30)
        Me.Panel1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 30)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "CUT LIST:"
        '
        'lblCutListName
        '
        Me.lblCutListName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCutListName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCutListName.Location = New System.Drawing.Point(110, 0)
        Me.lblCutListName.Name = "lblCutListName"
        Me.lblCutListName.Size = New System.Drawing.Size(490, 30)
        Me.lblCutListName.TabIndex = 6
        Me.lblCutListName.Text = ""
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 10
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtStockSize, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtMinLength, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtYield, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTrim, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDrop, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDrop, 9, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 34)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(999, 34)
        Me.TableLayoutPanel3.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "STOCK"
        '
        'txtStockSize
        '
        Me.txtStockSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStockSize.Name = "txtStockSize"
        Me.txtStockSize.TabIndex = 9
        Me.txtStockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStockSize.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "MIN LEN"
        '
        'txtMinLength
        '
        Me.txtMinLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinLength.Name = "txtMinLength"
        Me.txtMinLength.TabIndex = 11
        Me.txtMinLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMinLength.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "YIELD"
        '
        'txtYield
        '
        Me.txtYield.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYield.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtYield.Name = "txtYield"
        Me.txtYield.TabIndex = 13
        Me.txtYield.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtYield.ReadOnly = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "TRIM"
        '
        'txtTrim
        '
        Me.txtTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTrim.Name = "txtTrim"
        Me.txtTrim.TabIndex = 15
        Me.txtTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTrim.ReadOnly = True
        '
        'lblDrop
        '
        Me.lblDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDrop.Name = "lblDrop"
        Me.lblDrop.TabIndex = 16
        Me.lblDrop.Text = "DROP"
        '
        'txtDrop
        '
        Me.txtDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDrop.Name = "txtDrop"
        Me.txtDrop.TabIndex = 17
        Me.txtDrop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDrop.ReadOnly = True
        '
        'lblMultiplier
        '
        Me.lblMultiplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMultiplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMultiplier.Location = New System.Drawing.Point(10, 69)
        Me.lblMultiplier.Name = "lblMultiplier"
        Me.lblMultiplier.Size = New System.Drawing.Size(38, 42)
        Me.lblMultiplier.TabIndex = 18
        Me.lblMultiplier.Text = "1x"
        Me.lblMultiplier.Visible = False
        '
        'tlpExtrusion1
        '
        Me.tlpExtrusion1.ColumnCount = 1
        Me.tlpExtrusion1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion1.RowCount = 1
        Me.tlpExtrusion1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion1.BackColor = System.Drawing.Color.White
        Me.tlpExtrusion1.Location = New System.Drawing.Point(10, 69)
        Me.tlpExtrusion1.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpExtrusion1.Name = "tlpExtrusion1"
        Me.tlpExtrusion1.Size = New System.Drawing.Size(999, 42)
        Me.tlpExtrusion1.TabIndex = 19
        '
        'tlpExtrusion2
        '
        Me.tlpExtrusion2.ColumnCount = 1
        Me.tlpExtrusion2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion2.RowCount = 1
        Me.tlpExtrusion2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion2.BackColor = System.Drawing.Color.White
        Me.tlpExtrusion2.Location = New System.Drawing.Point(10, 77)
        Me.tlpExtrusion2.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpExtrusion2.Name = "tlpExtrusion2"
        Me.tlpExtrusion2.Size = New System.Drawing.Size(999, 6)
        Me.tlpExtrusion2.TabIndex = 20
        Me.tlpExtrusion2.Visible = False
        '
        'tlpExtrusion3
        '
        Me.tlpExtrusion3.ColumnCount = 1
        Me.tlpExtrusion3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion3.RowCount = 1
        Me.tlpExtrusion3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion3.BackColor = System.Drawing.Color.White
        Me.tlpExtrusion3.Location = New System.Drawing.Point(10, 85)
        Me.tlpExtrusion3.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpExtrusion3.Name = "tlpExtrusion3"
        Me.tlpExtrusion3.Size = New System.Drawing.Size(999, 6)
        Me.tlpExtrusion3.TabIndex = 21
        Me.tlpExtrusion3.Visible = False
        '
        'tlpExtrusion4
        '
        Me.tlpExtrusion4.ColumnCount = 1
        Me.tlpExtrusion4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion4.RowCount = 1
        Me.tlpExtrusion4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion4.BackColor = System.Drawing.Color.White
        Me.tlpExtrusion4.Location = New System.Drawing.Point(10, 93)
        Me.tlpExtrusion4.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpExtrusion4.Name = "tlpExtrusion4"
        Me.tlpExtrusion4.Size = New System.Drawing.Size(999, 6)
        Me.tlpExtrusion4.TabIndex = 22
        Me.tlpExtrusion4.Visible = False
        '
        'tlpExtrusion5
        '
        Me.tlpExtrusion5.ColumnCount = 1
        Me.tlpExtrusion5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion5.RowCount = 1
        Me.tlpExtrusion5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpExtrusion5.BackColor = System.Drawing.Color.White
        Me.tlpExtrusion5.Location = New System.Drawing.Point(10, 101)
        Me.tlpExtrusion5.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpExtrusion5.Name = "tlpExtrusion5"
        Me.tlpExtrusion5.Size = New System.Drawing.Size(999, 6)
        Me.tlpExtrusion5.TabIndex = 23
        Me.tlpExtrusion5.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(10, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 30)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "PATTERN"
        '
        'txtCurrentPattern
        '
        Me.txtCurrentPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPattern.Location = New System.Drawing.Point(120, 118)
        Me.txtCurrentPattern.Name = "txtCurrentPattern"
        Me.txtCurrentPattern.Size = New System.Drawing.Size(60, 29)
        Me.txtCurrentPattern.TabIndex = 25
        Me.txtCurrentPattern.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCurrentPattern.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(184, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 30)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "OF"
        '
        'txtTotalPatterns
        '
        Me.txtTotalPatterns.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPatterns.Location = New System.Drawing.Point(224, 118)
        Me.txtTotalPatterns.Name = "txtTotalPatterns"
        Me.txtTotalPatterns.Size = New System.Drawing.Size(60, 29)
        Me.txtTotalPatterns.TabIndex = 27
        Me.txtTotalPatterns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTotalPatterns.ReadOnly = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnPrevPattern, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnNextPattern, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(300, 114)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(320, 44)
        Me.TableLayoutPanel2.TabIndex = 28
        '
        'btnPrevPattern
        '
        Me.btnPrevPattern.BackColor = System.Drawing.Color.DimGray
        Me.btnPrevPattern.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrevPattern.FlatAppearance.BorderSize = 4
        Me.btnPrevPattern.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevPattern.ForeColor = System.Drawing.Color.White
        Me.btnPrevPattern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrevPattern.Name = "btnPrevPattern"
        Me.btnPrevPattern.TabIndex = 29
        Me.btnPrevPattern.TabStop = False
        Me.btnPrevPattern.Text = "PREV PATTERN"
        Me.btnPrevPattern.UseVisualStyleBackColor = False
        '
        'btnNextPattern
        '
        Me.btnNextPattern.BackColor = System.Drawing.Color.DimGray
        Me.btnNextPattern.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNextPattern.FlatAppearance.BorderSize = 4
        Me.btnNextPattern.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextPattern.ForeColor = System.Drawing.Color.White
        Me.btnNextPattern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNextPattern.Name = "btnNextPattern"
        Me.btnNextPattern.TabIndex = 30
        Me.btnNextPattern.TabStop = False
        Me.btnNextPattern.Text = "NEXT PATTERN"
        Me.btnNextPattern.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnPrevRecord)
        Me.Panel2.Controls.Add(Me.btnNextRecord)
        Me.Panel2.Location = New System.Drawing.Point(630, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(320, 44)
        Me.Panel2.TabIndex = 31
        '
        'btnPrevRecord
        '
        Me.btnPrevRecord.BackColor = System.Drawing.Color.DimGray
        Me.btnPrevRecord.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrevRecord.FlatAppearance.BorderSize = 4
        Me.btnPrevRecord.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevRecord.ForeColor = System.Drawing.Color.White
        Me.btnPrevRecord.Location = New System.Drawing.Point(0, 0)
        Me.btnPrevRecord.Name = "btnPrevRecord"
        Me.btnPrevRecord.Size = New System.Drawing.Size(155, 42)
        Me.btnPrevRecord.TabIndex = 32
        Me.btnPrevRecord.TabStop = False
        Me.btnPrevRecord.Text = "PREV RECORD"
        Me.btnPrevRecord.UseVisualStyleBackColor = False
        '
        'btnNextRecord
        '
        Me.btnNextRecord.BackColor = System.Drawing.Color.DimGray
        Me.btnNextRecord.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNextRecord.FlatAppearance.BorderSize = 4
        Me.btnNextRecord.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextRecord.ForeColor = System.Drawing.Color.White
        Me.btnNextRecord.Location = New System.Drawing.Point(160, 0)
        Me.btnNextRecord.Name = "btnNextRecord"
        Me.btnNextRecord.Size = New System.Drawing.Size(155, 42)
        Me.btnNextRecord.TabIndex = 33
        Me.btnNextRecord.TabStop = False
        Me.btnNextRecord.Text = "NEXT RECORD"
        Me.btnNextRecord.UseVisualStyleBackColor = False
        '
        'btnChangeMillSize
        '
        Me.btnChangeMillSize.BackColor = System.Drawing.Color.DimGray
        Me.btnChangeMillSize.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnChangeMillSize.FlatAppearance.BorderSize = 4
        Me.btnChangeMillSize.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeMillSize.ForeColor = System.Drawing.Color.White
        Me.btnChangeMillSize.Location = New System.Drawing.Point(10, 160)
        Me.btnChangeMillSize.Name = "btnChangeMillSize"
        Me.btnChangeMillSize.Size = New System.Drawing.Size(200, 28)
        Me.btnChangeMillSize.TabIndex = 34
        Me.btnChangeMillSize.TabStop = False
        Me.btnChangeMillSize.Text = "CHANGE MILL SIZE"
        Me.btnChangeMillSize.UseVisualStyleBackColor = False
        Me.btnChangeMillSize.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'btnSkip
        '
        Me.btnSkip.BackColor = System.Drawing.Color.DimGray
        Me.btnSkip.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSkip.FlatAppearance.BorderSize = 4
        Me.btnSkip.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSkip.ForeColor = System.Drawing.Color.White
        Me.btnSkip.Location = New System.Drawing.Point(220, 160)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(120, 28)
        Me.btnSkip.TabIndex = 35
        Me.btnSkip.TabStop = False
        Me.btnSkip.Text = "SKIP"
        Me.btnSkip.UseVisualStyleBackColor = False
        Me.btnSkip.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'lblUnloaderMethod
        '
        Me.lblUnloaderMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnloaderMethod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnloaderMethod.Location = New System.Drawing.Point(350, 160)
        Me.lblUnloaderMethod.Name = "lblUnloaderMethod"
        Me.lblUnloaderMethod.Size = New System.Drawing.Size(400, 28)
        Me.lblUnloaderMethod.TabIndex = 36
        Me.lblUnloaderMethod.Text = ""
        Me.lblUnloaderMethod.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.picDie)
        Me.Panel5.Controls.Add(Me.panFenceSideLabel)
        Me.Panel5.Controls.Add(Me.txtPartNumber)
        Me.Panel5.Controls.Add(Me.txtFinish)
        Me.Panel5.Controls.Add(Me.picUser)
        Me.Panel5.Controls.Add(Me.txtUserName)
        Me.Panel5.Controls.Add(Me.txtUserLevel)
        Me.Panel5.Controls.Add(Me.fgPatternDetails)
        Me.Panel5.Controls.Add(Me.fgRawData)
        Me.Panel5.Controls.Add(Me.C1FlexGrid1)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.txtPusherPosition)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.txtMeasuredLength)
        Me.Panel5.Controls.Add(Me.lblAngle)
        Me.Panel5.Controls.Add(Me.txtAngle)
        Me.Panel5.Controls.Add(Me.lblSawRPM)
        Me.Panel5.Controls.Add(Me.txtSawRPM)
        Me.Panel5.Controls.Add(Me.lblSawTorque)
        Me.Panel5.Controls.Add(Me.txtSawTorque)
        Me.Panel5.Controls.Add(Me.lblDrillTemp)
        Me.Panel5.Controls.Add(Me.txtDrillTemp)
        Me.Panel5.Controls.Add(Me.tsSawInfo)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabIndex = 37
        '
        'picDie
        '
        Me.picDie.BackColor = System.Drawing.Color.White
        Me.picDie.Location = New System.Drawing.Point(10, 4)
        Me.picDie.Name = "picDie"
        Me.picDie.Size = New System.Drawing.Size(110, 140)
        Me.picDie.TabIndex = 38
        Me.picDie.TabStop = False
        Me.picDie.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'panFenceSideLabel
        '
        Me.panFenceSideLabel.Controls.Add(Me.lblFence)
        Me.panFenceSideLabel.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel.Location = New System.Drawing.Point(120, 4)
        Me.panFenceSideLabel.Name = "panFenceSideLabel"
        Me.panFenceSideLabel.Size = New System.Drawing.Size(25, 140)
        Me.panFenceSideLabel.TabIndex = 39
        '
        'lblFence
        '
        Me.lblFence.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence.Name = "lblFence"
        Me.lblFence.TabIndex = 40
        Me.lblFence.Text = "F
E
N
C
E"
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber.Location = New System.Drawing.Point(10, 148)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(135, 29)
        Me.txtPartNumber.TabIndex = 41
        Me.txtPartNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPartNumber.ReadOnly = True
        '
        'txtFinish
        '
        Me.txtFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinish.Location = New System.Drawing.Point(10, 180)
        Me.txtFinish.Name = "txtFinish"
        Me.txtFinish.Size = New System.Drawing.Size(135, 29)
        Me.txtFinish.TabIndex = 42
        Me.txtFinish.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFinish.ReadOnly = True
        '
        'picUser
        '
        Me.picUser.Location = New System.Drawing.Point(10, 214)
        Me.picUser.Name = "picUser"
        Me.picUser.Size = New System.Drawing.Size(60, 60)
        Me.picUser.TabIndex = 43
        Me.picUser.TabStop = False
        Me.picUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picUser.Visible = False
        '
        'txtUserName
        '
        Me.txtUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.Location = New System.Drawing.Point(74, 214)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(120, 29)
        Me.txtUserName.TabIndex = 44
        Me.txtUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtUserName.ReadOnly = True
        Me.txtUserName.Visible = False
        '
        'txtUserLevel
        '
        Me.txtUserLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserLevel.Location = New System.Drawing.Point(74, 246)
        Me.txtUserLevel.Name = "txtUserLevel"
        Me.txtUserLevel.Size = New System.Drawing.Size(120, 29)
        Me.txtUserLevel.TabIndex = 45
        Me.txtUserLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtUserLevel.ReadOnly = True
        Me.txtUserLevel.Visible = False
        '
        'fgPatternDetails
        '
        Me.fgPatternDetails.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgPatternDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fgPatternDetails.Rows.DefaultSize = 25
        Me.fgPatternDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fgPatternDetails.Location = New System.Drawing.Point(200, 4)
        Me.fgPatternDetails.Name = "fgPatternDetails"
        Me.fgPatternDetails.Size = New System.Drawing.Size(560, 230)
        Me.fgPatternDetails.TabIndex = 46
        '
        'fgRawData
        '
        Me.fgRawData.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgRawData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fgRawData.Rows.DefaultSize = 25
        Me.fgRawData.Location = New System.Drawing.Point(200, 4)
        Me.fgRawData.Name = "fgRawData"
        Me.fgRawData.Size = New System.Drawing.Size(100, 50)
        Me.fgRawData.TabIndex = 47
        Me.fgRawData.Visible = False
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.C1FlexGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.C1FlexGrid1.Rows.DefaultSize = 25
        Me.C1FlexGrid1.Location = New System.Drawing.Point(300, 4)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Size = New System.Drawing.Size(100, 50)
        Me.C1FlexGrid1.TabIndex = 48
        Me.C1FlexGrid1.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(770, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 29)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "PUSHER POS"
        '
        'txtPusherPosition
        '
        Me.txtPusherPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPusherPosition.Location = New System.Drawing.Point(912, 4)
        Me.txtPusherPosition.Name = "txtPusherPosition"
        Me.txtPusherPosition.Size = New System.Drawing.Size(100, 29)
        Me.txtPusherPosition.TabIndex = 50
        Me.txtPusherPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPusherPosition.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(770, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 29)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "MEASURED"
        '
        'txtMeasuredLength
        '
        Me.txtMeasuredLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredLength.Location = New System.Drawing.Point(912, 37)
        Me.txtMeasuredLength.Name = "txtMeasuredLength"
        Me.txtMeasuredLength.Size = New System.Drawing.Size(100, 29)
        Me.txtMeasuredLength.TabIndex = 52
        Me.txtMeasuredLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMeasuredLength.ReadOnly = True
        '
        'lblAngle
        '
        Me.lblAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAngle.Location = New System.Drawing.Point(770, 70)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(140, 29)
        Me.lblAngle.TabIndex = 53
        Me.lblAngle.Text = "SAW ANGLE"
        Me.lblAngle.Visible = False
        '
        'txtAngle
        '
        Me.txtAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAngle.Location = New System.Drawing.Point(912, 70)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(100, 29)
        Me.txtAngle.TabIndex = 54
        Me.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAngle.ReadOnly = True
        Me.txtAngle.Visible = False
        '
        'lblSawRPM
        '
        Me.lblSawRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSawRPM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSawRPM.Location = New System.Drawing.Point(770, 103)
        Me.lblSawRPM.Name = "lblSawRPM"
        Me.lblSawRPM.Size = New System.Drawing.Size(140, 29)
        Me.lblSawRPM.TabIndex = 55
        Me.lblSawRPM.Text = "SAW RPM"
        Me.lblSawRPM.Visible = False
        '
        'txtSawRPM
        '
        Me.txtSawRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawRPM.Location = New System.Drawing.Point(912, 103)
        Me.txtSawRPM.Name = "txtSawRPM"
        Me.txtSawRPM.Size = New System.Drawing.Size(100, 29)
        Me.txtSawRPM.TabIndex = 56
        Me.txtSawRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSawRPM.ReadOnly = True
        Me.txtSawRPM.Visible = False
        '
        'lblSawTorque
        '
        Me.lblSawTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSawTorque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSawTorque.Location = New System.Drawing.Point(770, 136)
        Me.lblSawTorque.Name = "lblSawTorque"
        Me.lblSawTorque.Size = New System.Drawing.Size(140, 29)
        Me.lblSawTorque.TabIndex = 57
        Me.lblSawTorque.Text = "SAW TORQUE"
        Me.lblSawTorque.Visible = False
        '
        'txtSawTorque
        '
        Me.txtSawTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawTorque.Location = New System.Drawing.Point(912, 136)
        Me.txtSawTorque.Name = "txtSawTorque"
        Me.txtSawTorque.Size = New System.Drawing.Size(100, 29)
        Me.txtSawTorque.TabIndex = 58
        Me.txtSawTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSawTorque.ReadOnly = True
        Me.txtSawTorque.Visible = False
        '
        'lblDrillTemp
        '
        Me.lblDrillTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrillTemp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDrillTemp.Location = New System.Drawing.Point(770, 169)
        Me.lblDrillTemp.Name = "lblDrillTemp"
        Me.lblDrillTemp.Size = New System.Drawing.Size(140, 29)
        Me.lblDrillTemp.TabIndex = 59
        Me.lblDrillTemp.Text = "DRILL TEMP"
        Me.lblDrillTemp.Visible = False
        '
        'txtDrillTemp
        '
        Me.txtDrillTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrillTemp.Location = New System.Drawing.Point(912, 169)
        Me.txtDrillTemp.Name = "txtDrillTemp"
        Me.txtDrillTemp.Size = New System.Drawing.Size(100, 29)
        Me.txtDrillTemp.TabIndex = 60
        Me.txtDrillTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDrillTemp.ReadOnly = True
        Me.txtDrillTemp.Visible = False
        '
        'tsSawInfo
        '
        Me.tsSawInfo.Location = New System.Drawing.Point(912, 202)
        Me.tsSawInfo.Name = "tsSawInfo"
        Me.tsSawInfo.Size = New System.Drawing.Size(70, 30)
        Me.tsSawInfo.TabIndex = 61
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.BackColor = System.Drawing.Color.Gray
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 62
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "FAB LIST"
        '
        'fgFabList
        '
        Me.fgFabList.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fgFabList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fgFabList.Rows.DefaultSize = 25
        Me.fgFabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFabList.Name = "fgFabList"
        Me.fgFabList.TabIndex = 64
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lblStatus)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 65
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TabIndex = 66
        Me.lblStatus.Text = ""
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.TabIndex = 67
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
        Me.tlpBottomMenu.TabIndex = 68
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
        Me.btnExit.TabIndex = 69
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        Me.btnExit.BackgroundImage = My.Resources.Resources.Exit1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnCutList, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnPullList, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnPrintTag, 2, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.TabIndex = 70
        '
        'btnCutList
        '
        Me.btnCutList.BackColor = System.Drawing.Color.DimGray
        Me.btnCutList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutList.FlatAppearance.BorderSize = 4
        Me.btnCutList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutList.ForeColor = System.Drawing.Color.White
        Me.btnCutList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCutList.Name = "btnCutList"
        Me.btnCutList.Size = New System.Drawing.Size(131, 43)
        Me.btnCutList.TabIndex = 71
        Me.btnCutList.TabStop = False
        Me.btnCutList.Text = "CUT LIST"
        Me.btnCutList.UseVisualStyleBackColor = False
        Me.btnCutList.Visible = False
        '
        'btnPullList
        '
        Me.btnPullList.BackColor = System.Drawing.Color.DimGray
        Me.btnPullList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPullList.FlatAppearance.BorderSize = 4
        Me.btnPullList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPullList.ForeColor = System.Drawing.Color.White
        Me.btnPullList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPullList.Name = "btnPullList"
        Me.btnPullList.Size = New System.Drawing.Size(131, 43)
        Me.btnPullList.TabIndex = 72
        Me.btnPullList.TabStop = False
        Me.btnPullList.Text = "PULL LIST"
        Me.btnPullList.UseVisualStyleBackColor = False
        '
        'btnPrintTag
        '
        Me.btnPrintTag.BackColor = System.Drawing.Color.DimGray
        Me.btnPrintTag.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrintTag.FlatAppearance.BorderSize = 4
        Me.btnPrintTag.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTag.ForeColor = System.Drawing.Color.White
        Me.btnPrintTag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrintTag.Name = "btnPrintTag"
        Me.btnPrintTag.Size = New System.Drawing.Size(131, 43)
        Me.btnPrintTag.TabIndex = 73
        Me.btnPrintTag.TabStop = False
        Me.btnPrintTag.Text = "PRINT TAG"
        Me.btnPrintTag.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnStop, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnStart, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 74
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
        Me.btnStop.TabIndex = 75
        Me.btnStop.TabStop = False
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = False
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
        Me.btnStart.TabIndex = 76
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 77
        Me.ctlMainMenuButton1.TabStop = False
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 78
        Me.ctlBackButton1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'ctlFab6FabJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlFab6FabJob"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.tlpExtrusion1.ResumeLayout(False)
        Me.tlpExtrusion2.ResumeLayout(False)
        Me.tlpExtrusion3.ResumeLayout(False)
        Me.tlpExtrusion4.ResumeLayout(False)
        Me.tlpExtrusion5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.panFenceSideLabel.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgPatternDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgRawData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgFabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Private WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents tlpExtrusion1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDrop As System.Windows.Forms.Label
    Friend WithEvents txtStockSize As System.Windows.Forms.TextBox
    Friend WithEvents txtMinLength As System.Windows.Forms.TextBox
    Friend WithEvents txtYield As System.Windows.Forms.TextBox
    Friend WithEvents txtTrim As System.Windows.Forms.TextBox
    Friend WithEvents txtDrop As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnPrevRecord As System.Windows.Forms.Button
    Friend WithEvents btnNextRecord As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNextPattern As System.Windows.Forms.Button
    Friend WithEvents btnPrevPattern As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentPattern As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPatterns As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCutListName As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtMeasuredLength As System.Windows.Forms.TextBox
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCutList As Button
    Friend WithEvents btnPrintTag As Button
    Friend WithEvents btnPullList As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnStop As Button
    Friend WithEvents btnStart As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents txtUserLevel As TextBox
    Friend WithEvents txtUserName As TextBox
    Friend WithEvents picUser As PictureBox
    Friend WithEvents txtFinish As TextBox
    Friend WithEvents txtPartNumber As TextBox
    Friend WithEvents picDie As PictureBox
    Friend WithEvents panFenceSideLabel As Panel
    Friend WithEvents lblFence As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents tlpExtrusion3 As TableLayoutPanel
    Friend WithEvents tlpExtrusion4 As TableLayoutPanel
    Friend WithEvents tlpExtrusion2 As TableLayoutPanel
    Friend WithEvents tlpExtrusion5 As TableLayoutPanel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents fgPatternDetails As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgFabList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label4 As Label
    Friend WithEvents txtPusherPosition As TextBox
    Friend WithEvents fgRawData As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnChangeMillSize As Button
    Friend WithEvents lblSawRPM As Label
    Friend WithEvents txtSawRPM As TextBox
    Friend WithEvents lblSawTorque As Label
    Friend WithEvents txtSawTorque As TextBox
End Class
