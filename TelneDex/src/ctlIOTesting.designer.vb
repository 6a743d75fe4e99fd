Partial Class ctlIOTesting
    Inherits BaseUC

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelRPMTest As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnINPUT16 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT8 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT15 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT7 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT14 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT6 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT13 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT5 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT12 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT4 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT11 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT3 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT10 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT9 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT2 As System.Windows.Forms.Button
    Friend WithEvents btnINPUT1 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOUTPUT16 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT7 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT15 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT6 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT14 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT5 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT13 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT4 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT12 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT9 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT11 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT3 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT10 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT2 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT1 As System.Windows.Forms.Button
    Friend WithEvents btnOUTPUT8 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnTopDrill As System.Windows.Forms.Button
    Friend WithEvents txtTopDrill As System.Windows.Forms.TextBox
    Friend WithEvents btnFrontDrill As System.Windows.Forms.Button
    Friend WithEvents txtFrontDrill As System.Windows.Forms.TextBox
    Friend WithEvents btnBottomDrill As System.Windows.Forms.Button
    Friend WithEvents txtBottomDrill As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnINPUT16 = New System.Windows.Forms.Button()
        Me.btnINPUT15 = New System.Windows.Forms.Button()
        Me.btnINPUT7 = New System.Windows.Forms.Button()
        Me.btnINPUT14 = New System.Windows.Forms.Button()
        Me.btnINPUT6 = New System.Windows.Forms.Button()
        Me.btnINPUT13 = New System.Windows.Forms.Button()
        Me.btnINPUT5 = New System.Windows.Forms.Button()
        Me.btnINPUT12 = New System.Windows.Forms.Button()
        Me.btnINPUT4 = New System.Windows.Forms.Button()
        Me.btnINPUT11 = New System.Windows.Forms.Button()
        Me.btnINPUT3 = New System.Windows.Forms.Button()
        Me.btnINPUT10 = New System.Windows.Forms.Button()
        Me.btnINPUT9 = New System.Windows.Forms.Button()
        Me.btnINPUT2 = New System.Windows.Forms.Button()
        Me.btnINPUT1 = New System.Windows.Forms.Button()
        Me.btnINPUT8 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOUTPUT16 = New System.Windows.Forms.Button()
        Me.btnOUTPUT15 = New System.Windows.Forms.Button()
        Me.btnOUTPUT14 = New System.Windows.Forms.Button()
        Me.btnOUTPUT13 = New System.Windows.Forms.Button()
        Me.btnOUTPUT12 = New System.Windows.Forms.Button()
        Me.btnOUTPUT11 = New System.Windows.Forms.Button()
        Me.btnOUTPUT3 = New System.Windows.Forms.Button()
        Me.btnOUTPUT10 = New System.Windows.Forms.Button()
        Me.btnOUTPUT2 = New System.Windows.Forms.Button()
        Me.btnOUTPUT1 = New System.Windows.Forms.Button()
        Me.btnOUTPUT4 = New System.Windows.Forms.Button()
        Me.btnOUTPUT5 = New System.Windows.Forms.Button()
        Me.btnOUTPUT6 = New System.Windows.Forms.Button()
        Me.btnOUTPUT7 = New System.Windows.Forms.Button()
        Me.btnOUTPUT9 = New System.Windows.Forms.Button()
        Me.btnOUTPUT8 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelRPMTest = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTopDrill = New System.Windows.Forms.Button()
        Me.txtFrontDrill = New System.Windows.Forms.TextBox()
        Me.btnFrontDrill = New System.Windows.Forms.Button()
        Me.txtBottomDrill = New System.Windows.Forms.TextBox()
        Me.btnBottomDrill = New System.Windows.Forms.Button()
        Me.txtTopDrill = New System.Windows.Forms.TextBox()
        Me.txtMiterRPM = New System.Windows.Forms.TextBox()
        Me.lblTopRPM = New System.Windows.Forms.Label()
        Me.lblFrontRPM = New System.Windows.Forms.Label()
        Me.lblBottomRPM = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New Timer(Me.components)
        Me.tlpBevel = New TableLayoutPanel()
        Me.txtBevelRPM = New TextBox()
        Me.btnBevelRPM = New Button()
        Me.tlpMiter = New TableLayoutPanel()
        Me.btnMiterRPM = New Button()
        Me.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelRPMTest.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Timer1.Interval = 250
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelRPMTest, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.tlpBottomMenu)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 868)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1363, 74)
        Me.Panel8.TabIndex = 113
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBottomMenu.Controls.Add(Me.btnExit, 4, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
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
        Me.btnExit.BackgroundImage = My.Resources.Resources.Exit1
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
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(80, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(568, 74)
        Me.TableLayoutPanel14.TabIndex = 4
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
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
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(655, 10)
        Me.ctlMainMenuButton1.Margin = New System.Windows.Forms.Padding(5)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(52, 53)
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
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1363, 41)
        Me.Panel7.TabIndex = 4
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1363, 41)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "I-O TESTING"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Location = New System.Drawing.Point(4, 45)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1355, 686)
        Me.Panel1.TabIndex = 5
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1355, 686)
        Me.TableLayoutPanel2.TabIndex = 0
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(681, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(670, 678)
        Me.Panel4.TabIndex = 4
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT16, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT15, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT7, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT14, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT6, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT13, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT5, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT12, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT11, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT10, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT9, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnINPUT8, 0, 7)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(4, 49)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(662, 628)
        Me.TableLayoutPanel3.TabIndex = 2
        Me.btnINPUT16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT16.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT16.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT16.FlatAppearance.BorderSize = 4
        Me.btnINPUT16.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT16.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT16.Location = New System.Drawing.Point(169, 554)
        Me.btnINPUT16.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT16.Name = "btnINPUT16"
        Me.btnINPUT16.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT16.TabIndex = 63
        Me.btnINPUT16.TabStop = False
        Me.btnINPUT16.Text = "INPUT 16"
        Me.btnINPUT16.UseVisualStyleBackColor = False
        Me.btnINPUT15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT15.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT15.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT15.FlatAppearance.BorderSize = 4
        Me.btnINPUT15.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT15.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT15.Location = New System.Drawing.Point(169, 474)
        Me.btnINPUT15.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT15.Name = "btnINPUT15"
        Me.btnINPUT15.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT15.TabIndex = 53
        Me.btnINPUT15.TabStop = False
        Me.btnINPUT15.Text = "INPUT 15"
        Me.btnINPUT15.UseVisualStyleBackColor = False
        Me.btnINPUT7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT7.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT7.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT7.FlatAppearance.BorderSize = 4
        Me.btnINPUT7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT7.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT7.Location = New System.Drawing.Point(4, 474)
        Me.btnINPUT7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT7.Name = "btnINPUT7"
        Me.btnINPUT7.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT7.TabIndex = 52
        Me.btnINPUT7.TabStop = False
        Me.btnINPUT7.Text = "EYE SAW IN"
        Me.btnINPUT7.UseVisualStyleBackColor = False
        Me.btnINPUT14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT14.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT14.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT14.FlatAppearance.BorderSize = 4
        Me.btnINPUT14.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT14.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT14.Location = New System.Drawing.Point(169, 396)
        Me.btnINPUT14.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT14.Name = "btnINPUT14"
        Me.btnINPUT14.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT14.TabIndex = 51
        Me.btnINPUT14.TabStop = False
        Me.btnINPUT14.Text = "INPUT 14"
        Me.btnINPUT14.UseVisualStyleBackColor = False
        Me.btnINPUT6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT6.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT6.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT6.FlatAppearance.BorderSize = 4
        Me.btnINPUT6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT6.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT6.Location = New System.Drawing.Point(4, 396)
        Me.btnINPUT6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT6.Name = "btnINPUT6"
        Me.btnINPUT6.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT6.TabIndex = 50
        Me.btnINPUT6.TabStop = False
        Me.btnINPUT6.Text = "EYE FAB OUT"
        Me.btnINPUT6.UseVisualStyleBackColor = False
        Me.btnINPUT13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT13.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT13.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT13.FlatAppearance.BorderSize = 4
        Me.btnINPUT13.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT13.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT13.Location = New System.Drawing.Point(169, 318)
        Me.btnINPUT13.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT13.Name = "btnINPUT13"
        Me.btnINPUT13.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT13.TabIndex = 49
        Me.btnINPUT13.TabStop = False
        Me.btnINPUT13.Text = "INPUT 13"
        Me.btnINPUT13.UseVisualStyleBackColor = False
        Me.btnINPUT5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT5.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT5.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT5.FlatAppearance.BorderSize = 4
        Me.btnINPUT5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT5.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT5.Location = New System.Drawing.Point(4, 318)
        Me.btnINPUT5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT5.Name = "btnINPUT5"
        Me.btnINPUT5.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT5.TabIndex = 48
        Me.btnINPUT5.TabStop = False
        Me.btnINPUT5.Text = "EYE FAB IN"
        Me.btnINPUT5.UseVisualStyleBackColor = False
        Me.btnINPUT12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT12.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT12.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT12.FlatAppearance.BorderSize = 4
        Me.btnINPUT12.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT12.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT12.Location = New System.Drawing.Point(169, 240)
        Me.btnINPUT12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT12.Name = "btnINPUT12"
        Me.btnINPUT12.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT12.TabIndex = 47
        Me.btnINPUT12.TabStop = False
        Me.btnINPUT12.Text = "INPUT 12"
        Me.btnINPUT12.UseVisualStyleBackColor = False
        Me.btnINPUT4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT4.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT4.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT4.FlatAppearance.BorderSize = 4
        Me.btnINPUT4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT4.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT4.Location = New System.Drawing.Point(4, 240)
        Me.btnINPUT4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT4.Name = "btnINPUT4"
        Me.btnINPUT4.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT4.TabIndex = 46
        Me.btnINPUT4.TabStop = False
        Me.btnINPUT4.Text = "OIL LOW"
        Me.btnINPUT4.UseVisualStyleBackColor = False
        Me.btnINPUT11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT11.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT11.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT11.FlatAppearance.BorderSize = 4
        Me.btnINPUT11.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT11.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT11.Location = New System.Drawing.Point(169, 162)
        Me.btnINPUT11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT11.Name = "btnINPUT11"
        Me.btnINPUT11.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT11.TabIndex = 45
        Me.btnINPUT11.TabStop = False
        Me.btnINPUT11.Text = "INPUT 11"
        Me.btnINPUT11.UseVisualStyleBackColor = False
        Me.btnINPUT3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT3.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT3.FlatAppearance.BorderSize = 4
        Me.btnINPUT3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT3.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT3.Location = New System.Drawing.Point(4, 162)
        Me.btnINPUT3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT3.Name = "btnINPUT3"
        Me.btnINPUT3.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT3.TabIndex = 44
        Me.btnINPUT3.TabStop = False
        Me.btnINPUT3.Text = "CONVEYOR FULL"
        Me.btnINPUT3.UseVisualStyleBackColor = False
        Me.btnINPUT10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT10.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT10.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT10.FlatAppearance.BorderSize = 4
        Me.btnINPUT10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT10.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT10.Location = New System.Drawing.Point(169, 84)
        Me.btnINPUT10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT10.Name = "btnINPUT10"
        Me.btnINPUT10.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT10.TabIndex = 43
        Me.btnINPUT10.TabStop = False
        Me.btnINPUT10.Text = "INPUT 10"
        Me.btnINPUT10.UseVisualStyleBackColor = False
        Me.btnINPUT9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT9.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT9.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT9.FlatAppearance.BorderSize = 4
        Me.btnINPUT9.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT9.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT9.Location = New System.Drawing.Point(169, 6)
        Me.btnINPUT9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT9.Name = "btnINPUT9"
        Me.btnINPUT9.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT9.TabIndex = 42
        Me.btnINPUT9.TabStop = False
        Me.btnINPUT9.Text = "INPUT 9"
        Me.btnINPUT9.UseVisualStyleBackColor = False
        Me.btnINPUT2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT2.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT2.FlatAppearance.BorderSize = 4
        Me.btnINPUT2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT2.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT2.Location = New System.Drawing.Point(4, 84)
        Me.btnINPUT2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT2.Name = "btnINPUT2"
        Me.btnINPUT2.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT2.TabIndex = 40
        Me.btnINPUT2.TabStop = False
        Me.btnINPUT2.Text = "ADVANCE"
        Me.btnINPUT2.UseVisualStyleBackColor = False
        Me.btnINPUT1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT1.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT1.FlatAppearance.BorderSize = 4
        Me.btnINPUT1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT1.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT1.Location = New System.Drawing.Point(4, 6)
        Me.btnINPUT1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT1.Name = "btnINPUT1"
        Me.btnINPUT1.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT1.TabIndex = 39
        Me.btnINPUT1.TabStop = False
        Me.btnINPUT1.Text = "CONTINUE"
        Me.btnINPUT1.UseVisualStyleBackColor = False
        Me.btnINPUT8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnINPUT8.BackColor = System.Drawing.SystemColors.Control
        Me.btnINPUT8.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnINPUT8.FlatAppearance.BorderSize = 4
        Me.btnINPUT8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINPUT8.ForeColor = System.Drawing.Color.Black
        Me.btnINPUT8.Location = New System.Drawing.Point(4, 554)
        Me.btnINPUT8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnINPUT8.Name = "btnINPUT8"
        Me.btnINPUT8.Size = New System.Drawing.Size(157, 66)
        Me.btnINPUT8.TabIndex = 54
        Me.btnINPUT8.TabStop = False
        Me.btnINPUT8.Text = "EYE SAW OUT"
        Me.btnINPUT8.UseVisualStyleBackColor = False
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Location = New System.Drawing.Point(1, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(670, 42)
        Me.Panel5.TabIndex = 1
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(255, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 26)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "INPUTS"
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(669, 678)
        Me.Panel2.TabIndex = 3
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT16, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT15, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT14, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT13, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT12, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT11, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT3, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT10, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT4, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT5, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT6, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT7, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT9, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnOUTPUT8, 0, 7)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(4, 49)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 8
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.17476!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5675!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.54296!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(661, 628)
        Me.TableLayoutPanel4.TabIndex = 1
        Me.btnOUTPUT16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT16.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT16.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT16.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT16.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT16.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT16.Location = New System.Drawing.Point(169, 553)
        Me.btnOUTPUT16.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT16.Name = "btnOUTPUT16"
        Me.btnOUTPUT16.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT16.TabIndex = 38
        Me.btnOUTPUT16.TabStop = False
        Me.btnOUTPUT16.Text = "OUTPUT 16"
        Me.btnOUTPUT16.UseVisualStyleBackColor = False
        Me.btnOUTPUT15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT15.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT15.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT15.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT15.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT15.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT15.Location = New System.Drawing.Point(169, 472)
        Me.btnOUTPUT15.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT15.Name = "btnOUTPUT15"
        Me.btnOUTPUT15.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT15.TabIndex = 36
        Me.btnOUTPUT15.TabStop = False
        Me.btnOUTPUT15.Text = "OUTPUT 15"
        Me.btnOUTPUT15.UseVisualStyleBackColor = False
        Me.btnOUTPUT14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT14.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT14.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT14.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT14.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT14.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT14.Location = New System.Drawing.Point(169, 394)
        Me.btnOUTPUT14.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT14.Name = "btnOUTPUT14"
        Me.btnOUTPUT14.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT14.TabIndex = 34
        Me.btnOUTPUT14.TabStop = False
        Me.btnOUTPUT14.Text = "OUTPUT 14"
        Me.btnOUTPUT14.UseVisualStyleBackColor = False
        Me.btnOUTPUT13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT13.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT13.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT13.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT13.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT13.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT13.Location = New System.Drawing.Point(169, 316)
        Me.btnOUTPUT13.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT13.Name = "btnOUTPUT13"
        Me.btnOUTPUT13.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT13.TabIndex = 32
        Me.btnOUTPUT13.TabStop = False
        Me.btnOUTPUT13.Text = "OUTPUT 13"
        Me.btnOUTPUT13.UseVisualStyleBackColor = False
        Me.btnOUTPUT12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT12.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT12.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT12.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT12.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT12.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT12.Location = New System.Drawing.Point(169, 238)
        Me.btnOUTPUT12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT12.Name = "btnOUTPUT12"
        Me.btnOUTPUT12.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT12.TabIndex = 30
        Me.btnOUTPUT12.TabStop = False
        Me.btnOUTPUT12.Text = "OUTPUT 12"
        Me.btnOUTPUT12.UseVisualStyleBackColor = False
        Me.btnOUTPUT11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT11.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT11.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT11.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT11.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT11.Location = New System.Drawing.Point(169, 160)
        Me.btnOUTPUT11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT11.Name = "btnOUTPUT11"
        Me.btnOUTPUT11.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT11.TabIndex = 28
        Me.btnOUTPUT11.TabStop = False
        Me.btnOUTPUT11.Text = "OUTPUT 11"
        Me.btnOUTPUT11.UseVisualStyleBackColor = False
        Me.btnOUTPUT3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT3.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT3.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT3.Location = New System.Drawing.Point(4, 160)
        Me.btnOUTPUT3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT3.Name = "btnOUTPUT3"
        Me.btnOUTPUT3.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT3.TabIndex = 27
        Me.btnOUTPUT3.TabStop = False
        Me.btnOUTPUT3.Text = "OUTPUT 3"
        Me.btnOUTPUT3.UseVisualStyleBackColor = False
        Me.btnOUTPUT10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT10.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT10.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT10.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT10.Location = New System.Drawing.Point(169, 82)
        Me.btnOUTPUT10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT10.Name = "btnOUTPUT10"
        Me.btnOUTPUT10.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT10.TabIndex = 26
        Me.btnOUTPUT10.TabStop = False
        Me.btnOUTPUT10.Text = "OUTPUT 10"
        Me.btnOUTPUT10.UseVisualStyleBackColor = False
        Me.btnOUTPUT2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT2.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT2.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT2.Location = New System.Drawing.Point(4, 82)
        Me.btnOUTPUT2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT2.Name = "btnOUTPUT2"
        Me.btnOUTPUT2.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT2.TabIndex = 25
        Me.btnOUTPUT2.TabStop = False
        Me.btnOUTPUT2.Text = "OUTPUT 2"
        Me.btnOUTPUT2.UseVisualStyleBackColor = False
        Me.btnOUTPUT1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT1.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT1.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT1.Location = New System.Drawing.Point(4, 5)
        Me.btnOUTPUT1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT1.Name = "btnOUTPUT1"
        Me.btnOUTPUT1.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT1.TabIndex = 22
        Me.btnOUTPUT1.TabStop = False
        Me.btnOUTPUT1.Text = "OUTPUT 1"
        Me.btnOUTPUT1.UseVisualStyleBackColor = False
        Me.btnOUTPUT4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT4.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT4.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT4.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT4.Location = New System.Drawing.Point(4, 238)
        Me.btnOUTPUT4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT4.Name = "btnOUTPUT4"
        Me.btnOUTPUT4.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT4.TabIndex = 31
        Me.btnOUTPUT4.TabStop = False
        Me.btnOUTPUT4.Text = "OUTPUT 4"
        Me.btnOUTPUT4.UseVisualStyleBackColor = False
        Me.btnOUTPUT5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT5.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT5.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT5.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT5.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT5.Location = New System.Drawing.Point(4, 316)
        Me.btnOUTPUT5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT5.Name = "btnOUTPUT5"
        Me.btnOUTPUT5.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT5.TabIndex = 33
        Me.btnOUTPUT5.TabStop = False
        Me.btnOUTPUT5.Text = "OUTPUT 5"
        Me.btnOUTPUT5.UseVisualStyleBackColor = False
        Me.btnOUTPUT6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT6.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT6.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT6.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT6.Location = New System.Drawing.Point(4, 394)
        Me.btnOUTPUT6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT6.Name = "btnOUTPUT6"
        Me.btnOUTPUT6.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT6.TabIndex = 35
        Me.btnOUTPUT6.TabStop = False
        Me.btnOUTPUT6.Text = "OUTPUT 6"
        Me.btnOUTPUT6.UseVisualStyleBackColor = False
        Me.btnOUTPUT7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT7.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT7.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT7.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT7.Location = New System.Drawing.Point(4, 472)
        Me.btnOUTPUT7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT7.Name = "btnOUTPUT7"
        Me.btnOUTPUT7.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT7.TabIndex = 37
        Me.btnOUTPUT7.TabStop = False
        Me.btnOUTPUT7.Text = "OUTPUT 7"
        Me.btnOUTPUT7.UseVisualStyleBackColor = False
        Me.btnOUTPUT9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT9.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT9.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT9.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT9.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT9.Location = New System.Drawing.Point(169, 5)
        Me.btnOUTPUT9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT9.Name = "btnOUTPUT9"
        Me.btnOUTPUT9.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT9.TabIndex = 29
        Me.btnOUTPUT9.TabStop = False
        Me.btnOUTPUT9.Text = "OUTPUT 9"
        Me.btnOUTPUT9.UseVisualStyleBackColor = False
        Me.btnOUTPUT8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOUTPUT8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnOUTPUT8.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOUTPUT8.FlatAppearance.BorderSize = 4
        Me.btnOUTPUT8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOUTPUT8.ForeColor = System.Drawing.Color.White
        Me.btnOUTPUT8.Location = New System.Drawing.Point(4, 553)
        Me.btnOUTPUT8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOUTPUT8.Name = "btnOUTPUT8"
        Me.btnOUTPUT8.Size = New System.Drawing.Size(157, 66)
        Me.btnOUTPUT8.TabIndex = 23
        Me.btnOUTPUT8.TabStop = False
        Me.btnOUTPUT8.Text = "OUTPUT 8"
        Me.btnOUTPUT8.UseVisualStyleBackColor = False
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, 1)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(669, 42)
        Me.Panel3.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(237, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "OUTPUTS"
        Me.PanelRPMTest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRPMTest.BackColor = System.Drawing.Color.Silver
        Me.PanelRPMTest.Controls.Add(Me.Panel9)
        Me.PanelRPMTest.Location = New System.Drawing.Point(4, 739)
        Me.PanelRPMTest.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelRPMTest.Name = "PanelRPMTest"
        Me.PanelRPMTest.Size = New System.Drawing.Size(1355, 125)
        Me.PanelRPMTest.TabIndex = 6
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1355, 125)
        Me.Panel9.TabIndex = 3
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 13
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnTopDrill, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFrontDrill, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnFrontDrill, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtBottomDrill, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnBottomDrill, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTopDrill, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tlpMiter, 8, 0)
        Me.TableLayoutPanel5.SetColumnSpan(Me.tlpMiter, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.tlpBevel, 10, 0)
        Me.TableLayoutPanel5.SetColumnSpan(Me.tlpBevel, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTopRPM, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblFrontRPM, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblBottomRPM, 5, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(4, 33)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1351, 88)
        Me.TableLayoutPanel5.TabIndex = 1
        Me.btnTopDrill.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTopDrill.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnTopDrill.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTopDrill.FlatAppearance.BorderSize = 4
        Me.btnTopDrill.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTopDrill.ForeColor = System.Drawing.Color.White
        Me.btnTopDrill.Location = New System.Drawing.Point(4, 9)
        Me.btnTopDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTopDrill.Name = "btnTopDrill"
        Me.btnTopDrill.Size = New System.Drawing.Size(93, 39)
        Me.btnTopDrill.TabIndex = 51
        Me.btnTopDrill.TabStop = False
        Me.btnTopDrill.Text = "TOP"
        Me.btnTopDrill.UseVisualStyleBackColor = False
        Me.txtFrontDrill.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontDrill.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontDrill.Location = New System.Drawing.Point(307, 10)
        Me.txtFrontDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFrontDrill.Name = "txtFrontDrill"
        Me.txtFrontDrill.Size = New System.Drawing.Size(91, 37)
        Me.txtFrontDrill.TabIndex = 54
        Me.txtFrontDrill.Text = "0"
        Me.txtFrontDrill.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnFrontDrill.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFrontDrill.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnFrontDrill.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFrontDrill.FlatAppearance.BorderSize = 4
        Me.btnFrontDrill.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFrontDrill.ForeColor = System.Drawing.Color.White
        Me.btnFrontDrill.Location = New System.Drawing.Point(206, 9)
        Me.btnFrontDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFrontDrill.Name = "btnFrontDrill"
        Me.btnFrontDrill.Size = New System.Drawing.Size(93, 39)
        Me.btnFrontDrill.TabIndex = 47
        Me.btnFrontDrill.TabStop = False
        Me.btnFrontDrill.Text = "FRONT"
        Me.btnFrontDrill.UseVisualStyleBackColor = False
        Me.txtBottomDrill.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomDrill.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomDrill.Location = New System.Drawing.Point(509, 10)
        Me.txtBottomDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBottomDrill.Name = "txtBottomDrill"
        Me.txtBottomDrill.Size = New System.Drawing.Size(91, 37)
        Me.txtBottomDrill.TabIndex = 55
        Me.txtBottomDrill.Text = "0"
        Me.txtBottomDrill.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.btnBottomDrill.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBottomDrill.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnBottomDrill.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottomDrill.FlatAppearance.BorderSize = 4
        Me.btnBottomDrill.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottomDrill.ForeColor = System.Drawing.Color.White
        Me.btnBottomDrill.Location = New System.Drawing.Point(408, 9)
        Me.btnBottomDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBottomDrill.Name = "btnBottomDrill"
        Me.btnBottomDrill.Size = New System.Drawing.Size(93, 39)
        Me.btnBottomDrill.TabIndex = 43
        Me.btnBottomDrill.TabStop = False
        Me.btnBottomDrill.Text = "BOTTOM"
        Me.btnBottomDrill.UseVisualStyleBackColor = False
        Me.txtTopDrill.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopDrill.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopDrill.Location = New System.Drawing.Point(105, 10)
        Me.txtTopDrill.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTopDrill.Name = "txtTopDrill"
        Me.txtTopDrill.Size = New System.Drawing.Size(91, 37)
        Me.txtTopDrill.TabIndex = 53
        Me.txtTopDrill.Text = "0"
        Me.txtTopDrill.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMiterRPM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMiterRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterRPM.Location = New System.Drawing.Point(913, 10)
        Me.txtMiterRPM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMiterRPM.Name = "txtMiterRPM"
        Me.txtMiterRPM.Size = New System.Drawing.Size(91, 37)
        Me.txtMiterRPM.TabIndex = 56
        Me.txtMiterRPM.Text = "0"
        Me.txtMiterRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblTopRPM.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTopRPM.AutoSize = True
        Me.lblTopRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopRPM.Location = New System.Drawing.Point(142, 57)
        Me.lblTopRPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTopRPM.Name = "lblTopRPM"
        Me.lblTopRPM.Size = New System.Drawing.Size(18, 20)
        Me.lblTopRPM.TabIndex = 58
        Me.lblTopRPM.Text = "0"
        Me.lblFrontRPM.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFrontRPM.AutoSize = True
        Me.lblFrontRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontRPM.Location = New System.Drawing.Point(344, 57)
        Me.lblFrontRPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFrontRPM.Name = "lblFrontRPM"
        Me.lblFrontRPM.Size = New System.Drawing.Size(18, 20)
        Me.lblFrontRPM.TabIndex = 59
        Me.lblFrontRPM.Text = "0"
        Me.lblBottomRPM.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBottomRPM.AutoSize = True
        Me.lblBottomRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomRPM.Location = New System.Drawing.Point(546, 57)
        Me.lblBottomRPM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBottomRPM.Name = "lblBottomRPM"
        Me.lblBottomRPM.Size = New System.Drawing.Size(18, 20)
        Me.lblBottomRPM.TabIndex = 60
        Me.lblBottomRPM.Text = "0"
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel10.Controls.Add(Me.TextBox9)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.Button40)
        Me.Panel10.Controls.Add(Me.Button39)
        Me.Panel10.Controls.Add(Me.TextBox7)
        Me.Panel10.Controls.Add(Me.TextBox8)
        Me.Panel10.Controls.Add(Me.Button41)
        Me.Panel10.Location = New System.Drawing.Point(0, -1)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1352, 33)
        Me.Panel10.TabIndex = 0
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(215, 55)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 46)
        Me.TextBox9.TabIndex = 42
        Me.TextBox9.Text = "0"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(529, 1)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 29)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "RPM TEST"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button40.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button40.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button40.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button40.FlatAppearance.BorderSize = 4
        Me.Button40.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.ForeColor = System.Drawing.Color.White
        Me.Button40.Location = New System.Drawing.Point(77, 42)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(171, 63)
        Me.Button40.TabIndex = 41
        Me.Button40.Text = "TOP"
        Me.Button40.UseVisualStyleBackColor = False
        Me.Button39.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button39.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button39.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button39.FlatAppearance.BorderSize = 4
        Me.Button39.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.ForeColor = System.Drawing.Color.White
        Me.Button39.Location = New System.Drawing.Point(975, 42)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(171, 63)
        Me.Button39.TabIndex = 37
        Me.Button39.Text = "BOTTOM"
        Me.Button39.UseVisualStyleBackColor = False
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(1112, 55)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 46)
        Me.TextBox7.TabIndex = 38
        Me.TextBox7.Text = "0"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(648, 55)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(100, 46)
        Me.TextBox8.TabIndex = 40
        Me.TextBox8.Text = "0"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Button41.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button41.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button41.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button41.FlatAppearance.BorderSize = 4
        Me.Button41.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.ForeColor = System.Drawing.Color.White
        Me.Button41.Location = New System.Drawing.Point(511, 42)
        Me.Button41.Margin = New System.Windows.Forms.Padding(4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(171, 63)
        Me.Button41.TabIndex = 39
        Me.Button41.Text = "FRONT"
        Me.Button41.UseVisualStyleBackColor = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(1365, 945)
        Me.MinimumSize = New System.Drawing.Size(853, 590)
        Me.Name = "ctlIOTesting"
        Me.Size = New System.Drawing.Size(1363, 942)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelRPMTest.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.tlpBevel.Name = "tlpBevel"
        Me.tlpBevel.ColumnCount = 2
        Me.tlpBevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBevel.Visible = False
        Me.tlpBevel.Controls.Add(Me.btnBevelRPM, 0, 0)
        Me.tlpBevel.Controls.Add(Me.txtBevelRPM, 1, 0)
        Me.txtBevelRPM.Name = "txtBevelRPM"
        Me.btnBevelRPM.Name = "btnBevelRPM"
        Me.btnBevelRPM.Text = "BEVEL RPM"
        Me.btnBevelRPM.Size = New System.Drawing.Size(93, 39)
        Me.tlpMiter.Name = "tlpMiter"
        Me.tlpMiter.ColumnCount = 2
        Me.tlpMiter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMiter.Visible = False
        Me.tlpMiter.Controls.Add(Me.btnMiterRPM, 0, 0)
        Me.tlpMiter.Controls.Add(Me.txtMiterRPM, 1, 0)
        Me.btnMiterRPM.Name = "btnMiterRPM"
        Me.btnMiterRPM.Text = "MITER RPM"
        Me.btnMiterRPM.Size = New System.Drawing.Size(93, 39)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
