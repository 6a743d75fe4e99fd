Partial Class ctlFab4LoadToolsNew
    Inherits TelneDex.BaseUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlFab4LoadToolsNew))
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel
        Me.txtColletBOTTOM = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtLengthBOTTOM = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtDIABOTTOM = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.cboToolNameBOTTOM = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.cboHSKChuckBOTTOM = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.btnEditBottom = New System.Windows.Forms.Button
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.fgUniqueFabs = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnMainMenu = New ctlMainMenuButton
        Me.btnBack = New ctlBackButton
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPartsLibrary = New System.Windows.Forms.Button
        Me.txtSawFeed = New System.Windows.Forms.TextBox
        Me.btnSawFeed = New System.Windows.Forms.Button
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.btnMiterFeed = New System.Windows.Forms.Button
        Me.txtMiterFeed = New System.Windows.Forms.TextBox
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel
        Me.btnExit = New System.Windows.Forms.Button
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.btnBevelFeed = New System.Windows.Forms.Button
        Me.txtBevelFeed = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.tlpBack = New System.Windows.Forms.TableLayoutPanel
        Me.txtColletBack = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtLengthBack = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDiaBack = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboToolNameBack = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboHSKChuckBack = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnEditBack = New System.Windows.Forms.Button
        Me.tlpFront = New System.Windows.Forms.TableLayoutPanel
        Me.txtColletFRONT = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtLengthFRONT = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtDIAFRONT = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.cboToolNameFRONT = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cboHSKChuckFRONT = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnEditFront = New System.Windows.Forms.Button
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel
        Me.txtColletTOP = New System.Windows.Forms.TextBox
        Me.txtLengthTOP = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDIATOP = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboToolNameTOP = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboHSKChuckTOP = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnEditTop = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnLoadFront = New System.Windows.Forms.Button
        Me.btnOkFront = New System.Windows.Forms.Button
        Me.picFRONT = New System.Windows.Forms.PictureBox
        Me.tsFrontOnOff = New JCS.ToggleSwitch
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.tsTopOnOff = New JCS.ToggleSwitch
        Me.btnLoadTop = New System.Windows.Forms.Button
        Me.btnOkTop = New System.Windows.Forms.Button
        Me.picTop = New System.Windows.Forms.PictureBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnLoadBottom = New System.Windows.Forms.Button
        Me.btnOkBottom = New System.Windows.Forms.Button
        Me.picBOTTOM = New System.Windows.Forms.PictureBox
        Me.tsBottomOnOff = New JCS.ToggleSwitch
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btnLoadBack = New System.Windows.Forms.Button
        Me.btnOKBack = New System.Windows.Forms.Button
        Me.picBack = New System.Windows.Forms.PictureBox
        Me.tsBackOnOff = New JCS.ToggleSwitch
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrAutoSelectPart = New System.Windows.Forms.Timer(Me.components)
        Me.tlpBottom.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        CType(Me.fgUniqueFabs, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.picFRONT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.picBOTTOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpBottom
        '
        Me.tlpBottom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpBottom.ColumnCount = 2
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66395!))
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35551!))
        Me.tlpBottom.Controls.Add(Me.txtColletBOTTOM, 1, 4)
        Me.tlpBottom.Controls.Add(Me.Label48, 0, 4)
        Me.tlpBottom.Controls.Add(Me.txtLengthBOTTOM, 1, 3)
        Me.tlpBottom.Controls.Add(Me.Label55, 0, 3)
        Me.tlpBottom.Controls.Add(Me.txtDIABOTTOM, 1, 2)
        Me.tlpBottom.Controls.Add(Me.Label54, 0, 2)
        Me.tlpBottom.Controls.Add(Me.cboToolNameBOTTOM, 1, 1)
        Me.tlpBottom.Controls.Add(Me.Label53, 0, 1)
        Me.tlpBottom.Controls.Add(Me.cboHSKChuckBOTTOM, 1, 0)
        Me.tlpBottom.Controls.Add(Me.Label47, 0, 0)
        Me.tlpBottom.Controls.Add(Me.btnEditBottom, 1, 5)
        Me.tlpBottom.Location = New System.Drawing.Point(39, 193)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 6
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.Size = New System.Drawing.Size(227, 179)
        Me.tlpBottom.TabIndex = 101
        '
        'txtColletBOTTOM
        '
        Me.txtColletBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletBOTTOM.Enabled = False
        Me.txtColletBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletBOTTOM.Location = New System.Drawing.Point(120, 119)
        Me.txtColletBOTTOM.Name = "txtColletBOTTOM"
        Me.txtColletBOTTOM.Size = New System.Drawing.Size(104, 24)
        Me.txtColletBOTTOM.TabIndex = 56
        Me.txtColletBOTTOM.Text = "1/4"
        Me.txtColletBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(55, 123)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 15)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "COLLET"
        '
        'txtLengthBOTTOM
        '
        Me.txtLengthBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthBOTTOM.Enabled = False
        Me.txtLengthBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthBOTTOM.Location = New System.Drawing.Point(120, 90)
        Me.txtLengthBOTTOM.Name = "txtLengthBOTTOM"
        Me.txtLengthBOTTOM.Size = New System.Drawing.Size(104, 24)
        Me.txtLengthBOTTOM.TabIndex = 63
        Me.txtLengthBOTTOM.Text = "2.66"
        Me.txtLengthBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(30, 94)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(84, 15)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "LENGTH (2)"
        '
        'txtDIABOTTOM
        '
        Me.txtDIABOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIABOTTOM.Enabled = False
        Me.txtDIABOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIABOTTOM.Location = New System.Drawing.Point(120, 61)
        Me.txtDIABOTTOM.Name = "txtDIABOTTOM"
        Me.txtDIABOTTOM.Size = New System.Drawing.Size(104, 24)
        Me.txtDIABOTTOM.TabIndex = 62
        Me.txtDIABOTTOM.Text = "0.228"
        Me.txtDIABOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(63, 65)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 15)
        Me.Label54.TabIndex = 15
        Me.Label54.Text = "DIA (1)"
        '
        'cboToolNameBOTTOM
        '
        Me.cboToolNameBOTTOM.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboToolNameBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameBOTTOM.FormattingEnabled = True
        Me.cboToolNameBOTTOM.Location = New System.Drawing.Point(120, 32)
        Me.cboToolNameBOTTOM.Name = "cboToolNameBOTTOM"
        Me.cboToolNameBOTTOM.Size = New System.Drawing.Size(104, 28)
        Me.cboToolNameBOTTOM.Sorted = True
        Me.cboToolNameBOTTOM.TabIndex = 61
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(28, 36)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(86, 15)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "TOOL NAME"
        '
        'cboHSKChuckBOTTOM
        '
        Me.cboHSKChuckBOTTOM.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckBOTTOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboHSKChuckBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckBOTTOM.FormattingEnabled = True
        Me.cboHSKChuckBOTTOM.Location = New System.Drawing.Point(120, 3)
        Me.cboHSKChuckBOTTOM.Name = "cboHSKChuckBOTTOM"
        Me.cboHSKChuckBOTTOM.Size = New System.Drawing.Size(104, 28)
        Me.cboHSKChuckBOTTOM.TabIndex = 55
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(28, 7)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(86, 15)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "HSK CHUCK"
        '
        'btnEditBottom
        '
        Me.btnEditBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnEditBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditBottom.ForeColor = System.Drawing.Color.White
        Me.btnEditBottom.Location = New System.Drawing.Point(120, 148)
        Me.btnEditBottom.Name = "btnEditBottom"
        Me.btnEditBottom.Size = New System.Drawing.Size(104, 28)
        Me.btnEditBottom.TabIndex = 108
        Me.btnEditBottom.Text = "Edit Tool"
        Me.btnEditBottom.UseVisualStyleBackColor = False
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Silver
        Me.PanelTop.Controls.Add(Me.fgUniqueFabs)
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(3, 36)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1016, 281)
        Me.PanelTop.TabIndex = 1
        '
        'fgUniqueFabs
        '
        Me.fgUniqueFabs.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me.fgUniqueFabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.fgUniqueFabs.Location = New System.Drawing.Point(2, 26)
        Me.fgUniqueFabs.Name = "fgUniqueFabs"
        Me.fgUniqueFabs.Rows.DefaultSize = 21
        Me.fgUniqueFabs.Size = New System.Drawing.Size(1011, 252)
        Me.fgUniqueFabs.StyleInfo = resources.GetString("fgUniqueFabs.StyleInfo")
        Me.fgUniqueFabs.TabIndex = 75
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1010, 23)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "UNIQUE FABS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1022, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Load Tools"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 33)
        Me.Panel1.TabIndex = 33
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMainMenu.FloatingPanel = Nothing
        Me.btnMainMenu.Location = New System.Drawing.Point(486, 6)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(43, 43)
        Me.btnMainMenu.TabIndex = 6
        Me.btnMainMenu.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.FloatingPanel = Nothing
        Me.btnBack.Location = New System.Drawing.Point(8, 6)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(43, 43)
        Me.btnBack.TabIndex = 7
        Me.btnBack.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnNext.BackColor = System.Drawing.Color.Green
        Me.btnNext.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(286, 6)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(117, 43)
        Me.btnNext.TabIndex = 73
        Me.btnNext.Text = "NEXT"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPartsLibrary
        '
        Me.btnPartsLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPartsLibrary.BackColor = System.Drawing.Color.DimGray
        Me.btnPartsLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartsLibrary.ForeColor = System.Drawing.Color.White
        Me.btnPartsLibrary.Location = New System.Drawing.Point(164, 3)
        Me.btnPartsLibrary.Name = "btnPartsLibrary"
        Me.btnPartsLibrary.Size = New System.Drawing.Size(102, 49)
        Me.btnPartsLibrary.TabIndex = 71
        Me.btnPartsLibrary.Text = "PARTS LIBRARY"
        Me.btnPartsLibrary.UseVisualStyleBackColor = False
        '
        'txtSawFeed
        '
        Me.txtSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSawFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawFeed.Location = New System.Drawing.Point(136, 9)
        Me.txtSawFeed.Multiline = True
        Me.txtSawFeed.Name = "txtSawFeed"
        Me.txtSawFeed.Size = New System.Drawing.Size(53, 37)
        Me.txtSawFeed.TabIndex = 70
        Me.txtSawFeed.Text = "3"
        Me.txtSawFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSawFeed
        '
        Me.btnSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSawFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnSawFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawFeed.ForeColor = System.Drawing.Color.White
        Me.btnSawFeed.Location = New System.Drawing.Point(6, 3)
        Me.btnSawFeed.Name = "btnSawFeed"
        Me.btnSawFeed.Size = New System.Drawing.Size(124, 49)
        Me.btnSawFeed.TabIndex = 69
        Me.btnSawFeed.Text = "SAW FEED"
        Me.btnSawFeed.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.67849!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.49409!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.80614!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.49409!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnMiterFeed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSawFeed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSawFeed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtMiterFeed, 3, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'btnMiterFeed
        '
        Me.btnMiterFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMiterFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnMiterFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiterFeed.ForeColor = System.Drawing.Color.White
        Me.btnMiterFeed.Location = New System.Drawing.Point(212, 3)
        Me.btnMiterFeed.Name = "btnMiterFeed"
        Me.btnMiterFeed.Size = New System.Drawing.Size(133, 49)
        Me.btnMiterFeed.TabIndex = 72
        Me.btnMiterFeed.Text = "MITER CUT FEED"
        Me.btnMiterFeed.UseVisualStyleBackColor = False
        Me.btnMiterFeed.Visible = False
        '
        'txtMiterFeed
        '
        Me.txtMiterFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMiterFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterFeed.Location = New System.Drawing.Point(351, 9)
        Me.txtMiterFeed.Multiline = True
        Me.txtMiterFeed.Name = "txtMiterFeed"
        Me.txtMiterFeed.Size = New System.Drawing.Size(55, 37)
        Me.txtMiterFeed.TabIndex = 73
        Me.txtMiterFeed.Text = "3"
        Me.txtMiterFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMiterFeed.Visible = False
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
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel7, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnMainMenu, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnBack, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(3, 707)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1016, 55)
        Me.tlpBottomMenu.TabIndex = 40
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
        Me.btnExit.Location = New System.Drawing.Point(964, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 107
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.7533!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.2467!))
        Me.TableLayoutPanel7.Controls.Add(Me.btnBevelFeed, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtBevelFeed, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnPartsLibrary, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnNext, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(533, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'btnBevelFeed
        '
        Me.btnBevelFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelFeed.ForeColor = System.Drawing.Color.White
        Me.btnBevelFeed.Location = New System.Drawing.Point(3, 3)
        Me.btnBevelFeed.Name = "btnBevelFeed"
        Me.btnBevelFeed.Size = New System.Drawing.Size(96, 49)
        Me.btnBevelFeed.TabIndex = 109
        Me.btnBevelFeed.Text = "BEVEL FEED"
        Me.btnBevelFeed.UseVisualStyleBackColor = False
        Me.btnBevelFeed.Visible = False
        '
        'txtBevelFeed
        '
        Me.txtBevelFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelFeed.Location = New System.Drawing.Point(105, 9)
        Me.txtBevelFeed.Multiline = True
        Me.txtBevelFeed.Name = "txtBevelFeed"
        Me.txtBevelFeed.Size = New System.Drawing.Size(49, 37)
        Me.txtBevelFeed.TabIndex = 74
        Me.txtBevelFeed.Text = "1"
        Me.txtBevelFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBevelFeed.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.tlpBottomMenu, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PanelTop, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.77198!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.22802!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel4.TabIndex = 101
        '
        'TableLayoutPanel1
        '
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 378)
        Me.TableLayoutPanel1.TabIndex = 48
        '
        'tlpBack
        '
        Me.tlpBack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpBack.ColumnCount = 2
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66139!))
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35314!))
        Me.tlpBack.Controls.Add(Me.txtColletBack, 1, 4)
        Me.tlpBack.Controls.Add(Me.Label6, 0, 4)
        Me.tlpBack.Controls.Add(Me.txtLengthBack, 1, 3)
        Me.tlpBack.Controls.Add(Me.Label7, 0, 3)
        Me.tlpBack.Controls.Add(Me.txtDiaBack, 1, 2)
        Me.tlpBack.Controls.Add(Me.Label8, 0, 2)
        Me.tlpBack.Controls.Add(Me.cboToolNameBack, 1, 1)
        Me.tlpBack.Controls.Add(Me.Label9, 0, 1)
        Me.tlpBack.Controls.Add(Me.cboHSKChuckBack, 1, 0)
        Me.tlpBack.Controls.Add(Me.Label10, 0, 0)
        Me.tlpBack.Controls.Add(Me.btnEditBack, 1, 5)
        Me.tlpBack.Location = New System.Drawing.Point(544, 193)
        Me.tlpBack.Name = "tlpBack"
        Me.tlpBack.RowCount = 6
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBack.Size = New System.Drawing.Size(227, 179)
        Me.tlpBack.TabIndex = 112
        '
        'txtColletBack
        '
        Me.txtColletBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletBack.Enabled = False
        Me.txtColletBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletBack.Location = New System.Drawing.Point(120, 119)
        Me.txtColletBack.Name = "txtColletBack"
        Me.txtColletBack.Size = New System.Drawing.Size(104, 24)
        Me.txtColletBack.TabIndex = 34
        Me.txtColletBack.Text = "1/4"
        Me.txtColletBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(55, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "COLLET"
        '
        'txtLengthBack
        '
        Me.txtLengthBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthBack.Enabled = False
        Me.txtLengthBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthBack.Location = New System.Drawing.Point(120, 90)
        Me.txtLengthBack.Name = "txtLengthBack"
        Me.txtLengthBack.Size = New System.Drawing.Size(104, 24)
        Me.txtLengthBack.TabIndex = 41
        Me.txtLengthBack.Text = "2.66"
        Me.txtLengthBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 15)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "LENGTH (2)"
        '
        'txtDiaBack
        '
        Me.txtDiaBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiaBack.Enabled = False
        Me.txtDiaBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaBack.Location = New System.Drawing.Point(120, 61)
        Me.txtDiaBack.Name = "txtDiaBack"
        Me.txtDiaBack.Size = New System.Drawing.Size(104, 24)
        Me.txtDiaBack.TabIndex = 40
        Me.txtDiaBack.Text = "0.228"
        Me.txtDiaBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(63, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "DIA (1)"
        '
        'cboToolNameBack
        '
        Me.cboToolNameBack.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboToolNameBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameBack.FormattingEnabled = True
        Me.cboToolNameBack.Location = New System.Drawing.Point(120, 32)
        Me.cboToolNameBack.Name = "cboToolNameBack"
        Me.cboToolNameBack.Size = New System.Drawing.Size(104, 28)
        Me.cboToolNameBack.Sorted = True
        Me.cboToolNameBack.TabIndex = 39
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 15)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "TOOL NAME"
        '
        'cboHSKChuckBack
        '
        Me.cboHSKChuckBack.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboHSKChuckBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckBack.FormattingEnabled = True
        Me.cboHSKChuckBack.Location = New System.Drawing.Point(120, 3)
        Me.cboHSKChuckBack.Name = "cboHSKChuckBack"
        Me.cboHSKChuckBack.Size = New System.Drawing.Size(104, 28)
        Me.cboHSKChuckBack.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 15)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "HSK CHUCK"
        '
        'btnEditBack
        '
        Me.btnEditBack.BackColor = System.Drawing.Color.DimGray
        Me.btnEditBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditBack.ForeColor = System.Drawing.Color.White
        Me.btnEditBack.Location = New System.Drawing.Point(120, 148)
        Me.btnEditBack.Name = "btnEditBack"
        Me.btnEditBack.Size = New System.Drawing.Size(104, 28)
        Me.btnEditBack.TabIndex = 107
        Me.btnEditBack.Text = "Edit Tool"
        Me.btnEditBack.UseVisualStyleBackColor = False
        '
        'tlpFront
        '
        Me.tlpFront.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpFront.ColumnCount = 2
        Me.tlpFront.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66139!))
        Me.tlpFront.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35314!))
        Me.tlpFront.Controls.Add(Me.txtColletFRONT, 1, 4)
        Me.tlpFront.Controls.Add(Me.Label30, 0, 4)
        Me.tlpFront.Controls.Add(Me.txtLengthFRONT, 1, 3)
        Me.tlpFront.Controls.Add(Me.Label37, 0, 3)
        Me.tlpFront.Controls.Add(Me.txtDIAFRONT, 1, 2)
        Me.tlpFront.Controls.Add(Me.Label36, 0, 2)
        Me.tlpFront.Controls.Add(Me.cboToolNameFRONT, 1, 1)
        Me.tlpFront.Controls.Add(Me.Label35, 0, 1)
        Me.tlpFront.Controls.Add(Me.cboHSKChuckFRONT, 1, 0)
        Me.tlpFront.Controls.Add(Me.Label29, 0, 0)
        Me.tlpFront.Controls.Add(Me.btnEditFront, 1, 5)
        Me.tlpFront.Location = New System.Drawing.Point(544, 6)
        Me.tlpFront.Name = "tlpFront"
        Me.tlpFront.RowCount = 6
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.Size = New System.Drawing.Size(227, 178)
        Me.tlpFront.TabIndex = 111
        '
        'txtColletFRONT
        '
        Me.txtColletFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletFRONT.Enabled = False
        Me.txtColletFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletFRONT.Location = New System.Drawing.Point(120, 119)
        Me.txtColletFRONT.Name = "txtColletFRONT"
        Me.txtColletFRONT.Size = New System.Drawing.Size(104, 24)
        Me.txtColletFRONT.TabIndex = 34
        Me.txtColletFRONT.Text = "1/4"
        Me.txtColletFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(55, 123)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 15)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "COLLET"
        '
        'txtLengthFRONT
        '
        Me.txtLengthFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthFRONT.Enabled = False
        Me.txtLengthFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthFRONT.Location = New System.Drawing.Point(120, 90)
        Me.txtLengthFRONT.Name = "txtLengthFRONT"
        Me.txtLengthFRONT.Size = New System.Drawing.Size(104, 24)
        Me.txtLengthFRONT.TabIndex = 41
        Me.txtLengthFRONT.Text = "2.66"
        Me.txtLengthFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(30, 94)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 15)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "LENGTH (2)"
        '
        'txtDIAFRONT
        '
        Me.txtDIAFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIAFRONT.Enabled = False
        Me.txtDIAFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAFRONT.Location = New System.Drawing.Point(120, 61)
        Me.txtDIAFRONT.Name = "txtDIAFRONT"
        Me.txtDIAFRONT.Size = New System.Drawing.Size(104, 24)
        Me.txtDIAFRONT.TabIndex = 40
        Me.txtDIAFRONT.Text = "0.228"
        Me.txtDIAFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(63, 65)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 15)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "DIA (1)"
        '
        'cboToolNameFRONT
        '
        Me.cboToolNameFRONT.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboToolNameFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameFRONT.FormattingEnabled = True
        Me.cboToolNameFRONT.Location = New System.Drawing.Point(120, 32)
        Me.cboToolNameFRONT.Name = "cboToolNameFRONT"
        Me.cboToolNameFRONT.Size = New System.Drawing.Size(104, 28)
        Me.cboToolNameFRONT.Sorted = True
        Me.cboToolNameFRONT.TabIndex = 39
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(28, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(86, 15)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "TOOL NAME"
        '
        'cboHSKChuckFRONT
        '
        Me.cboHSKChuckFRONT.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckFRONT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboHSKChuckFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckFRONT.FormattingEnabled = True
        Me.cboHSKChuckFRONT.Location = New System.Drawing.Point(120, 3)
        Me.cboHSKChuckFRONT.Name = "cboHSKChuckFRONT"
        Me.cboHSKChuckFRONT.Size = New System.Drawing.Size(104, 28)
        Me.cboHSKChuckFRONT.TabIndex = 32
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(28, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 15)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "HSK CHUCK"
        '
        'btnEditFront
        '
        Me.btnEditFront.BackColor = System.Drawing.Color.DimGray
        Me.btnEditFront.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFront.ForeColor = System.Drawing.Color.White
        Me.btnEditFront.Location = New System.Drawing.Point(120, 148)
        Me.btnEditFront.Name = "btnEditFront"
        Me.btnEditFront.Size = New System.Drawing.Size(104, 27)
        Me.btnEditFront.TabIndex = 107
        Me.btnEditFront.Text = "Edit Tool"
        Me.btnEditFront.UseVisualStyleBackColor = False
        '
        'tlpTop
        '
        Me.tlpTop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpTop.ColumnCount = 2
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.Controls.Add(Me.txtColletTOP, 1, 4)
        Me.tlpTop.Controls.Add(Me.txtLengthTOP, 1, 3)
        Me.tlpTop.Controls.Add(Me.Label19, 0, 3)
        Me.tlpTop.Controls.Add(Me.txtDIATOP, 1, 2)
        Me.tlpTop.Controls.Add(Me.Label18, 0, 2)
        Me.tlpTop.Controls.Add(Me.cboToolNameTOP, 1, 1)
        Me.tlpTop.Controls.Add(Me.Label17, 0, 1)
        Me.tlpTop.Controls.Add(Me.cboHSKChuckTOP, 1, 0)
        Me.tlpTop.Controls.Add(Me.Label11, 0, 0)
        Me.tlpTop.Controls.Add(Me.Label12, 0, 4)
        Me.tlpTop.Controls.Add(Me.btnEditTop, 1, 5)
        Me.tlpTop.Location = New System.Drawing.Point(39, 6)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 6
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.Size = New System.Drawing.Size(227, 178)
        Me.tlpTop.TabIndex = 107
        '
        'txtColletTOP
        '
        Me.txtColletTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColletTOP.Enabled = False
        Me.txtColletTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletTOP.Location = New System.Drawing.Point(116, 119)
        Me.txtColletTOP.Name = "txtColletTOP"
        Me.txtColletTOP.Size = New System.Drawing.Size(108, 24)
        Me.txtColletTOP.TabIndex = 10
        Me.txtColletTOP.Text = "1/4"
        Me.txtColletTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLengthTOP
        '
        Me.txtLengthTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLengthTOP.Enabled = False
        Me.txtLengthTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthTOP.Location = New System.Drawing.Point(116, 90)
        Me.txtLengthTOP.Name = "txtLengthTOP"
        Me.txtLengthTOP.Size = New System.Drawing.Size(108, 24)
        Me.txtLengthTOP.TabIndex = 18
        Me.txtLengthTOP.Text = "2.66"
        Me.txtLengthTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "LENGTH (2)"
        '
        'txtDIATOP
        '
        Me.txtDIATOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDIATOP.Enabled = False
        Me.txtDIATOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIATOP.Location = New System.Drawing.Point(116, 61)
        Me.txtDIATOP.Name = "txtDIATOP"
        Me.txtDIATOP.Size = New System.Drawing.Size(108, 24)
        Me.txtDIATOP.TabIndex = 17
        Me.txtDIATOP.Text = "0.228"
        Me.txtDIATOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(59, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "DIA (1)"
        '
        'cboToolNameTOP
        '
        Me.cboToolNameTOP.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboToolNameTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameTOP.FormattingEnabled = True
        Me.cboToolNameTOP.Location = New System.Drawing.Point(116, 32)
        Me.cboToolNameTOP.Name = "cboToolNameTOP"
        Me.cboToolNameTOP.Size = New System.Drawing.Size(108, 28)
        Me.cboToolNameTOP.Sorted = True
        Me.cboToolNameTOP.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(24, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 15)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "TOOL NAME"
        '
        'cboHSKChuckTOP
        '
        Me.cboHSKChuckTOP.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckTOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboHSKChuckTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckTOP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHSKChuckTOP.FormattingEnabled = True
        Me.cboHSKChuckTOP.Location = New System.Drawing.Point(116, 3)
        Me.cboHSKChuckTOP.Name = "cboHSKChuckTOP"
        Me.cboHSKChuckTOP.Size = New System.Drawing.Size(108, 28)
        Me.cboHSKChuckTOP.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "HSK CHUCK"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(51, 123)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "COLLET"
        '
        'btnEditTop
        '
        Me.btnEditTop.BackColor = System.Drawing.Color.DimGray
        Me.btnEditTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditTop.ForeColor = System.Drawing.Color.White
        Me.btnEditTop.Location = New System.Drawing.Point(116, 148)
        Me.btnEditTop.Name = "btnEditTop"
        Me.btnEditTop.Size = New System.Drawing.Size(108, 27)
        Me.btnEditTop.TabIndex = 106
        Me.btnEditTop.Text = "Edit Tool"
        Me.btnEditTop.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DimGray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(6, 193)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(24, 179)
        Me.Panel7.TabIndex = 103
        '
        'Label3
        '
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
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DimGray
        Me.Panel6.Controls.Add(Me.Label59)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(6, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(24, 178)
        Me.Panel6.TabIndex = 102
        '
        'Label59
        '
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
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(511, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(24, 178)
        Me.Panel2.TabIndex = 104
        '
        'Label4
        '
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
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnLoadFront)
        Me.Panel3.Controls.Add(Me.btnOkFront)
        Me.Panel3.Controls.Add(Me.picFRONT)
        Me.Panel3.Controls.Add(Me.tsFrontOnOff)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(780, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(230, 178)
        Me.Panel3.TabIndex = 105
        '
        'btnLoadFront
        '
        Me.btnLoadFront.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadFront.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadFront.ForeColor = System.Drawing.Color.White
        Me.btnLoadFront.Location = New System.Drawing.Point(140, 128)
        Me.btnLoadFront.Name = "btnLoadFront"
        Me.btnLoadFront.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadFront.TabIndex = 109
        Me.btnLoadFront.Text = "LOAD"
        Me.btnLoadFront.UseVisualStyleBackColor = False
        '
        'btnOkFront
        '
        Me.btnOkFront.BackColor = System.Drawing.Color.Red
        Me.btnOkFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkFront.ForeColor = System.Drawing.Color.White
        Me.btnOkFront.Location = New System.Drawing.Point(140, 2)
        Me.btnOkFront.Name = "btnOkFront"
        Me.btnOkFront.Size = New System.Drawing.Size(83, 84)
        Me.btnOkFront.TabIndex = 108
        Me.btnOkFront.Text = "OK"
        Me.btnOkFront.UseVisualStyleBackColor = False
        '
        'picFRONT
        '
        Me.picFRONT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFRONT.BackColor = System.Drawing.Color.White
        Me.picFRONT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picFRONT.Image = My.Resources.Resources.Drill_Bit_CSD
        Me.picFRONT.Location = New System.Drawing.Point(0, 0)
        Me.picFRONT.Name = "picFRONT"
        Me.picFRONT.Size = New System.Drawing.Size(128, 175)
        Me.picFRONT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFRONT.TabIndex = 107
        Me.picFRONT.TabStop = False
        '
        'tsFrontOnOff
        '
        Me.tsFrontOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsFrontOnOff.Location = New System.Drawing.Point(146, 95)
        Me.tsFrontOnOff.Name = "tsFrontOnOff"
        Me.tsFrontOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFrontOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFrontOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsFrontOnOff.TabIndex = 106
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DimGray
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(511, 193)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 179)
        Me.Panel4.TabIndex = 106
        '
        'Label5
        '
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
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.tsTopOnOff)
        Me.Panel5.Controls.Add(Me.btnLoadTop)
        Me.Panel5.Controls.Add(Me.btnOkTop)
        Me.Panel5.Controls.Add(Me.picTop)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(275, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(227, 178)
        Me.Panel5.TabIndex = 108
        '
        'tsTopOnOff
        '
        Me.tsTopOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsTopOnOff.Location = New System.Drawing.Point(146, 93)
        Me.tsTopOnOff.Name = "tsTopOnOff"
        Me.tsTopOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsTopOnOff.TabIndex = 107
        '
        'btnLoadTop
        '
        Me.btnLoadTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadTop.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTop.ForeColor = System.Drawing.Color.White
        Me.btnLoadTop.Location = New System.Drawing.Point(140, 128)
        Me.btnLoadTop.Name = "btnLoadTop"
        Me.btnLoadTop.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadTop.TabIndex = 79
        Me.btnLoadTop.Text = "LOAD"
        Me.btnLoadTop.UseVisualStyleBackColor = False
        '
        'btnOkTop
        '
        Me.btnOkTop.BackColor = System.Drawing.Color.Red
        Me.btnOkTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkTop.ForeColor = System.Drawing.Color.White
        Me.btnOkTop.Location = New System.Drawing.Point(140, 3)
        Me.btnOkTop.Name = "btnOkTop"
        Me.btnOkTop.Size = New System.Drawing.Size(83, 84)
        Me.btnOkTop.TabIndex = 78
        Me.btnOkTop.Text = "OK"
        Me.btnOkTop.UseVisualStyleBackColor = False
        '
        'picTop
        '
        Me.picTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTop.BackColor = System.Drawing.Color.White
        Me.picTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picTop.Image = My.Resources.Resources.Drill_Bit_D
        Me.picTop.Location = New System.Drawing.Point(-6, 0)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(131, 175)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTop.TabIndex = 76
        Me.picTop.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnLoadBottom)
        Me.Panel8.Controls.Add(Me.btnOkBottom)
        Me.Panel8.Controls.Add(Me.picBOTTOM)
        Me.Panel8.Controls.Add(Me.tsBottomOnOff)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(275, 193)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(227, 179)
        Me.Panel8.TabIndex = 109
        '
        'btnLoadBottom
        '
        Me.btnLoadBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadBottom.ForeColor = System.Drawing.Color.White
        Me.btnLoadBottom.Location = New System.Drawing.Point(140, 128)
        Me.btnLoadBottom.Name = "btnLoadBottom"
        Me.btnLoadBottom.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadBottom.TabIndex = 110
        Me.btnLoadBottom.Text = "LOAD"
        Me.btnLoadBottom.UseVisualStyleBackColor = False
        '
        'btnOkBottom
        '
        Me.btnOkBottom.BackColor = System.Drawing.Color.Red
        Me.btnOkBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkBottom.ForeColor = System.Drawing.Color.White
        Me.btnOkBottom.Location = New System.Drawing.Point(140, 2)
        Me.btnOkBottom.Name = "btnOkBottom"
        Me.btnOkBottom.Size = New System.Drawing.Size(83, 84)
        Me.btnOkBottom.TabIndex = 109
        Me.btnOkBottom.Text = "OK"
        Me.btnOkBottom.UseVisualStyleBackColor = False
        '
        'picBOTTOM
        '
        Me.picBOTTOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBOTTOM.BackColor = System.Drawing.Color.White
        Me.picBOTTOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picBOTTOM.Image = My.Resources.Resources.Drill_Bit_EM
        Me.picBOTTOM.Location = New System.Drawing.Point(-3, 0)
        Me.picBOTTOM.Name = "picBOTTOM"
        Me.picBOTTOM.Size = New System.Drawing.Size(128, 179)
        Me.picBOTTOM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBOTTOM.TabIndex = 108
        Me.picBOTTOM.TabStop = False
        '
        'tsBottomOnOff
        '
        Me.tsBottomOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsBottomOnOff.Location = New System.Drawing.Point(146, 97)
        Me.tsBottomOnOff.Name = "tsBottomOnOff"
        Me.tsBottomOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsBottomOnOff.TabIndex = 107
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnLoadBack)
        Me.Panel9.Controls.Add(Me.btnOKBack)
        Me.Panel9.Controls.Add(Me.picBack)
        Me.Panel9.Controls.Add(Me.tsBackOnOff)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(780, 193)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(230, 179)
        Me.Panel9.TabIndex = 110
        '
        'btnLoadBack
        '
        Me.btnLoadBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadBack.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadBack.ForeColor = System.Drawing.Color.White
        Me.btnLoadBack.Location = New System.Drawing.Point(140, 128)
        Me.btnLoadBack.Name = "btnLoadBack"
        Me.btnLoadBack.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadBack.TabIndex = 109
        Me.btnLoadBack.Text = "LOAD"
        Me.btnLoadBack.UseVisualStyleBackColor = False
        '
        'btnOKBack
        '
        Me.btnOKBack.BackColor = System.Drawing.Color.Red
        Me.btnOKBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOKBack.ForeColor = System.Drawing.Color.White
        Me.btnOKBack.Location = New System.Drawing.Point(140, 2)
        Me.btnOKBack.Name = "btnOKBack"
        Me.btnOKBack.Size = New System.Drawing.Size(83, 84)
        Me.btnOKBack.TabIndex = 108
        Me.btnOKBack.Text = "OK"
        Me.btnOKBack.UseVisualStyleBackColor = False
        '
        'picBack
        '
        Me.picBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBack.BackColor = System.Drawing.Color.White
        Me.picBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picBack.Image = My.Resources.Resources.Drill_Bit_CSD
        Me.picBack.Location = New System.Drawing.Point(0, 0)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(128, 176)
        Me.picBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBack.TabIndex = 107
        Me.picBack.TabStop = False
        '
        'tsBackOnOff
        '
        Me.tsBackOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsBackOnOff.Location = New System.Drawing.Point(146, 97)
        Me.tsBackOnOff.Name = "tsBackOnOff"
        Me.tsBackOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBackOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBackOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsBackOnOff.TabIndex = 106
        '
        'ctlFab4LoadToolsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Name = "ctlFab4LoadToolsNew"
        Me.Size = New System.Drawing.Size(1022, 765)
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        CType(Me.fgUniqueFabs, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.picFRONT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.picBOTTOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
