<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlJogAxis214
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
        Me.components = New System.ComponentModel.Container()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.tmrJog = New System.Windows.Forms.Timer(Me.components)
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.btnHomePusher = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPusherPos = New System.Windows.Forms.TextBox()
        Me.btnPusherNeg = New System.Windows.Forms.Button()
        Me.btnPusherPos = New System.Windows.Forms.Button()
        Me.btnPusherMove = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnHomeSaw2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeSaw1 = New System.Windows.Forms.Button()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPusherVelocity = New System.Windows.Forms.TextBox()
        Me.btnPusherVelocity = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSaw1 = New System.Windows.Forms.Label()
        Me.tlpSaw1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStroke1Neg = New System.Windows.Forms.Button()
        Me.txtSaw1pos = New System.Windows.Forms.TextBox()
        Me.btnStroke1Pos = New System.Windows.Forms.Button()
        Me.btnStroke1Move = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtVelocity1 = New System.Windows.Forms.TextBox()
        Me.btnVelocity1 = New System.Windows.Forms.Button()
        Me.tlpSaw2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnStroke2Neg = New System.Windows.Forms.Button()
        Me.txtSaw2pos = New System.Windows.Forms.TextBox()
        Me.btnStroke2Pos = New System.Windows.Forms.Button()
        Me.btnStroke2Move = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtVelocity2 = New System.Windows.Forms.TextBox()
        Me.btnVelocity2 = New System.Windows.Forms.Button()
        Me.lblSaw2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpSaw1.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tlpSaw2.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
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
        'tmrJog
        '
        Me.tmrJog.Interval = 150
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
        'btnHomePusher
        '
        Me.btnHomePusher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHomePusher.BackColor = System.Drawing.Color.DimGray
        Me.btnHomePusher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomePusher.ForeColor = System.Drawing.Color.White
        Me.btnHomePusher.Location = New System.Drawing.Point(798, 14)
        Me.btnHomePusher.Name = "btnHomePusher"
        Me.btnHomePusher.Size = New System.Drawing.Size(139, 38)
        Me.btnHomePusher.TabIndex = 58
        Me.btnHomePusher.TabStop = False
        Me.btnHomePusher.Text = "HOME PUSHER"
        Me.btnHomePusher.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel11.ColumnCount = 5
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel11.Controls.Add(Me.lblPusherPos, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherNeg, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherPos, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPusherMove, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(356, 7)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(327, 47)
        Me.TableLayoutPanel11.TabIndex = 2
        '
        'lblPusherPos
        '
        Me.lblPusherPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPusherPos.Location = New System.Drawing.Point(120, 9)
        Me.lblPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPusherPos.Name = "lblPusherPos"
        Me.lblPusherPos.ReadOnly = True
        Me.lblPusherPos.Size = New System.Drawing.Size(80, 29)
        Me.lblPusherPos.TabIndex = 75
        Me.lblPusherPos.TabStop = False
        Me.lblPusherPos.Text = "3"
        Me.lblPusherPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPusherNeg
        '
        Me.btnPusherNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherNeg.ForeColor = System.Drawing.Color.White
        Me.btnPusherNeg.Location = New System.Drawing.Point(60, 0)
        Me.btnPusherNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherNeg.Name = "btnPusherNeg"
        Me.btnPusherNeg.Size = New System.Drawing.Size(60, 47)
        Me.btnPusherNeg.TabIndex = 71
        Me.btnPusherNeg.TabStop = False
        Me.btnPusherNeg.Text = "-"
        Me.btnPusherNeg.UseVisualStyleBackColor = False
        '
        'btnPusherPos
        '
        Me.btnPusherPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherPos.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherPos.ForeColor = System.Drawing.Color.White
        Me.btnPusherPos.Location = New System.Drawing.Point(200, 0)
        Me.btnPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherPos.Name = "btnPusherPos"
        Me.btnPusherPos.Size = New System.Drawing.Size(60, 47)
        Me.btnPusherPos.TabIndex = 72
        Me.btnPusherPos.TabStop = False
        Me.btnPusherPos.Text = "+"
        Me.btnPusherPos.UseVisualStyleBackColor = False
        '
        'btnPusherMove
        '
        Me.btnPusherMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherMove.BackColor = System.Drawing.Color.Gold
        Me.btnPusherMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherMove.ForeColor = System.Drawing.Color.Black
        Me.btnPusherMove.Location = New System.Drawing.Point(260, 0)
        Me.btnPusherMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherMove.Name = "btnPusherMove"
        Me.btnPusherMove.Size = New System.Drawing.Size(67, 47)
        Me.btnPusherMove.TabIndex = 73
        Me.btnPusherMove.TabStop = False
        Me.btnPusherMove.Text = "MOVE TO"
        Me.btnPusherMove.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Red
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(3, 3)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(54, 41)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "Y"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHomeSaw2
        '
        Me.btnHomeSaw2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeSaw2.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeSaw2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeSaw2.ForeColor = System.Drawing.Color.White
        Me.btnHomeSaw2.Location = New System.Drawing.Point(142, 8)
        Me.btnHomeSaw2.Name = "btnHomeSaw2"
        Me.btnHomeSaw2.Size = New System.Drawing.Size(141, 43)
        Me.btnHomeSaw2.TabIndex = 56
        Me.btnHomeSaw2.Text = "HOME SAW 2"
        Me.btnHomeSaw2.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnHomeSaw2, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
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
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnHomeSaw1, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'btnHomeSaw1
        '
        Me.btnHomeSaw1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeSaw1.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeSaw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeSaw1.ForeColor = System.Drawing.Color.White
        Me.btnHomeSaw1.Location = New System.Drawing.Point(142, 8)
        Me.btnHomeSaw1.Name = "btnHomeSaw1"
        Me.btnHomeSaw1.Size = New System.Drawing.Size(141, 43)
        Me.btnHomeSaw1.TabIndex = 54
        Me.btnHomeSaw1.Text = "HOME SAW 1"
        Me.btnHomeSaw1.UseVisualStyleBackColor = False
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
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Image = My.Resources.Resources.Jog_Screen_1100_Rb__2_
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1016, 114)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.btnHomePusher)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 114)
        Me.Panel2.TabIndex = 106
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.48553!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.51447!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtPusherVelocity, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPusherVelocity, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(29, 8)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(311, 46)
        Me.TableLayoutPanel2.TabIndex = 62
        '
        'txtPusherVelocity
        '
        Me.txtPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPusherVelocity.Location = New System.Drawing.Point(188, 7)
        Me.txtPusherVelocity.Name = "txtPusherVelocity"
        Me.txtPusherVelocity.ReadOnly = True
        Me.txtPusherVelocity.Size = New System.Drawing.Size(95, 31)
        Me.txtPusherVelocity.TabIndex = 76
        Me.txtPusherVelocity.TabStop = False
        Me.txtPusherVelocity.Text = "3"
        Me.txtPusherVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPusherVelocity
        '
        Me.btnPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnPusherVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherVelocity.ForeColor = System.Drawing.Color.White
        Me.btnPusherVelocity.Location = New System.Drawing.Point(3, 4)
        Me.btnPusherVelocity.Name = "btnPusherVelocity"
        Me.btnPusherVelocity.Size = New System.Drawing.Size(179, 38)
        Me.btnPusherVelocity.TabIndex = 57
        Me.btnPusherVelocity.TabStop = False
        Me.btnPusherVelocity.Text = "PUSHER JOG VELOCITY"
        Me.btnPusherVelocity.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 706)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 60)
        Me.Panel3.TabIndex = 107
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel4.TabIndex = 103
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
        Me.Label1.Text = "JOG AXIS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblSaw1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpSaw1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpSaw2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSaw2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 156)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 547)
        Me.TableLayoutPanel1.TabIndex = 105
        '
        'lblSaw1
        '
        Me.lblSaw1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaw1.AutoSize = True
        Me.lblSaw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaw1.Location = New System.Drawing.Point(202, 9)
        Me.lblSaw1.Name = "lblSaw1"
        Me.lblSaw1.Size = New System.Drawing.Size(104, 29)
        Me.lblSaw1.TabIndex = 59
        Me.lblSaw1.Text = "SAW 45"
        '
        'tlpSaw1
        '
        Me.tlpSaw1.BackColor = System.Drawing.Color.DarkGray
        Me.tlpSaw1.ColumnCount = 2
        Me.tlpSaw1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.tlpSaw1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSaw1.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.tlpSaw1.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.tlpSaw1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSaw1.Location = New System.Drawing.Point(10, 57)
        Me.tlpSaw1.Margin = New System.Windows.Forms.Padding(10)
        Me.tlpSaw1.Name = "tlpSaw1"
        Me.tlpSaw1.RowCount = 1
        Me.tlpSaw1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSaw1.Size = New System.Drawing.Size(488, 480)
        Me.tlpSaw1.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnStroke1Neg, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtSaw1pos, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btnStroke1Pos, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btnStroke1Move, 0, 4)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(369, 125)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(87, 230)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Green
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(81, 40)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Z"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStroke1Neg
        '
        Me.btnStroke1Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke1Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke1Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke1Neg.ForeColor = System.Drawing.Color.White
        Me.btnStroke1Neg.Location = New System.Drawing.Point(0, 46)
        Me.btnStroke1Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke1Neg.Name = "btnStroke1Neg"
        Me.btnStroke1Neg.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke1Neg.TabIndex = 71
        Me.btnStroke1Neg.TabStop = False
        Me.btnStroke1Neg.Text = "-"
        Me.btnStroke1Neg.UseVisualStyleBackColor = False
        '
        'txtSaw1pos
        '
        Me.txtSaw1pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaw1pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaw1pos.Location = New System.Drawing.Point(3, 99)
        Me.txtSaw1pos.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtSaw1pos.Name = "txtSaw1pos"
        Me.txtSaw1pos.ReadOnly = True
        Me.txtSaw1pos.Size = New System.Drawing.Size(81, 31)
        Me.txtSaw1pos.TabIndex = 75
        Me.txtSaw1pos.TabStop = False
        Me.txtSaw1pos.Text = "3"
        Me.txtSaw1pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStroke1Pos
        '
        Me.btnStroke1Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke1Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke1Pos.ForeColor = System.Drawing.Color.White
        Me.btnStroke1Pos.Location = New System.Drawing.Point(0, 138)
        Me.btnStroke1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke1Pos.Name = "btnStroke1Pos"
        Me.btnStroke1Pos.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke1Pos.TabIndex = 72
        Me.btnStroke1Pos.TabStop = False
        Me.btnStroke1Pos.Text = "+"
        Me.btnStroke1Pos.UseVisualStyleBackColor = False
        '
        'btnStroke1Move
        '
        Me.btnStroke1Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke1Move.BackColor = System.Drawing.Color.Gold
        Me.btnStroke1Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke1Move.ForeColor = System.Drawing.Color.Black
        Me.btnStroke1Move.Location = New System.Drawing.Point(0, 184)
        Me.btnStroke1Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke1Move.Name = "btnStroke1Move"
        Me.btnStroke1Move.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke1Move.TabIndex = 73
        Me.btnStroke1Move.TabStop = False
        Me.btnStroke1Move.Text = "MOVE TO"
        Me.btnStroke1Move.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel13, 0, 2)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(360, 474)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.RF645_600_45
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(354, 373)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.txtVelocity1, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.btnVelocity1, 0, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 429)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(324, 42)
        Me.TableLayoutPanel13.TabIndex = 2
        '
        'txtVelocity1
        '
        Me.txtVelocity1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVelocity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelocity1.Location = New System.Drawing.Point(165, 5)
        Me.txtVelocity1.Name = "txtVelocity1"
        Me.txtVelocity1.ReadOnly = True
        Me.txtVelocity1.Size = New System.Drawing.Size(95, 31)
        Me.txtVelocity1.TabIndex = 76
        Me.txtVelocity1.TabStop = False
        Me.txtVelocity1.Text = "3"
        Me.txtVelocity1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVelocity1
        '
        Me.btnVelocity1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnVelocity1.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocity1.ForeColor = System.Drawing.Color.White
        Me.btnVelocity1.Location = New System.Drawing.Point(48, 3)
        Me.btnVelocity1.Name = "btnVelocity1"
        Me.btnVelocity1.Size = New System.Drawing.Size(111, 36)
        Me.btnVelocity1.TabIndex = 57
        Me.btnVelocity1.TabStop = False
        Me.btnVelocity1.Text = "VELOCITY"
        Me.btnVelocity1.UseVisualStyleBackColor = False
        '
        'tlpSaw2
        '
        Me.tlpSaw2.BackColor = System.Drawing.Color.DarkGray
        Me.tlpSaw2.ColumnCount = 2
        Me.tlpSaw2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.tlpSaw2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSaw2.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.tlpSaw2.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.tlpSaw2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSaw2.Location = New System.Drawing.Point(518, 57)
        Me.tlpSaw2.Margin = New System.Windows.Forms.Padding(10)
        Me.tlpSaw2.Name = "tlpSaw2"
        Me.tlpSaw2.RowCount = 1
        Me.tlpSaw2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSaw2.Size = New System.Drawing.Size(488, 480)
        Me.tlpSaw2.TabIndex = 1
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStroke2Neg, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.txtSaw2pos, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStroke2Pos, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.btnStroke2Move, 0, 4)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(369, 125)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 5
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(87, 230)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Green
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(81, 40)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Z"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStroke2Neg
        '
        Me.btnStroke2Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke2Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke2Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke2Neg.ForeColor = System.Drawing.Color.White
        Me.btnStroke2Neg.Location = New System.Drawing.Point(0, 46)
        Me.btnStroke2Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke2Neg.Name = "btnStroke2Neg"
        Me.btnStroke2Neg.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke2Neg.TabIndex = 71
        Me.btnStroke2Neg.TabStop = False
        Me.btnStroke2Neg.Text = "-"
        Me.btnStroke2Neg.UseVisualStyleBackColor = False
        '
        'txtSaw2pos
        '
        Me.txtSaw2pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaw2pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaw2pos.Location = New System.Drawing.Point(3, 99)
        Me.txtSaw2pos.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtSaw2pos.Name = "txtSaw2pos"
        Me.txtSaw2pos.ReadOnly = True
        Me.txtSaw2pos.Size = New System.Drawing.Size(81, 31)
        Me.txtSaw2pos.TabIndex = 75
        Me.txtSaw2pos.TabStop = False
        Me.txtSaw2pos.Text = "3"
        Me.txtSaw2pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStroke2Pos
        '
        Me.btnStroke2Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke2Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnStroke2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke2Pos.ForeColor = System.Drawing.Color.White
        Me.btnStroke2Pos.Location = New System.Drawing.Point(0, 138)
        Me.btnStroke2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke2Pos.Name = "btnStroke2Pos"
        Me.btnStroke2Pos.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke2Pos.TabIndex = 72
        Me.btnStroke2Pos.TabStop = False
        Me.btnStroke2Pos.Text = "+"
        Me.btnStroke2Pos.UseVisualStyleBackColor = False
        '
        'btnStroke2Move
        '
        Me.btnStroke2Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStroke2Move.BackColor = System.Drawing.Color.Gold
        Me.btnStroke2Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStroke2Move.ForeColor = System.Drawing.Color.Black
        Me.btnStroke2Move.Location = New System.Drawing.Point(0, 184)
        Me.btnStroke2Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStroke2Move.Name = "btnStroke2Move"
        Me.btnStroke2Move.Size = New System.Drawing.Size(87, 46)
        Me.btnStroke2Move.TabIndex = 73
        Me.btnStroke2Move.TabStop = False
        Me.btnStroke2Move.Text = "MOVE TO"
        Me.btnStroke2Move.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(360, 474)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = My.Resources.Resources.RF645_600_135
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(354, 373)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.txtVelocity2, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btnVelocity2, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 429)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(324, 42)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'txtVelocity2
        '
        Me.txtVelocity2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVelocity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelocity2.Location = New System.Drawing.Point(165, 5)
        Me.txtVelocity2.Name = "txtVelocity2"
        Me.txtVelocity2.ReadOnly = True
        Me.txtVelocity2.Size = New System.Drawing.Size(95, 31)
        Me.txtVelocity2.TabIndex = 76
        Me.txtVelocity2.TabStop = False
        Me.txtVelocity2.Text = "3"
        Me.txtVelocity2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVelocity2
        '
        Me.btnVelocity2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnVelocity2.BackColor = System.Drawing.Color.DimGray
        Me.btnVelocity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVelocity2.ForeColor = System.Drawing.Color.White
        Me.btnVelocity2.Location = New System.Drawing.Point(48, 3)
        Me.btnVelocity2.Name = "btnVelocity2"
        Me.btnVelocity2.Size = New System.Drawing.Size(111, 36)
        Me.btnVelocity2.TabIndex = 57
        Me.btnVelocity2.TabStop = False
        Me.btnVelocity2.Text = "VELOCITY"
        Me.btnVelocity2.UseVisualStyleBackColor = False
        '
        'lblSaw2
        '
        Me.lblSaw2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaw2.AutoSize = True
        Me.lblSaw2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaw2.Location = New System.Drawing.Point(703, 9)
        Me.lblSaw2.Name = "lblSaw2"
        Me.lblSaw2.Size = New System.Drawing.Size(118, 29)
        Me.lblSaw2.TabIndex = 59
        Me.lblSaw2.Text = "SAW 135"
        '
        'ctlJogAxis214
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Name = "ctlJogAxis214"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpSaw1.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tlpSaw2.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
