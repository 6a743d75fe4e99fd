<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRecut
    Inherits TelneDex.BaseUC

    'Form overrides dispose to clean up the component list.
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ctlMainMenuButton2 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton2 = New TelneDex.ctlBackButton()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRedoAll = New System.Windows.Forms.Button()
        Me.btnRedoSame = New System.Windows.Forms.Button()
        Me.btnRedoOne = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnScrollDown = New System.Windows.Forms.Button()
        Me.btnScrollUp = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnShowUnit = New System.Windows.Forms.Button()
        Me.btnRemoveOrder = New System.Windows.Forms.Button()
        Me.btnAddOrder = New System.Windows.Forms.Button()
        Me.txtFinish = New System.Windows.Forms.TextBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.picDie = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel = New System.Windows.Forms.Panel()
        Me.lblFence = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFenceSideLabel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1022, 33)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "RECUTS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlMainMenuButton2
        '
        Me.ctlMainMenuButton2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton2.FloatingPanel = Nothing
        Me.ctlMainMenuButton2.Location = New System.Drawing.Point(489, 8)
        Me.ctlMainMenuButton2.Name = "ctlMainMenuButton2"
        Me.ctlMainMenuButton2.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton2.TabIndex = 6
        Me.ctlMainMenuButton2.TabStop = False
        '
        'ctlBackButton2
        '
        Me.ctlBackButton2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton2.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton2.FloatingPanel = Nothing
        Me.ctlBackButton2.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton2.Name = "ctlBackButton2"
        Me.ctlBackButton2.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton2.TabIndex = 7
        Me.ctlBackButton2.TabStop = False
        '
        'btnDone
        '
        Me.btnDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDone.BackColor = System.Drawing.Color.Green
        Me.btnDone.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDone.FlatAppearance.BorderSize = 4
        Me.btnDone.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.ForeColor = System.Drawing.Color.White
        Me.btnDone.Location = New System.Drawing.Point(254, 8)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(131, 43)
        Me.btnDone.TabIndex = 73
        Me.btnDone.Text = "DONE"
        Me.btnDone.UseVisualStyleBackColor = False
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
        Me.btnExit.Location = New System.Drawing.Point(970, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel4.TabIndex = 4
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.btnDone, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel8.TabIndex = 5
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
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel8, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton2, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton2, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
        Me.tlpBottomMenu.TabIndex = 105
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.tlpBottomMenu)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 706)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1022, 60)
        Me.Panel2.TabIndex = 117
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 33)
        Me.Panel3.TabIndex = 65
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1016, 667)
        Me.Panel5.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.99484!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 69.98032!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.02756!))
        Me.TableLayoutPanel1.Controls.Add(Me.fg1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 667)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'fg1
        '
        Me.fg1.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg1.Location = New System.Drawing.Point(135, 3)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 19
        Me.fg1.Size = New System.Drawing.Size(704, 661)
        Me.fg1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRedoAll)
        Me.Panel1.Controls.Add(Me.btnRedoSame)
        Me.Panel1.Controls.Add(Me.btnRedoOne)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(126, 661)
        Me.Panel1.TabIndex = 1
        '
        'btnRedoAll
        '
        Me.btnRedoAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRedoAll.BackColor = System.Drawing.Color.DimGray
        Me.btnRedoAll.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRedoAll.FlatAppearance.BorderSize = 4
        Me.btnRedoAll.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRedoAll.ForeColor = System.Drawing.Color.White
        Me.btnRedoAll.Location = New System.Drawing.Point(3, 517)
        Me.btnRedoAll.Name = "btnRedoAll"
        Me.btnRedoAll.Size = New System.Drawing.Size(120, 66)
        Me.btnRedoAll.TabIndex = 84
        Me.btnRedoAll.Text = "REDO GROUP"
        Me.btnRedoAll.UseVisualStyleBackColor = False
        '
        'btnRedoSame
        '
        Me.btnRedoSame.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRedoSame.BackColor = System.Drawing.Color.DimGray
        Me.btnRedoSame.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRedoSame.FlatAppearance.BorderSize = 4
        Me.btnRedoSame.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRedoSame.ForeColor = System.Drawing.Color.White
        Me.btnRedoSame.Location = New System.Drawing.Point(3, 410)
        Me.btnRedoSame.Name = "btnRedoSame"
        Me.btnRedoSame.Size = New System.Drawing.Size(120, 66)
        Me.btnRedoSame.TabIndex = 83
        Me.btnRedoSame.Text = "REDO SAME PART"
        Me.btnRedoSame.UseVisualStyleBackColor = False
        '
        'btnRedoOne
        '
        Me.btnRedoOne.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRedoOne.BackColor = System.Drawing.Color.DimGray
        Me.btnRedoOne.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRedoOne.FlatAppearance.BorderSize = 4
        Me.btnRedoOne.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRedoOne.ForeColor = System.Drawing.Color.White
        Me.btnRedoOne.Location = New System.Drawing.Point(3, 309)
        Me.btnRedoOne.Name = "btnRedoOne"
        Me.btnRedoOne.Size = New System.Drawing.Size(120, 66)
        Me.btnRedoOne.TabIndex = 82
        Me.btnRedoOne.Text = "REDO ONE PART"
        Me.btnRedoOne.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnScrollDown, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btnScrollUp, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 34)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(120, 187)
        Me.TableLayoutPanel5.TabIndex = 81
        '
        'btnScrollDown
        '
        Me.btnScrollDown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnScrollDown.BackgroundImage = My.Resources.Resources.ButtonDown
        Me.btnScrollDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnScrollDown.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollDown.FlatAppearance.BorderSize = 4
        Me.btnScrollDown.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollDown.ForeColor = System.Drawing.Color.White
        Me.btnScrollDown.Location = New System.Drawing.Point(20, 118)
        Me.btnScrollDown.Name = "btnScrollDown"
        Me.btnScrollDown.Size = New System.Drawing.Size(80, 61)
        Me.btnScrollDown.TabIndex = 61
        Me.btnScrollDown.TabStop = False
        Me.btnScrollDown.UseVisualStyleBackColor = False
        '
        'btnScrollUp
        '
        Me.btnScrollUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnScrollUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnScrollUp.BackgroundImage = My.Resources.Resources.ButtonUp
        Me.btnScrollUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnScrollUp.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnScrollUp.FlatAppearance.BorderSize = 4
        Me.btnScrollUp.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScrollUp.ForeColor = System.Drawing.Color.White
        Me.btnScrollUp.Location = New System.Drawing.Point(20, 6)
        Me.btnScrollUp.Name = "btnScrollUp"
        Me.btnScrollUp.Size = New System.Drawing.Size(80, 61)
        Me.btnScrollUp.TabIndex = 60
        Me.btnScrollUp.TabStop = False
        Me.btnScrollUp.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnShowUnit)
        Me.Panel4.Controls.Add(Me.btnRemoveOrder)
        Me.Panel4.Controls.Add(Me.btnAddOrder)
        Me.Panel4.Controls.Add(Me.txtFinish)
        Me.Panel4.Controls.Add(Me.txtPartNumber)
        Me.Panel4.Controls.Add(Me.picDie)
        Me.Panel4.Controls.Add(Me.panFenceSideLabel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(845, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(168, 661)
        Me.Panel4.TabIndex = 2
        '
        'btnShowUnit
        '
        Me.btnShowUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnShowUnit.BackColor = System.Drawing.Color.DimGray
        Me.btnShowUnit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnShowUnit.FlatAppearance.BorderSize = 4
        Me.btnShowUnit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowUnit.ForeColor = System.Drawing.Color.White
        Me.btnShowUnit.Location = New System.Drawing.Point(25, 309)
        Me.btnShowUnit.Name = "btnShowUnit"
        Me.btnShowUnit.Size = New System.Drawing.Size(120, 66)
        Me.btnShowUnit.TabIndex = 124
        Me.btnShowUnit.Text = "SHOW ALL UNIT PARTS"
        Me.btnShowUnit.UseVisualStyleBackColor = False
        '
        'btnRemoveOrder
        '
        Me.btnRemoveOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRemoveOrder.BackColor = System.Drawing.Color.Red
        Me.btnRemoveOrder.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRemoveOrder.FlatAppearance.BorderSize = 4
        Me.btnRemoveOrder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveOrder.ForeColor = System.Drawing.Color.White
        Me.btnRemoveOrder.Location = New System.Drawing.Point(25, 517)
        Me.btnRemoveOrder.Name = "btnRemoveOrder"
        Me.btnRemoveOrder.Size = New System.Drawing.Size(120, 66)
        Me.btnRemoveOrder.TabIndex = 123
        Me.btnRemoveOrder.Text = "REMOVE ORDER"
        Me.btnRemoveOrder.UseVisualStyleBackColor = False
        '
        'btnAddOrder
        '
        Me.btnAddOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddOrder.BackColor = System.Drawing.Color.DimGray
        Me.btnAddOrder.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAddOrder.FlatAppearance.BorderSize = 4
        Me.btnAddOrder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddOrder.ForeColor = System.Drawing.Color.White
        Me.btnAddOrder.Location = New System.Drawing.Point(25, 416)
        Me.btnAddOrder.Name = "btnAddOrder"
        Me.btnAddOrder.Size = New System.Drawing.Size(120, 66)
        Me.btnAddOrder.TabIndex = 122
        Me.btnAddOrder.Text = "ADD ORDER"
        Me.btnAddOrder.UseVisualStyleBackColor = False
        '
        'txtFinish
        '
        Me.txtFinish.BackColor = System.Drawing.Color.LightGray
        Me.txtFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinish.Location = New System.Drawing.Point(3, 172)
        Me.txtFinish.Name = "txtFinish"
        Me.txtFinish.ReadOnly = True
        Me.txtFinish.Size = New System.Drawing.Size(161, 22)
        Me.txtFinish.TabIndex = 121
        Me.txtFinish.Text = "CLEAR"
        Me.txtFinish.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber.Location = New System.Drawing.Point(3, 140)
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.ReadOnly = True
        Me.txtPartNumber.Size = New System.Drawing.Size(162, 29)
        Me.txtPartNumber.TabIndex = 118
        Me.txtPartNumber.Text = "162001"
        Me.txtPartNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picDie
        '
        Me.picDie.BackColor = System.Drawing.Color.White
        Me.picDie.Image = My.Resources.Resources._162001
        Me.picDie.Location = New System.Drawing.Point(3, 3)
        Me.picDie.Name = "picDie"
        Me.picDie.Size = New System.Drawing.Size(131, 134)
        Me.picDie.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie.TabIndex = 120
        Me.picDie.TabStop = False
        '
        'panFenceSideLabel
        '
        Me.panFenceSideLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panFenceSideLabel.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel.Controls.Add(Me.lblFence)
        Me.panFenceSideLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panFenceSideLabel.Location = New System.Drawing.Point(134, 3)
        Me.panFenceSideLabel.Name = "panFenceSideLabel"
        Me.panFenceSideLabel.Size = New System.Drawing.Size(31, 134)
        Me.panFenceSideLabel.TabIndex = 119
        '
        'lblFence
        '
        Me.lblFence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFence.Location = New System.Drawing.Point(0, 0)
        Me.lblFence.Name = "lblFence"
        Me.lblFence.Size = New System.Drawing.Size(31, 134)
        Me.lblFence.TabIndex = 1
        Me.lblFence.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.lblFence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlRecut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Name = "ctlRecut"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.picDie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFenceSideLabel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlMainMenuButton2 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton2 As TelneDex.ctlBackButton
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRedoAll As System.Windows.Forms.Button
    Friend WithEvents btnRedoSame As System.Windows.Forms.Button
    Friend WithEvents btnRedoOne As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnScrollDown As System.Windows.Forms.Button
    Friend WithEvents btnScrollUp As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnRemoveOrder As System.Windows.Forms.Button
    Friend WithEvents btnAddOrder As System.Windows.Forms.Button
    Friend WithEvents txtFinish As System.Windows.Forms.TextBox
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents picDie As System.Windows.Forms.PictureBox
    Friend WithEvents panFenceSideLabel As System.Windows.Forms.Panel
    Friend WithEvents lblFence As System.Windows.Forms.Label
    Friend WithEvents btnShowUnit As System.Windows.Forms.Button
    Private WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid

End Class
