<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlJogDual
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
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tlpTrack1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTrack1Pos = New System.Windows.Forms.TextBox()
        Me.btnTrack1Neg = New System.Windows.Forms.Button()
        Me.btnTrack1Move = New System.Windows.Forms.Button()
        Me.btnTrack1Pos = New System.Windows.Forms.Button()
        Me.btnTrack1Home = New System.Windows.Forms.Button()
        Me.btnInvertTrack1 = New System.Windows.Forms.Button()
        Me.picPositioner = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlpTrack2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTrack2Pos = New System.Windows.Forms.TextBox()
        Me.btnTrack2Neg = New System.Windows.Forms.Button()
        Me.btnTrack2Move = New System.Windows.Forms.Button()
        Me.btnTrack2Pos = New System.Windows.Forms.Button()
        Me.btnTrack2Home = New System.Windows.Forms.Button()
        Me.btnInvertTrack2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tlpBoth = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBT1Pos = New System.Windows.Forms.TextBox()
        Me.btnBothNeg = New System.Windows.Forms.Button()
        Me.btnBothMove = New System.Windows.Forms.Button()
        Me.btnBothPos = New System.Windows.Forms.Button()
        Me.txtBT2Pos = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.tlpTrack1.SuspendLayout()
        CType(Me.picPositioner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tlpTrack2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.tlpBoth.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.tlpTrack1)
        Me.Panel1.Controls.Add(Me.picPositioner)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1018, 276)
        Me.Panel1.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(86, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 20)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "TRACK 1"
        '
        'tlpTrack1
        '
        Me.tlpTrack1.BackColor = System.Drawing.Color.Transparent
        Me.tlpTrack1.ColumnCount = 4
        Me.tlpTrack1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack1.Controls.Add(Me.txtTrack1Pos, 1, 0)
        Me.tlpTrack1.Controls.Add(Me.btnTrack1Neg, 0, 0)
        Me.tlpTrack1.Controls.Add(Me.btnTrack1Move, 3, 0)
        Me.tlpTrack1.Controls.Add(Me.btnTrack1Pos, 2, 0)
        Me.tlpTrack1.Controls.Add(Me.btnTrack1Home, 1, 1)
        Me.tlpTrack1.Controls.Add(Me.btnInvertTrack1, 3, 1)
        Me.tlpTrack1.Location = New System.Drawing.Point(369, 133)
        Me.tlpTrack1.Name = "tlpTrack1"
        Me.tlpTrack1.RowCount = 2
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrack1.Size = New System.Drawing.Size(358, 94)
        Me.tlpTrack1.TabIndex = 59
        '
        'txtTrack1Pos
        '
        Me.txtTrack1Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTrack1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrack1Pos.Location = New System.Drawing.Point(89, 8)
        Me.txtTrack1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTrack1Pos.Name = "txtTrack1Pos"
        Me.txtTrack1Pos.ReadOnly = True
        Me.txtTrack1Pos.Size = New System.Drawing.Size(89, 31)
        Me.txtTrack1Pos.TabIndex = 69
        Me.txtTrack1Pos.TabStop = False
        Me.txtTrack1Pos.Text = "3"
        Me.txtTrack1Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTrack1Neg
        '
        Me.btnTrack1Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack1Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack1Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack1Neg.ForeColor = System.Drawing.Color.White
        Me.btnTrack1Neg.Location = New System.Drawing.Point(0, 0)
        Me.btnTrack1Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack1Neg.Name = "btnTrack1Neg"
        Me.btnTrack1Neg.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack1Neg.TabIndex = 67
        Me.btnTrack1Neg.TabStop = False
        Me.btnTrack1Neg.Text = "-"
        Me.btnTrack1Neg.UseVisualStyleBackColor = False
        '
        'btnTrack1Move
        '
        Me.btnTrack1Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack1Move.BackColor = System.Drawing.Color.Gold
        Me.btnTrack1Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack1Move.ForeColor = System.Drawing.Color.Black
        Me.btnTrack1Move.Location = New System.Drawing.Point(267, 0)
        Me.btnTrack1Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack1Move.Name = "btnTrack1Move"
        Me.btnTrack1Move.Size = New System.Drawing.Size(91, 47)
        Me.btnTrack1Move.TabIndex = 71
        Me.btnTrack1Move.TabStop = False
        Me.btnTrack1Move.Text = "MOVE TO"
        Me.btnTrack1Move.UseVisualStyleBackColor = False
        '
        'btnTrack1Pos
        '
        Me.btnTrack1Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack1Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack1Pos.ForeColor = System.Drawing.Color.White
        Me.btnTrack1Pos.Location = New System.Drawing.Point(178, 0)
        Me.btnTrack1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack1Pos.Name = "btnTrack1Pos"
        Me.btnTrack1Pos.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack1Pos.TabIndex = 70
        Me.btnTrack1Pos.TabStop = False
        Me.btnTrack1Pos.Text = "+"
        Me.btnTrack1Pos.UseVisualStyleBackColor = False
        '
        'btnTrack1Home
        '
        Me.btnTrack1Home.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack1Home.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack1Home.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack1Home.ForeColor = System.Drawing.Color.White
        Me.btnTrack1Home.Location = New System.Drawing.Point(89, 47)
        Me.btnTrack1Home.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack1Home.Name = "btnTrack1Home"
        Me.btnTrack1Home.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack1Home.TabIndex = 72
        Me.btnTrack1Home.TabStop = False
        Me.btnTrack1Home.Text = "HOME"
        Me.btnTrack1Home.UseVisualStyleBackColor = False
        '
        'btnInvertTrack1
        '
        Me.btnInvertTrack1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInvertTrack1.BackColor = System.Drawing.Color.DimGray
        Me.btnInvertTrack1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvertTrack1.ForeColor = System.Drawing.Color.White
        Me.btnInvertTrack1.Location = New System.Drawing.Point(267, 47)
        Me.btnInvertTrack1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnInvertTrack1.Name = "btnInvertTrack1"
        Me.btnInvertTrack1.Size = New System.Drawing.Size(91, 47)
        Me.btnInvertTrack1.TabIndex = 74
        Me.btnInvertTrack1.TabStop = False
        Me.btnInvertTrack1.Text = "CHANGE DIR"
        Me.btnInvertTrack1.UseVisualStyleBackColor = False
        '
        'picPositioner
        '
        Me.picPositioner.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picPositioner.Image = My.Resources.Resources.RhinoPusher_012_Left
        Me.picPositioner.InitialImage = My.Resources.Resources.Jog_Screen_1100_Rb__2_
        Me.picPositioner.Location = New System.Drawing.Point(90, 27)
        Me.picPositioner.Name = "picPositioner"
        Me.picPositioner.Size = New System.Drawing.Size(837, 110)
        Me.picPositioner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPositioner.TabIndex = 53
        Me.picPositioner.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 708)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1024, 60)
        Me.Panel3.TabIndex = 123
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
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1024, 60)
        Me.tlpBottomMenu.TabIndex = 106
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
        Me.btnExit.Location = New System.Drawing.Point(972, 8)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnHome, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(537, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnHome
        '
        Me.btnHome.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHome.BackColor = System.Drawing.Color.Green
        Me.btnHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.ForeColor = System.Drawing.Color.White
        Me.btnHome.Location = New System.Drawing.Point(266, 8)
        Me.btnHome.Margin = New System.Windows.Forms.Padding(3, 3, 30, 3)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(131, 43)
        Me.btnHome.TabIndex = 62
        Me.btnHome.Text = "HOME BOTH"
        Me.btnHome.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(490, 8)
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
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1024, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "JOG AXIS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 29)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.6087!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.3913!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1024, 739)
        Me.TableLayoutPanel1.TabIndex = 124
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.tlpTrack2)
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Location = New System.Drawing.Point(3, 285)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1018, 248)
        Me.Panel4.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(86, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 20)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "TRACK 2"
        '
        'tlpTrack2
        '
        Me.tlpTrack2.BackColor = System.Drawing.Color.Transparent
        Me.tlpTrack2.ColumnCount = 4
        Me.tlpTrack2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.13933!))
        Me.tlpTrack2.Controls.Add(Me.txtTrack2Pos, 1, 0)
        Me.tlpTrack2.Controls.Add(Me.btnTrack2Neg, 0, 0)
        Me.tlpTrack2.Controls.Add(Me.btnTrack2Move, 3, 0)
        Me.tlpTrack2.Controls.Add(Me.btnTrack2Pos, 2, 0)
        Me.tlpTrack2.Controls.Add(Me.btnTrack2Home, 1, 1)
        Me.tlpTrack2.Controls.Add(Me.btnInvertTrack2, 3, 1)
        Me.tlpTrack2.Location = New System.Drawing.Point(369, 151)
        Me.tlpTrack2.Name = "tlpTrack2"
        Me.tlpTrack2.RowCount = 2
        Me.tlpTrack2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrack2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrack2.Size = New System.Drawing.Size(358, 94)
        Me.tlpTrack2.TabIndex = 59
        '
        'txtTrack2Pos
        '
        Me.txtTrack2Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTrack2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrack2Pos.Location = New System.Drawing.Point(89, 8)
        Me.txtTrack2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTrack2Pos.Name = "txtTrack2Pos"
        Me.txtTrack2Pos.ReadOnly = True
        Me.txtTrack2Pos.Size = New System.Drawing.Size(89, 31)
        Me.txtTrack2Pos.TabIndex = 69
        Me.txtTrack2Pos.TabStop = False
        Me.txtTrack2Pos.Text = "3"
        Me.txtTrack2Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTrack2Neg
        '
        Me.btnTrack2Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack2Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack2Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack2Neg.ForeColor = System.Drawing.Color.White
        Me.btnTrack2Neg.Location = New System.Drawing.Point(0, 0)
        Me.btnTrack2Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack2Neg.Name = "btnTrack2Neg"
        Me.btnTrack2Neg.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack2Neg.TabIndex = 67
        Me.btnTrack2Neg.TabStop = False
        Me.btnTrack2Neg.Text = "-"
        Me.btnTrack2Neg.UseVisualStyleBackColor = False
        '
        'btnTrack2Move
        '
        Me.btnTrack2Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack2Move.BackColor = System.Drawing.Color.Gold
        Me.btnTrack2Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack2Move.ForeColor = System.Drawing.Color.Black
        Me.btnTrack2Move.Location = New System.Drawing.Point(267, 0)
        Me.btnTrack2Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack2Move.Name = "btnTrack2Move"
        Me.btnTrack2Move.Size = New System.Drawing.Size(91, 47)
        Me.btnTrack2Move.TabIndex = 71
        Me.btnTrack2Move.TabStop = False
        Me.btnTrack2Move.Text = "MOVE TO"
        Me.btnTrack2Move.UseVisualStyleBackColor = False
        '
        'btnTrack2Pos
        '
        Me.btnTrack2Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack2Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack2Pos.ForeColor = System.Drawing.Color.White
        Me.btnTrack2Pos.Location = New System.Drawing.Point(178, 0)
        Me.btnTrack2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack2Pos.Name = "btnTrack2Pos"
        Me.btnTrack2Pos.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack2Pos.TabIndex = 70
        Me.btnTrack2Pos.TabStop = False
        Me.btnTrack2Pos.Text = "+"
        Me.btnTrack2Pos.UseVisualStyleBackColor = False
        '
        'btnTrack2Home
        '
        Me.btnTrack2Home.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrack2Home.BackColor = System.Drawing.Color.DimGray
        Me.btnTrack2Home.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrack2Home.ForeColor = System.Drawing.Color.White
        Me.btnTrack2Home.Location = New System.Drawing.Point(89, 47)
        Me.btnTrack2Home.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTrack2Home.Name = "btnTrack2Home"
        Me.btnTrack2Home.Size = New System.Drawing.Size(89, 47)
        Me.btnTrack2Home.TabIndex = 72
        Me.btnTrack2Home.TabStop = False
        Me.btnTrack2Home.Text = "HOME"
        Me.btnTrack2Home.UseVisualStyleBackColor = False
        '
        'btnInvertTrack2
        '
        Me.btnInvertTrack2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInvertTrack2.BackColor = System.Drawing.Color.DimGray
        Me.btnInvertTrack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvertTrack2.ForeColor = System.Drawing.Color.White
        Me.btnInvertTrack2.Location = New System.Drawing.Point(267, 47)
        Me.btnInvertTrack2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnInvertTrack2.Name = "btnInvertTrack2"
        Me.btnInvertTrack2.Size = New System.Drawing.Size(91, 47)
        Me.btnInvertTrack2.TabIndex = 75
        Me.btnInvertTrack2.TabStop = False
        Me.btnInvertTrack2.Text = "CHANGE DIR"
        Me.btnInvertTrack2.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = My.Resources.Resources.RhinoPusher_012_Left
        Me.PictureBox1.InitialImage = My.Resources.Resources.Jog_Screen_1100_Rb__2_
        Me.PictureBox1.Location = New System.Drawing.Point(90, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(837, 109)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.tlpBoth)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 539)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1018, 197)
        Me.Panel5.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(86, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 20)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "BOTH"
        '
        'tlpBoth
        '
        Me.tlpBoth.BackColor = System.Drawing.Color.Transparent
        Me.tlpBoth.ColumnCount = 5
        Me.tlpBoth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpBoth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpBoth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpBoth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpBoth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpBoth.Controls.Add(Me.txtBT1Pos, 1, 0)
        Me.tlpBoth.Controls.Add(Me.btnBothNeg, 0, 0)
        Me.tlpBoth.Controls.Add(Me.btnBothMove, 4, 0)
        Me.tlpBoth.Controls.Add(Me.btnBothPos, 3, 0)
        Me.tlpBoth.Controls.Add(Me.txtBT2Pos, 2, 0)
        Me.tlpBoth.Location = New System.Drawing.Point(334, 24)
        Me.tlpBoth.Name = "tlpBoth"
        Me.tlpBoth.RowCount = 1
        Me.tlpBoth.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBoth.Size = New System.Drawing.Size(433, 71)
        Me.tlpBoth.TabIndex = 60
        '
        'txtBT1Pos
        '
        Me.txtBT1Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBT1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBT1Pos.Location = New System.Drawing.Point(86, 20)
        Me.txtBT1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBT1Pos.Name = "txtBT1Pos"
        Me.txtBT1Pos.ReadOnly = True
        Me.txtBT1Pos.Size = New System.Drawing.Size(86, 31)
        Me.txtBT1Pos.TabIndex = 69
        Me.txtBT1Pos.TabStop = False
        Me.txtBT1Pos.Text = "3"
        Me.txtBT1Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBothNeg
        '
        Me.btnBothNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBothNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnBothNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBothNeg.ForeColor = System.Drawing.Color.White
        Me.btnBothNeg.Location = New System.Drawing.Point(0, 0)
        Me.btnBothNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBothNeg.Name = "btnBothNeg"
        Me.btnBothNeg.Size = New System.Drawing.Size(86, 71)
        Me.btnBothNeg.TabIndex = 67
        Me.btnBothNeg.TabStop = False
        Me.btnBothNeg.Text = "-"
        Me.btnBothNeg.UseVisualStyleBackColor = False
        '
        'btnBothMove
        '
        Me.btnBothMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBothMove.BackColor = System.Drawing.Color.Gold
        Me.btnBothMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBothMove.ForeColor = System.Drawing.Color.Black
        Me.btnBothMove.Location = New System.Drawing.Point(344, 0)
        Me.btnBothMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBothMove.Name = "btnBothMove"
        Me.btnBothMove.Size = New System.Drawing.Size(89, 71)
        Me.btnBothMove.TabIndex = 71
        Me.btnBothMove.TabStop = False
        Me.btnBothMove.Text = "MOVE TO"
        Me.btnBothMove.UseVisualStyleBackColor = False
        '
        'btnBothPos
        '
        Me.btnBothPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBothPos.BackColor = System.Drawing.Color.DimGray
        Me.btnBothPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBothPos.ForeColor = System.Drawing.Color.White
        Me.btnBothPos.Location = New System.Drawing.Point(258, 0)
        Me.btnBothPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBothPos.Name = "btnBothPos"
        Me.btnBothPos.Size = New System.Drawing.Size(86, 71)
        Me.btnBothPos.TabIndex = 70
        Me.btnBothPos.TabStop = False
        Me.btnBothPos.Text = "+"
        Me.btnBothPos.UseVisualStyleBackColor = False
        '
        'txtBT2Pos
        '
        Me.txtBT2Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBT2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBT2Pos.Location = New System.Drawing.Point(172, 20)
        Me.txtBT2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBT2Pos.Name = "txtBT2Pos"
        Me.txtBT2Pos.ReadOnly = True
        Me.txtBT2Pos.Size = New System.Drawing.Size(86, 31)
        Me.txtBT2Pos.TabIndex = 76
        Me.txtBT2Pos.TabStop = False
        Me.txtBT2Pos.Text = "3"
        Me.txtBT2Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 29)
        Me.Panel2.TabIndex = 122
        '
        'ctlJogDual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ctlJogDual"
        Me.Size = New System.Drawing.Size(1024, 768)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tlpTrack1.ResumeLayout(False)
        Me.tlpTrack1.PerformLayout()
        CType(Me.picPositioner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tlpTrack2.ResumeLayout(False)
        Me.tlpTrack2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tlpBoth.ResumeLayout(False)
        Me.tlpBoth.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tlpTrack1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTrack1Pos As System.Windows.Forms.TextBox
    Friend WithEvents btnTrack1Neg As System.Windows.Forms.Button
    Friend WithEvents btnTrack1Move As System.Windows.Forms.Button
    Friend WithEvents btnTrack1Pos As System.Windows.Forms.Button
    Friend WithEvents btnTrack1Home As System.Windows.Forms.Button
    Friend WithEvents picPositioner As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlpTrack2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTrack2Pos As System.Windows.Forms.TextBox
    Friend WithEvents btnTrack2Neg As System.Windows.Forms.Button
    Friend WithEvents btnTrack2Move As System.Windows.Forms.Button
    Friend WithEvents btnTrack2Pos As System.Windows.Forms.Button
    Friend WithEvents btnTrack2Home As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents btnHome As System.Windows.Forms.Button
    Friend WithEvents btnInvertTrack1 As System.Windows.Forms.Button
    Friend WithEvents btnInvertTrack2 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tlpBoth As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBothNeg As System.Windows.Forms.Button
    Friend WithEvents btnBothMove As System.Windows.Forms.Button
    Friend WithEvents btnBothPos As System.Windows.Forms.Button
    Friend WithEvents txtBT1Pos As System.Windows.Forms.TextBox
    Friend WithEvents txtBT2Pos As System.Windows.Forms.TextBox
End Class
