Partial Class ctlFabTestNew
    Inherits BaseUC


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletBOTTOM = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtLengthBOTTOM = New System.Windows.Forms.TextBox()
        Me.txtDIABOTTOM = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBack = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletBack = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLengthBack = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDiaBack = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tlpFront = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletFRONT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtLengthFRONT = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDIAFRONT = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletTOP = New System.Windows.Forms.TextBox()
        Me.txtLengthTOP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDIATOP = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.components = New System.ComponentModel.Container()
        Me.ctlBackButton2 = New TelneDex.ctlBackButton()
        Me.ctlMainMenuButton2 = New TelneDex.ctlMainMenuButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHSawOut = New System.Windows.Forms.Button()
        Me.btnHSawIn = New System.Windows.Forms.Button()
        Me.btnHFabOut = New System.Windows.Forms.Button()
        Me.btnHFabIn = New System.Windows.Forms.Button()
        Me.btnFunctionsFabPart = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPusherPos = New System.Windows.Forms.Button()
        Me.txtPusherPos = New System.Windows.Forms.TextBox()
        Me.btnSelectPart = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtIPlaneBack = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.txtIPlaneFront = New System.Windows.Forms.TextBox()
        Me.txtIPlaneTop = New System.Windows.Forms.TextBox()
        Me.txtIPlaneBottom = New System.Windows.Forms.TextBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.picDie = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cboChuckTOP = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboToolTop = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.cboChuckFront = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboToolFront = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtRPMFront = New System.Windows.Forms.TextBox()
        Me.txtFeedFront = New System.Windows.Forms.TextBox()
        Me.txtStepRPMFront = New System.Windows.Forms.TextBox()
        Me.txtStepFeedFront = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRPMTop = New System.Windows.Forms.TextBox()
        Me.txtFeedTop = New System.Windows.Forms.TextBox()
        Me.txtStepRPMTop = New System.Windows.Forms.TextBox()
        Me.txtStepFeedTop = New System.Windows.Forms.TextBox()
        Me.cboChuckBack = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboToolBack = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtRPMBack = New System.Windows.Forms.TextBox()
        Me.txtFeedBack = New System.Windows.Forms.TextBox()
        Me.txtStepRPMBack = New System.Windows.Forms.TextBox()
        Me.txtStepFeedBack = New System.Windows.Forms.TextBox()
        Me.cboChuckBottom = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboToolBottom = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtRPMBottom = New System.Windows.Forms.TextBox()
        Me.txtFeedBottom = New System.Windows.Forms.TextBox()
        Me.txtStepRPMBottom = New System.Windows.Forms.TextBox()
        Me.txtStepFeedBottom = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnVFabIn = New System.Windows.Forms.Button()
        Me.btnVFabOut = New System.Windows.Forms.Button()
        Me.btnVSawOut = New System.Windows.Forms.Button()
        Me.btnVSawIn = New System.Windows.Forms.Button()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkKeepClampsOn = New System.Windows.Forms.CheckBox()
        Me.chkPosFromDrills = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnCutTest = New System.Windows.Forms.Button()
        Me.chkOil = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpBack.SuspendLayout()
        Me.tlpFront.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpBottom.ColumnCount = 2
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66395!))
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35551!))
        Me.tlpBottom.Controls.Add(Me.txtColletBOTTOM, 1, 4)
        Me.tlpBottom.Controls.Add(Me.Label48, 0, 4)
        Me.tlpBottom.Controls.Add(Me.txtLengthBOTTOM, 1, 3)
        Me.tlpBottom.Controls.Add(Me.txtDIABOTTOM, 1, 2)
        Me.tlpBottom.Controls.Add(Me.Label47, 0, 0)
        Me.tlpBottom.Location = New System.Drawing.Point(39, 193)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 6
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.Size = New System.Drawing.Size(229, 179)
        Me.tlpBottom.TabIndex = 101
        Me.txtColletBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletBOTTOM.Enabled = False
        Me.txtColletBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletBOTTOM.Location = New System.Drawing.Point(121, 119)
        Me.txtColletBOTTOM.Name = "txtColletBOTTOM"
        Me.txtColletBOTTOM.Size = New System.Drawing.Size(105, 24)
        Me.txtColletBOTTOM.TabIndex = 56
        Me.txtColletBOTTOM.Text = "1/4"
        Me.txtColletBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(56, 123)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 15)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "COLLET"
        Me.txtLengthBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthBOTTOM.Enabled = False
        Me.txtLengthBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthBOTTOM.Location = New System.Drawing.Point(121, 90)
        Me.txtLengthBOTTOM.Name = "txtLengthBOTTOM"
        Me.txtLengthBOTTOM.Size = New System.Drawing.Size(105, 24)
        Me.txtLengthBOTTOM.TabIndex = 63
        Me.txtLengthBOTTOM.Text = "2.66"
        Me.txtLengthBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDIABOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIABOTTOM.Enabled = False
        Me.txtDIABOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIABOTTOM.Location = New System.Drawing.Point(121, 61)
        Me.txtDIABOTTOM.Name = "txtDIABOTTOM"
        Me.txtDIABOTTOM.Size = New System.Drawing.Size(105, 24)
        Me.txtDIABOTTOM.TabIndex = 62
        Me.txtDIABOTTOM.Text = "0.228"
        Me.txtDIABOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(29, 7)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(86, 15)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "HSK CHUCK"
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1010, 23)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "UNIQUE FABS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1029, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FAB TEST"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1029, 33)
        Me.Panel1.TabIndex = 33
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.19655!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.06561!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.56442!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.06561!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.1078!))
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(426, 55)
        Me.TableLayoutPanel6.TabIndex = 4
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel7, 3, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(3, 707)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1023, 55)
        Me.tlpBottomMenu.TabIndex = 40
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImage = Global.TelneDex.My.Resources.Resources.Exit1
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Location = New System.Drawing.Point(971, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 107
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.7533!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.2467!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(426, 55)
        Me.TableLayoutPanel7.TabIndex = 5
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.tlpBottomMenu, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.77198!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.22802!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1029, 765)
        Me.TableLayoutPanel4.TabIndex = 101
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tlpBack, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpFront, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpTop, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpBottom, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 5, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 323)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1023, 378)
        Me.TableLayoutPanel1.TabIndex = 48
        Me.tlpBack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpBack.ColumnCount = 2
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66139!))
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35314!))
        Me.tlpBack.Controls.Add(Me.txtColletBack, 1, 4)
        Me.tlpBack.Controls.Add(Me.Label6, 0, 4)
        Me.tlpBack.Controls.Add(Me.txtLengthBack, 1, 3)
        Me.tlpBack.Controls.Add(Me.Label7, 0, 3)
        Me.tlpBack.Controls.Add(Me.txtDiaBack, 1, 2)
        Me.tlpBack.Controls.Add(Me.Label8, 0, 2)
        Me.tlpBack.Controls.Add(Me.Label9, 0, 1)
        Me.tlpBack.Controls.Add(Me.Label10, 0, 0)
        Me.tlpBack.Location = New System.Drawing.Point(548, 193)
        Me.tlpBack.Name = "tlpBack"
        Me.tlpBack.RowCount = 6
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.Size = New System.Drawing.Size(229, 179)
        Me.tlpBack.TabIndex = 112
        Me.txtColletBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletBack.Enabled = False
        Me.txtColletBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletBack.Location = New System.Drawing.Point(121, 119)
        Me.txtColletBack.Name = "txtColletBack"
        Me.txtColletBack.Size = New System.Drawing.Size(105, 24)
        Me.txtColletBack.TabIndex = 34
        Me.txtColletBack.Text = "1/4"
        Me.txtColletBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "COLLET"
        Me.txtLengthBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthBack.Enabled = False
        Me.txtLengthBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthBack.Location = New System.Drawing.Point(121, 90)
        Me.txtLengthBack.Name = "txtLengthBack"
        Me.txtLengthBack.Size = New System.Drawing.Size(105, 24)
        Me.txtLengthBack.TabIndex = 41
        Me.txtLengthBack.Text = "2.66"
        Me.txtLengthBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(31, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 15)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "LENGTH (2)"
        Me.txtDiaBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiaBack.Enabled = False
        Me.txtDiaBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaBack.Location = New System.Drawing.Point(121, 61)
        Me.txtDiaBack.Name = "txtDiaBack"
        Me.txtDiaBack.Size = New System.Drawing.Size(105, 24)
        Me.txtDiaBack.TabIndex = 40
        Me.txtDiaBack.Text = "0.228"
        Me.txtDiaBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(64, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "DIA (1)"
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(29, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 15)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "TOOL NAME"
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(29, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 15)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "HSK CHUCK"
        Me.tlpFront.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpFront.ColumnCount = 2
        Me.tlpFront.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66139!))
        Me.tlpFront.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35314!))
        Me.tlpFront.Controls.Add(Me.txtColletFRONT, 1, 4)
        Me.tlpFront.Controls.Add(Me.Label30, 0, 4)
        Me.tlpFront.Controls.Add(Me.txtLengthFRONT, 1, 3)
        Me.tlpFront.Controls.Add(Me.Label37, 0, 3)
        Me.tlpFront.Controls.Add(Me.txtDIAFRONT, 1, 2)
        Me.tlpFront.Controls.Add(Me.Label36, 0, 2)
        Me.tlpFront.Controls.Add(Me.Label35, 0, 1)
        Me.tlpFront.Controls.Add(Me.Label29, 0, 0)
        Me.tlpFront.Location = New System.Drawing.Point(548, 6)
        Me.tlpFront.Name = "tlpFront"
        Me.tlpFront.RowCount = 6
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.Size = New System.Drawing.Size(229, 178)
        Me.tlpFront.TabIndex = 111
        Me.txtColletFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletFRONT.Enabled = False
        Me.txtColletFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletFRONT.Location = New System.Drawing.Point(121, 119)
        Me.txtColletFRONT.Name = "txtColletFRONT"
        Me.txtColletFRONT.Size = New System.Drawing.Size(105, 24)
        Me.txtColletFRONT.TabIndex = 34
        Me.txtColletFRONT.Text = "1/4"
        Me.txtColletFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(56, 123)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 15)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "COLLET"
        Me.txtLengthFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthFRONT.Enabled = False
        Me.txtLengthFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthFRONT.Location = New System.Drawing.Point(121, 90)
        Me.txtLengthFRONT.Name = "txtLengthFRONT"
        Me.txtLengthFRONT.Size = New System.Drawing.Size(105, 24)
        Me.txtLengthFRONT.TabIndex = 41
        Me.txtLengthFRONT.Text = "2.66"
        Me.txtLengthFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(31, 94)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 15)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "LENGTH (2)"
        Me.txtDIAFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIAFRONT.Enabled = False
        Me.txtDIAFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAFRONT.Location = New System.Drawing.Point(121, 61)
        Me.txtDIAFRONT.Name = "txtDIAFRONT"
        Me.txtDIAFRONT.Size = New System.Drawing.Size(105, 24)
        Me.txtDIAFRONT.TabIndex = 40
        Me.txtDIAFRONT.Text = "0.228"
        Me.txtDIAFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(64, 65)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 15)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "DIA (1)"
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(29, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(86, 15)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "TOOL NAME"
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(29, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 15)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "HSK CHUCK"
        Me.tlpTop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpTop.ColumnCount = 2
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.Controls.Add(Me.txtColletTOP, 1, 4)
        Me.tlpTop.Controls.Add(Me.txtLengthTOP, 1, 3)
        Me.tlpTop.Controls.Add(Me.Label19, 0, 3)
        Me.tlpTop.Controls.Add(Me.txtDIATOP, 1, 2)
        Me.tlpTop.Controls.Add(Me.Label18, 0, 2)
        Me.tlpTop.Controls.Add(Me.Label17, 0, 1)
        Me.tlpTop.Controls.Add(Me.Label11, 0, 0)
        Me.tlpTop.Controls.Add(Me.Label12, 0, 4)
        Me.tlpTop.Location = New System.Drawing.Point(39, 6)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 6
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.Size = New System.Drawing.Size(229, 178)
        Me.tlpTop.TabIndex = 107
        Me.txtColletTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletTOP.Enabled = False
        Me.txtColletTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletTOP.Location = New System.Drawing.Point(117, 119)
        Me.txtColletTOP.Name = "txtColletTOP"
        Me.txtColletTOP.Size = New System.Drawing.Size(109, 24)
        Me.txtColletTOP.TabIndex = 10
        Me.txtColletTOP.Text = "1/4"
        Me.txtColletTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLengthTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthTOP.Enabled = False
        Me.txtLengthTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthTOP.Location = New System.Drawing.Point(117, 90)
        Me.txtLengthTOP.Name = "txtLengthTOP"
        Me.txtLengthTOP.Size = New System.Drawing.Size(109, 24)
        Me.txtLengthTOP.TabIndex = 18
        Me.txtLengthTOP.Text = "2.66"
        Me.txtLengthTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(27, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "LENGTH (2)"
        Me.txtDIATOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIATOP.Enabled = False
        Me.txtDIATOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIATOP.Location = New System.Drawing.Point(117, 61)
        Me.txtDIATOP.Name = "txtDIATOP"
        Me.txtDIATOP.Size = New System.Drawing.Size(109, 24)
        Me.txtDIATOP.TabIndex = 17
        Me.txtDIATOP.Text = "0.228"
        Me.txtDIATOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(60, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "DIA (1)"
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(25, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 15)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "TOOL NAME"
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(25, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "HSK CHUCK"
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(52, 123)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "COLLET"
        Me.Panel7.BackColor = System.Drawing.Color.DimGray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(6, 193)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(24, 179)
        Me.Panel7.TabIndex = 103
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(-1, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 144)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "B" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel6.BackColor = System.Drawing.Color.DimGray
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(6, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(24, 178)
        Me.Panel6.TabIndex = 102
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(-2, 53)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(26, 72)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(515, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(24, 178)
        Me.Panel2.TabIndex = 104
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(-2, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 120)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(786, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(231, 178)
        Me.Panel3.TabIndex = 105
        Me.Panel4.BackColor = System.Drawing.Color.DimGray
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(515, 193)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 179)
        Me.Panel4.TabIndex = 106
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(-2, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 96)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "B" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "K"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(277, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(229, 178)
        Me.Panel5.TabIndex = 108
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(277, 193)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(229, 179)
        Me.Panel8.TabIndex = 109
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(786, 193)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(231, 179)
        Me.Panel9.TabIndex = 110
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Name = "ctlFabTestNew"
        Me.Size = New System.Drawing.Size(1029, 765)
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlpBack.ResumeLayout(False)
        Me.tlpBack.PerformLayout()
        Me.tlpFront.ResumeLayout(False)
        Me.tlpFront.PerformLayout()
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.ctlBackButton2.Name = "ctlBackButton2"
        Me.ctlMainMenuButton2.Name = "ctlMainMenuButton2"
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.fg1.Name = "fg1"
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.btnHSawOut.Name = "btnHSawOut"
        Me.btnHSawOut.Text = "HSAW OUT"
        Me.btnHSawOut.Size = New System.Drawing.Size(120, 40)
        Me.btnHSawIn.Name = "btnHSawIn"
        Me.btnHSawIn.Text = "HSAW IN"
        Me.btnHSawIn.Size = New System.Drawing.Size(120, 40)
        Me.btnHFabOut.Name = "btnHFabOut"
        Me.btnHFabOut.Text = "HFAB OUT"
        Me.btnHFabOut.Size = New System.Drawing.Size(120, 40)
        Me.btnHFabIn.Name = "btnHFabIn"
        Me.btnHFabIn.Text = "HFAB IN"
        Me.btnHFabIn.Size = New System.Drawing.Size(120, 40)
        Me.btnFunctionsFabPart.Name = "btnFunctionsFabPart"
        Me.btnFunctionsFabPart.Text = "FUNCTIONS FAB PART"
        Me.btnFunctionsFabPart.Size = New System.Drawing.Size(120, 40)
        Me.Panel10.Name = "Panel10"
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.btnPusherPos.Name = "btnPusherPos"
        Me.btnPusherPos.Text = "PUSHER POS"
        Me.btnPusherPos.Size = New System.Drawing.Size(120, 40)
        Me.txtPusherPos.Name = "txtPusherPos"
        Me.btnSelectPart.Name = "btnSelectPart"
        Me.btnSelectPart.Text = "SELECT PART"
        Me.btnSelectPart.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.txtIPlaneBack.Name = "txtIPlaneBack"
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "LABEL24"
        Me.Label24.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "LABEL23"
        Me.Label23.AutoSize = True
        Me.txtHeight.Name = "txtHeight"
        Me.txtDepth.Name = "txtDepth"
        Me.txtIPlaneFront.Name = "txtIPlaneFront"
        Me.txtIPlaneTop.Name = "txtIPlaneTop"
        Me.txtIPlaneBottom.Name = "txtIPlaneBottom"
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.picDie.Name = "picDie"
        Me.panFenceSideLabel.Name = "panFenceSideLabel"
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "LABEL61"
        Me.Label61.AutoSize = True
        Me.cboChuckTOP.Name = "cboChuckTOP"
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "LABEL13"
        Me.Label13.AutoSize = True
        Me.cboToolTop.Name = "cboToolTop"
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "LABEL14"
        Me.Label14.AutoSize = True
        Me.Panel12.Name = "Panel12"
        Me.Panel13.Name = "Panel13"
        Me.cboChuckFront.Name = "cboChuckFront"
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "LABEL42"
        Me.Label42.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "LABEL43"
        Me.Label43.AutoSize = True
        Me.cboToolFront.Name = "cboToolFront"
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "LABEL44"
        Me.Label44.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "LABEL45"
        Me.Label45.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "LABEL46"
        Me.Label46.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "LABEL49"
        Me.Label49.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "LABEL50"
        Me.Label50.AutoSize = True
        Me.txtRPMFront.Name = "txtRPMFront"
        Me.txtFeedFront.Name = "txtFeedFront"
        Me.txtStepRPMFront.Name = "txtStepRPMFront"
        Me.txtStepFeedFront.Name = "txtStepFeedFront"
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "LABEL15"
        Me.Label15.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "LABEL16"
        Me.Label16.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "LABEL20"
        Me.Label20.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "LABEL21"
        Me.Label21.AutoSize = True
        Me.txtRPMTop.Name = "txtRPMTop"
        Me.txtFeedTop.Name = "txtFeedTop"
        Me.txtStepRPMTop.Name = "txtStepRPMTop"
        Me.txtStepFeedTop.Name = "txtStepFeedTop"
        Me.cboChuckBack.Name = "cboChuckBack"
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "LABEL33"
        Me.Label33.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "LABEL34"
        Me.Label34.AutoSize = True
        Me.cboToolBack.Name = "cboToolBack"
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "LABEL38"
        Me.Label38.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "LABEL39"
        Me.Label39.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "LABEL40"
        Me.Label40.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "LABEL41"
        Me.Label41.AutoSize = True
        Me.txtRPMBack.Name = "txtRPMBack"
        Me.txtFeedBack.Name = "txtFeedBack"
        Me.txtStepRPMBack.Name = "txtStepRPMBack"
        Me.txtStepFeedBack.Name = "txtStepFeedBack"
        Me.cboChuckBottom.Name = "cboChuckBottom"
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "LABEL22"
        Me.Label22.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "LABEL25"
        Me.Label25.AutoSize = True
        Me.cboToolBottom.Name = "cboToolBottom"
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "LABEL26"
        Me.Label26.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "LABEL27"
        Me.Label27.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "LABEL28"
        Me.Label28.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "LABEL31"
        Me.Label31.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "LABEL32"
        Me.Label32.AutoSize = True
        Me.txtRPMBottom.Name = "txtRPMBottom"
        Me.txtFeedBottom.Name = "txtFeedBottom"
        Me.txtStepRPMBottom.Name = "txtStepRPMBottom"
        Me.txtStepFeedBottom.Name = "txtStepFeedBottom"
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.btnVFabIn.Name = "btnVFabIn"
        Me.btnVFabIn.Text = "VFAB IN"
        Me.btnVFabIn.Size = New System.Drawing.Size(120, 40)
        Me.btnVFabOut.Name = "btnVFabOut"
        Me.btnVFabOut.Text = "VFAB OUT"
        Me.btnVFabOut.Size = New System.Drawing.Size(120, 40)
        Me.btnVSawOut.Name = "btnVSawOut"
        Me.btnVSawOut.Text = "VSAW OUT"
        Me.btnVSawOut.Size = New System.Drawing.Size(120, 40)
        Me.btnVSawIn.Name = "btnVSawIn"
        Me.btnVSawIn.Text = "VSAW IN"
        Me.btnVSawIn.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.chkKeepClampsOn.Name = "chkKeepClampsOn"
        Me.chkKeepClampsOn.Text = "KEEP CLAMPS ON"
        Me.chkPosFromDrills.Name = "chkPosFromDrills"
        Me.chkPosFromDrills.Text = "POS FROM DRILLS"
        Me.btnCutTest.Name = "btnCutTest"
        Me.btnCutTest.Text = "CUT TEST"
        Me.btnCutTest.Size = New System.Drawing.Size(120, 40)
        Me.chkOil.Name = "chkOil"
        Me.chkOil.Text = "OIL"
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.ctlBackButton2)
        pnlControls.Controls.Add(Me.ctlMainMenuButton2)
        pnlControls.Controls.Add(Me.fg1)
        pnlControls.Controls.Add(Me.btnHSawOut)
        pnlControls.Controls.Add(Me.btnHSawIn)
        pnlControls.Controls.Add(Me.btnHFabOut)
        pnlControls.Controls.Add(Me.btnHFabIn)
        pnlControls.Controls.Add(Me.btnFunctionsFabPart)
        pnlControls.Controls.Add(Me.btnPusherPos)
        pnlControls.Controls.Add(Me.txtPusherPos)
        pnlControls.Controls.Add(Me.btnSelectPart)
        pnlControls.Controls.Add(Me.txtIPlaneBack)
        pnlControls.Controls.Add(Me.Label24)
        pnlControls.Controls.Add(Me.Label23)
        pnlControls.Controls.Add(Me.txtHeight)
        pnlControls.Controls.Add(Me.txtDepth)
        pnlControls.Controls.Add(Me.txtIPlaneFront)
        pnlControls.Controls.Add(Me.txtIPlaneTop)
        pnlControls.Controls.Add(Me.txtIPlaneBottom)
        pnlControls.Controls.Add(Me.txtPartNumber)
        pnlControls.Controls.Add(Me.picDie)
        pnlControls.Controls.Add(Me.Label61)
        pnlControls.Controls.Add(Me.cboChuckTOP)
        pnlControls.Controls.Add(Me.Label13)
        pnlControls.Controls.Add(Me.cboToolTop)
        pnlControls.Controls.Add(Me.Label14)
        pnlControls.Controls.Add(Me.cboChuckFront)
        pnlControls.Controls.Add(Me.Label42)
        pnlControls.Controls.Add(Me.Label43)
        pnlControls.Controls.Add(Me.cboToolFront)
        pnlControls.Controls.Add(Me.Label44)
        pnlControls.Controls.Add(Me.Label45)
        pnlControls.Controls.Add(Me.Label46)
        pnlControls.Controls.Add(Me.Label49)
        pnlControls.Controls.Add(Me.Label50)
        pnlControls.Controls.Add(Me.txtRPMFront)
        pnlControls.Controls.Add(Me.txtFeedFront)
        pnlControls.Controls.Add(Me.txtStepRPMFront)
        pnlControls.Controls.Add(Me.txtStepFeedFront)
        pnlControls.Controls.Add(Me.Label15)
        pnlControls.Controls.Add(Me.Label16)
        pnlControls.Controls.Add(Me.Label20)
        pnlControls.Controls.Add(Me.Label21)
        pnlControls.Controls.Add(Me.txtRPMTop)
        pnlControls.Controls.Add(Me.txtFeedTop)
        pnlControls.Controls.Add(Me.txtStepRPMTop)
        pnlControls.Controls.Add(Me.txtStepFeedTop)
        pnlControls.Controls.Add(Me.cboChuckBack)
        pnlControls.Controls.Add(Me.Label33)
        pnlControls.Controls.Add(Me.Label34)
        pnlControls.Controls.Add(Me.cboToolBack)
        pnlControls.Controls.Add(Me.Label38)
        pnlControls.Controls.Add(Me.Label39)
        pnlControls.Controls.Add(Me.Label40)
        pnlControls.Controls.Add(Me.Label41)
        pnlControls.Controls.Add(Me.txtRPMBack)
        pnlControls.Controls.Add(Me.txtFeedBack)
        pnlControls.Controls.Add(Me.txtStepRPMBack)
        pnlControls.Controls.Add(Me.txtStepFeedBack)
        pnlControls.Controls.Add(Me.cboChuckBottom)
        pnlControls.Controls.Add(Me.Label22)
        pnlControls.Controls.Add(Me.Label25)
        pnlControls.Controls.Add(Me.cboToolBottom)
        pnlControls.Controls.Add(Me.Label26)
        pnlControls.Controls.Add(Me.Label27)
        pnlControls.Controls.Add(Me.Label28)
        pnlControls.Controls.Add(Me.Label31)
        pnlControls.Controls.Add(Me.Label32)
        pnlControls.Controls.Add(Me.txtRPMBottom)
        pnlControls.Controls.Add(Me.txtFeedBottom)
        pnlControls.Controls.Add(Me.txtStepRPMBottom)
        pnlControls.Controls.Add(Me.txtStepFeedBottom)
        pnlControls.Controls.Add(Me.btnVFabIn)
        pnlControls.Controls.Add(Me.btnVFabOut)
        pnlControls.Controls.Add(Me.btnVSawOut)
        pnlControls.Controls.Add(Me.btnVSawIn)
        pnlControls.Controls.Add(Me.chkKeepClampsOn)
        pnlControls.Controls.Add(Me.chkPosFromDrills)
        pnlControls.Controls.Add(Me.btnCutTest)
        pnlControls.Controls.Add(Me.chkOil)
        pnlControls.Controls.Add(Me.Label2)
        Me.TableLayoutPanel4.Controls.Add(pnlControls, 0, 1)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
