<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCalibrateMiterSaw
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnHeight = New System.Windows.Forms.Button()
        Me.txtTrim = New System.Windows.Forms.TextBox()
        Me.btnTrim = New System.Windows.Forms.Button()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.btnDepth = New System.Windows.Forms.Button()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.txtStockSize = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cb1 = New System.Windows.Forms.ComboBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlStatusBar = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtMeasuredLength = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnMeasuredValue = New System.Windows.Forms.Button()
        Me.txtMeasuredValue = New System.Windows.Forms.TextBox()
        Me.btnPartLength = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnCutLength = New System.Windows.Forms.Button()
        Me.tlpEnterValues = New System.Windows.Forms.TableLayoutPanel()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCutLength = New System.Windows.Forms.TextBox()
        Me.btnMiterFeed = New System.Windows.Forms.Button()
        Me.txtMiterFeed = New System.Windows.Forms.TextBox()
        Me.btnSelectPart = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.pnlStatusBar.SuspendLayout()
        Me.tlpEnterValues.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHeight
        '
        Me.btnHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHeight.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnHeight.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHeight.FlatAppearance.BorderSize = 4
        Me.btnHeight.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHeight.ForeColor = System.Drawing.Color.White
        Me.btnHeight.Location = New System.Drawing.Point(640, 14)
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Size = New System.Drawing.Size(105, 55)
        Me.btnHeight.TabIndex = 51
        Me.btnHeight.TabStop = False
        Me.btnHeight.Text = "PART HEIGHT"
        Me.btnHeight.UseVisualStyleBackColor = False
        '
        'txtTrim
        '
        Me.txtTrim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrim.Location = New System.Drawing.Point(273, 101)
        Me.txtTrim.Name = "txtTrim"
        Me.txtTrim.Size = New System.Drawing.Size(84, 29)
        Me.txtTrim.TabIndex = 124
        Me.txtTrim.Text = "0.5"
        Me.txtTrim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTrim
        '
        Me.btnTrim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTrim.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnTrim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTrim.FlatAppearance.BorderSize = 4
        Me.btnTrim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrim.ForeColor = System.Drawing.Color.White
        Me.btnTrim.Location = New System.Drawing.Point(262, 14)
        Me.btnTrim.Name = "btnTrim"
        Me.btnTrim.Size = New System.Drawing.Size(105, 55)
        Me.btnTrim.TabIndex = 123
        Me.btnTrim.TabStop = False
        Me.btnTrim.Text = "TRIM"
        Me.btnTrim.UseVisualStyleBackColor = False
        '
        'txtHeight
        '
        Me.txtHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(651, 101)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(84, 29)
        Me.txtHeight.TabIndex = 1
        Me.txtHeight.Text = "3"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDepth
        '
        Me.btnDepth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDepth.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnDepth.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDepth.FlatAppearance.BorderSize = 4
        Me.btnDepth.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepth.ForeColor = System.Drawing.Color.White
        Me.btnDepth.Location = New System.Drawing.Point(766, 14)
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.Size = New System.Drawing.Size(105, 55)
        Me.btnDepth.TabIndex = 52
        Me.btnDepth.TabStop = False
        Me.btnDepth.Text = "PART DEPTH"
        Me.btnDepth.UseVisualStyleBackColor = False
        '
        'txtDepth
        '
        Me.txtDepth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepth.Location = New System.Drawing.Point(777, 101)
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Size = New System.Drawing.Size(84, 29)
        Me.txtDepth.TabIndex = 60
        Me.txtDepth.Text = "10"
        Me.txtDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStockSize
        '
        Me.txtStockSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtStockSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockSize.Location = New System.Drawing.Point(21, 101)
        Me.txtStockSize.Name = "txtStockSize"
        Me.txtStockSize.Size = New System.Drawing.Size(84, 29)
        Me.txtStockSize.TabIndex = 88
        Me.txtStockSize.Text = "289"
        Me.txtStockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Controls.Add(Me.cb1)
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 36)
        Me.Panel2.TabIndex = 98
        '
        'cb1
        '
        Me.cb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb1.FormattingEnabled = True
        Me.cb1.Items.AddRange(New Object() {"1. Set Kerf", "2. Set X-Offset"})
        Me.cb1.Location = New System.Drawing.Point(408, 2)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(199, 32)
        Me.cb1.TabIndex = 94
        Me.cb1.Text = "1. Set Kerf"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Firebrick
        Me.lbl1.Location = New System.Drawing.Point(3, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(1010, 25)
        Me.lbl1.TabIndex = 95
        Me.lbl1.Text = "* Make sure that your angle is calibrated BEFORE using this screen *"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 88.16739!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.pnlStatusBar, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label33, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMeasuredLength, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 625)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1010, 40)
        Me.TableLayoutPanel4.TabIndex = 99
        '
        'pnlStatusBar
        '
        Me.pnlStatusBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatusBar.BackColor = System.Drawing.Color.Yellow
        Me.pnlStatusBar.Controls.Add(Me.lblStatus)
        Me.pnlStatusBar.Location = New System.Drawing.Point(3, 3)
        Me.pnlStatusBar.Name = "pnlStatusBar"
        Me.pnlStatusBar.Size = New System.Drawing.Size(821, 33)
        Me.pnlStatusBar.TabIndex = 87
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(9, 6)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(799, 20)
        Me.lblStatus.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(834, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(89, 16)
        Me.Label33.TabIndex = 119
        Me.Label33.Text = "M. LENGTH"
        '
        'txtMeasuredLength
        '
        Me.txtMeasuredLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuredLength.Enabled = False
        Me.txtMeasuredLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredLength.Location = New System.Drawing.Point(929, 6)
        Me.txtMeasuredLength.Name = "txtMeasuredLength"
        Me.txtMeasuredLength.ReadOnly = True
        Me.txtMeasuredLength.Size = New System.Drawing.Size(72, 27)
        Me.txtMeasuredLength.TabIndex = 120
        Me.txtMeasuredLength.Text = "0"
        Me.txtMeasuredLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(321, 30)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "Measure the cut part with calipers"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMeasuredValue
        '
        Me.btnMeasuredValue.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMeasuredValue.BackColor = System.Drawing.Color.DimGray
        Me.btnMeasuredValue.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasuredValue.FlatAppearance.BorderSize = 4
        Me.btnMeasuredValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasuredValue.ForeColor = System.Drawing.Color.White
        Me.btnMeasuredValue.Location = New System.Drawing.Point(330, 47)
        Me.btnMeasuredValue.Name = "btnMeasuredValue"
        Me.btnMeasuredValue.Size = New System.Drawing.Size(125, 55)
        Me.btnMeasuredValue.TabIndex = 110
        Me.btnMeasuredValue.TabStop = False
        Me.btnMeasuredValue.Text = "MEASURED LENGTH"
        Me.btnMeasuredValue.UseVisualStyleBackColor = False
        '
        'txtMeasuredValue
        '
        Me.txtMeasuredValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuredValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredValue.Location = New System.Drawing.Point(461, 60)
        Me.txtMeasuredValue.Name = "txtMeasuredValue"
        Me.txtMeasuredValue.Size = New System.Drawing.Size(82, 29)
        Me.txtMeasuredValue.TabIndex = 111
        Me.txtMeasuredValue.Text = "0"
        Me.txtMeasuredValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPartLength
        '
        Me.btnPartLength.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPartLength.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnPartLength.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPartLength.FlatAppearance.BorderSize = 4
        Me.btnPartLength.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartLength.ForeColor = System.Drawing.Color.White
        Me.btnPartLength.Location = New System.Drawing.Point(10, 14)
        Me.btnPartLength.Name = "btnPartLength"
        Me.btnPartLength.Size = New System.Drawing.Size(105, 55)
        Me.btnPartLength.TabIndex = 61
        Me.btnPartLength.TabStop = False
        Me.btnPartLength.Text = "STOCK LENGTH"
        Me.btnPartLength.UseVisualStyleBackColor = False
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(3, 85)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(1010, 30)
        Me.lblInfo.TabIndex = 93
        Me.lblInfo.Text = "Machine will make a 90 Miter - 90 Miter Cut"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCutLength
        '
        Me.btnCutLength.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCutLength.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCutLength.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutLength.FlatAppearance.BorderSize = 4
        Me.btnCutLength.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutLength.ForeColor = System.Drawing.Color.White
        Me.btnCutLength.Location = New System.Drawing.Point(136, 14)
        Me.btnCutLength.Name = "btnCutLength"
        Me.btnCutLength.Size = New System.Drawing.Size(105, 55)
        Me.btnCutLength.TabIndex = 123
        Me.btnCutLength.TabStop = False
        Me.btnCutLength.Text = "CUT LENGTH"
        Me.btnCutLength.UseVisualStyleBackColor = False
        '
        'tlpEnterValues
        '
        Me.tlpEnterValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tlpEnterValues.ColumnCount = 5
        Me.tlpEnterValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.2766!))
        Me.tlpEnterValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.7234!))
        Me.tlpEnterValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpEnterValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.tlpEnterValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 266.0!))
        Me.tlpEnterValues.Controls.Add(Me.Label12, 0, 0)
        Me.tlpEnterValues.Controls.Add(Me.btnMeasuredValue, 1, 0)
        Me.tlpEnterValues.Controls.Add(Me.txtMeasuredValue, 2, 0)
        Me.tlpEnterValues.Controls.Add(Me.btnUpdate, 3, 0)
        Me.tlpEnterValues.Location = New System.Drawing.Point(3, 470)
        Me.tlpEnterValues.Name = "tlpEnterValues"
        Me.tlpEnterValues.RowCount = 1
        Me.tlpEnterValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpEnterValues.Size = New System.Drawing.Size(1010, 149)
        Me.tlpEnterValues.TabIndex = 102
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdate.FlatAppearance.BorderSize = 4
        Me.btnUpdate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(565, 49)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(175, 50)
        Me.btnUpdate.TabIndex = 118
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.Text = "UPDATE KERF"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1022, 34)
        Me.Panel7.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1022, 34)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "CALIBRATE MITER"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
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
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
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
        Me.Panel11.Size = New System.Drawing.Size(1022, 60)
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 768)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Silver
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel9, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.tlpEnterValues, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInfo, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 668)
        Me.TableLayoutPanel2.TabIndex = 116
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel9.ColumnCount = 8
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11045!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11045!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11156!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11156!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11156!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel9.Controls.Add(Me.btnHeight, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtTrim, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnTrim, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtHeight, 5, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDepth, 6, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDepth, 6, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnPartLength, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtStockSize, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnCutLength, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtCutLength, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnMiterFeed, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtMiterFeed, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnSelectPart, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnStart, 7, 1)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 142)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1010, 148)
        Me.TableLayoutPanel9.TabIndex = 103
        '
        'txtCutLength
        '
        Me.txtCutLength.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCutLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCutLength.Location = New System.Drawing.Point(149, 101)
        Me.txtCutLength.Name = "txtCutLength"
        Me.txtCutLength.Size = New System.Drawing.Size(80, 29)
        Me.txtCutLength.TabIndex = 123
        Me.txtCutLength.Text = "5"
        Me.txtCutLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMiterFeed
        '
        Me.btnMiterFeed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMiterFeed.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMiterFeed.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMiterFeed.FlatAppearance.BorderSize = 4
        Me.btnMiterFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiterFeed.ForeColor = System.Drawing.Color.White
        Me.btnMiterFeed.Location = New System.Drawing.Point(388, 14)
        Me.btnMiterFeed.Name = "btnMiterFeed"
        Me.btnMiterFeed.Size = New System.Drawing.Size(105, 55)
        Me.btnMiterFeed.TabIndex = 126
        Me.btnMiterFeed.TabStop = False
        Me.btnMiterFeed.Text = "MITER SAW FEED"
        Me.btnMiterFeed.UseVisualStyleBackColor = False
        '
        'txtMiterFeed
        '
        Me.txtMiterFeed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMiterFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterFeed.Location = New System.Drawing.Point(399, 101)
        Me.txtMiterFeed.Name = "txtMiterFeed"
        Me.txtMiterFeed.Size = New System.Drawing.Size(84, 29)
        Me.txtMiterFeed.TabIndex = 128
        Me.txtMiterFeed.Text = "0.5"
        Me.txtMiterFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSelectPart
        '
        Me.btnSelectPart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSelectPart.BackColor = System.Drawing.Color.Green
        Me.btnSelectPart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSelectPart.FlatAppearance.BorderSize = 4
        Me.btnSelectPart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectPart.ForeColor = System.Drawing.Color.White
        Me.btnSelectPart.Location = New System.Drawing.Point(521, 15)
        Me.btnSelectPart.Name = "btnSelectPart"
        Me.btnSelectPart.Size = New System.Drawing.Size(92, 53)
        Me.btnSelectPart.TabIndex = 92
        Me.btnSelectPart.TabStop = False
        Me.btnSelectPart.Text = "SELECT PART"
        Me.btnSelectPart.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStart.BackColor = System.Drawing.Color.Green
        Me.btnStart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStart.FlatAppearance.BorderSize = 4
        Me.btnStart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(892, 88)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(108, 55)
        Me.btnStart.TabIndex = 129
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'ctlCalibrateMiterSaw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlCalibrateMiterSaw"
        Me.Size = New System.Drawing.Size(1022, 768)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.pnlStatusBar.ResumeLayout(False)
        Me.tlpEnterValues.ResumeLayout(False)
        Me.tlpEnterValues.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHeight As System.Windows.Forms.Button
    Friend WithEvents txtTrim As System.Windows.Forms.TextBox
    Friend WithEvents btnTrim As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents btnDepth As System.Windows.Forms.Button
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtStockSize As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cb1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlStatusBar As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtMeasuredLength As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnMeasuredValue As System.Windows.Forms.Button
    Friend WithEvents txtMeasuredValue As System.Windows.Forms.TextBox
    Friend WithEvents btnPartLength As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnCutLength As System.Windows.Forms.Button
    Friend WithEvents tlpEnterValues As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCutLength As System.Windows.Forms.TextBox
    Friend WithEvents btnMiterFeed As System.Windows.Forms.Button
    Friend WithEvents txtMiterFeed As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectPart As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
End Class
