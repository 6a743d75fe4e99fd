<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFab4LoadTools
    Inherits TelneDex.BaseUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlFab4LoadTools))
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPartsLibrary = New System.Windows.Forms.Button()
        Me.txtSawFeed = New System.Windows.Forms.TextBox()
        Me.btnSawFeed = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnUpdateAllParts = New System.Windows.Forms.Button()
        Me.btnMainMenu = New TelneDex.ctlMainMenuButton()
        Me.btnBack = New TelneDex.ctlBackButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.fgTopFabs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnLoadTop = New System.Windows.Forms.Button()
        Me.btnOkTop = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletTOP = New System.Windows.Forms.TextBox()
        Me.txtLengthTOP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDIATOP = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboToolNameTOP = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboHSKChuckTOP = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnEditTop = New System.Windows.Forms.Button()
        Me.tsTopOnOff = New JCS.ToggleSwitch()
        Me.PanelFront = New System.Windows.Forms.Panel()
        Me.fgFrontFabs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnLoadFront = New System.Windows.Forms.Button()
        Me.btnOkFront = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.tlpFront = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletFRONT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtLengthFRONT = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDIAFRONT = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboToolNameFRONT = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboHSKChuckFRONT = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnEditFront = New System.Windows.Forms.Button()
        Me.tsFrontOnOff = New JCS.ToggleSwitch()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.fgBottomFabs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnLoadBottom = New System.Windows.Forms.Button()
        Me.btnOkBottom = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.txtColletBOTTOM = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtLengthBOTTOM = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtDIABOTTOM = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cboToolNameBOTTOM = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cboHSKChuckBOTTOM = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnEditBottom = New System.Windows.Forms.Button()
        Me.tsBottomOnOff = New JCS.ToggleSwitch()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.picTOP = New System.Windows.Forms.PictureBox()
        Me.picFRONT = New System.Windows.Forms.PictureBox()
        Me.picBOTTOM = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        CType(Me.fgTopFabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.PanelFront.SuspendLayout()
        CType(Me.fgFrontFabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.tlpFront.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        CType(Me.fgBottomFabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        CType(Me.picTOP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFRONT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBOTTOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.tlpBottomMenu, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PanelTop, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.PanelFront, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.PanelBottom, 0, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33481!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33038!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33481!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel4.TabIndex = 100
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
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.42253!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.47887!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnPartsLibrary, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSawFeed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSawFeed, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'btnPartsLibrary
        '
        Me.btnPartsLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPartsLibrary.BackColor = System.Drawing.Color.DimGray
        Me.btnPartsLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartsLibrary.ForeColor = System.Drawing.Color.White
        Me.btnPartsLibrary.Location = New System.Drawing.Point(231, 6)
        Me.btnPartsLibrary.Name = "btnPartsLibrary"
        Me.btnPartsLibrary.Size = New System.Drawing.Size(187, 43)
        Me.btnPartsLibrary.TabIndex = 71
        Me.btnPartsLibrary.Text = "PARTS LIBRARY"
        Me.btnPartsLibrary.UseVisualStyleBackColor = False
        '
        'txtSawFeed
        '
        Me.txtSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSawFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawFeed.Location = New System.Drawing.Point(143, 9)
        Me.txtSawFeed.Multiline = True
        Me.txtSawFeed.Name = "txtSawFeed"
        Me.txtSawFeed.Size = New System.Drawing.Size(48, 37)
        Me.txtSawFeed.TabIndex = 70
        Me.txtSawFeed.Text = "3"
        Me.txtSawFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSawFeed
        '
        Me.btnSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSawFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnSawFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawFeed.ForeColor = System.Drawing.Color.White
        Me.btnSawFeed.Location = New System.Drawing.Point(6, 6)
        Me.btnSawFeed.Name = "btnSawFeed"
        Me.btnSawFeed.Size = New System.Drawing.Size(131, 43)
        Me.btnSawFeed.TabIndex = 69
        Me.btnSawFeed.Text = "SAW FEED"
        Me.btnSawFeed.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.btnNext, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnUpdateAllParts, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(533, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnNext.BackColor = System.Drawing.Color.Green
        Me.btnNext.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(272, 6)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(131, 43)
        Me.btnNext.TabIndex = 73
        Me.btnNext.Text = "NEXT"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnUpdateAllParts
        '
        Me.btnUpdateAllParts.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdateAllParts.BackColor = System.Drawing.Color.Green
        Me.btnUpdateAllParts.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateAllParts.ForeColor = System.Drawing.Color.White
        Me.btnUpdateAllParts.Location = New System.Drawing.Point(12, 6)
        Me.btnUpdateAllParts.Name = "btnUpdateAllParts"
        Me.btnUpdateAllParts.Size = New System.Drawing.Size(186, 43)
        Me.btnUpdateAllParts.TabIndex = 71
        Me.btnUpdateAllParts.Text = "UPDATE ALL TOOLS"
        Me.btnUpdateAllParts.UseVisualStyleBackColor = False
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
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Silver
        Me.PanelTop.Controls.Add(Me.fgTopFabs)
        Me.PanelTop.Controls.Add(Me.btnLoadTop)
        Me.PanelTop.Controls.Add(Me.btnOkTop)
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.Panel2)
        Me.PanelTop.Controls.Add(Me.tlpTop)
        Me.PanelTop.Controls.Add(Me.picTOP)
        Me.PanelTop.Controls.Add(Me.tsTopOnOff)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(3, 36)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1016, 218)
        Me.PanelTop.TabIndex = 1
        '
        'fgTopFabs
        '
        Me.fgTopFabs.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.fgTopFabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.fgTopFabs.Location = New System.Drawing.Point(35, 27)
        Me.fgTopFabs.Name = "fgTopFabs"
        Me.fgTopFabs.Rows.DefaultSize = 20
        Me.fgTopFabs.Size = New System.Drawing.Size(572, 187)
        Me.fgTopFabs.StyleInfo = resources.GetString("fgTopFabs.StyleInfo")
        Me.fgTopFabs.TabIndex = 75
        '
        'btnLoadTop
        '
        Me.btnLoadTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadTop.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTop.ForeColor = System.Drawing.Color.White
        Me.btnLoadTop.Location = New System.Drawing.Point(929, 157)
        Me.btnLoadTop.Name = "btnLoadTop"
        Me.btnLoadTop.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadTop.TabIndex = 74
        Me.btnLoadTop.Text = "LOAD"
        Me.btnLoadTop.UseVisualStyleBackColor = False
        '
        'btnOkTop
        '
        Me.btnOkTop.BackColor = System.Drawing.Color.Red
        Me.btnOkTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkTop.ForeColor = System.Drawing.Color.White
        Me.btnOkTop.Location = New System.Drawing.Point(929, 18)
        Me.btnOkTop.Name = "btnOkTop"
        Me.btnOkTop.Size = New System.Drawing.Size(83, 84)
        Me.btnOkTop.TabIndex = 46
        Me.btnOkTop.Text = "OK"
        Me.btnOkTop.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(32, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(575, 23)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "UNIQUE FABS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(31, 218)
        Me.Panel2.TabIndex = 43
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(3, 73)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(26, 72)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpTop
        '
        Me.tlpTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.tlpTop.Location = New System.Drawing.Point(607, 3)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 6
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpTop.Size = New System.Drawing.Size(191, 212)
        Me.tlpTop.TabIndex = 42
        '
        'txtColletTOP
        '
        Me.txtColletTOP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtColletTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletTOP.Location = New System.Drawing.Point(98, 145)
        Me.txtColletTOP.Name = "txtColletTOP"
        Me.txtColletTOP.Size = New System.Drawing.Size(90, 24)
        Me.txtColletTOP.TabIndex = 10
        Me.txtColletTOP.Text = "1/4"
        Me.txtColletTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLengthTOP
        '
        Me.txtLengthTOP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLengthTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthTOP.Location = New System.Drawing.Point(98, 110)
        Me.txtLengthTOP.Name = "txtLengthTOP"
        Me.txtLengthTOP.Size = New System.Drawing.Size(90, 24)
        Me.txtLengthTOP.TabIndex = 18
        Me.txtLengthTOP.Text = "2.66"
        Me.txtLengthTOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "LENGTH (2)"
        '
        'txtDIATOP
        '
        Me.txtDIATOP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDIATOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIATOP.Location = New System.Drawing.Point(98, 75)
        Me.txtDIATOP.Name = "txtDIATOP"
        Me.txtDIATOP.Size = New System.Drawing.Size(90, 24)
        Me.txtDIATOP.TabIndex = 17
        Me.txtDIATOP.Text = "0.228"
        Me.txtDIATOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(41, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "DIA (1)"
        '
        'cboToolNameTOP
        '
        Me.cboToolNameTOP.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameTOP.FormattingEnabled = True
        Me.cboToolNameTOP.Location = New System.Drawing.Point(98, 38)
        Me.cboToolNameTOP.Name = "cboToolNameTOP"
        Me.cboToolNameTOP.Size = New System.Drawing.Size(90, 28)
        Me.cboToolNameTOP.Sorted = True
        Me.cboToolNameTOP.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 15)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "TOOL NAME"
        '
        'cboHSKChuckTOP
        '
        Me.cboHSKChuckTOP.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckTOP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHSKChuckTOP.FormattingEnabled = True
        Me.cboHSKChuckTOP.Location = New System.Drawing.Point(98, 3)
        Me.cboHSKChuckTOP.Name = "cboHSKChuckTOP"
        Me.cboHSKChuckTOP.Size = New System.Drawing.Size(90, 28)
        Me.cboHSKChuckTOP.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 10)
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
        Me.Label12.Location = New System.Drawing.Point(33, 150)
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
        Me.btnEditTop.Location = New System.Drawing.Point(98, 178)
        Me.btnEditTop.Name = "btnEditTop"
        Me.btnEditTop.Size = New System.Drawing.Size(90, 31)
        Me.btnEditTop.TabIndex = 106
        Me.btnEditTop.Text = "Edit Tool"
        Me.btnEditTop.UseVisualStyleBackColor = False
        '
        'tsTopOnOff
        '
        Me.tsTopOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsTopOnOff.Location = New System.Drawing.Point(936, 118)
        Me.tsTopOnOff.Name = "tsTopOnOff"
        Me.tsTopOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsTopOnOff.TabIndex = 23
        '
        'PanelFront
        '
        Me.PanelFront.BackColor = System.Drawing.Color.Silver
        Me.PanelFront.Controls.Add(Me.fgFrontFabs)
        Me.PanelFront.Controls.Add(Me.btnLoadFront)
        Me.PanelFront.Controls.Add(Me.btnOkFront)
        Me.PanelFront.Controls.Add(Me.Label3)
        Me.PanelFront.Controls.Add(Me.Panel5)
        Me.PanelFront.Controls.Add(Me.tlpFront)
        Me.PanelFront.Controls.Add(Me.picFRONT)
        Me.PanelFront.Controls.Add(Me.tsFrontOnOff)
        Me.PanelFront.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFront.Location = New System.Drawing.Point(3, 260)
        Me.PanelFront.Name = "PanelFront"
        Me.PanelFront.Size = New System.Drawing.Size(1016, 217)
        Me.PanelFront.TabIndex = 24
        '
        'fgFrontFabs
        '
        Me.fgFrontFabs.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.fgFrontFabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.fgFrontFabs.Location = New System.Drawing.Point(35, 24)
        Me.fgFrontFabs.Name = "fgFrontFabs"
        Me.fgFrontFabs.Rows.DefaultSize = 20
        Me.fgFrontFabs.Size = New System.Drawing.Size(572, 187)
        Me.fgFrontFabs.StyleInfo = resources.GetString("fgFrontFabs.StyleInfo")
        Me.fgFrontFabs.TabIndex = 106
        '
        'btnLoadFront
        '
        Me.btnLoadFront.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadFront.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadFront.ForeColor = System.Drawing.Color.White
        Me.btnLoadFront.Location = New System.Drawing.Point(930, 157)
        Me.btnLoadFront.Name = "btnLoadFront"
        Me.btnLoadFront.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadFront.TabIndex = 105
        Me.btnLoadFront.Text = "LOAD"
        Me.btnLoadFront.UseVisualStyleBackColor = False
        '
        'btnOkFront
        '
        Me.btnOkFront.BackColor = System.Drawing.Color.Red
        Me.btnOkFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkFront.ForeColor = System.Drawing.Color.White
        Me.btnOkFront.Location = New System.Drawing.Point(930, 18)
        Me.btnOkFront.Name = "btnOkFront"
        Me.btnOkFront.Size = New System.Drawing.Size(83, 84)
        Me.btnOkFront.TabIndex = 104
        Me.btnOkFront.Text = "OK"
        Me.btnOkFront.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(32, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(575, 23)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "UNIQUE FABS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Controls.Add(Me.Label60)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(31, 217)
        Me.Panel5.TabIndex = 101
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(3, 50)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(26, 120)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpFront
        '
        Me.tlpFront.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.tlpFront.Location = New System.Drawing.Point(607, 3)
        Me.tlpFront.Name = "tlpFront"
        Me.tlpFront.RowCount = 6
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFront.Size = New System.Drawing.Size(191, 211)
        Me.tlpFront.TabIndex = 100
        '
        'txtColletFRONT
        '
        Me.txtColletFRONT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtColletFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletFRONT.Location = New System.Drawing.Point(102, 145)
        Me.txtColletFRONT.Name = "txtColletFRONT"
        Me.txtColletFRONT.Size = New System.Drawing.Size(86, 24)
        Me.txtColletFRONT.TabIndex = 34
        Me.txtColletFRONT.Text = "1/4"
        Me.txtColletFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(37, 150)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 15)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "COLLET"
        '
        'txtLengthFRONT
        '
        Me.txtLengthFRONT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLengthFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthFRONT.Location = New System.Drawing.Point(102, 110)
        Me.txtLengthFRONT.Name = "txtLengthFRONT"
        Me.txtLengthFRONT.Size = New System.Drawing.Size(86, 24)
        Me.txtLengthFRONT.TabIndex = 41
        Me.txtLengthFRONT.Text = "2.66"
        Me.txtLengthFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(12, 115)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 15)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "LENGTH (2)"
        '
        'txtDIAFRONT
        '
        Me.txtDIAFRONT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDIAFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAFRONT.Location = New System.Drawing.Point(102, 75)
        Me.txtDIAFRONT.Name = "txtDIAFRONT"
        Me.txtDIAFRONT.Size = New System.Drawing.Size(86, 24)
        Me.txtDIAFRONT.TabIndex = 40
        Me.txtDIAFRONT.Text = "0.228"
        Me.txtDIAFRONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(45, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 15)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "DIA (1)"
        '
        'cboToolNameFRONT
        '
        Me.cboToolNameFRONT.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameFRONT.FormattingEnabled = True
        Me.cboToolNameFRONT.Location = New System.Drawing.Point(102, 38)
        Me.cboToolNameFRONT.Name = "cboToolNameFRONT"
        Me.cboToolNameFRONT.Size = New System.Drawing.Size(86, 28)
        Me.cboToolNameFRONT.Sorted = True
        Me.cboToolNameFRONT.TabIndex = 39
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(10, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(86, 15)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "TOOL NAME"
        '
        'cboHSKChuckFRONT
        '
        Me.cboHSKChuckFRONT.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckFRONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckFRONT.FormattingEnabled = True
        Me.cboHSKChuckFRONT.Location = New System.Drawing.Point(102, 3)
        Me.cboHSKChuckFRONT.Name = "cboHSKChuckFRONT"
        Me.cboHSKChuckFRONT.Size = New System.Drawing.Size(86, 28)
        Me.cboHSKChuckFRONT.TabIndex = 32
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 10)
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
        Me.btnEditFront.Location = New System.Drawing.Point(102, 178)
        Me.btnEditFront.Name = "btnEditFront"
        Me.btnEditFront.Size = New System.Drawing.Size(86, 30)
        Me.btnEditFront.TabIndex = 107
        Me.btnEditFront.Text = "Edit Tool"
        Me.btnEditFront.UseVisualStyleBackColor = False
        '
        'tsFrontOnOff
        '
        Me.tsFrontOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsFrontOnOff.Location = New System.Drawing.Point(937, 118)
        Me.tsFrontOnOff.Name = "tsFrontOnOff"
        Me.tsFrontOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFrontOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFrontOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsFrontOnOff.TabIndex = 46
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.Color.Silver
        Me.PanelBottom.Controls.Add(Me.fgBottomFabs)
        Me.PanelBottom.Controls.Add(Me.btnLoadBottom)
        Me.PanelBottom.Controls.Add(Me.btnOkBottom)
        Me.PanelBottom.Controls.Add(Me.Panel7)
        Me.PanelBottom.Controls.Add(Me.tlpBottom)
        Me.PanelBottom.Controls.Add(Me.picBOTTOM)
        Me.PanelBottom.Controls.Add(Me.tsBottomOnOff)
        Me.PanelBottom.Controls.Add(Me.Label4)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBottom.Location = New System.Drawing.Point(3, 483)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(1016, 218)
        Me.PanelBottom.TabIndex = 47
        '
        'fgBottomFabs
        '
        Me.fgBottomFabs.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.fgBottomFabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.fgBottomFabs.Location = New System.Drawing.Point(35, 28)
        Me.fgBottomFabs.Name = "fgBottomFabs"
        Me.fgBottomFabs.Rows.DefaultSize = 20
        Me.fgBottomFabs.Size = New System.Drawing.Size(572, 187)
        Me.fgBottomFabs.StyleInfo = resources.GetString("fgBottomFabs.StyleInfo")
        Me.fgBottomFabs.TabIndex = 107
        '
        'btnLoadBottom
        '
        Me.btnLoadBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadBottom.ForeColor = System.Drawing.Color.White
        Me.btnLoadBottom.Location = New System.Drawing.Point(930, 160)
        Me.btnLoadBottom.Name = "btnLoadBottom"
        Me.btnLoadBottom.Size = New System.Drawing.Size(83, 47)
        Me.btnLoadBottom.TabIndex = 106
        Me.btnLoadBottom.Text = "LOAD"
        Me.btnLoadBottom.UseVisualStyleBackColor = False
        '
        'btnOkBottom
        '
        Me.btnOkBottom.BackColor = System.Drawing.Color.Red
        Me.btnOkBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkBottom.ForeColor = System.Drawing.Color.White
        Me.btnOkBottom.Location = New System.Drawing.Point(930, 18)
        Me.btnOkBottom.Name = "btnOkBottom"
        Me.btnOkBottom.Size = New System.Drawing.Size(83, 84)
        Me.btnOkBottom.TabIndex = 103
        Me.btnOkBottom.Text = "OK"
        Me.btnOkBottom.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DimGray
        Me.Panel7.Controls.Add(Me.Label61)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(31, 218)
        Me.Panel7.TabIndex = 102
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(2, 36)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(27, 144)
        Me.Label61.TabIndex = 1
        Me.Label61.Text = "B" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpBottom
        '
        Me.tlpBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.tlpBottom.Location = New System.Drawing.Point(607, 3)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 6
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpBottom.Size = New System.Drawing.Size(191, 212)
        Me.tlpBottom.TabIndex = 101
        '
        'txtColletBOTTOM
        '
        Me.txtColletBOTTOM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtColletBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletBOTTOM.Location = New System.Drawing.Point(102, 145)
        Me.txtColletBOTTOM.Name = "txtColletBOTTOM"
        Me.txtColletBOTTOM.Size = New System.Drawing.Size(86, 24)
        Me.txtColletBOTTOM.TabIndex = 56
        Me.txtColletBOTTOM.Text = "1/4"
        Me.txtColletBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(37, 150)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 15)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "COLLET"
        '
        'txtLengthBOTTOM
        '
        Me.txtLengthBOTTOM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLengthBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthBOTTOM.Location = New System.Drawing.Point(102, 110)
        Me.txtLengthBOTTOM.Name = "txtLengthBOTTOM"
        Me.txtLengthBOTTOM.Size = New System.Drawing.Size(86, 24)
        Me.txtLengthBOTTOM.TabIndex = 63
        Me.txtLengthBOTTOM.Text = "2.66"
        Me.txtLengthBOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(12, 115)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(84, 15)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "LENGTH (2)"
        '
        'txtDIABOTTOM
        '
        Me.txtDIABOTTOM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDIABOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIABOTTOM.Location = New System.Drawing.Point(102, 75)
        Me.txtDIABOTTOM.Name = "txtDIABOTTOM"
        Me.txtDIABOTTOM.Size = New System.Drawing.Size(86, 24)
        Me.txtDIABOTTOM.TabIndex = 62
        Me.txtDIABOTTOM.Text = "0.228"
        Me.txtDIABOTTOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(45, 80)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 15)
        Me.Label54.TabIndex = 15
        Me.Label54.Text = "DIA (1)"
        '
        'cboToolNameBOTTOM
        '
        Me.cboToolNameBOTTOM.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameBOTTOM.FormattingEnabled = True
        Me.cboToolNameBOTTOM.Location = New System.Drawing.Point(102, 38)
        Me.cboToolNameBOTTOM.Name = "cboToolNameBOTTOM"
        Me.cboToolNameBOTTOM.Size = New System.Drawing.Size(86, 28)
        Me.cboToolNameBOTTOM.Sorted = True
        Me.cboToolNameBOTTOM.TabIndex = 61
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(10, 45)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(86, 15)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "TOOL NAME"
        '
        'cboHSKChuckBOTTOM
        '
        Me.cboHSKChuckBOTTOM.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckBOTTOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckBOTTOM.FormattingEnabled = True
        Me.cboHSKChuckBOTTOM.Location = New System.Drawing.Point(102, 3)
        Me.cboHSKChuckBOTTOM.Name = "cboHSKChuckBOTTOM"
        Me.cboHSKChuckBOTTOM.Size = New System.Drawing.Size(86, 28)
        Me.cboHSKChuckBOTTOM.TabIndex = 55
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(10, 10)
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
        Me.btnEditBottom.Location = New System.Drawing.Point(102, 178)
        Me.btnEditBottom.Name = "btnEditBottom"
        Me.btnEditBottom.Size = New System.Drawing.Size(86, 31)
        Me.btnEditBottom.TabIndex = 108
        Me.btnEditBottom.Text = "Edit Tool"
        Me.btnEditBottom.UseVisualStyleBackColor = False
        '
        'tsBottomOnOff
        '
        Me.tsBottomOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsBottomOnOff.Location = New System.Drawing.Point(937, 118)
        Me.tsBottomOnOff.Name = "tsBottomOnOff"
        Me.tsBottomOnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsBottomOnOff.TabIndex = 68
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(32, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(575, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "UNIQUE FABS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'picTOP
        '
        Me.picTOP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTOP.BackColor = System.Drawing.Color.White
        Me.picTOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picTOP.Image = My.Resources.Resources.Drill_Bit_D
        Me.picTOP.Location = New System.Drawing.Point(800, 8)
        Me.picTOP.Name = "picTOP"
        Me.picTOP.Size = New System.Drawing.Size(128, 196)
        Me.picTOP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTOP.TabIndex = 41
        Me.picTOP.TabStop = False
        '
        'picFRONT
        '
        Me.picFRONT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFRONT.BackColor = System.Drawing.Color.White
        Me.picFRONT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picFRONT.Image = My.Resources.Resources.Drill_Bit_CSD
        Me.picFRONT.Location = New System.Drawing.Point(800, 9)
        Me.picFRONT.Name = "picFRONT"
        Me.picFRONT.Size = New System.Drawing.Size(128, 195)
        Me.picFRONT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFRONT.TabIndex = 99
        Me.picFRONT.TabStop = False
        '
        'picBOTTOM
        '
        Me.picBOTTOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBOTTOM.BackColor = System.Drawing.Color.White
        Me.picBOTTOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picBOTTOM.Image = My.Resources.Resources.Drill_Bit_EM
        Me.picBOTTOM.Location = New System.Drawing.Point(800, 11)
        Me.picBOTTOM.Name = "picBOTTOM"
        Me.picBOTTOM.Size = New System.Drawing.Size(128, 196)
        Me.picBOTTOM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBOTTOM.TabIndex = 100
        Me.picBOTTOM.TabStop = False
        '
        'ctlFab4LoadTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.MaximumSize = New System.Drawing.Size(1024, 767)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ctlFab4LoadTools"
        Me.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        CType(Me.fgTopFabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.PanelFront.ResumeLayout(False)
        CType(Me.fgFrontFabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tlpFront.ResumeLayout(False)
        Me.tlpFront.PerformLayout()
        Me.PanelBottom.ResumeLayout(False)
        CType(Me.fgBottomFabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        CType(Me.picTOP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFRONT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBOTTOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
