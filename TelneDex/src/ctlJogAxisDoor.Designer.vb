<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlJogAxisDoor
    Inherits BaseUC

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents lblBotZpos As TextBox
    Friend WithEvents lblBotYpos As TextBox
    Friend WithEvents btnBotXneg As Button
    Friend WithEvents btnBotYneg As Button
    Friend WithEvents btnBotZneg As Button
    Friend WithEvents btnBotXpos As Button
    Friend WithEvents btnBotYpos As Button
    Friend WithEvents btnBotZpos As Button
    Friend WithEvents btnBotXmove As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnHomePusher As Button
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents lblPusherPos As TextBox
    Friend WithEvents btnPusherNeg As Button
    Friend WithEvents btnPusherPos As Button
    Friend WithEvents btnPusherMove As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents tmrJog As System.Windows.Forms.Timer
    Friend WithEvents btnExit As Button
    Friend WithEvents btnHomeDrills As Button
    Friend WithEvents btnHomeRollers As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnBotYmove As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents lblTopZpos As TextBox
    Friend WithEvents lblTopYpos As TextBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnTopXneg As Button
    Friend WithEvents btnTopYneg As Button
    Friend WithEvents btnTopZneg As Button
    Friend WithEvents btnTopXpos As Button
    Friend WithEvents btnTopYpos As Button
    Friend WithEvents btnTopZpos As Button
    Friend WithEvents btnTopXmove As Button
    Friend WithEvents btnTopYmove As Button
    Friend WithEvents btnTopZmove As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblTopXpos As TextBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents lblBackZpos As TextBox
    Friend WithEvents lblBackYpos As TextBox
    Friend WithEvents btnBackXneg As Button
    Friend WithEvents btnBackYneg As Button
    Friend WithEvents btnBackZneg As Button
    Friend WithEvents btnBackXpos As Button
    Friend WithEvents btnBackYpos As Button
    Friend WithEvents btnBackZpos As Button
    Friend WithEvents btnBackXmove As Button
    Friend WithEvents btnBackYmove As Button
    Friend WithEvents btnBackZmove As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblBackXpos As TextBox
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents btnBotZmove As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblBotXpos As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents txtPusherVelocity As TextBox
    Friend WithEvents btnPusherVelocity As Button
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents txtRollerVelocity As TextBox
    Friend WithEvents btnRollerVelocity As Button
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents btnDrillVelocity As Button
    Friend WithEvents txtDrillVelocity As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TableLayoutPanel23 As TableLayoutPanel
    Friend WithEvents picRollers As PictureBox
    Friend WithEvents TableLayoutPanel24 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel26 As TableLayoutPanel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TableLayoutPanel27 As TableLayoutPanel
    Friend WithEvents lblRoller4Pos As TextBox
    Friend WithEvents btnRoller4Neg As Button
    Friend WithEvents lblRoller3Pos As TextBox
    Friend WithEvents lblRoller2Pos As TextBox
    Friend WithEvents btnRoller1Neg As Button
    Friend WithEvents btnRoller2Neg As Button
    Friend WithEvents btnRoller3Neg As Button
    Friend WithEvents btnRoller1Pos As Button
    Friend WithEvents btnRoller2Pos As Button
    Friend WithEvents btnRoller3Pos As Button
    Friend WithEvents btnRoller1Move As Button
    Friend WithEvents btnRoller2Move As Button
    Friend WithEvents btnRoller3Move As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents lblRoller1Pos As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents btnRoller4Move As Button
    Friend WithEvents btnRoller4Pos As Button
    Friend WithEvents tbCarousel As TabPage
    Friend WithEvents btnHomeCarousel As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents btnMoveCarousel As Button
    Friend WithEvents numCarousel As NumericUpDown
    Friend WithEvents chkResetOrigins As CheckBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDrillVelocity = New System.Windows.Forms.TextBox()
        Me.btnDrillVelocity = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picRollers = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRollerVelocity = New System.Windows.Forms.TextBox()
        Me.btnRollerVelocity = New System.Windows.Forms.Button()
        Me.btnHomeRollers = New System.Windows.Forms.Button()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRoller4Pos = New System.Windows.Forms.TextBox()
        Me.btnRoller4Neg = New System.Windows.Forms.Button()
        Me.lblRoller3Pos = New System.Windows.Forms.TextBox()
        Me.lblRoller2Pos = New System.Windows.Forms.TextBox()
        Me.btnRoller1Neg = New System.Windows.Forms.Button()
        Me.btnRoller2Neg = New System.Windows.Forms.Button()
        Me.btnRoller3Neg = New System.Windows.Forms.Button()
        Me.btnRoller1Pos = New System.Windows.Forms.Button()
        Me.btnRoller2Pos = New System.Windows.Forms.Button()
        Me.btnRoller3Pos = New System.Windows.Forms.Button()
        Me.btnRoller1Move = New System.Windows.Forms.Button()
        Me.btnRoller2Move = New System.Windows.Forms.Button()
        Me.btnRoller3Move = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblRoller1Pos = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnRoller4Move = New System.Windows.Forms.Button()
        Me.btnRoller4Pos = New System.Windows.Forms.Button()
        Me.btnHomeCarousel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnMoveCarousel = New System.Windows.Forms.Button()
        Me.numCarousel = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPusherVelocity = New System.Windows.Forms.TextBox()
        Me.btnPusherVelocity = New System.Windows.Forms.Button()
        Me.btnHomePusher = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPusherPos = New System.Windows.Forms.TextBox()
        Me.btnPusherNeg = New System.Windows.Forms.Button()
        Me.btnPusherPos = New System.Windows.Forms.Button()
        Me.btnPusherMove = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New ctlMainMenuButton()
        Me.ctlBackButton1 = New ctlBackButton()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHomeDrills = New System.Windows.Forms.Button()
        Me.chkReSetOrigins = New System.Windows.Forms.CheckBox()
        Me.components = New System.ComponentModel.Container()
        Me.lblBotZpos = New TextBox()
        Me.lblBotYpos = New TextBox()
        Me.btnBotXneg = New Button()
        Me.btnBotYneg = New Button()
        Me.btnBotZneg = New Button()
        Me.btnBotXpos = New Button()
        Me.btnBotYpos = New Button()
        Me.btnBotZpos = New Button()
        Me.btnBotXmove = New Button()
        Me.Label16 = New Label()
        Me.PictureBox3 = New PictureBox()
        Me.Label15 = New Label()
        Me.Label14 = New Label()
        Me.tmrJog = New System.Windows.Forms.Timer(Me.components)
        Me.btnBotYmove = New Button()
        Me.Label9 = New Label()
        Me.lblTopZpos = New TextBox()
        Me.lblTopYpos = New TextBox()
        Me.btnTopXneg = New Button()
        Me.btnTopYneg = New Button()
        Me.btnTopZneg = New Button()
        Me.btnTopXpos = New Button()
        Me.btnTopYpos = New Button()
        Me.btnTopZpos = New Button()
        Me.btnTopXmove = New Button()
        Me.btnTopYmove = New Button()
        Me.btnTopZmove = New Button()
        Me.Label3 = New Label()
        Me.Label4 = New Label()
        Me.lblTopXpos = New TextBox()
        Me.lblBackZpos = New TextBox()
        Me.lblBackYpos = New TextBox()
        Me.btnBackXneg = New Button()
        Me.btnBackYneg = New Button()
        Me.btnBackZneg = New Button()
        Me.btnBackXpos = New Button()
        Me.btnBackYpos = New Button()
        Me.btnBackZpos = New Button()
        Me.btnBackXmove = New Button()
        Me.btnBackYmove = New Button()
        Me.btnBackZmove = New Button()
        Me.Label7 = New Label()
        Me.lblBackXpos = New TextBox()
        Me.btnBotZmove = New Button()
        Me.Label10 = New Label()
        Me.lblBotXpos = New TextBox()
        Me.Button2 = New Button()
        Me.Button1 = New Button()
        Me.TabPage3 = New TabPage()
        Me.TextBox1 = New TextBox()
        Me.Button3 = New Button()
        Me.Button4 = New Button()
        Me.Label19 = New Label()
        Me.Label20 = New Label()
        Me.tbCarousel = New TabPage()
        Me.Label21 = New Label()
        Me.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel26.SuspendLayout()
        Me.TableLayoutPanel27.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        CType(Me.numCarousel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tmrJog.Interval = 150
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 4)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.TabIndex = 102
        Me.TableLayoutPanel26.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel26.ColumnCount = 2
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.48553!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.51447!))
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(52, 9)
        Me.TableLayoutPanel26.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 1
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(415, 57)
        Me.TableLayoutPanel26.TabIndex = 59
        Me.TableLayoutPanel27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel27.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel27.ColumnCount = 5
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel27.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(475, 9)
        Me.TableLayoutPanel27.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 1
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(436, 58)
        Me.TableLayoutPanel27.TabIndex = 2
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(72, 50)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Y"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Resources.UnloaderGripperRail
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1355, 134)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1363, 41)
        Me.Panel1.TabIndex = 33
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1363, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "JOG AXIS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 193)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1355, 529)
        Me.TableLayoutPanel1.TabIndex = 105
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.81955!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.18045!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(710, 521)
        Me.TableLayoutPanel2.TabIndex = 2
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel4, 0, 4)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(189, 513)
        Me.TableLayoutPanel6.TabIndex = 0
        Me.Panel4.Controls.Add(Me.txtDrillVelocity)
        Me.Panel4.Controls.Add(Me.btnDrillVelocity)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 260)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(181, 249)
        Me.Panel4.TabIndex = 63
        Me.txtDrillVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDrillVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrillVelocity.Location = New System.Drawing.Point(25, 184)
        Me.txtDrillVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDrillVelocity.Name = "txtDrillVelocity"
        Me.txtDrillVelocity.ReadOnly = True
        Me.txtDrillVelocity.Size = New System.Drawing.Size(125, 37)
        Me.txtDrillVelocity.TabIndex = 77
        Me.txtDrillVelocity.TabStop = False
        Me.txtDrillVelocity.Text = "3"
        Me.txtDrillVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDrillVelocity.Visible = False
        Me.btnDrillVelocity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDrillVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnDrillVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrillVelocity.ForeColor = System.Drawing.Color.White
        Me.btnDrillVelocity.Location = New System.Drawing.Point(11, 130)
        Me.btnDrillVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDrillVelocity.Name = "btnDrillVelocity"
        Me.btnDrillVelocity.Size = New System.Drawing.Size(156, 50)
        Me.btnDrillVelocity.TabIndex = 58
        Me.btnDrillVelocity.TabStop = False
        Me.btnDrillVelocity.Text = "DRILL JOG VELOCITY"
        Me.btnDrillVelocity.UseVisualStyleBackColor = False
        Me.btnDrillVelocity.Visible = False
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(201, 4)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.39645!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.60355!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(505, 513)
        Me.TableLayoutPanel7.TabIndex = 1
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(13, 306)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.Padding = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(479, 195)
        Me.TableLayoutPanel8.TabIndex = 2
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(497, 286)
        Me.Panel5.TabIndex = 3
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(722, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(629, 521)
        Me.TabControl1.TabIndex = 3
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(613, 461)
        Me.TableLayoutPanel3.TabIndex = 2
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 68.42105!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.78947!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.78947!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(451, 453)
        Me.TableLayoutPanel5.TabIndex = 0
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.39506!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.60494!))
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(4, 339)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(441, 47)
        Me.TableLayoutPanel10.TabIndex = 2
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.77!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.35!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.18!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(4, 277)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(443, 54)
        Me.TableLayoutPanel9.TabIndex = 1
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Purple
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(4, 4)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(73, 46)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "R"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(463, 4)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(146, 453)
        Me.Panel6.TabIndex = 1
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.RF1350_600_1
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(443, 251)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Purple
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(73, 48)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "R"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.picRollers.BackColor = System.Drawing.Color.White
        Me.picRollers.Image = My.Resources.Resources.RF9500_300_Inffed_Outfeed
        Me.picRollers.Location = New System.Drawing.Point(4, 4)
        Me.picRollers.Margin = New System.Windows.Forms.Padding(4)
        Me.picRollers.Name = "picRollers"
        Me.picRollers.Size = New System.Drawing.Size(603, 103)
        Me.picRollers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRollers.TabIndex = 7
        Me.picRollers.TabStop = False
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 265.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.TableLayoutPanel25, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.btnHomeRollers, 1, 0)
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(0, 270)
        Me.TableLayoutPanel24.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 1
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(605, 72)
        Me.TableLayoutPanel24.TabIndex = 8
        Me.TableLayoutPanel25.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel25.ColumnCount = 2
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.5!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.TableLayoutPanel25.Controls.Add(Me.txtRollerVelocity, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.btnRollerVelocity, 0, 0)
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel25.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 1
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(332, 64)
        Me.TableLayoutPanel25.TabIndex = 63
        Me.txtRollerVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRollerVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollerVelocity.Location = New System.Drawing.Point(211, 13)
        Me.txtRollerVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRollerVelocity.Name = "txtRollerVelocity"
        Me.txtRollerVelocity.ReadOnly = True
        Me.txtRollerVelocity.Size = New System.Drawing.Size(92, 37)
        Me.txtRollerVelocity.TabIndex = 76
        Me.txtRollerVelocity.TabStop = False
        Me.txtRollerVelocity.Text = "3"
        Me.txtRollerVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnRollerVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRollerVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnRollerVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRollerVelocity.ForeColor = System.Drawing.Color.White
        Me.btnRollerVelocity.Location = New System.Drawing.Point(47, 4)
        Me.btnRollerVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRollerVelocity.Name = "btnRollerVelocity"
        Me.btnRollerVelocity.Size = New System.Drawing.Size(156, 56)
        Me.btnRollerVelocity.TabIndex = 57
        Me.btnRollerVelocity.TabStop = False
        Me.btnRollerVelocity.Text = "ROLLER JOG VELOCITY"
        Me.btnRollerVelocity.UseVisualStyleBackColor = False
        Me.btnHomeRollers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeRollers.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeRollers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeRollers.ForeColor = System.Drawing.Color.White
        Me.btnHomeRollers.Location = New System.Drawing.Point(378, 9)
        Me.btnHomeRollers.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeRollers.Name = "btnHomeRollers"
        Me.btnHomeRollers.Size = New System.Drawing.Size(188, 53)
        Me.btnHomeRollers.TabIndex = 56
        Me.btnHomeRollers.Text = "HOME ROLLERS"
        Me.btnHomeRollers.UseVisualStyleBackColor = False
        Me.TableLayoutPanel23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel23.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel23.ColumnCount = 5
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller4Pos, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Neg, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller3Pos, 2, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller2Pos, 2, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Neg, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Neg, 1, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Neg, 1, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Pos, 3, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Pos, 3, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Pos, 3, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller1Move, 4, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller2Move, 4, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller3Move, 4, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.lblRoller1Pos, 2, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Move, 4, 3)
        Me.TableLayoutPanel23.Controls.Add(Me.btnRoller4Pos, 3, 3)
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel23.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel23.RowCount = 4
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.99813!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(597, 262)
        Me.TableLayoutPanel23.TabIndex = 7
        Me.lblRoller4Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller4Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller4Pos.Location = New System.Drawing.Point(286, 207)
        Me.lblRoller4Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller4Pos.Name = "lblRoller4Pos"
        Me.lblRoller4Pos.ReadOnly = True
        Me.lblRoller4Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller4Pos.TabIndex = 75
        Me.lblRoller4Pos.TabStop = False
        Me.lblRoller4Pos.Text = "3"
        Me.lblRoller4Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnRoller4Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Neg.Location = New System.Drawing.Point(184, 193)
        Me.btnRoller4Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Neg.Name = "btnRoller4Neg"
        Me.btnRoller4Neg.Size = New System.Drawing.Size(102, 65)
        Me.btnRoller4Neg.TabIndex = 71
        Me.btnRoller4Neg.TabStop = False
        Me.btnRoller4Neg.Text = "-"
        Me.btnRoller4Neg.UseVisualStyleBackColor = False
        Me.lblRoller3Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller3Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller3Pos.Location = New System.Drawing.Point(286, 143)
        Me.lblRoller3Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller3Pos.Name = "lblRoller3Pos"
        Me.lblRoller3Pos.ReadOnly = True
        Me.lblRoller3Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller3Pos.TabIndex = 70
        Me.lblRoller3Pos.TabStop = False
        Me.lblRoller3Pos.Text = "3"
        Me.lblRoller3Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblRoller2Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller2Pos.Location = New System.Drawing.Point(286, 80)
        Me.lblRoller2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller2Pos.Name = "lblRoller2Pos"
        Me.lblRoller2Pos.ReadOnly = True
        Me.lblRoller2Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller2Pos.TabIndex = 69
        Me.lblRoller2Pos.TabStop = False
        Me.lblRoller2Pos.Text = "3"
        Me.lblRoller2Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnRoller1Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller1Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller1Neg.Location = New System.Drawing.Point(184, 4)
        Me.btnRoller1Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Neg.Name = "btnRoller1Neg"
        Me.btnRoller1Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller1Neg.TabIndex = 56
        Me.btnRoller1Neg.TabStop = False
        Me.btnRoller1Neg.Text = "-"
        Me.btnRoller1Neg.UseVisualStyleBackColor = False
        Me.btnRoller2Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Neg.Location = New System.Drawing.Point(184, 67)
        Me.btnRoller2Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Neg.Name = "btnRoller2Neg"
        Me.btnRoller2Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller2Neg.TabIndex = 57
        Me.btnRoller2Neg.TabStop = False
        Me.btnRoller2Neg.Text = "-"
        Me.btnRoller2Neg.UseVisualStyleBackColor = False
        Me.btnRoller3Neg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Neg.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller3Neg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Neg.ForeColor = System.Drawing.Color.White
        Me.btnRoller3Neg.Location = New System.Drawing.Point(184, 130)
        Me.btnRoller3Neg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Neg.Name = "btnRoller3Neg"
        Me.btnRoller3Neg.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller3Neg.TabIndex = 58
        Me.btnRoller3Neg.TabStop = False
        Me.btnRoller3Neg.Text = "-"
        Me.btnRoller3Neg.UseVisualStyleBackColor = False
        Me.btnRoller1Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller1Pos.Location = New System.Drawing.Point(388, 4)
        Me.btnRoller1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Pos.Name = "btnRoller1Pos"
        Me.btnRoller1Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller1Pos.TabIndex = 61
        Me.btnRoller1Pos.TabStop = False
        Me.btnRoller1Pos.Text = "+"
        Me.btnRoller1Pos.UseVisualStyleBackColor = False
        Me.btnRoller2Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Pos.Location = New System.Drawing.Point(388, 67)
        Me.btnRoller2Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Pos.Name = "btnRoller2Pos"
        Me.btnRoller2Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller2Pos.TabIndex = 60
        Me.btnRoller2Pos.TabStop = False
        Me.btnRoller2Pos.Text = "+"
        Me.btnRoller2Pos.UseVisualStyleBackColor = False
        Me.btnRoller3Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller3Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller3Pos.Location = New System.Drawing.Point(388, 130)
        Me.btnRoller3Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Pos.Name = "btnRoller3Pos"
        Me.btnRoller3Pos.Size = New System.Drawing.Size(102, 63)
        Me.btnRoller3Pos.TabIndex = 59
        Me.btnRoller3Pos.TabStop = False
        Me.btnRoller3Pos.Text = "+"
        Me.btnRoller3Pos.UseVisualStyleBackColor = False
        Me.btnRoller1Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller1Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller1Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller1Move.Location = New System.Drawing.Point(490, 4)
        Me.btnRoller1Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller1Move.Name = "btnRoller1Move"
        Me.btnRoller1Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller1Move.TabIndex = 64
        Me.btnRoller1Move.TabStop = False
        Me.btnRoller1Move.Text = "MOVE TO"
        Me.btnRoller1Move.UseVisualStyleBackColor = False
        Me.btnRoller2Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller2Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller2Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller2Move.Location = New System.Drawing.Point(490, 67)
        Me.btnRoller2Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller2Move.Name = "btnRoller2Move"
        Me.btnRoller2Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller2Move.TabIndex = 62
        Me.btnRoller2Move.TabStop = False
        Me.btnRoller2Move.Text = "MOVE TO"
        Me.btnRoller2Move.UseVisualStyleBackColor = False
        Me.btnRoller3Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller3Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller3Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller3Move.Location = New System.Drawing.Point(490, 130)
        Me.btnRoller3Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller3Move.Name = "btnRoller3Move"
        Me.btnRoller3Move.Size = New System.Drawing.Size(103, 63)
        Me.btnRoller3Move.TabIndex = 63
        Me.btnRoller3Move.TabStop = False
        Me.btnRoller3Move.Text = "MOVE TO"
        Me.btnRoller3Move.UseVisualStyleBackColor = False
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(172, 55)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "TENSION ROLLER IN"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(8, 71)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(172, 55)
        Me.Label13.TabIndex = 66
        Me.Label13.Text = "ROLLER FAB IN"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(8, 134)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(172, 55)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "ROLLER FAB OUT"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRoller1Pos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoller1Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller1Pos.Location = New System.Drawing.Point(286, 17)
        Me.lblRoller1Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRoller1Pos.Name = "lblRoller1Pos"
        Me.lblRoller1Pos.ReadOnly = True
        Me.lblRoller1Pos.Size = New System.Drawing.Size(102, 37)
        Me.lblRoller1Pos.TabIndex = 68
        Me.lblRoller1Pos.TabStop = False
        Me.lblRoller1Pos.Text = "3"
        Me.lblRoller1Pos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(8, 197)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label18.Size = New System.Drawing.Size(172, 57)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "TENSION ROLLER OUT"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRoller4Move.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Move.BackColor = System.Drawing.Color.Gold
        Me.btnRoller4Move.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Move.ForeColor = System.Drawing.Color.Black
        Me.btnRoller4Move.Location = New System.Drawing.Point(490, 193)
        Me.btnRoller4Move.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Move.Name = "btnRoller4Move"
        Me.btnRoller4Move.Size = New System.Drawing.Size(103, 65)
        Me.btnRoller4Move.TabIndex = 73
        Me.btnRoller4Move.TabStop = False
        Me.btnRoller4Move.Text = "MOVE TO"
        Me.btnRoller4Move.UseVisualStyleBackColor = False
        Me.btnRoller4Pos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoller4Pos.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Pos.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Pos.Location = New System.Drawing.Point(388, 193)
        Me.btnRoller4Pos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRoller4Pos.Name = "btnRoller4Pos"
        Me.btnRoller4Pos.Size = New System.Drawing.Size(102, 65)
        Me.btnRoller4Pos.TabIndex = 72
        Me.btnRoller4Pos.TabStop = False
        Me.btnRoller4Pos.Text = "+"
        Me.btnRoller4Pos.UseVisualStyleBackColor = False
        Me.btnHomeCarousel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHomeCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeCarousel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeCarousel.ForeColor = System.Drawing.Color.White
        Me.btnHomeCarousel.Location = New System.Drawing.Point(206, 24)
        Me.btnHomeCarousel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeCarousel.Name = "btnHomeCarousel"
        Me.btnHomeCarousel.Size = New System.Drawing.Size(176, 55)
        Me.btnHomeCarousel.TabIndex = 67
        Me.btnHomeCarousel.TabStop = False
        Me.btnHomeCarousel.Text = "HOME CAROUSEL"
        Me.btnHomeCarousel.UseVisualStyleBackColor = False
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(68, 128)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(172, 53)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Carousel Number"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMoveCarousel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveCarousel.BackColor = System.Drawing.Color.Gold
        Me.btnMoveCarousel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveCarousel.ForeColor = System.Drawing.Color.Black
        Me.btnMoveCarousel.Location = New System.Drawing.Point(415, 128)
        Me.btnMoveCarousel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveCarousel.Name = "btnMoveCarousel"
        Me.btnMoveCarousel.Size = New System.Drawing.Size(103, 53)
        Me.btnMoveCarousel.TabIndex = 65
        Me.btnMoveCarousel.TabStop = False
        Me.btnMoveCarousel.Text = "MOVE TO"
        Me.btnMoveCarousel.UseVisualStyleBackColor = False
        Me.numCarousel.Location = New System.Drawing.Point(251, 133)
        Me.numCarousel.Margin = New System.Windows.Forms.Padding(4)
        Me.numCarousel.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numCarousel.Name = "numCarousel"
        Me.numCarousel.Size = New System.Drawing.Size(160, 46)
        Me.numCarousel.TabIndex = 0
        Me.numCarousel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Panel2.Controls.Add(Me.TableLayoutPanel13)
        Me.Panel2.Controls.Add(Me.btnHomePusher)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 45)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1355, 140)
        Me.Panel2.TabIndex = 106
        Me.TableLayoutPanel13.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.48553!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.51447!))
        Me.TableLayoutPanel13.Controls.Add(Me.txtPusherVelocity, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.btnPusherVelocity, 0, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(52, 9)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(415, 57)
        Me.TableLayoutPanel13.TabIndex = 59
        Me.txtPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPusherVelocity.Location = New System.Drawing.Point(250, 10)
        Me.txtPusherVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPusherVelocity.Name = "txtPusherVelocity"
        Me.txtPusherVelocity.ReadOnly = True
        Me.txtPusherVelocity.Size = New System.Drawing.Size(125, 37)
        Me.txtPusherVelocity.TabIndex = 76
        Me.txtPusherVelocity.TabStop = False
        Me.txtPusherVelocity.Text = "3"
        Me.txtPusherVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnPusherVelocity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnPusherVelocity.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherVelocity.ForeColor = System.Drawing.Color.White
        Me.btnPusherVelocity.Location = New System.Drawing.Point(4, 5)
        Me.btnPusherVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPusherVelocity.Name = "btnPusherVelocity"
        Me.btnPusherVelocity.Size = New System.Drawing.Size(238, 47)
        Me.btnPusherVelocity.TabIndex = 57
        Me.btnPusherVelocity.TabStop = False
        Me.btnPusherVelocity.Text = "PUSHER JOG VELOCITY"
        Me.btnPusherVelocity.UseVisualStyleBackColor = False
        Me.btnHomePusher.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHomePusher.BackColor = System.Drawing.Color.DimGray
        Me.btnHomePusher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomePusher.ForeColor = System.Drawing.Color.White
        Me.btnHomePusher.Location = New System.Drawing.Point(1064, 17)
        Me.btnHomePusher.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomePusher.Name = "btnHomePusher"
        Me.btnHomePusher.Size = New System.Drawing.Size(185, 47)
        Me.btnHomePusher.TabIndex = 58
        Me.btnHomePusher.TabStop = False
        Me.btnHomePusher.Text = "HOME PUSHER"
        Me.btnHomePusher.UseVisualStyleBackColor = False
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
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(475, 9)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(436, 58)
        Me.TableLayoutPanel11.TabIndex = 2
        Me.lblPusherPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPusherPos.Location = New System.Drawing.Point(160, 12)
        Me.lblPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPusherPos.Name = "lblPusherPos"
        Me.lblPusherPos.ReadOnly = True
        Me.lblPusherPos.Size = New System.Drawing.Size(107, 34)
        Me.lblPusherPos.TabIndex = 75
        Me.lblPusherPos.TabStop = False
        Me.lblPusherPos.Text = "3"
        Me.lblPusherPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnPusherNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherNeg.ForeColor = System.Drawing.Color.White
        Me.btnPusherNeg.Location = New System.Drawing.Point(80, 0)
        Me.btnPusherNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherNeg.Name = "btnPusherNeg"
        Me.btnPusherNeg.Size = New System.Drawing.Size(80, 58)
        Me.btnPusherNeg.TabIndex = 71
        Me.btnPusherNeg.TabStop = False
        Me.btnPusherNeg.Text = "-"
        Me.btnPusherNeg.UseVisualStyleBackColor = False
        Me.btnPusherPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherPos.BackColor = System.Drawing.Color.DimGray
        Me.btnPusherPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherPos.ForeColor = System.Drawing.Color.White
        Me.btnPusherPos.Location = New System.Drawing.Point(267, 0)
        Me.btnPusherPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherPos.Name = "btnPusherPos"
        Me.btnPusherPos.Size = New System.Drawing.Size(80, 58)
        Me.btnPusherPos.TabIndex = 72
        Me.btnPusherPos.TabStop = False
        Me.btnPusherPos.Text = "+"
        Me.btnPusherPos.UseVisualStyleBackColor = False
        Me.btnPusherMove.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPusherMove.BackColor = System.Drawing.Color.Gold
        Me.btnPusherMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPusherMove.ForeColor = System.Drawing.Color.Black
        Me.btnPusherMove.Location = New System.Drawing.Point(347, 0)
        Me.btnPusherMove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPusherMove.Name = "btnPusherMove"
        Me.btnPusherMove.Size = New System.Drawing.Size(89, 58)
        Me.btnPusherMove.TabIndex = 73
        Me.btnPusherMove.TabStop = False
        Me.btnPusherMove.Text = "MOVE TO"
        Me.btnPusherMove.UseVisualStyleBackColor = False
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Red
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(4, 4)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(72, 50)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "Y"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1355, 140)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 868)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1363, 74)
        Me.Panel3.TabIndex = 107
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1363, 74)
        Me.tlpBottomMenu.TabIndex = 105
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Location = New System.Drawing.Point(1294, 10)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 53)
        Me.btnExit.TabIndex = 3
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(715, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(568, 74)
        Me.TableLayoutPanel15.TabIndex = 5
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(653, 10)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlMainMenuButton1.TabIndex = 6
        Me.ctlMainMenuButton1.TabStop = False
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(11, 10)
        Me.ctlBackButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(57, 53)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.btnHomeDrills, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.chkReSetOrigins, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(84, 4)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(560, 66)
        Me.TableLayoutPanel14.TabIndex = 8
        Me.btnHomeDrills.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeDrills.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeDrills.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeDrills.ForeColor = System.Drawing.Color.White
        Me.btnHomeDrills.Location = New System.Drawing.Point(326, 6)
        Me.btnHomeDrills.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHomeDrills.Name = "btnHomeDrills"
        Me.btnHomeDrills.Size = New System.Drawing.Size(188, 54)
        Me.btnHomeDrills.TabIndex = 55
        Me.btnHomeDrills.Text = "HOME DRILLS"
        Me.btnHomeDrills.UseVisualStyleBackColor = False
        Me.chkReSetOrigins.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkReSetOrigins.AutoSize = True
        Me.chkReSetOrigins.Location = New System.Drawing.Point(160, 22)
        Me.chkReSetOrigins.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReSetOrigins.Name = "chkReSetOrigins"
        Me.chkReSetOrigins.Size = New System.Drawing.Size(116, 21)
        Me.chkReSetOrigins.TabIndex = 56
        Me.chkReSetOrigins.Text = "Reset Origins"
        Me.chkReSetOrigins.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(1365, 944)
        Me.MinimumSize = New System.Drawing.Size(906, 590)
        Me.Name = "ctlJogAxisDoor"
        Me.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel26.ResumeLayout(False)
        Me.TableLayoutPanel26.PerformLayout()
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TableLayoutPanel27.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel25.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        CType(Me.numCarousel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.lblBotZpos.Name = "lblBotZpos"
        Me.lblBotYpos.Name = "lblBotYpos"
        Me.btnBotXneg.Name = "btnBotXneg"
        Me.btnBotXneg.Text = "BOT XNEG"
        Me.btnBotXneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBotYneg.Name = "btnBotYneg"
        Me.btnBotYneg.Text = "BOT YNEG"
        Me.btnBotYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBotZneg.Name = "btnBotZneg"
        Me.btnBotZneg.Text = "BOT ZNEG"
        Me.btnBotZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBotXpos.Name = "btnBotXpos"
        Me.btnBotXpos.Text = "BOT XPOS"
        Me.btnBotXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBotYpos.Name = "btnBotYpos"
        Me.btnBotYpos.Text = "BOT YPOS"
        Me.btnBotYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBotZpos.Name = "btnBotZpos"
        Me.btnBotZpos.Text = "BOT ZPOS"
        Me.btnBotZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBotXmove.Name = "btnBotXmove"
        Me.btnBotXmove.Text = "BOT XMOVE"
        Me.btnBotXmove.Size = New System.Drawing.Size(120, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "LABEL16"
        Me.Label16.AutoSize = True
        Me.PictureBox3.Name = "PictureBox3"
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "LABEL15"
        Me.Label15.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "LABEL14"
        Me.Label14.AutoSize = True
        Me.btnBotYmove.Name = "btnBotYmove"
        Me.btnBotYmove.Text = "BOT YMOVE"
        Me.btnBotYmove.Size = New System.Drawing.Size(120, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "LABEL9"
        Me.Label9.AutoSize = True
        Me.lblTopZpos.Name = "lblTopZpos"
        Me.lblTopYpos.Name = "lblTopYpos"
        Me.btnTopXneg.Name = "btnTopXneg"
        Me.btnTopXneg.Text = "TOP XNEG"
        Me.btnTopXneg.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYneg.Name = "btnTopYneg"
        Me.btnTopYneg.Text = "TOP YNEG"
        Me.btnTopYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZneg.Name = "btnTopZneg"
        Me.btnTopZneg.Text = "TOP ZNEG"
        Me.btnTopZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnTopXpos.Name = "btnTopXpos"
        Me.btnTopXpos.Text = "TOP XPOS"
        Me.btnTopXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYpos.Name = "btnTopYpos"
        Me.btnTopYpos.Text = "TOP YPOS"
        Me.btnTopYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZpos.Name = "btnTopZpos"
        Me.btnTopZpos.Text = "TOP ZPOS"
        Me.btnTopZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnTopXmove.Name = "btnTopXmove"
        Me.btnTopXmove.Text = "TOP XMOVE"
        Me.btnTopXmove.Size = New System.Drawing.Size(120, 40)
        Me.btnTopYmove.Name = "btnTopYmove"
        Me.btnTopYmove.Text = "TOP YMOVE"
        Me.btnTopYmove.Size = New System.Drawing.Size(120, 40)
        Me.btnTopZmove.Name = "btnTopZmove"
        Me.btnTopZmove.Text = "TOP ZMOVE"
        Me.btnTopZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "LABEL3"
        Me.Label3.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "LABEL4"
        Me.Label4.AutoSize = True
        Me.lblTopXpos.Name = "lblTopXpos"
        Me.lblBackZpos.Name = "lblBackZpos"
        Me.lblBackYpos.Name = "lblBackYpos"
        Me.btnBackXneg.Name = "btnBackXneg"
        Me.btnBackXneg.Text = "BACK XNEG"
        Me.btnBackXneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBackYneg.Name = "btnBackYneg"
        Me.btnBackYneg.Text = "BACK YNEG"
        Me.btnBackYneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBackZneg.Name = "btnBackZneg"
        Me.btnBackZneg.Text = "BACK ZNEG"
        Me.btnBackZneg.Size = New System.Drawing.Size(120, 40)
        Me.btnBackXpos.Name = "btnBackXpos"
        Me.btnBackXpos.Text = "BACK XPOS"
        Me.btnBackXpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBackYpos.Name = "btnBackYpos"
        Me.btnBackYpos.Text = "BACK YPOS"
        Me.btnBackYpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBackZpos.Name = "btnBackZpos"
        Me.btnBackZpos.Text = "BACK ZPOS"
        Me.btnBackZpos.Size = New System.Drawing.Size(120, 40)
        Me.btnBackXmove.Name = "btnBackXmove"
        Me.btnBackXmove.Text = "BACK XMOVE"
        Me.btnBackXmove.Size = New System.Drawing.Size(120, 40)
        Me.btnBackYmove.Name = "btnBackYmove"
        Me.btnBackYmove.Text = "BACK YMOVE"
        Me.btnBackYmove.Size = New System.Drawing.Size(120, 40)
        Me.btnBackZmove.Name = "btnBackZmove"
        Me.btnBackZmove.Text = "BACK ZMOVE"
        Me.btnBackZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "LABEL7"
        Me.Label7.AutoSize = True
        Me.lblBackXpos.Name = "lblBackXpos"
        Me.btnBotZmove.Name = "btnBotZmove"
        Me.btnBotZmove.Text = "BOT ZMOVE"
        Me.btnBotZmove.Size = New System.Drawing.Size(120, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "LABEL10"
        Me.Label10.AutoSize = True
        Me.lblBotXpos.Name = "lblBotXpos"
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "BUTTON2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "BUTTON1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TextBox1.Name = "TextBox1"
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "BUTTON3"
        Me.Button3.Size = New System.Drawing.Size(120, 40)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "BUTTON4"
        Me.Button4.Size = New System.Drawing.Size(120, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "LABEL19"
        Me.Label19.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "LABEL20"
        Me.Label20.AutoSize = True
        Me.tbCarousel.Name = "tbCarousel"
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "LABEL21"
        Me.Label21.AutoSize = True
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.lblBotZpos)
        pnlControls.Controls.Add(Me.lblBotYpos)
        pnlControls.Controls.Add(Me.btnBotXneg)
        pnlControls.Controls.Add(Me.btnBotYneg)
        pnlControls.Controls.Add(Me.btnBotZneg)
        pnlControls.Controls.Add(Me.btnBotXpos)
        pnlControls.Controls.Add(Me.btnBotYpos)
        pnlControls.Controls.Add(Me.btnBotZpos)
        pnlControls.Controls.Add(Me.btnBotXmove)
        pnlControls.Controls.Add(Me.Label16)
        pnlControls.Controls.Add(Me.PictureBox3)
        pnlControls.Controls.Add(Me.Label15)
        pnlControls.Controls.Add(Me.Label14)
        pnlControls.Controls.Add(Me.btnBotYmove)
        pnlControls.Controls.Add(Me.Label9)
        pnlControls.Controls.Add(Me.lblTopZpos)
        pnlControls.Controls.Add(Me.lblTopYpos)
        pnlControls.Controls.Add(Me.btnTopXneg)
        pnlControls.Controls.Add(Me.btnTopYneg)
        pnlControls.Controls.Add(Me.btnTopZneg)
        pnlControls.Controls.Add(Me.btnTopXpos)
        pnlControls.Controls.Add(Me.btnTopYpos)
        pnlControls.Controls.Add(Me.btnTopZpos)
        pnlControls.Controls.Add(Me.btnTopXmove)
        pnlControls.Controls.Add(Me.btnTopYmove)
        pnlControls.Controls.Add(Me.btnTopZmove)
        pnlControls.Controls.Add(Me.Label3)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.lblTopXpos)
        pnlControls.Controls.Add(Me.lblBackZpos)
        pnlControls.Controls.Add(Me.lblBackYpos)
        pnlControls.Controls.Add(Me.btnBackXneg)
        pnlControls.Controls.Add(Me.btnBackYneg)
        pnlControls.Controls.Add(Me.btnBackZneg)
        pnlControls.Controls.Add(Me.btnBackXpos)
        pnlControls.Controls.Add(Me.btnBackYpos)
        pnlControls.Controls.Add(Me.btnBackZpos)
        pnlControls.Controls.Add(Me.btnBackXmove)
        pnlControls.Controls.Add(Me.btnBackYmove)
        pnlControls.Controls.Add(Me.btnBackZmove)
        pnlControls.Controls.Add(Me.Label7)
        pnlControls.Controls.Add(Me.lblBackXpos)
        pnlControls.Controls.Add(Me.btnBotZmove)
        pnlControls.Controls.Add(Me.Label10)
        pnlControls.Controls.Add(Me.lblBotXpos)
        pnlControls.Controls.Add(Me.Button2)
        pnlControls.Controls.Add(Me.Button1)
        pnlControls.Controls.Add(Me.TextBox1)
        pnlControls.Controls.Add(Me.Button3)
        pnlControls.Controls.Add(Me.Button4)
        pnlControls.Controls.Add(Me.Label19)
        pnlControls.Controls.Add(Me.Label20)
        pnlControls.Controls.Add(Me.Label21)
        pnlControls.Controls.Add(Me.TableLayoutPanel27)
        pnlControls.Controls.Add(Me.picRollers)
        pnlControls.Controls.Add(Me.Label5)
        pnlControls.Controls.Add(Me.TableLayoutPanel24)
        pnlControls.Controls.Add(Me.PictureBox1)
        pnlControls.Controls.Add(Me.TableLayoutPanel23)
        pnlControls.Controls.Add(Me.PictureBox2)
        pnlControls.Controls.Add(Me.btnMoveCarousel)
        pnlControls.Controls.Add(Me.Label6)
        pnlControls.Controls.Add(Me.numCarousel)
        pnlControls.Controls.Add(Me.btnHomeCarousel)
        pnlControls.Controls.Add(Me.TableLayoutPanel3)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabPage3.Controls.Add(pnlControls)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
