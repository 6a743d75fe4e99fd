Partial Class frmCalibrateUsingFixture
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modifed using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tlpMeasuredValues = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTapPositionTopZBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionTopYBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionTopXBefore = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtChangeTopX = New System.Windows.Forms.TextBox()
        Me.txtToolIndexTopX = New System.Windows.Forms.TextBox()
        Me.txtChangeTopY = New System.Windows.Forms.TextBox()
        Me.txtToolIndexTopY = New System.Windows.Forms.TextBox()
        Me.txtChangeTopZ = New System.Windows.Forms.TextBox()
        Me.txtToolIndexTopZ = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTapPositionFrontZBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionFrontYBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionFrontXBefore = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtChangeFrontX = New System.Windows.Forms.TextBox()
        Me.txtToolIndexFrontX = New System.Windows.Forms.TextBox()
        Me.txtChangeFrontY = New System.Windows.Forms.TextBox()
        Me.txtToolIndexFrontY = New System.Windows.Forms.TextBox()
        Me.txtChangeFrontZ = New System.Windows.Forms.TextBox()
        Me.txtToolIndexFrontZ = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTapPositionBottomZBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionBottomYBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionBottomXBefore = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtChangeBottomX = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBottomX = New System.Windows.Forms.TextBox()
        Me.txtChangeBottomY = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBottomY = New System.Windows.Forms.TextBox()
        Me.txtChangeBottomZ = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBottomZ = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTapPositionBackZBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionBackYBefore = New System.Windows.Forms.TextBox()
        Me.txtTapPositionBackXBefore = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtChangeBackX = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBackX = New System.Windows.Forms.TextBox()
        Me.txtChangeBackY = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBackY = New System.Windows.Forms.TextBox()
        Me.txtChangeBackZ = New System.Windows.Forms.TextBox()
        Me.txtToolIndexBackZ = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnStartCalibration = New System.Windows.Forms.Button()
        Me.btnSaveChanges = New System.Windows.Forms.Button()
        Me.pnlStatusBar = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnApplyOffsets = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMeasuredValues.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.pnlStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(284, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(176, 18)
        Me.Label32.TabIndex = 123
        Me.Label32.Text = "TOOL INDEX VALUES"
        '
        'tlpMeasuredValues
        '
        Me.tlpMeasuredValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tlpMeasuredValues.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpMeasuredValues.ColumnCount = 2
        Me.tlpMeasuredValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlpMeasuredValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 502.0!))
        Me.tlpMeasuredValues.Controls.Add(Me.Label28, 0, 4)
        Me.tlpMeasuredValues.Controls.Add(Me.Label29, 0, 3)
        Me.tlpMeasuredValues.Controls.Add(Me.Label30, 0, 2)
        Me.tlpMeasuredValues.Controls.Add(Me.Label31, 0, 1)
        Me.tlpMeasuredValues.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.tlpMeasuredValues.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.tlpMeasuredValues.Controls.Add(Me.TableLayoutPanel3, 1, 2)
        Me.tlpMeasuredValues.Controls.Add(Me.TableLayoutPanel4, 1, 3)
        Me.tlpMeasuredValues.Controls.Add(Me.TableLayoutPanel5, 1, 4)
        Me.tlpMeasuredValues.Location = New System.Drawing.Point(22, 36)
        Me.tlpMeasuredValues.Name = "tlpMeasuredValues"
        Me.tlpMeasuredValues.RowCount = 5
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.Size = New System.Drawing.Size(586, 474)
        Me.tlpMeasuredValues.TabIndex = 122
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(32, 409)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 18)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "BACK"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 300)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(79, 18)
        Me.Label29.TabIndex = 91
        Me.Label29.Text = "BOTTOM"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(19, 191)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 18)
        Me.Label30.TabIndex = 90
        Me.Label30.Text = "FRONT"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(42, 82)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 18)
        Me.Label31.TabIndex = 89
        Me.Label31.Text = "TOP"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtTapPositionTopZBefore, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTapPositionTopYBefore, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTapPositionTopXBefore, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtChangeTopX, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToolIndexTopX, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtChangeTopY, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToolIndexTopY, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtChangeTopZ, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtToolIndexTopZ, 5, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(91, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(491, 102)
        Me.TableLayoutPanel1.TabIndex = 93
        '
        'txtTapPositionTopZBefore
        '
        Me.txtTapPositionTopZBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionTopZBefore.Enabled = False
        Me.txtTapPositionTopZBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionTopZBefore.Location = New System.Drawing.Point(53, 71)
        Me.txtTapPositionTopZBefore.Name = "txtTapPositionTopZBefore"
        Me.txtTapPositionTopZBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionTopZBefore.TabIndex = 135
        Me.txtTapPositionTopZBefore.Text = "1"
        Me.txtTapPositionTopZBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionTopYBefore
        '
        Me.txtTapPositionTopYBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionTopYBefore.Enabled = False
        Me.txtTapPositionTopYBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionTopYBefore.Location = New System.Drawing.Point(53, 37)
        Me.txtTapPositionTopYBefore.Name = "txtTapPositionTopYBefore"
        Me.txtTapPositionTopYBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionTopYBefore.TabIndex = 133
        Me.txtTapPositionTopYBefore.Text = "1"
        Me.txtTapPositionTopYBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionTopXBefore
        '
        Me.txtTapPositionTopXBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionTopXBefore.Enabled = False
        Me.txtTapPositionTopXBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionTopXBefore.Location = New System.Drawing.Point(53, 3)
        Me.txtTapPositionTopXBefore.Name = "txtTapPositionTopXBefore"
        Me.txtTapPositionTopXBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionTopXBefore.TabIndex = 131
        Me.txtTapPositionTopXBefore.Text = "1"
        Me.txtTapPositionTopXBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 18)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "Z"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 18)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "X"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 18)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Y"
        '
        'txtChangeTopX
        '
        Me.txtChangeTopX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeTopX.Enabled = False
        Me.txtChangeTopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeTopX.Location = New System.Drawing.Point(215, 3)
        Me.txtChangeTopX.Name = "txtChangeTopX"
        Me.txtChangeTopX.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeTopX.TabIndex = 136
        Me.txtChangeTopX.Text = "1"
        Me.txtChangeTopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexTopX
        '
        Me.txtToolIndexTopX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexTopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexTopX.Location = New System.Drawing.Point(377, 3)
        Me.txtToolIndexTopX.Name = "txtToolIndexTopX"
        Me.txtToolIndexTopX.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexTopX.TabIndex = 1
        Me.txtToolIndexTopX.Text = "1"
        Me.txtToolIndexTopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeTopY
        '
        Me.txtChangeTopY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeTopY.Enabled = False
        Me.txtChangeTopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeTopY.Location = New System.Drawing.Point(215, 37)
        Me.txtChangeTopY.Name = "txtChangeTopY"
        Me.txtChangeTopY.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeTopY.TabIndex = 137
        Me.txtChangeTopY.Text = "1"
        Me.txtChangeTopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexTopY
        '
        Me.txtToolIndexTopY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexTopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexTopY.Location = New System.Drawing.Point(377, 37)
        Me.txtToolIndexTopY.Name = "txtToolIndexTopY"
        Me.txtToolIndexTopY.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexTopY.TabIndex = 2
        Me.txtToolIndexTopY.Text = "1"
        Me.txtToolIndexTopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeTopZ
        '
        Me.txtChangeTopZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeTopZ.Enabled = False
        Me.txtChangeTopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeTopZ.Location = New System.Drawing.Point(215, 71)
        Me.txtChangeTopZ.Name = "txtChangeTopZ"
        Me.txtChangeTopZ.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeTopZ.TabIndex = 138
        Me.txtChangeTopZ.Text = "1"
        Me.txtChangeTopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexTopZ
        '
        Me.txtToolIndexTopZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexTopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexTopZ.Location = New System.Drawing.Point(377, 71)
        Me.txtToolIndexTopZ.Name = "txtToolIndexTopZ"
        Me.txtToolIndexTopZ.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexTopZ.TabIndex = 3
        Me.txtToolIndexTopZ.Text = "1"
        Me.txtToolIndexTopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(91, 1)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(496, 35)
        Me.TableLayoutPanel2.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(354, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 35)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "TOOL INDEX"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(28, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 35)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "AUTO CALIBRATION POSITION"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(191, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 35)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "CHANGE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtTapPositionFrontZBefore, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTapPositionFrontYBefore, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtTapPositionFrontXBefore, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtChangeFrontX, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtToolIndexFrontX, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtChangeFrontY, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtToolIndexFrontY, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtChangeFrontZ, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtToolIndexFrontZ, 5, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(91, 149)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(491, 102)
        Me.TableLayoutPanel3.TabIndex = 95
        '
        'txtTapPositionFrontZBefore
        '
        Me.txtTapPositionFrontZBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionFrontZBefore.Enabled = False
        Me.txtTapPositionFrontZBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionFrontZBefore.Location = New System.Drawing.Point(53, 71)
        Me.txtTapPositionFrontZBefore.Name = "txtTapPositionFrontZBefore"
        Me.txtTapPositionFrontZBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionFrontZBefore.TabIndex = 135
        Me.txtTapPositionFrontZBefore.Text = "1"
        Me.txtTapPositionFrontZBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionFrontYBefore
        '
        Me.txtTapPositionFrontYBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionFrontYBefore.Enabled = False
        Me.txtTapPositionFrontYBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionFrontYBefore.Location = New System.Drawing.Point(53, 37)
        Me.txtTapPositionFrontYBefore.Name = "txtTapPositionFrontYBefore"
        Me.txtTapPositionFrontYBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionFrontYBefore.TabIndex = 133
        Me.txtTapPositionFrontYBefore.Text = "1"
        Me.txtTapPositionFrontYBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionFrontXBefore
        '
        Me.txtTapPositionFrontXBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionFrontXBefore.Enabled = False
        Me.txtTapPositionFrontXBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionFrontXBefore.Location = New System.Drawing.Point(53, 3)
        Me.txtTapPositionFrontXBefore.Name = "txtTapPositionFrontXBefore"
        Me.txtTapPositionFrontXBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionFrontXBefore.TabIndex = 131
        Me.txtTapPositionFrontXBefore.Text = "1"
        Me.txtTapPositionFrontXBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 18)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "Z"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 18)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "X"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 18)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "Y"
        '
        'txtChangeFrontX
        '
        Me.txtChangeFrontX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeFrontX.Enabled = False
        Me.txtChangeFrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeFrontX.Location = New System.Drawing.Point(215, 3)
        Me.txtChangeFrontX.Name = "txtChangeFrontX"
        Me.txtChangeFrontX.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeFrontX.TabIndex = 139
        Me.txtChangeFrontX.Text = "1"
        Me.txtChangeFrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexFrontX
        '
        Me.txtToolIndexFrontX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexFrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexFrontX.Location = New System.Drawing.Point(377, 3)
        Me.txtToolIndexFrontX.Name = "txtToolIndexFrontX"
        Me.txtToolIndexFrontX.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexFrontX.TabIndex = 4
        Me.txtToolIndexFrontX.Text = "1"
        Me.txtToolIndexFrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeFrontY
        '
        Me.txtChangeFrontY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeFrontY.Enabled = False
        Me.txtChangeFrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeFrontY.Location = New System.Drawing.Point(215, 37)
        Me.txtChangeFrontY.Name = "txtChangeFrontY"
        Me.txtChangeFrontY.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeFrontY.TabIndex = 140
        Me.txtChangeFrontY.Text = "1"
        Me.txtChangeFrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexFrontY
        '
        Me.txtToolIndexFrontY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexFrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexFrontY.Location = New System.Drawing.Point(377, 37)
        Me.txtToolIndexFrontY.Name = "txtToolIndexFrontY"
        Me.txtToolIndexFrontY.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexFrontY.TabIndex = 5
        Me.txtToolIndexFrontY.Text = "1"
        Me.txtToolIndexFrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeFrontZ
        '
        Me.txtChangeFrontZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeFrontZ.Enabled = False
        Me.txtChangeFrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeFrontZ.Location = New System.Drawing.Point(215, 71)
        Me.txtChangeFrontZ.Name = "txtChangeFrontZ"
        Me.txtChangeFrontZ.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeFrontZ.TabIndex = 141
        Me.txtChangeFrontZ.Text = "1"
        Me.txtChangeFrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexFrontZ
        '
        Me.txtToolIndexFrontZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexFrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexFrontZ.Location = New System.Drawing.Point(377, 71)
        Me.txtToolIndexFrontZ.Name = "txtToolIndexFrontZ"
        Me.txtToolIndexFrontZ.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexFrontZ.TabIndex = 6
        Me.txtToolIndexFrontZ.Text = "1"
        Me.txtToolIndexFrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtTapPositionBottomZBefore, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtTapPositionBottomYBefore, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtTapPositionBottomXBefore, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtChangeBottomX, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtToolIndexBottomX, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtChangeBottomY, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtToolIndexBottomY, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtChangeBottomZ, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtToolIndexBottomZ, 5, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(91, 258)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(491, 102)
        Me.TableLayoutPanel4.TabIndex = 96
        '
        'txtTapPositionBottomZBefore
        '
        Me.txtTapPositionBottomZBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBottomZBefore.Enabled = False
        Me.txtTapPositionBottomZBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBottomZBefore.Location = New System.Drawing.Point(53, 71)
        Me.txtTapPositionBottomZBefore.Name = "txtTapPositionBottomZBefore"
        Me.txtTapPositionBottomZBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBottomZBefore.TabIndex = 135
        Me.txtTapPositionBottomZBefore.Text = "1"
        Me.txtTapPositionBottomZBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionBottomYBefore
        '
        Me.txtTapPositionBottomYBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBottomYBefore.Enabled = False
        Me.txtTapPositionBottomYBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBottomYBefore.Location = New System.Drawing.Point(53, 37)
        Me.txtTapPositionBottomYBefore.Name = "txtTapPositionBottomYBefore"
        Me.txtTapPositionBottomYBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBottomYBefore.TabIndex = 133
        Me.txtTapPositionBottomYBefore.Text = "1"
        Me.txtTapPositionBottomYBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionBottomXBefore
        '
        Me.txtTapPositionBottomXBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBottomXBefore.Enabled = False
        Me.txtTapPositionBottomXBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBottomXBefore.Location = New System.Drawing.Point(53, 3)
        Me.txtTapPositionBottomXBefore.Name = "txtTapPositionBottomXBefore"
        Me.txtTapPositionBottomXBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBottomXBefore.TabIndex = 131
        Me.txtTapPositionBottomXBefore.Text = "1"
        Me.txtTapPositionBottomXBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 18)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "Z"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 18)
        Me.Label11.TabIndex = 128
        Me.Label11.Text = "X"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 18)
        Me.Label12.TabIndex = 129
        Me.Label12.Text = "Y"
        '
        'txtChangeBottomX
        '
        Me.txtChangeBottomX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBottomX.Enabled = False
        Me.txtChangeBottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBottomX.Location = New System.Drawing.Point(215, 3)
        Me.txtChangeBottomX.Name = "txtChangeBottomX"
        Me.txtChangeBottomX.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBottomX.TabIndex = 142
        Me.txtChangeBottomX.Text = "1"
        Me.txtChangeBottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBottomX
        '
        Me.txtToolIndexBottomX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBottomX.Location = New System.Drawing.Point(377, 3)
        Me.txtToolIndexBottomX.Name = "txtToolIndexBottomX"
        Me.txtToolIndexBottomX.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBottomX.TabIndex = 7
        Me.txtToolIndexBottomX.Text = "1"
        Me.txtToolIndexBottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeBottomY
        '
        Me.txtChangeBottomY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBottomY.Enabled = False
        Me.txtChangeBottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBottomY.Location = New System.Drawing.Point(215, 37)
        Me.txtChangeBottomY.Name = "txtChangeBottomY"
        Me.txtChangeBottomY.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBottomY.TabIndex = 143
        Me.txtChangeBottomY.Text = "1"
        Me.txtChangeBottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBottomY
        '
        Me.txtToolIndexBottomY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBottomY.Location = New System.Drawing.Point(377, 37)
        Me.txtToolIndexBottomY.Name = "txtToolIndexBottomY"
        Me.txtToolIndexBottomY.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBottomY.TabIndex = 8
        Me.txtToolIndexBottomY.Text = "1"
        Me.txtToolIndexBottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeBottomZ
        '
        Me.txtChangeBottomZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBottomZ.Enabled = False
        Me.txtChangeBottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBottomZ.Location = New System.Drawing.Point(215, 71)
        Me.txtChangeBottomZ.Name = "txtChangeBottomZ"
        Me.txtChangeBottomZ.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBottomZ.TabIndex = 144
        Me.txtChangeBottomZ.Text = "1"
        Me.txtChangeBottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBottomZ
        '
        Me.txtToolIndexBottomZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBottomZ.Location = New System.Drawing.Point(377, 71)
        Me.txtToolIndexBottomZ.Name = "txtToolIndexBottomZ"
        Me.txtToolIndexBottomZ.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBottomZ.TabIndex = 9
        Me.txtToolIndexBottomZ.Text = "1"
        Me.txtToolIndexBottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 6
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.txtTapPositionBackZBefore, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTapPositionBackYBefore, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTapPositionBackXBefore, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtChangeBackX, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtToolIndexBackX, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtChangeBackY, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtToolIndexBackY, 5, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtChangeBackZ, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtToolIndexBackZ, 5, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(91, 367)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(491, 103)
        Me.TableLayoutPanel5.TabIndex = 97
        '
        'txtTapPositionBackZBefore
        '
        Me.txtTapPositionBackZBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBackZBefore.Enabled = False
        Me.txtTapPositionBackZBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBackZBefore.Location = New System.Drawing.Point(53, 71)
        Me.txtTapPositionBackZBefore.Name = "txtTapPositionBackZBefore"
        Me.txtTapPositionBackZBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBackZBefore.TabIndex = 135
        Me.txtTapPositionBackZBefore.Text = "1"
        Me.txtTapPositionBackZBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionBackYBefore
        '
        Me.txtTapPositionBackYBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBackYBefore.Enabled = False
        Me.txtTapPositionBackYBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBackYBefore.Location = New System.Drawing.Point(53, 37)
        Me.txtTapPositionBackYBefore.Name = "txtTapPositionBackYBefore"
        Me.txtTapPositionBackYBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBackYBefore.TabIndex = 133
        Me.txtTapPositionBackYBefore.Text = "1"
        Me.txtTapPositionBackYBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTapPositionBackXBefore
        '
        Me.txtTapPositionBackXBefore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTapPositionBackXBefore.Enabled = False
        Me.txtTapPositionBackXBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTapPositionBackXBefore.Location = New System.Drawing.Point(53, 3)
        Me.txtTapPositionBackXBefore.Name = "txtTapPositionBackXBefore"
        Me.txtTapPositionBackXBefore.Size = New System.Drawing.Size(86, 29)
        Me.txtTapPositionBackXBefore.TabIndex = 131
        Me.txtTapPositionBackXBefore.Text = "1"
        Me.txtTapPositionBackXBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 18)
        Me.Label13.TabIndex = 130
        Me.Label13.Text = "Z"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 18)
        Me.Label14.TabIndex = 128
        Me.Label14.Text = "X"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 18)
        Me.Label15.TabIndex = 129
        Me.Label15.Text = "Y"
        '
        'txtChangeBackX
        '
        Me.txtChangeBackX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBackX.Enabled = False
        Me.txtChangeBackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBackX.Location = New System.Drawing.Point(215, 3)
        Me.txtChangeBackX.Name = "txtChangeBackX"
        Me.txtChangeBackX.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBackX.TabIndex = 142
        Me.txtChangeBackX.Text = "1"
        Me.txtChangeBackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBackX
        '
        Me.txtToolIndexBackX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBackX.Location = New System.Drawing.Point(377, 3)
        Me.txtToolIndexBackX.Name = "txtToolIndexBackX"
        Me.txtToolIndexBackX.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBackX.TabIndex = 10
        Me.txtToolIndexBackX.Text = "1"
        Me.txtToolIndexBackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeBackY
        '
        Me.txtChangeBackY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBackY.Enabled = False
        Me.txtChangeBackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBackY.Location = New System.Drawing.Point(215, 37)
        Me.txtChangeBackY.Name = "txtChangeBackY"
        Me.txtChangeBackY.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBackY.TabIndex = 143
        Me.txtChangeBackY.Text = "1"
        Me.txtChangeBackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBackY
        '
        Me.txtToolIndexBackY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBackY.Location = New System.Drawing.Point(377, 37)
        Me.txtToolIndexBackY.Name = "txtToolIndexBackY"
        Me.txtToolIndexBackY.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBackY.TabIndex = 11
        Me.txtToolIndexBackY.Text = "1"
        Me.txtToolIndexBackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChangeBackZ
        '
        Me.txtChangeBackZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtChangeBackZ.Enabled = False
        Me.txtChangeBackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChangeBackZ.Location = New System.Drawing.Point(215, 71)
        Me.txtChangeBackZ.Name = "txtChangeBackZ"
        Me.txtChangeBackZ.Size = New System.Drawing.Size(86, 29)
        Me.txtChangeBackZ.TabIndex = 144
        Me.txtChangeBackZ.Text = "1"
        Me.txtChangeBackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToolIndexBackZ
        '
        Me.txtToolIndexBackZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtToolIndexBackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolIndexBackZ.Location = New System.Drawing.Point(377, 71)
        Me.txtToolIndexBackZ.Name = "txtToolIndexBackZ"
        Me.txtToolIndexBackZ.Size = New System.Drawing.Size(86, 29)
        Me.txtToolIndexBackZ.TabIndex = 12
        Me.txtToolIndexBackZ.Text = "1"
        Me.txtToolIndexBackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.DimGray
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExit.FlatAppearance.BorderSize = 4
        Me.btnExit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(617, 460)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(169, 51)
        Me.btnExit.TabIndex = 124
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnStartCalibration
        '
        Me.btnStartCalibration.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartCalibration.BackColor = System.Drawing.Color.Green
        Me.btnStartCalibration.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStartCalibration.FlatAppearance.BorderSize = 4
        Me.btnStartCalibration.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartCalibration.ForeColor = System.Drawing.Color.White
        Me.btnStartCalibration.Location = New System.Drawing.Point(617, 36)
        Me.btnStartCalibration.Name = "btnStartCalibration"
        Me.btnStartCalibration.Size = New System.Drawing.Size(169, 53)
        Me.btnStartCalibration.TabIndex = 125
        Me.btnStartCalibration.TabStop = False
        Me.btnStartCalibration.Text = "START CALIBRATION"
        Me.btnStartCalibration.UseVisualStyleBackColor = False
        '
        'btnSaveChanges
        '
        Me.btnSaveChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveChanges.BackColor = System.Drawing.Color.Green
        Me.btnSaveChanges.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSaveChanges.FlatAppearance.BorderSize = 4
        Me.btnSaveChanges.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveChanges.ForeColor = System.Drawing.Color.White
        Me.btnSaveChanges.Location = New System.Drawing.Point(617, 398)
        Me.btnSaveChanges.Name = "btnSaveChanges"
        Me.btnSaveChanges.Size = New System.Drawing.Size(169, 53)
        Me.btnSaveChanges.TabIndex = 126
        Me.btnSaveChanges.TabStop = False
        Me.btnSaveChanges.Text = "SAVE CHANGES"
        Me.btnSaveChanges.UseVisualStyleBackColor = False
        '
        'pnlStatusBar
        '
        Me.pnlStatusBar.BackColor = System.Drawing.Color.Yellow
        Me.pnlStatusBar.Controls.Add(Me.lblStatus)
        Me.pnlStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatusBar.Location = New System.Drawing.Point(0, 517)
        Me.pnlStatusBar.Name = "pnlStatusBar"
        Me.pnlStatusBar.Size = New System.Drawing.Size(795, 34)
        Me.pnlStatusBar.TabIndex = 127
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(12, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(549, 20)
        Me.lblStatus.TabIndex = 2
        '
        'btnApplyOffsets
        '
        Me.btnApplyOffsets.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplyOffsets.BackColor = System.Drawing.Color.DimGray
        Me.btnApplyOffsets.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnApplyOffsets.FlatAppearance.BorderSize = 4
        Me.btnApplyOffsets.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyOffsets.ForeColor = System.Drawing.Color.White
        Me.btnApplyOffsets.Location = New System.Drawing.Point(617, 100)
        Me.btnApplyOffsets.Name = "btnApplyOffsets"
        Me.btnApplyOffsets.Size = New System.Drawing.Size(169, 58)
        Me.btnApplyOffsets.TabIndex = 128
        Me.btnApplyOffsets.TabStop = False
        Me.btnApplyOffsets.Text = "APPLY CHANGES TO TOOL INDEXES"
        Me.btnApplyOffsets.UseVisualStyleBackColor = False
        '
        'frmCalibrateUsingFixture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 551)
        Me.Controls.Add(Me.btnApplyOffsets)
        Me.Controls.Add(Me.pnlStatusBar)
        Me.Controls.Add(Me.btnSaveChanges)
        Me.Controls.Add(Me.btnStartCalibration)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.tlpMeasuredValues)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalibrateUsingFixture"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calibrate Using Fixture"
        Me.tlpMeasuredValues.ResumeLayout(False)
        Me.tlpMeasuredValues.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.pnlStatusBar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
