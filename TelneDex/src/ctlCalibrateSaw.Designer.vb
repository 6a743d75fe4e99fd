<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCalibrateSaw
    Inherits BaseUC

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
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblBevelOrigin = New System.Windows.Forms.Label()
        Me.txtMeasuredCutAngle = New System.Windows.Forms.TextBox()
        Me.lblDegrees = New System.Windows.Forms.Label()
        Me.btnDisableMotor = New System.Windows.Forms.Button()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.btnAdjustOrigin = New System.Windows.Forms.Button()
        Me.txtTargetCutAngle = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.btnCutPart = New System.Windows.Forms.Button()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbMiter = New System.Windows.Forms.RadioButton()
        Me.rbBevel = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSetOrigin = New System.Windows.Forms.Button()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtPartDepth = New System.Windows.Forms.TextBox()
        Me.lblPartDepth = New System.Windows.Forms.Label()
        Me.Panel7.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1024, 34)
        Me.Panel7.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(429, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "CALIBRATE SAW"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        '
        'ctlMainMenuButton1.FloatingPanel
        '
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
        '
        'ctlBackButton1.FloatingPanel
        '
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        Me.ctlBackButton1.TabStop = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(537, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(427, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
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
        Me.tlpBottomMenu.TabIndex = 105
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.Control
        Me.Panel11.Controls.Add(Me.tlpBottomMenu)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 708)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1024, 60)
        Me.Panel11.TabIndex = 115
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel11, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1024, 768)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.8503!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1018, 668)
        Me.TableLayoutPanel2.TabIndex = 116
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblPartDepth)
        Me.Panel1.Controls.Add(Me.txtPartDepth)
        Me.Panel1.Controls.Add(Me.lblBevelOrigin)
        Me.Panel1.Controls.Add(Me.txtMeasuredCutAngle)
        Me.Panel1.Controls.Add(Me.lblDegrees)
        Me.Panel1.Controls.Add(Me.btnDisableMotor)
        Me.Panel1.Controls.Add(Me.lbl4)
        Me.Panel1.Controls.Add(Me.btnAdjustOrigin)
        Me.Panel1.Controls.Add(Me.txtTargetCutAngle)
        Me.Panel1.Controls.Add(Me.lbl3)
        Me.Panel1.Controls.Add(Me.btnCutPart)
        Me.Panel1.Controls.Add(Me.lbl2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnSetOrigin)
        Me.Panel1.Controls.Add(Me.pic1)
        Me.Panel1.Controls.Add(Me.lbl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1012, 662)
        Me.Panel1.TabIndex = 0
        '
        'lblBevelOrigin
        '
        Me.lblBevelOrigin.AutoSize = True
        Me.lblBevelOrigin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBevelOrigin.Location = New System.Drawing.Point(691, 154)
        Me.lblBevelOrigin.Name = "lblBevelOrigin"
        Me.lblBevelOrigin.Size = New System.Drawing.Size(184, 24)
        Me.lblBevelOrigin.TabIndex = 111
        Me.lblBevelOrigin.Text = "Bevel Origin Position"
        '
        'txtMeasuredCutAngle
        '
        Me.txtMeasuredCutAngle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuredCutAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredCutAngle.Location = New System.Drawing.Point(258, 402)
        Me.txtMeasuredCutAngle.Name = "txtMeasuredCutAngle"
        Me.txtMeasuredCutAngle.Size = New System.Drawing.Size(82, 29)
        Me.txtMeasuredCutAngle.TabIndex = 110
        Me.txtMeasuredCutAngle.Text = "0"
        Me.txtMeasuredCutAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDegrees
        '
        Me.lblDegrees.AutoSize = True
        Me.lblDegrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDegrees.Location = New System.Drawing.Point(346, 355)
        Me.lblDegrees.Name = "lblDegrees"
        Me.lblDegrees.Size = New System.Drawing.Size(82, 24)
        Me.lblDegrees.TabIndex = 109
        Me.lblDegrees.Text = "Degrees"
        '
        'btnDisableMotor
        '
        Me.btnDisableMotor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnDisableMotor.BackColor = System.Drawing.Color.Green
        Me.btnDisableMotor.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDisableMotor.FlatAppearance.BorderSize = 4
        Me.btnDisableMotor.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisableMotor.ForeColor = System.Drawing.Color.White
        Me.btnDisableMotor.Location = New System.Drawing.Point(74, 181)
        Me.btnDisableMotor.Name = "btnDisableMotor"
        Me.btnDisableMotor.Size = New System.Drawing.Size(178, 43)
        Me.btnDisableMotor.TabIndex = 108
        Me.btnDisableMotor.TabStop = False
        Me.btnDisableMotor.Text = "1. DISABLE MOTOR"
        Me.btnDisableMotor.UseVisualStyleBackColor = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(41, 506)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(348, 24)
        Me.lbl4.TabIndex = 107
        Me.lbl4.Text = "8. Repeat steps 4-7 until satisfied with cut"
        '
        'btnAdjustOrigin
        '
        Me.btnAdjustOrigin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAdjustOrigin.BackColor = System.Drawing.Color.Green
        Me.btnAdjustOrigin.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdjustOrigin.FlatAppearance.BorderSize = 4
        Me.btnAdjustOrigin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjustOrigin.ForeColor = System.Drawing.Color.White
        Me.btnAdjustOrigin.Location = New System.Drawing.Point(74, 448)
        Me.btnAdjustOrigin.Name = "btnAdjustOrigin"
        Me.btnAdjustOrigin.Size = New System.Drawing.Size(218, 43)
        Me.btnAdjustOrigin.TabIndex = 106
        Me.btnAdjustOrigin.TabStop = False
        Me.btnAdjustOrigin.Text = " 7. ADJUST ORIGIN"
        Me.btnAdjustOrigin.UseVisualStyleBackColor = False
        '
        'txtTargetCutAngle
        '
        Me.txtTargetCutAngle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTargetCutAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetCutAngle.Location = New System.Drawing.Point(258, 352)
        Me.txtTargetCutAngle.Name = "txtTargetCutAngle"
        Me.txtTargetCutAngle.Size = New System.Drawing.Size(82, 29)
        Me.txtTargetCutAngle.TabIndex = 105
        Me.txtTargetCutAngle.Text = "0"
        Me.txtTargetCutAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(41, 405)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(222, 24)
        Me.lbl3.TabIndex = 104
        Me.lbl3.Text = "6. Enter measured angle "
        '
        'btnCutPart
        '
        Me.btnCutPart.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCutPart.BackColor = System.Drawing.Color.Green
        Me.btnCutPart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutPart.FlatAppearance.BorderSize = 4
        Me.btnCutPart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutPart.ForeColor = System.Drawing.Color.White
        Me.btnCutPart.Location = New System.Drawing.Point(74, 347)
        Me.btnCutPart.Name = "btnCutPart"
        Me.btnCutPart.Size = New System.Drawing.Size(178, 43)
        Me.btnCutPart.TabIndex = 103
        Me.btnCutPart.TabStop = False
        Me.btnCutPart.Text = " 5. MAKE CUT AT"
        Me.btnCutPart.UseVisualStyleBackColor = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(41, 311)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(336, 24)
        Me.lbl2.TabIndex = 102
        Me.lbl2.Text = "4. Insert extrusion into the saw window "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbMiter)
        Me.GroupBox1.Controls.Add(Me.rbBevel)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 114)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose Saw To Calibrate"
        '
        'rbMiter
        '
        Me.rbMiter.AutoSize = True
        Me.rbMiter.Checked = True
        Me.rbMiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMiter.Location = New System.Drawing.Point(42, 37)
        Me.rbMiter.Name = "rbMiter"
        Me.rbMiter.Size = New System.Drawing.Size(69, 28)
        Me.rbMiter.TabIndex = 98
        Me.rbMiter.TabStop = True
        Me.rbMiter.Text = "Miter"
        Me.rbMiter.UseVisualStyleBackColor = True
        '
        'rbBevel
        '
        Me.rbBevel.AutoSize = True
        Me.rbBevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBevel.Location = New System.Drawing.Point(42, 71)
        Me.rbBevel.Name = "rbBevel"
        Me.rbBevel.Size = New System.Drawing.Size(75, 28)
        Me.rbBevel.TabIndex = 99
        Me.rbBevel.Text = "Bevel"
        Me.rbBevel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(2, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1007, 35)
        Me.Panel2.TabIndex = 97
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(446, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SET ORIGIN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSetOrigin
        '
        Me.btnSetOrigin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSetOrigin.BackColor = System.Drawing.Color.Green
        Me.btnSetOrigin.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetOrigin.FlatAppearance.BorderSize = 4
        Me.btnSetOrigin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetOrigin.ForeColor = System.Drawing.Color.White
        Me.btnSetOrigin.Location = New System.Drawing.Point(74, 265)
        Me.btnSetOrigin.Name = "btnSetOrigin"
        Me.btnSetOrigin.Size = New System.Drawing.Size(178, 43)
        Me.btnSetOrigin.TabIndex = 96
        Me.btnSetOrigin.TabStop = False
        Me.btnSetOrigin.Text = "3. SET ORIGIN"
        Me.btnSetOrigin.UseVisualStyleBackColor = False
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(553, 181)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(434, 396)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic1.TabIndex = 95
        Me.pic1.TabStop = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(41, 227)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(419, 24)
        Me.lbl1.TabIndex = 94
        Me.lbl1.Text = "2. Manually move the bevel saw to origin position"
        '
        'txtPartDepth
        '
        Me.txtPartDepth.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPartDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartDepth.Location = New System.Drawing.Point(258, 589)
        Me.txtPartDepth.Name = "txtPartDepth"
        Me.txtPartDepth.Size = New System.Drawing.Size(82, 29)
        Me.txtPartDepth.TabIndex = 112
        Me.txtPartDepth.Text = "0"
        Me.txtPartDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPartDepth.Visible = False
        '
        'lblPartDepth
        '
        Me.lblPartDepth.AutoSize = True
        Me.lblPartDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartDepth.Location = New System.Drawing.Point(105, 592)
        Me.lblPartDepth.Name = "lblPartDepth"
        Me.lblPartDepth.Size = New System.Drawing.Size(147, 24)
        Me.lblPartDepth.TabIndex = 113
        Me.lblPartDepth.Text = "Enter Part Depth"
        Me.lblPartDepth.Visible = False
        '
        'ctlCalibrateSaw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlCalibrateSaw"
        Me.Size = New System.Drawing.Size(1024, 768)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSetOrigin As System.Windows.Forms.Button
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMiter As System.Windows.Forms.RadioButton
    Friend WithEvents rbBevel As System.Windows.Forms.RadioButton
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents btnAdjustOrigin As System.Windows.Forms.Button
    Friend WithEvents txtTargetCutAngle As System.Windows.Forms.TextBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents btnCutPart As System.Windows.Forms.Button
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents btnDisableMotor As System.Windows.Forms.Button
    Friend WithEvents txtMeasuredCutAngle As System.Windows.Forms.TextBox
    Friend WithEvents lblDegrees As System.Windows.Forms.Label
    Friend WithEvents lblBevelOrigin As System.Windows.Forms.Label
    Friend WithEvents lblPartDepth As System.Windows.Forms.Label
    Friend WithEvents txtPartDepth As System.Windows.Forms.TextBox

End Class
