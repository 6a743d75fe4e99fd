<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctlAxisParameter1
    Inherits BaseUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        TableLayoutPanel1 = New TableLayoutPanel()
        Panel9 = New Panel()
        tlpBottomMenu = New TableLayoutPanel()
        TableLayoutPanel14 = New TableLayoutPanel()
        ctlBackButton1 = New ctlBackButton()
        TableLayoutPanel15 = New TableLayoutPanel()
        btnCancel = New Button()
        btnUpdate = New Button()
        ctlMainMenuButton1 = New ctlMainMenuButton()
        btnExit = New Button()
        Panel7 = New Panel()
        Label3 = New Label()
        TableLayoutPanel2 = New TableLayoutPanel()
        Panel1 = New Panel()
        TableLayoutPanel3 = New TableLayoutPanel()
        btnHomeTorque = New Button()
        btnHomeVelocity = New Button()
        txtHomeVelocity = New TextBox()
        btnMoveVelocity = New Button()
        btnAcceleration = New Button()
        btnTorqueLimit = New Button()
        txtMoveVelocity = New TextBox()
        txtAcceleration = New TextBox()
        txtTorqueLimit = New TextBox()
        txtHomeTorque = New TextBox()
        txtTolerance = New TextBox()
        btnTolerance = New Button()
        Panel3 = New Panel()
        Label1 = New Label()
        Panel2 = New Panel()
        TableLayoutPanel4 = New TableLayoutPanel()
        btnConveyorStep = New Button()
        btnMinimum = New Button()
        txtMinimum = New TextBox()
        btnMaximum = New Button()
        btnCalibration = New Button()
        btnToolIndex = New Button()
        txtMaximum = New TextBox()
        txtCalibration = New TextBox()
        txtToolIndex = New TextBox()
        txtConveyorStep = New TextBox()
        txtYOffset = New TextBox()
        btnYOffset = New Button()
        Panel4 = New Panel()
        Label2 = New Label()
        PictureBox1 = New PictureBox()
        TableLayoutPanel5 = New TableLayoutPanel()
        btnPusher = New Button()
        btnBottom = New Button()
        btnFront = New Button()
        btnConveyor = New Button()
        btnMiter = New Button()
        btnTop = New Button()
        btnY = New Button()
        btnZ = New Button()
        btnX = New Button()
        btnR = New Button()
        btnStroke45 = New Button()
        btnStroke135 = New Button()
        TableLayoutPanel1.SuspendLayout()
        Panel9.SuspendLayout()
        tlpBottomMenu.SuspendLayout()
        TableLayoutPanel15.SuspendLayout()
        Panel7.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        Panel1.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        Panel3.SuspendLayout()
        Panel2.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        Panel4.SuspendLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel5.SuspendLayout()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.Controls.Add(Panel9, 0, 3)
        TableLayoutPanel1.Controls.Add(Panel7, 0, 0)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel2, 0, 1)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel5, 0, 2)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 4
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 119F))
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 60F))
        TableLayoutPanel1.Size = New Size(1022, 766)
        TableLayoutPanel1.TabIndex = 0
        ' 
        ' Panel9
        ' 
        Panel9.BackColor = SystemColors.Control
        Panel9.Controls.Add(tlpBottomMenu)
        Panel9.Dock = DockStyle.Fill
        Panel9.Location = New Point(0, 706)
        Panel9.Margin = New Padding(0)
        Panel9.Name = "Panel9"
        Panel9.Size = New Size(1022, 60)
        Panel9.TabIndex = 109
        ' 
        ' tlpBottomMenu
        ' 
        tlpBottomMenu.ColumnCount = 5
        tlpBottomMenu.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 60F))
        tlpBottomMenu.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        tlpBottomMenu.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 50F))
        tlpBottomMenu.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        tlpBottomMenu.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 60F))
        tlpBottomMenu.Controls.Add(TableLayoutPanel14, 1, 0)
        tlpBottomMenu.Controls.Add(ctlBackButton1, 0, 0)
        tlpBottomMenu.Controls.Add(TableLayoutPanel15, 3, 0)
        tlpBottomMenu.Controls.Add(ctlMainMenuButton1, 2, 0)
        tlpBottomMenu.Controls.Add(btnExit, 4, 0)
        tlpBottomMenu.Dock = DockStyle.Fill
        tlpBottomMenu.Location = New Point(0, 0)
        tlpBottomMenu.Name = "tlpBottomMenu"
        tlpBottomMenu.RowCount = 1
        tlpBottomMenu.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        tlpBottomMenu.Size = New Size(1022, 60)
        tlpBottomMenu.TabIndex = 105
        ' 
        ' TableLayoutPanel14
        ' 
        TableLayoutPanel14.ColumnCount = 1
        TableLayoutPanel14.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel14.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 20F))
        TableLayoutPanel14.Dock = DockStyle.Fill
        TableLayoutPanel14.Location = New Point(60, 0)
        TableLayoutPanel14.Margin = New Padding(0)
        TableLayoutPanel14.Name = "TableLayoutPanel14"
        TableLayoutPanel14.RowCount = 1
        TableLayoutPanel14.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel14.Size = New Size(426, 60)
        TableLayoutPanel14.TabIndex = 4
        ' 
        ' ctlBackButton1
        ' 
        ctlBackButton1.Anchor = AnchorStyles.None
        ctlBackButton1.BackColor = Color.Transparent
        ctlBackButton1.FloatingPanel = Nothing
        ctlBackButton1.Location = New Point(8, 8)
        ctlBackButton1.Margin = New Padding(4)
        ctlBackButton1.Name = "ctlBackButton1"
        ctlBackButton1.Size = New Size(43, 43)
        ctlBackButton1.TabIndex = 7
        ctlBackButton1.TabStop = False
        ' 
        ' TableLayoutPanel15
        ' 
        TableLayoutPanel15.ColumnCount = 2
        TableLayoutPanel15.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel15.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50F))
        TableLayoutPanel15.Controls.Add(btnCancel, 0, 0)
        TableLayoutPanel15.Controls.Add(btnUpdate, 1, 0)
        TableLayoutPanel15.Dock = DockStyle.Fill
        TableLayoutPanel15.Location = New Point(536, 0)
        TableLayoutPanel15.Margin = New Padding(0)
        TableLayoutPanel15.Name = "TableLayoutPanel15"
        TableLayoutPanel15.RowCount = 1
        TableLayoutPanel15.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel15.Size = New Size(426, 60)
        TableLayoutPanel15.TabIndex = 5
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.None
        btnCancel.BackColor = Color.Red
        btnCancel.FlatAppearance.BorderColor = Color.Blue
        btnCancel.FlatAppearance.BorderSize = 4
        btnCancel.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnCancel.ForeColor = Color.White
        btnCancel.Location = New Point(31, 8)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(151, 43)
        btnCancel.TabIndex = 11
        btnCancel.Text = "CANCEL"
        btnCancel.UseVisualStyleBackColor = False
        btnCancel.Visible = False
        ' 
        ' btnUpdate
        ' 
        btnUpdate.Anchor = AnchorStyles.None
        btnUpdate.BackColor = Color.Green
        btnUpdate.FlatAppearance.BorderColor = Color.Blue
        btnUpdate.FlatAppearance.BorderSize = 4
        btnUpdate.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnUpdate.ForeColor = Color.White
        btnUpdate.Location = New Point(244, 8)
        btnUpdate.Name = "btnUpdate"
        btnUpdate.Size = New Size(151, 43)
        btnUpdate.TabIndex = 12
        btnUpdate.Text = "UPDATE"
        btnUpdate.UseVisualStyleBackColor = False
        ' 
        ' ctlMainMenuButton1
        ' 
        ctlMainMenuButton1.Anchor = AnchorStyles.None
        ctlMainMenuButton1.FloatingPanel = Nothing
        ctlMainMenuButton1.Location = New Point(490, 8)
        ctlMainMenuButton1.Margin = New Padding(4)
        ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        ctlMainMenuButton1.Size = New Size(42, 43)
        ctlMainMenuButton1.TabIndex = 6
        ctlMainMenuButton1.TabStop = False
        ' 
        ' btnExit
        ' 
        btnExit.Anchor = AnchorStyles.None
        btnExit.BackColor = Color.Transparent
        btnExit.BackgroundImage = My.Resources.Resources.Exit1
        btnExit.BackgroundImageLayout = ImageLayout.Zoom
        btnExit.FlatAppearance.BorderSize = 0
        btnExit.FlatAppearance.MouseDownBackColor = Color.Gray
        btnExit.FlatAppearance.MouseOverBackColor = Color.LightGray
        btnExit.FlatStyle = FlatStyle.Flat
        btnExit.Location = New Point(970, 8)
        btnExit.Name = "btnExit"
        btnExit.Size = New Size(43, 43)
        btnExit.TabIndex = 3
        btnExit.TabStop = False
        btnExit.UseVisualStyleBackColor = False
        ' 
        ' Panel7
        ' 
        Panel7.BackColor = Color.Gray
        Panel7.Controls.Add(Label3)
        Panel7.Dock = DockStyle.Fill
        Panel7.Location = New Point(0, 0)
        Panel7.Margin = New Padding(0)
        Panel7.Name = "Panel7"
        Panel7.Size = New Size(1022, 33)
        Panel7.TabIndex = 10
        ' 
        ' Label3
        ' 
        Label3.Dock = DockStyle.Fill
        Label3.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label3.ForeColor = Color.White
        Label3.Location = New Point(0, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(1022, 33)
        Label3.TabIndex = 1
        Label3.Text = "AXIS PARAMETER"
        Label3.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' TableLayoutPanel2
        ' 
        TableLayoutPanel2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TableLayoutPanel2.ColumnCount = 3
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33333F))
        TableLayoutPanel2.Controls.Add(Panel1, 0, 0)
        TableLayoutPanel2.Controls.Add(Panel2, 2, 0)
        TableLayoutPanel2.Controls.Add(PictureBox1, 1, 0)
        TableLayoutPanel2.Location = New Point(3, 36)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 1
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel2.Size = New Size(1016, 548)
        TableLayoutPanel2.TabIndex = 11
        ' 
        ' Panel1
        ' 
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.BackColor = Color.LightGray
        Panel1.Controls.Add(TableLayoutPanel3)
        Panel1.Controls.Add(Panel3)
        Panel1.Location = New Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(332, 542)
        Panel1.TabIndex = 5
        ' 
        ' TableLayoutPanel3
        ' 
        TableLayoutPanel3.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TableLayoutPanel3.BackColor = Color.Silver
        TableLayoutPanel3.ColumnCount = 2
        TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 67.17791F))
        TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 32.82209F))
        TableLayoutPanel3.Controls.Add(btnHomeTorque, 0, 4)
        TableLayoutPanel3.Controls.Add(btnHomeVelocity, 0, 0)
        TableLayoutPanel3.Controls.Add(txtHomeVelocity, 1, 0)
        TableLayoutPanel3.Controls.Add(btnMoveVelocity, 0, 1)
        TableLayoutPanel3.Controls.Add(btnAcceleration, 0, 2)
        TableLayoutPanel3.Controls.Add(btnTorqueLimit, 0, 3)
        TableLayoutPanel3.Controls.Add(txtMoveVelocity, 1, 1)
        TableLayoutPanel3.Controls.Add(txtAcceleration, 1, 2)
        TableLayoutPanel3.Controls.Add(txtTorqueLimit, 1, 3)
        TableLayoutPanel3.Controls.Add(txtHomeTorque, 1, 4)
        TableLayoutPanel3.Controls.Add(txtTolerance, 1, 5)
        TableLayoutPanel3.Controls.Add(btnTolerance, 0, 5)
        TableLayoutPanel3.Location = New Point(3, 40)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 6
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel3.Size = New Size(326, 499)
        TableLayoutPanel3.TabIndex = 1
        ' 
        ' btnHomeTorque
        ' 
        btnHomeTorque.Anchor = AnchorStyles.None
        btnHomeTorque.BackColor = Color.DimGray
        btnHomeTorque.FlatAppearance.BorderColor = Color.Blue
        btnHomeTorque.FlatAppearance.BorderSize = 4
        btnHomeTorque.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnHomeTorque.ForeColor = Color.White
        btnHomeTorque.Location = New Point(33, 352)
        btnHomeTorque.Name = "btnHomeTorque"
        btnHomeTorque.Size = New Size(151, 43)
        btnHomeTorque.TabIndex = 28
        btnHomeTorque.TabStop = False
        btnHomeTorque.Text = "HOME TORQUE %"
        btnHomeTorque.UseVisualStyleBackColor = False
        ' 
        ' btnHomeVelocity
        ' 
        btnHomeVelocity.Anchor = AnchorStyles.None
        btnHomeVelocity.BackColor = Color.DimGray
        btnHomeVelocity.FlatAppearance.BorderColor = Color.Blue
        btnHomeVelocity.FlatAppearance.BorderSize = 4
        btnHomeVelocity.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnHomeVelocity.ForeColor = Color.White
        btnHomeVelocity.Location = New Point(33, 20)
        btnHomeVelocity.Name = "btnHomeVelocity"
        btnHomeVelocity.Size = New Size(151, 43)
        btnHomeVelocity.TabIndex = 23
        btnHomeVelocity.TabStop = False
        btnHomeVelocity.Text = "HOME VELOCITY"
        btnHomeVelocity.UseVisualStyleBackColor = False
        ' 
        ' txtHomeVelocity
        ' 
        txtHomeVelocity.Anchor = AnchorStyles.Left
        txtHomeVelocity.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtHomeVelocity.Location = New Point(221, 27)
        txtHomeVelocity.Name = "txtHomeVelocity"
        txtHomeVelocity.Size = New Size(80, 29)
        txtHomeVelocity.TabIndex = 1
        txtHomeVelocity.Text = "255.865"
        txtHomeVelocity.TextAlign = HorizontalAlignment.Center
        ' 
        ' btnMoveVelocity
        ' 
        btnMoveVelocity.Anchor = AnchorStyles.None
        btnMoveVelocity.BackColor = Color.DimGray
        btnMoveVelocity.FlatAppearance.BorderColor = Color.Blue
        btnMoveVelocity.FlatAppearance.BorderSize = 4
        btnMoveVelocity.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnMoveVelocity.ForeColor = Color.White
        btnMoveVelocity.Location = New Point(33, 103)
        btnMoveVelocity.Name = "btnMoveVelocity"
        btnMoveVelocity.Size = New Size(151, 43)
        btnMoveVelocity.TabIndex = 25
        btnMoveVelocity.TabStop = False
        btnMoveVelocity.Text = "MOVE VELOCITY"
        btnMoveVelocity.UseVisualStyleBackColor = False
        ' 
        ' btnAcceleration
        ' 
        btnAcceleration.Anchor = AnchorStyles.None
        btnAcceleration.BackColor = Color.DimGray
        btnAcceleration.FlatAppearance.BorderColor = Color.Blue
        btnAcceleration.FlatAppearance.BorderSize = 4
        btnAcceleration.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnAcceleration.ForeColor = Color.White
        btnAcceleration.Location = New Point(33, 186)
        btnAcceleration.Name = "btnAcceleration"
        btnAcceleration.Size = New Size(151, 43)
        btnAcceleration.TabIndex = 26
        btnAcceleration.TabStop = False
        btnAcceleration.Text = "ACCELERATION"
        btnAcceleration.UseVisualStyleBackColor = False
        ' 
        ' btnTorqueLimit
        ' 
        btnTorqueLimit.Anchor = AnchorStyles.None
        btnTorqueLimit.BackColor = Color.DimGray
        btnTorqueLimit.FlatAppearance.BorderColor = Color.Blue
        btnTorqueLimit.FlatAppearance.BorderSize = 4
        btnTorqueLimit.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnTorqueLimit.ForeColor = Color.White
        btnTorqueLimit.Location = New Point(33, 269)
        btnTorqueLimit.Name = "btnTorqueLimit"
        btnTorqueLimit.Size = New Size(151, 43)
        btnTorqueLimit.TabIndex = 27
        btnTorqueLimit.TabStop = False
        btnTorqueLimit.Text = "TORQUE LIMIT %"
        btnTorqueLimit.UseVisualStyleBackColor = False
        ' 
        ' txtMoveVelocity
        ' 
        txtMoveVelocity.Anchor = AnchorStyles.Left
        txtMoveVelocity.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtMoveVelocity.Location = New Point(221, 110)
        txtMoveVelocity.Name = "txtMoveVelocity"
        txtMoveVelocity.Size = New Size(80, 29)
        txtMoveVelocity.TabIndex = 2
        txtMoveVelocity.Text = "25.865"
        txtMoveVelocity.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtAcceleration
        ' 
        txtAcceleration.Anchor = AnchorStyles.Left
        txtAcceleration.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtAcceleration.Location = New Point(221, 193)
        txtAcceleration.Name = "txtAcceleration"
        txtAcceleration.Size = New Size(80, 29)
        txtAcceleration.TabIndex = 3
        txtAcceleration.Text = "25.865"
        txtAcceleration.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtTorqueLimit
        ' 
        txtTorqueLimit.Anchor = AnchorStyles.Left
        txtTorqueLimit.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtTorqueLimit.Location = New Point(221, 276)
        txtTorqueLimit.Name = "txtTorqueLimit"
        txtTorqueLimit.Size = New Size(80, 29)
        txtTorqueLimit.TabIndex = 4
        txtTorqueLimit.Text = "25.865"
        txtTorqueLimit.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtHomeTorque
        ' 
        txtHomeTorque.Anchor = AnchorStyles.Left
        txtHomeTorque.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtHomeTorque.Location = New Point(221, 359)
        txtHomeTorque.Name = "txtHomeTorque"
        txtHomeTorque.Size = New Size(80, 29)
        txtHomeTorque.TabIndex = 5
        txtHomeTorque.Text = "25.865"
        txtHomeTorque.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtTolerance
        ' 
        txtTolerance.Anchor = AnchorStyles.Left
        txtTolerance.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtTolerance.Location = New Point(221, 442)
        txtTolerance.Name = "txtTolerance"
        txtTolerance.Size = New Size(80, 29)
        txtTolerance.TabIndex = 30
        txtTolerance.Text = "0"
        txtTolerance.TextAlign = HorizontalAlignment.Center
        ' 
        ' btnTolerance
        ' 
        btnTolerance.Anchor = AnchorStyles.None
        btnTolerance.BackColor = Color.DimGray
        btnTolerance.FlatAppearance.BorderColor = Color.Blue
        btnTolerance.FlatAppearance.BorderSize = 4
        btnTolerance.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnTolerance.ForeColor = Color.White
        btnTolerance.Location = New Point(33, 435)
        btnTolerance.Name = "btnTolerance"
        btnTolerance.Size = New Size(151, 43)
        btnTolerance.TabIndex = 29
        btnTolerance.TabStop = False
        btnTolerance.Text = "TOLERANCE (+/-)"
        btnTolerance.UseVisualStyleBackColor = False
        ' 
        ' Panel3
        ' 
        Panel3.BackColor = SystemColors.ControlDarkDark
        Panel3.Controls.Add(Label1)
        Panel3.Location = New Point(-2, 0)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(333, 34)
        Panel3.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.Dock = DockStyle.Fill
        Label1.Font = New Font("Microsoft Sans Serif", 12.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.White
        Label1.Location = New Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(333, 34)
        Label1.TabIndex = 0
        Label1.Text = "MOTION PARAMETERS"
        Label1.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Panel2
        ' 
        Panel2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel2.BackColor = Color.LightGray
        Panel2.Controls.Add(TableLayoutPanel4)
        Panel2.Controls.Add(Panel4)
        Panel2.Location = New Point(679, 3)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(334, 542)
        Panel2.TabIndex = 6
        ' 
        ' TableLayoutPanel4
        ' 
        TableLayoutPanel4.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TableLayoutPanel4.BackColor = Color.Silver
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 70F))
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30F))
        TableLayoutPanel4.Controls.Add(btnConveyorStep, 0, 4)
        TableLayoutPanel4.Controls.Add(btnMinimum, 0, 0)
        TableLayoutPanel4.Controls.Add(txtMinimum, 1, 0)
        TableLayoutPanel4.Controls.Add(btnMaximum, 0, 1)
        TableLayoutPanel4.Controls.Add(btnCalibration, 0, 2)
        TableLayoutPanel4.Controls.Add(btnToolIndex, 0, 3)
        TableLayoutPanel4.Controls.Add(txtMaximum, 1, 1)
        TableLayoutPanel4.Controls.Add(txtCalibration, 1, 2)
        TableLayoutPanel4.Controls.Add(txtToolIndex, 1, 3)
        TableLayoutPanel4.Controls.Add(txtConveyorStep, 1, 4)
        TableLayoutPanel4.Controls.Add(txtYOffset, 1, 5)
        TableLayoutPanel4.Controls.Add(btnYOffset, 0, 5)
        TableLayoutPanel4.Location = New Point(3, 40)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 6
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel4.Size = New Size(328, 499)
        TableLayoutPanel4.TabIndex = 1
        ' 
        ' btnConveyorStep
        ' 
        btnConveyorStep.Anchor = AnchorStyles.None
        btnConveyorStep.BackColor = Color.DimGray
        btnConveyorStep.Enabled = False
        btnConveyorStep.FlatAppearance.BorderColor = Color.Blue
        btnConveyorStep.FlatAppearance.BorderSize = 4
        btnConveyorStep.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnConveyorStep.ForeColor = Color.White
        btnConveyorStep.Location = New Point(39, 352)
        btnConveyorStep.Name = "btnConveyorStep"
        btnConveyorStep.Size = New Size(151, 43)
        btnConveyorStep.TabIndex = 28
        btnConveyorStep.TabStop = False
        btnConveyorStep.Text = "CONVEYOR STEP"
        btnConveyorStep.UseVisualStyleBackColor = False
        ' 
        ' btnMinimum
        ' 
        btnMinimum.Anchor = AnchorStyles.None
        btnMinimum.BackColor = Color.DimGray
        btnMinimum.FlatAppearance.BorderColor = Color.Blue
        btnMinimum.FlatAppearance.BorderSize = 4
        btnMinimum.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnMinimum.ForeColor = Color.White
        btnMinimum.Location = New Point(39, 20)
        btnMinimum.Name = "btnMinimum"
        btnMinimum.Size = New Size(151, 43)
        btnMinimum.TabIndex = 23
        btnMinimum.TabStop = False
        btnMinimum.Text = "MINIMUM"
        btnMinimum.UseVisualStyleBackColor = False
        ' 
        ' txtMinimum
        ' 
        txtMinimum.Anchor = AnchorStyles.Left
        txtMinimum.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtMinimum.Location = New Point(232, 27)
        txtMinimum.Name = "txtMinimum"
        txtMinimum.Size = New Size(80, 29)
        txtMinimum.TabIndex = 6
        txtMinimum.Text = "25.865"
        txtMinimum.TextAlign = HorizontalAlignment.Center
        ' 
        ' btnMaximum
        ' 
        btnMaximum.Anchor = AnchorStyles.None
        btnMaximum.BackColor = Color.DimGray
        btnMaximum.FlatAppearance.BorderColor = Color.Blue
        btnMaximum.FlatAppearance.BorderSize = 4
        btnMaximum.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnMaximum.ForeColor = Color.White
        btnMaximum.Location = New Point(39, 103)
        btnMaximum.Name = "btnMaximum"
        btnMaximum.Size = New Size(151, 43)
        btnMaximum.TabIndex = 25
        btnMaximum.TabStop = False
        btnMaximum.Text = "MAXIMUM"
        btnMaximum.UseVisualStyleBackColor = False
        ' 
        ' btnCalibration
        ' 
        btnCalibration.Anchor = AnchorStyles.None
        btnCalibration.BackColor = Color.DimGray
        btnCalibration.Enabled = False
        btnCalibration.FlatAppearance.BorderColor = Color.Blue
        btnCalibration.FlatAppearance.BorderSize = 4
        btnCalibration.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnCalibration.ForeColor = Color.White
        btnCalibration.Location = New Point(39, 186)
        btnCalibration.Name = "btnCalibration"
        btnCalibration.Size = New Size(151, 43)
        btnCalibration.TabIndex = 26
        btnCalibration.TabStop = False
        btnCalibration.Text = "CALIBRATION"
        btnCalibration.UseVisualStyleBackColor = False
        ' 
        ' btnToolIndex
        ' 
        btnToolIndex.Anchor = AnchorStyles.None
        btnToolIndex.BackColor = Color.DimGray
        btnToolIndex.FlatAppearance.BorderColor = Color.Blue
        btnToolIndex.FlatAppearance.BorderSize = 4
        btnToolIndex.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnToolIndex.ForeColor = Color.White
        btnToolIndex.Location = New Point(39, 269)
        btnToolIndex.Name = "btnToolIndex"
        btnToolIndex.Size = New Size(151, 43)
        btnToolIndex.TabIndex = 27
        btnToolIndex.TabStop = False
        btnToolIndex.Text = "TOOL INDEX"
        btnToolIndex.UseVisualStyleBackColor = False
        ' 
        ' txtMaximum
        ' 
        txtMaximum.Anchor = AnchorStyles.Left
        txtMaximum.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtMaximum.Location = New Point(232, 110)
        txtMaximum.Name = "txtMaximum"
        txtMaximum.Size = New Size(80, 29)
        txtMaximum.TabIndex = 7
        txtMaximum.Text = "25.865"
        txtMaximum.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtCalibration
        ' 
        txtCalibration.Anchor = AnchorStyles.Left
        txtCalibration.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtCalibration.Location = New Point(232, 193)
        txtCalibration.Name = "txtCalibration"
        txtCalibration.Size = New Size(80, 29)
        txtCalibration.TabIndex = 8
        txtCalibration.Text = "25.865"
        txtCalibration.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtToolIndex
        ' 
        txtToolIndex.Anchor = AnchorStyles.Left
        txtToolIndex.Enabled = False
        txtToolIndex.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtToolIndex.Location = New Point(232, 276)
        txtToolIndex.Name = "txtToolIndex"
        txtToolIndex.Size = New Size(80, 29)
        txtToolIndex.TabIndex = 9
        txtToolIndex.Text = "25.865"
        txtToolIndex.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtConveyorStep
        ' 
        txtConveyorStep.Anchor = AnchorStyles.Left
        txtConveyorStep.Enabled = False
        txtConveyorStep.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtConveyorStep.Location = New Point(232, 359)
        txtConveyorStep.Name = "txtConveyorStep"
        txtConveyorStep.Size = New Size(80, 29)
        txtConveyorStep.TabIndex = 10
        txtConveyorStep.Text = "0"
        txtConveyorStep.TextAlign = HorizontalAlignment.Center
        ' 
        ' txtYOffset
        ' 
        txtYOffset.Anchor = AnchorStyles.Left
        txtYOffset.Enabled = False
        txtYOffset.Font = New Font("Microsoft Sans Serif", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtYOffset.Location = New Point(232, 442)
        txtYOffset.Name = "txtYOffset"
        txtYOffset.Size = New Size(80, 29)
        txtYOffset.TabIndex = 32
        txtYOffset.Text = "0"
        txtYOffset.TextAlign = HorizontalAlignment.Center
        txtYOffset.Visible = False
        ' 
        ' btnYOffset
        ' 
        btnYOffset.Anchor = AnchorStyles.None
        btnYOffset.BackColor = Color.DimGray
        btnYOffset.Enabled = False
        btnYOffset.FlatAppearance.BorderColor = Color.Blue
        btnYOffset.FlatAppearance.BorderSize = 4
        btnYOffset.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnYOffset.ForeColor = Color.White
        btnYOffset.Location = New Point(39, 435)
        btnYOffset.Name = "btnYOffset"
        btnYOffset.Size = New Size(151, 43)
        btnYOffset.TabIndex = 31
        btnYOffset.TabStop = False
        btnYOffset.Text = "Y-OFFSET"
        btnYOffset.UseVisualStyleBackColor = False
        btnYOffset.Visible = False
        ' 
        ' Panel4
        ' 
        Panel4.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Panel4.BackColor = SystemColors.ControlDarkDark
        Panel4.Controls.Add(Label2)
        Panel4.Location = New Point(-24, 0)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(358, 34)
        Panel4.TabIndex = 0
        ' 
        ' Label2
        ' 
        Label2.Dock = DockStyle.Fill
        Label2.Font = New Font("Microsoft Sans Serif", 12.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Color.White
        Label2.Location = New Point(0, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(358, 34)
        Label2.TabIndex = 0
        Label2.Text = "POSITION DIMENSIONS"
        Label2.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        PictureBox1.BackColor = Color.White
        PictureBox1.Image = My.Resources.Resources.RF345_500_R2
        PictureBox1.Location = New Point(341, 3)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(332, 542)
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.TabIndex = 7
        PictureBox1.TabStop = False
        ' 
        ' TableLayoutPanel5
        ' 
        TableLayoutPanel5.BackColor = Color.Silver
        TableLayoutPanel5.ColumnCount = 6
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 16.66667F))
        TableLayoutPanel5.Controls.Add(btnStroke135, 5, 0)
        TableLayoutPanel5.Controls.Add(btnPusher, 0, 1)
        TableLayoutPanel5.Controls.Add(btnBottom, 0, 1)
        TableLayoutPanel5.Controls.Add(btnFront, 0, 1)
        TableLayoutPanel5.Controls.Add(btnConveyor, 0, 1)
        TableLayoutPanel5.Controls.Add(btnMiter, 0, 1)
        TableLayoutPanel5.Controls.Add(btnTop, 0, 1)
        TableLayoutPanel5.Controls.Add(btnY, 2, 0)
        TableLayoutPanel5.Controls.Add(btnZ, 3, 0)
        TableLayoutPanel5.Controls.Add(btnX, 1, 0)
        TableLayoutPanel5.Controls.Add(btnR, 4, 0)
        TableLayoutPanel5.Controls.Add(btnStroke45, 0, 0)
        TableLayoutPanel5.Dock = DockStyle.Fill
        TableLayoutPanel5.Location = New Point(3, 590)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 2
        TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Percent, 50F))
        TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Absolute, 20F))
        TableLayoutPanel5.Size = New Size(1016, 113)
        TableLayoutPanel5.TabIndex = 12
        ' 
        ' btnPusher
        ' 
        btnPusher.Anchor = AnchorStyles.None
        btnPusher.BackColor = Color.DimGray
        btnPusher.FlatAppearance.BorderColor = Color.Blue
        btnPusher.FlatAppearance.BorderSize = 4
        btnPusher.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnPusher.ForeColor = Color.White
        btnPusher.Location = New Point(178, 63)
        btnPusher.Name = "btnPusher"
        btnPusher.Size = New Size(151, 43)
        btnPusher.TabIndex = 38
        btnPusher.TabStop = False
        btnPusher.Text = "PUSHER"
        btnPusher.UseVisualStyleBackColor = False
        ' 
        ' btnBottom
        ' 
        btnBottom.Anchor = AnchorStyles.None
        btnBottom.BackColor = Color.DimGray
        btnBottom.FlatAppearance.BorderColor = Color.Blue
        btnBottom.FlatAppearance.BorderSize = 4
        btnBottom.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnBottom.ForeColor = Color.White
        btnBottom.Location = New Point(9, 63)
        btnBottom.Name = "btnBottom"
        btnBottom.Size = New Size(151, 43)
        btnBottom.TabIndex = 37
        btnBottom.TabStop = False
        btnBottom.Text = "BOTTOM FAB"
        btnBottom.UseVisualStyleBackColor = False
        ' 
        ' btnFront
        ' 
        btnFront.Anchor = AnchorStyles.None
        btnFront.BackColor = Color.DimGray
        btnFront.FlatAppearance.BorderColor = Color.Blue
        btnFront.FlatAppearance.BorderSize = 4
        btnFront.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnFront.ForeColor = Color.White
        btnFront.Location = New Point(855, 63)
        btnFront.Name = "btnFront"
        btnFront.Size = New Size(151, 43)
        btnFront.TabIndex = 36
        btnFront.TabStop = False
        btnFront.Text = "FRONT FAB"
        btnFront.UseVisualStyleBackColor = False
        ' 
        ' btnConveyor
        ' 
        btnConveyor.Anchor = AnchorStyles.None
        btnConveyor.BackColor = Color.DimGray
        btnConveyor.FlatAppearance.BorderColor = Color.Blue
        btnConveyor.FlatAppearance.BorderSize = 4
        btnConveyor.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnConveyor.ForeColor = Color.White
        btnConveyor.Location = New Point(685, 63)
        btnConveyor.Name = "btnConveyor"
        btnConveyor.Size = New Size(151, 43)
        btnConveyor.TabIndex = 35
        btnConveyor.TabStop = False
        btnConveyor.Text = "CONVEYOR"
        btnConveyor.UseVisualStyleBackColor = False
        ' 
        ' btnMiter
        ' 
        btnMiter.Anchor = AnchorStyles.None
        btnMiter.BackColor = Color.DimGray
        btnMiter.FlatAppearance.BorderColor = Color.Blue
        btnMiter.FlatAppearance.BorderSize = 4
        btnMiter.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnMiter.ForeColor = Color.White
        btnMiter.Location = New Point(347, 63)
        btnMiter.Name = "btnMiter"
        btnMiter.Size = New Size(151, 43)
        btnMiter.TabIndex = 34
        btnMiter.TabStop = False
        btnMiter.Text = "MITER SAW"
        btnMiter.UseVisualStyleBackColor = False
        ' 
        ' btnTop
        ' 
        btnTop.Anchor = AnchorStyles.None
        btnTop.BackColor = Color.DimGray
        btnTop.FlatAppearance.BorderColor = Color.Blue
        btnTop.FlatAppearance.BorderSize = 4
        btnTop.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnTop.ForeColor = Color.White
        btnTop.Location = New Point(516, 63)
        btnTop.Name = "btnTop"
        btnTop.Size = New Size(151, 43)
        btnTop.TabIndex = 32
        btnTop.TabStop = False
        btnTop.Text = "TOP FAB"
        btnTop.UseVisualStyleBackColor = False
        ' 
        ' btnY
        ' 
        btnY.Anchor = AnchorStyles.None
        btnY.BackColor = Color.DimGray
        btnY.FlatAppearance.BorderColor = Color.Blue
        btnY.FlatAppearance.BorderSize = 4
        btnY.Font = New Font("Arial Rounded MT Bold", 20.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnY.ForeColor = Color.White
        btnY.Location = New Point(397, 7)
        btnY.Name = "btnY"
        btnY.Size = New Size(50, 42)
        btnY.TabIndex = 29
        btnY.TabStop = False
        btnY.Text = "Y"
        btnY.UseVisualStyleBackColor = False
        ' 
        ' btnZ
        ' 
        btnZ.Anchor = AnchorStyles.None
        btnZ.BackColor = Color.DimGray
        btnZ.Enabled = False
        btnZ.FlatAppearance.BorderColor = Color.Blue
        btnZ.FlatAppearance.BorderSize = 4
        btnZ.Font = New Font("Arial Rounded MT Bold", 20.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnZ.ForeColor = Color.White
        btnZ.Location = New Point(566, 7)
        btnZ.Name = "btnZ"
        btnZ.Size = New Size(50, 42)
        btnZ.TabIndex = 33
        btnZ.TabStop = False
        btnZ.Text = "Z"
        btnZ.UseVisualStyleBackColor = False
        ' 
        ' btnX
        ' 
        btnX.Anchor = AnchorStyles.None
        btnX.BackColor = Color.DimGray
        btnX.Enabled = False
        btnX.FlatAppearance.BorderColor = Color.Blue
        btnX.FlatAppearance.BorderSize = 4
        btnX.Font = New Font("Arial Rounded MT Bold", 20.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnX.ForeColor = Color.White
        btnX.Location = New Point(228, 7)
        btnX.Name = "btnX"
        btnX.Size = New Size(50, 42)
        btnX.TabIndex = 30
        btnX.TabStop = False
        btnX.Text = "X"
        btnX.UseVisualStyleBackColor = False
        ' 
        ' btnR
        ' 
        btnR.Anchor = AnchorStyles.None
        btnR.BackColor = Color.DimGray
        btnR.Enabled = False
        btnR.FlatAppearance.BorderColor = Color.Blue
        btnR.FlatAppearance.BorderSize = 4
        btnR.Font = New Font("Arial Rounded MT Bold", 20.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnR.ForeColor = Color.White
        btnR.Location = New Point(735, 7)
        btnR.Name = "btnR"
        btnR.Size = New Size(50, 42)
        btnR.TabIndex = 31
        btnR.TabStop = False
        btnR.Text = "R"
        btnR.UseVisualStyleBackColor = False
        ' 
        ' btnStroke45
        ' 
        btnStroke45.Anchor = AnchorStyles.None
        btnStroke45.BackColor = Color.DimGray
        btnStroke45.Font = New Font("Arial Rounded MT Bold", 11.25F)
        btnStroke45.ForeColor = Color.White
        btnStroke45.Location = New Point(9, 6)
        btnStroke45.Name = "btnStroke45"
        btnStroke45.Size = New Size(151, 43)
        btnStroke45.TabIndex = 39
        btnStroke45.Text = "STROKE 45"
        btnStroke45.UseVisualStyleBackColor = False
        btnStroke45.Visible = False
        ' 
        ' btnStroke135
        ' 
        btnStroke135.Anchor = AnchorStyles.None
        btnStroke135.BackColor = Color.DimGray
        btnStroke135.Font = New Font("Arial Rounded MT Bold", 11.25F)
        btnStroke135.ForeColor = Color.White
        btnStroke135.Location = New Point(855, 6)
        btnStroke135.Name = "btnStroke135"
        btnStroke135.Size = New Size(151, 43)
        btnStroke135.TabIndex = 40
        btnStroke135.Text = "STROKE 135"
        btnStroke135.UseVisualStyleBackColor = False
        btnStroke135.Visible = False
        ' 
        ' ctlAxisParameter1
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BorderStyle = BorderStyle.FixedSingle
        Controls.Add(TableLayoutPanel1)
        MaximumSize = New Size(1024, 768)
        MinimumSize = New Size(640, 480)
        Name = "ctlAxisParameter1"
        Size = New Size(1022, 766)
        TableLayoutPanel1.ResumeLayout(False)
        Panel9.ResumeLayout(False)
        tlpBottomMenu.ResumeLayout(False)
        TableLayoutPanel15.ResumeLayout(False)
        Panel7.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        TableLayoutPanel4.PerformLayout()
        Panel4.ResumeLayout(False)
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel5.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class
