<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFab5PullList
    Inherits BaseUC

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlFab5PullList))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tsDepleteDrops = New JCS.ToggleSwitch()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsUseDrops = New JCS.ToggleSwitch()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnReOptimize = New System.Windows.Forms.Button()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDropLibrary = New System.Windows.Forms.Button()
        Me.btnLoadTools = New System.Windows.Forms.Button()
        Me.btnStockLibrary = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblNonPrio = New System.Windows.Forms.Label()
        Me.lblPrio = New System.Windows.Forms.Label()
        Me.fg3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.txtTrailTrim = New System.Windows.Forms.TextBox()
        Me.txtLeadTrim = New System.Windows.Forms.TextBox()
        Me.btnTrailTrim = New System.Windows.Forms.Button()
        Me.btnLeadTrim = New System.Windows.Forms.Button()
        Me.txtFinish = New System.Windows.Forms.TextBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.picDie = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel = New System.Windows.Forms.Panel()
        Me.lblFence = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnScrollDown = New System.Windows.Forms.Button()
        Me.btnScrollUp = New System.Windows.Forms.Button()
        Me.tmrAutoSelectPart = New System.Windows.Forms.Timer(Me.components)
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFenceSideLabel.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 15)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "DEPLETE DROPS"
        '
        'tsDepleteDrops
        '
        Me.tsDepleteDrops.Location = New System.Drawing.Point(127, 76)
        Me.tsDepleteDrops.Name = "tsDepleteDrops"
        Me.tsDepleteDrops.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteDrops.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteDrops.Size = New System.Drawing.Size(50, 19)
        Me.tsDepleteDrops.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(37, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "USE DROPS"
        '
        'tsUseDrops
        '
        Me.tsUseDrops.Location = New System.Drawing.Point(127, 41)
        Me.tsUseDrops.Name = "tsUseDrops"
        Me.tsUseDrops.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseDrops.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsUseDrops.Size = New System.Drawing.Size(50, 19)
        Me.tsUseDrops.TabIndex = 2
        '
        'fg1
        '
        Me.fg1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fg1.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg1.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg1.Location = New System.Drawing.Point(218, 24)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 25
        Me.fg1.Size = New System.Drawing.Size(692, 580)
        Me.fg1.StyleInfo = resources.GetString("fg1.StyleInfo")
        Me.fg1.TabIndex = 4
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrint.BackColor = System.Drawing.Color.DimGray
        Me.btnPrint.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrint.FlatAppearance.BorderSize = 4
        Me.btnPrint.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(41, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(131, 43)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "PRINT LIST"
        Me.btnPrint.UseVisualStyleBackColor = False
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
        Me.Label3.Text = "PULL LIST"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(489, 8)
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
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnNext.BackColor = System.Drawing.Color.Green
        Me.btnNext.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNext.FlatAppearance.BorderSize = 4
        Me.btnNext.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(275, 8)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(131, 43)
        Me.btnNext.TabIndex = 6
        Me.btnNext.Text = "NEXT"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImage = Global.TelneDex.My.Resources.Resources.Exit1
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
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnPrint, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnReOptimize, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.btnNext, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnReOptimize
        '
        Me.btnReOptimize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnReOptimize.BackColor = System.Drawing.Color.DimGray
        Me.btnReOptimize.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnReOptimize.FlatAppearance.BorderSize = 4
        Me.btnReOptimize.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReOptimize.ForeColor = System.Drawing.Color.White
        Me.btnReOptimize.Location = New System.Drawing.Point(41, 8)
        Me.btnReOptimize.Name = "btnReOptimize"
        Me.btnReOptimize.Size = New System.Drawing.Size(131, 43)
        Me.btnReOptimize.TabIndex = 7
        Me.btnReOptimize.Text = "REOPTIMIZE"
        Me.btnReOptimize.UseVisualStyleBackColor = False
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
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
        Me.tlpBottomMenu.TabIndex = 105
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
        Me.Panel9.TabIndex = 111
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1022, 33)
        Me.Panel7.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblNonPrio)
        Me.Panel1.Controls.Add(Me.lblPrio)
        Me.Panel1.Controls.Add(Me.fg3)
        Me.Panel1.Controls.Add(Me.fg2)
        Me.Panel1.Controls.Add(Me.txtTrailTrim)
        Me.Panel1.Controls.Add(Me.txtLeadTrim)
        Me.Panel1.Controls.Add(Me.btnTrailTrim)
        Me.Panel1.Controls.Add(Me.btnLeadTrim)
        Me.Panel1.Controls.Add(Me.txtFinish)
        Me.Panel1.Controls.Add(Me.txtPartNumber)
        Me.Panel1.Controls.Add(Me.picDie)
        Me.Panel1.Controls.Add(Me.panFenceSideLabel)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel1.Controls.Add(Me.fg1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 667)
        Me.Panel1.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tsDepleteDrops)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tsUseDrops)
        Me.GroupBox1.Controls.Add(Me.btnDropLibrary)
        Me.GroupBox1.Controls.Add(Me.btnLoadTools)
        Me.GroupBox1.Controls.Add(Me.btnStockLibrary)
        Me.GroupBox1.Controls.Add(Me.btnExport)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 256)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 394)
        Me.GroupBox1.TabIndex = 129
        Me.GroupBox1.TabStop = False
        '
        'btnDropLibrary
        '
        Me.btnDropLibrary.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDropLibrary.BackColor = System.Drawing.Color.DimGray
        Me.btnDropLibrary.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDropLibrary.FlatAppearance.BorderSize = 4
        Me.btnDropLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDropLibrary.ForeColor = System.Drawing.Color.White
        Me.btnDropLibrary.Location = New System.Drawing.Point(15, 339)
        Me.btnDropLibrary.Name = "btnDropLibrary"
        Me.btnDropLibrary.Size = New System.Drawing.Size(174, 42)
        Me.btnDropLibrary.TabIndex = 78
        Me.btnDropLibrary.TabStop = False
        Me.btnDropLibrary.Text = "DROP LIBRARY"
        Me.btnDropLibrary.UseVisualStyleBackColor = False
        '
        'btnLoadTools
        '
        Me.btnLoadTools.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnLoadTools.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadTools.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLoadTools.FlatAppearance.BorderSize = 4
        Me.btnLoadTools.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTools.ForeColor = System.Drawing.Color.White
        Me.btnLoadTools.Location = New System.Drawing.Point(15, 147)
        Me.btnLoadTools.Name = "btnLoadTools"
        Me.btnLoadTools.Size = New System.Drawing.Size(174, 42)
        Me.btnLoadTools.TabIndex = 124
        Me.btnLoadTools.TabStop = False
        Me.btnLoadTools.Text = "LOAD TOOLS"
        Me.btnLoadTools.UseVisualStyleBackColor = False
        Me.btnLoadTools.Visible = False
        '
        'btnStockLibrary
        '
        Me.btnStockLibrary.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStockLibrary.BackColor = System.Drawing.Color.DimGray
        Me.btnStockLibrary.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStockLibrary.FlatAppearance.BorderSize = 4
        Me.btnStockLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockLibrary.ForeColor = System.Drawing.Color.White
        Me.btnStockLibrary.Location = New System.Drawing.Point(15, 291)
        Me.btnStockLibrary.Name = "btnStockLibrary"
        Me.btnStockLibrary.Size = New System.Drawing.Size(174, 42)
        Me.btnStockLibrary.TabIndex = 5
        Me.btnStockLibrary.TabStop = False
        Me.btnStockLibrary.Text = "STOCK LIBRARY"
        Me.btnStockLibrary.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExport.BackColor = System.Drawing.Color.DimGray
        Me.btnExport.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExport.FlatAppearance.BorderSize = 4
        Me.btnExport.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(15, 195)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(174, 42)
        Me.btnExport.TabIndex = 123
        Me.btnExport.TabStop = False
        Me.btnExport.Text = "EXPORT TO EXCEL"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDelete.BackColor = System.Drawing.Color.DimGray
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDelete.FlatAppearance.BorderSize = 4
        Me.btnDelete.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Location = New System.Drawing.Point(15, 243)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(174, 42)
        Me.btnDelete.TabIndex = 118
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "DELETE"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'lblNonPrio
        '
        Me.lblNonPrio.AutoSize = True
        Me.lblNonPrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonPrio.Location = New System.Drawing.Point(219, 310)
        Me.lblNonPrio.Name = "lblNonPrio"
        Me.lblNonPrio.Size = New System.Drawing.Size(145, 15)
        Me.lblNonPrio.TabIndex = 128
        Me.lblNonPrio.Text = "NON PRIORITY FRAMES"
        Me.lblNonPrio.Visible = False
        '
        'lblPrio
        '
        Me.lblPrio.AutoSize = True
        Me.lblPrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrio.Location = New System.Drawing.Point(219, 6)
        Me.lblPrio.Name = "lblPrio"
        Me.lblPrio.Size = New System.Drawing.Size(115, 15)
        Me.lblPrio.TabIndex = 127
        Me.lblPrio.Text = "PRIORITY FRAMES"
        Me.lblPrio.Visible = False
        '
        'fg3
        '
        Me.fg3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fg3.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg3.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg3.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg3.Location = New System.Drawing.Point(218, 332)
        Me.fg3.Name = "fg3"
        Me.fg3.Rows.DefaultSize = 25
        Me.fg3.Size = New System.Drawing.Size(692, 280)
        Me.fg3.StyleInfo = resources.GetString("fg3.StyleInfo")
        Me.fg3.TabIndex = 126
        Me.fg3.Visible = False
        '
        'fg2
        '
        Me.fg2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fg2.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg2.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg2.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg2.Location = New System.Drawing.Point(218, 24)
        Me.fg2.Name = "fg2"
        Me.fg2.Rows.DefaultSize = 25
        Me.fg2.Size = New System.Drawing.Size(692, 280)
        Me.fg2.StyleInfo = resources.GetString("fg2.StyleInfo")
        Me.fg2.TabIndex = 125
        Me.fg2.Visible = False
        '
        'txtTrailTrim
        '
        Me.txtTrailTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrailTrim.Location = New System.Drawing.Point(730, 618)
        Me.txtTrailTrim.Name = "txtTrailTrim"
        Me.txtTrailTrim.Size = New System.Drawing.Size(85, 31)
        Me.txtTrailTrim.TabIndex = 122
        Me.txtTrailTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLeadTrim
        '
        Me.txtLeadTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeadTrim.Location = New System.Drawing.Point(444, 619)
        Me.txtLeadTrim.Name = "txtLeadTrim"
        Me.txtLeadTrim.Size = New System.Drawing.Size(85, 31)
        Me.txtLeadTrim.TabIndex = 121
        Me.txtLeadTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTrailTrim
        '
        Me.btnTrailTrim.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnTrailTrim.BackColor = System.Drawing.Color.DimGray
        Me.btnTrailTrim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTrailTrim.FlatAppearance.BorderSize = 4
        Me.btnTrailTrim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrailTrim.ForeColor = System.Drawing.Color.White
        Me.btnTrailTrim.Location = New System.Drawing.Point(591, 614)
        Me.btnTrailTrim.Name = "btnTrailTrim"
        Me.btnTrailTrim.Size = New System.Drawing.Size(133, 42)
        Me.btnTrailTrim.TabIndex = 120
        Me.btnTrailTrim.TabStop = False
        Me.btnTrailTrim.Text = "TRAIL TRIM"
        Me.btnTrailTrim.UseVisualStyleBackColor = False
        '
        'btnLeadTrim
        '
        Me.btnLeadTrim.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnLeadTrim.BackColor = System.Drawing.Color.DimGray
        Me.btnLeadTrim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLeadTrim.FlatAppearance.BorderSize = 4
        Me.btnLeadTrim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeadTrim.ForeColor = System.Drawing.Color.White
        Me.btnLeadTrim.Location = New System.Drawing.Point(305, 614)
        Me.btnLeadTrim.Name = "btnLeadTrim"
        Me.btnLeadTrim.Size = New System.Drawing.Size(133, 42)
        Me.btnLeadTrim.TabIndex = 119
        Me.btnLeadTrim.TabStop = False
        Me.btnLeadTrim.Text = "LEAD TRIM"
        Me.btnLeadTrim.UseVisualStyleBackColor = False
        '
        'txtFinish
        '
        Me.txtFinish.BackColor = System.Drawing.Color.LightGray
        Me.txtFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinish.Location = New System.Drawing.Point(27, 215)
        Me.txtFinish.Name = "txtFinish"
        Me.txtFinish.ReadOnly = True
        Me.txtFinish.Size = New System.Drawing.Size(185, 22)
        Me.txtFinish.TabIndex = 117
        Me.txtFinish.Text = "CLEAR"
        Me.txtFinish.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber.Location = New System.Drawing.Point(27, 183)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.ReadOnly = True
        Me.txtPartNumber.Size = New System.Drawing.Size(186, 29)
        Me.txtPartNumber.TabIndex = 1
        Me.txtPartNumber.Text = "162001"
        Me.txtPartNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picDie
        '
        Me.picDie.BackColor = System.Drawing.Color.White
        Me.picDie.Image = Global.TelneDex.My.Resources.Resources._162001
        Me.picDie.Location = New System.Drawing.Point(26, 24)
        Me.picDie.Name = "picDie"
        Me.picDie.Size = New System.Drawing.Size(156, 156)
        Me.picDie.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie.TabIndex = 115
        Me.picDie.TabStop = False
        '
        'panFenceSideLabel
        '
        Me.panFenceSideLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panFenceSideLabel.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel.Controls.Add(Me.lblFence)
        Me.panFenceSideLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panFenceSideLabel.Location = New System.Drawing.Point(182, 24)
        Me.panFenceSideLabel.Name = "panFenceSideLabel"
        Me.panFenceSideLabel.Size = New System.Drawing.Size(31, 156)
        Me.panFenceSideLabel.TabIndex = 114
        '
        'lblFence
        '
        Me.lblFence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFence.Location = New System.Drawing.Point(0, 0)
        Me.lblFence.Name = "lblFence"
        Me.lblFence.Size = New System.Drawing.Size(31, 156)
        Me.lblFence.TabIndex = 1
        Me.lblFence.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.lblFence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnScrollDown, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.btnScrollUp, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(916, 197)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(95, 161)
        Me.TableLayoutPanel4.TabIndex = 79
        '
        'btnScrollDown
        '
        Me.btnScrollDown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnScrollDown.BackgroundImage = Global.TelneDex.My.Resources.Resources.ButtonDown
        Me.btnScrollDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnScrollDown.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollDown.FlatAppearance.BorderSize = 4
        Me.btnScrollDown.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollDown.ForeColor = System.Drawing.Color.White
        Me.btnScrollDown.Location = New System.Drawing.Point(11, 100)
        Me.btnScrollDown.Name = "btnScrollDown"
        Me.btnScrollDown.Size = New System.Drawing.Size(73, 56)
        Me.btnScrollDown.TabIndex = 61
        Me.btnScrollDown.TabStop = False
        Me.btnScrollDown.UseVisualStyleBackColor = False
        '
        'btnScrollUp
        '
        Me.btnScrollUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnScrollUp.BackgroundImage = Global.TelneDex.My.Resources.Resources.ButtonUp
        Me.btnScrollUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnScrollUp.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollUp.FlatAppearance.BorderSize = 4
        Me.btnScrollUp.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollUp.ForeColor = System.Drawing.Color.White
        Me.btnScrollUp.Location = New System.Drawing.Point(11, 4)
        Me.btnScrollUp.Name = "btnScrollUp"
        Me.btnScrollUp.Size = New System.Drawing.Size(73, 56)
        Me.btnScrollUp.TabIndex = 60
        Me.btnScrollUp.TabStop = False
        Me.btnScrollUp.UseVisualStyleBackColor = False
        '
        'ctlFab5PullList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(1024, 768)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ctlFab5PullList"
        Me.Size = New System.Drawing.Size(1022, 766)
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFenceSideLabel.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
