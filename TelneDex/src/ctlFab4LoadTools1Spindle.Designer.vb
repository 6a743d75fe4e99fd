<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFab4LoadTools1Spindle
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
        Me.cboToolNameFab1 = New System.Windows.Forms.ComboBox()
        Me.cboHSKChuckFab1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.pnlFront = New System.Windows.Forms.Panel()
        Me.btnFront = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnBottom = New System.Windows.Forms.Button()
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.btnBackFab = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDepthFab1 = New System.Windows.Forms.TextBox()
        Me.txtStepsFab1 = New System.Windows.Forms.TextBox()
        Me.txtColletFab1 = New System.Windows.Forms.TextBox()
        Me.txtRPMFab1 = New System.Windows.Forms.TextBox()
        Me.txtStepRPMFab1 = New System.Windows.Forms.TextBox()
        Me.txtFeedFab1 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtFeedStepFab1 = New System.Windows.Forms.TextBox()
        Me.txtDIAFab1 = New System.Windows.Forms.TextBox()
        Me.txtLengthFab1 = New System.Windows.Forms.TextBox()
        Me.txtStepDIAFab1 = New System.Windows.Forms.TextBox()
        Me.txtCSAngleFab1 = New System.Windows.Forms.TextBox()
        Me.txtStepLenFab1 = New System.Windows.Forms.TextBox()
        Me.tsFab1Tap = New JCS.ToggleSwitch()
        Me.tsFab1PathH = New JCS.ToggleSwitch()
        Me.tsFab1PathW = New JCS.ToggleSwitch()
        Me.tsFab12ndPass = New JCS.ToggleSwitch()
        Me.btnOK1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFab1 = New System.Windows.Forms.Panel()
        Me.tsFab1Clockwise = New JCS.ToggleSwitch()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnLoadTool = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlpFab1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picFab1 = New System.Windows.Forms.PictureBox()
        Me.tsFAB1OnOff = New JCS.ToggleSwitch()
        Me.lstFAB1 = New System.Windows.Forms.ListBox()
        Me.btnMainMenu = New TelneDex.ctlMainMenuButton()
        Me.btnBack = New TelneDex.ctlBackButton()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnUpdateTools = New System.Windows.Forms.Button()
        Me.txtSawFeed = New System.Windows.Forms.TextBox()
        Me.btnSawFeed = New System.Windows.Forms.Button()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlFront.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBack.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelFab1.SuspendLayout()
        Me.tlpFab1.SuspendLayout()
        CType(Me.picFab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboToolNameFab1
        '
        Me.cboToolNameFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboToolNameFab1.BackColor = System.Drawing.Color.LimeGreen
        Me.cboToolNameFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToolNameFab1.FormattingEnabled = True
        Me.cboToolNameFab1.Location = New System.Drawing.Point(534, 12)
        Me.cboToolNameFab1.Name = "cboToolNameFab1"
        Me.cboToolNameFab1.Size = New System.Drawing.Size(99, 28)
        Me.cboToolNameFab1.Sorted = True
        Me.cboToolNameFab1.TabIndex = 16
        '
        'cboHSKChuckFab1
        '
        Me.cboHSKChuckFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboHSKChuckFab1.BackColor = System.Drawing.Color.LimeGreen
        Me.cboHSKChuckFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHSKChuckFab1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHSKChuckFab1.FormattingEnabled = True
        Me.cboHSKChuckFab1.Location = New System.Drawing.Point(318, 12)
        Me.cboHSKChuckFab1.Name = "cboHSKChuckFab1"
        Me.cboHSKChuckFab1.Size = New System.Drawing.Size(98, 28)
        Me.cboHSKChuckFab1.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(72, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "TAP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(48, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "PATH H"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(46, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "PATH W"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(34, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 15)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "2nd PASS"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(51, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "DEPTH"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(53, 286)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "STEPS"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(226, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "HSK CHUCK"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(253, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "COLLET"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(274, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 15)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "RPM"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(235, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "STEP RPM"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(269, 231)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 15)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "FEED"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(230, 286)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "STEP FEED"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(442, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 15)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "TOOL NAME"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(477, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "DIA (1)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnlTop, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlFront, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlBottom, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlBack, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(136, 21)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(755, 73)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnTop)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(182, 67)
        Me.pnlTop.TabIndex = 37
        '
        'btnTop
        '
        Me.btnTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTop.BackColor = System.Drawing.Color.DimGray
        Me.btnTop.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop.FlatAppearance.BorderSize = 4
        Me.btnTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Location = New System.Drawing.Point(22, 12)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(139, 43)
        Me.btnTop.TabIndex = 34
        Me.btnTop.TabStop = False
        Me.btnTop.Text = "TOP FAB"
        Me.btnTop.UseVisualStyleBackColor = False
        '
        'pnlFront
        '
        Me.pnlFront.Controls.Add(Me.btnFront)
        Me.pnlFront.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFront.Location = New System.Drawing.Point(191, 3)
        Me.pnlFront.Name = "pnlFront"
        Me.pnlFront.Size = New System.Drawing.Size(182, 67)
        Me.pnlFront.TabIndex = 38
        '
        'btnFront
        '
        Me.btnFront.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFront.BackColor = System.Drawing.Color.DimGray
        Me.btnFront.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront.FlatAppearance.BorderSize = 4
        Me.btnFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront.ForeColor = System.Drawing.Color.White
        Me.btnFront.Location = New System.Drawing.Point(22, 12)
        Me.btnFront.Name = "btnFront"
        Me.btnFront.Size = New System.Drawing.Size(139, 43)
        Me.btnFront.TabIndex = 36
        Me.btnFront.TabStop = False
        Me.btnFront.Text = "FRONT FAB"
        Me.btnFront.UseVisualStyleBackColor = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnBottom)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(379, 3)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(182, 67)
        Me.pnlBottom.TabIndex = 39
        '
        'btnBottom
        '
        Me.btnBottom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom.FlatAppearance.BorderSize = 4
        Me.btnBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom.ForeColor = System.Drawing.Color.White
        Me.btnBottom.Location = New System.Drawing.Point(22, 12)
        Me.btnBottom.Name = "btnBottom"
        Me.btnBottom.Size = New System.Drawing.Size(139, 43)
        Me.btnBottom.TabIndex = 37
        Me.btnBottom.TabStop = False
        Me.btnBottom.Text = "BOTTOM FAB"
        Me.btnBottom.UseVisualStyleBackColor = False
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.btnBackFab)
        Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBack.Location = New System.Drawing.Point(567, 3)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(185, 67)
        Me.pnlBack.TabIndex = 40
        '
        'btnBackFab
        '
        Me.btnBackFab.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBackFab.BackColor = System.Drawing.Color.DimGray
        Me.btnBackFab.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBackFab.FlatAppearance.BorderSize = 4
        Me.btnBackFab.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackFab.ForeColor = System.Drawing.Color.White
        Me.btnBackFab.Location = New System.Drawing.Point(23, 12)
        Me.btnBackFab.Name = "btnBackFab"
        Me.btnBackFab.Size = New System.Drawing.Size(139, 43)
        Me.btnBackFab.TabIndex = 35
        Me.btnBackFab.TabStop = False
        Me.btnBackFab.Text = "BACK FAB"
        Me.btnBackFab.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(444, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "LENGTH (2)"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(438, 178)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 15)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "STEP DIA (3)"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(433, 231)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 15)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "STEP LEN (4)"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(432, 286)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 15)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "CS ANGLE (5)"
        '
        'txtDepthFab1
        '
        Me.txtDepthFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDepthFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepthFab1.Location = New System.Drawing.Point(110, 226)
        Me.txtDepthFab1.Name = "txtDepthFab1"
        Me.txtDepthFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtDepthFab1.TabIndex = 7
        Me.txtDepthFab1.Text = "0"
        Me.txtDepthFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStepsFab1
        '
        Me.txtStepsFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtStepsFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStepsFab1.Location = New System.Drawing.Point(110, 282)
        Me.txtStepsFab1.Name = "txtStepsFab1"
        Me.txtStepsFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtStepsFab1.TabIndex = 8
        Me.txtStepsFab1.Text = "0"
        Me.txtStepsFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColletFab1
        '
        Me.txtColletFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtColletFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColletFab1.Location = New System.Drawing.Point(318, 67)
        Me.txtColletFab1.Name = "txtColletFab1"
        Me.txtColletFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtColletFab1.TabIndex = 10
        Me.txtColletFab1.Text = "1/4"
        Me.txtColletFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRPMFab1
        '
        Me.txtRPMFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRPMFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRPMFab1.Location = New System.Drawing.Point(318, 120)
        Me.txtRPMFab1.Name = "txtRPMFab1"
        Me.txtRPMFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtRPMFab1.TabIndex = 12
        Me.txtRPMFab1.Text = "6000"
        Me.txtRPMFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStepRPMFab1
        '
        Me.txtStepRPMFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtStepRPMFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStepRPMFab1.Location = New System.Drawing.Point(318, 173)
        Me.txtStepRPMFab1.Name = "txtStepRPMFab1"
        Me.txtStepRPMFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtStepRPMFab1.TabIndex = 13
        Me.txtStepRPMFab1.Text = "0"
        Me.txtStepRPMFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeedFab1
        '
        Me.txtFeedFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFeedFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeedFab1.Location = New System.Drawing.Point(318, 226)
        Me.txtFeedFab1.Name = "txtFeedFab1"
        Me.txtFeedFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtFeedFab1.TabIndex = 14
        Me.txtFeedFab1.Text = "0.25"
        Me.txtFeedFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 560)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1016, 141)
        Me.Panel3.TabIndex = 41
        '
        'txtFeedStepFab1
        '
        Me.txtFeedStepFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFeedStepFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeedStepFab1.Location = New System.Drawing.Point(318, 282)
        Me.txtFeedStepFab1.Name = "txtFeedStepFab1"
        Me.txtFeedStepFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtFeedStepFab1.TabIndex = 15
        Me.txtFeedStepFab1.Text = "0"
        Me.txtFeedStepFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDIAFab1
        '
        Me.txtDIAFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDIAFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAFab1.Location = New System.Drawing.Point(534, 67)
        Me.txtDIAFab1.Name = "txtDIAFab1"
        Me.txtDIAFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtDIAFab1.TabIndex = 17
        Me.txtDIAFab1.Text = "0.228"
        Me.txtDIAFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLengthFab1
        '
        Me.txtLengthFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtLengthFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLengthFab1.Location = New System.Drawing.Point(534, 120)
        Me.txtLengthFab1.Name = "txtLengthFab1"
        Me.txtLengthFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtLengthFab1.TabIndex = 18
        Me.txtLengthFab1.Text = "2.66"
        Me.txtLengthFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStepDIAFab1
        '
        Me.txtStepDIAFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtStepDIAFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStepDIAFab1.Location = New System.Drawing.Point(534, 173)
        Me.txtStepDIAFab1.Name = "txtStepDIAFab1"
        Me.txtStepDIAFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtStepDIAFab1.TabIndex = 19
        Me.txtStepDIAFab1.Text = "0"
        Me.txtStepDIAFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCSAngleFab1
        '
        Me.txtCSAngleFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCSAngleFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSAngleFab1.Location = New System.Drawing.Point(534, 282)
        Me.txtCSAngleFab1.Name = "txtCSAngleFab1"
        Me.txtCSAngleFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtCSAngleFab1.TabIndex = 21
        Me.txtCSAngleFab1.Text = "0"
        Me.txtCSAngleFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStepLenFab1
        '
        Me.txtStepLenFab1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtStepLenFab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStepLenFab1.Location = New System.Drawing.Point(534, 226)
        Me.txtStepLenFab1.Name = "txtStepLenFab1"
        Me.txtStepLenFab1.Size = New System.Drawing.Size(94, 24)
        Me.txtStepLenFab1.TabIndex = 20
        Me.txtStepLenFab1.Text = "0"
        Me.txtStepLenFab1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsFab1Tap
        '
        Me.tsFab1Tap.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsFab1Tap.Location = New System.Drawing.Point(110, 14)
        Me.tsFab1Tap.Name = "tsFab1Tap"
        Me.tsFab1Tap.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1Tap.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1Tap.Size = New System.Drawing.Size(62, 24)
        Me.tsFab1Tap.TabIndex = 3
        '
        'tsFab1PathH
        '
        Me.tsFab1PathH.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsFab1PathH.Location = New System.Drawing.Point(110, 67)
        Me.tsFab1PathH.Name = "tsFab1PathH"
        Me.tsFab1PathH.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1PathH.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1PathH.Size = New System.Drawing.Size(62, 24)
        Me.tsFab1PathH.TabIndex = 4
        '
        'tsFab1PathW
        '
        Me.tsFab1PathW.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsFab1PathW.Location = New System.Drawing.Point(110, 120)
        Me.tsFab1PathW.Name = "tsFab1PathW"
        Me.tsFab1PathW.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1PathW.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1PathW.Size = New System.Drawing.Size(62, 24)
        Me.tsFab1PathW.TabIndex = 5
        '
        'tsFab12ndPass
        '
        Me.tsFab12ndPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsFab12ndPass.Location = New System.Drawing.Point(110, 173)
        Me.tsFab12ndPass.Name = "tsFab12ndPass"
        Me.tsFab12ndPass.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab12ndPass.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab12ndPass.Size = New System.Drawing.Size(62, 24)
        Me.tsFab12ndPass.TabIndex = 6
        '
        'btnOK1
        '
        Me.btnOK1.BackColor = System.Drawing.Color.Red
        Me.btnOK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK1.ForeColor = System.Drawing.Color.White
        Me.btnOK1.Location = New System.Drawing.Point(924, 104)
        Me.btnOK1.Name = "btnOK1"
        Me.btnOK1.Size = New System.Drawing.Size(83, 84)
        Me.btnOK1.TabIndex = 46
        Me.btnOK1.Text = "OK"
        Me.btnOK1.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(31, 518)
        Me.Panel2.TabIndex = 43
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(7, 126)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(25, 216)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "D" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "L" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Label1.Text = "Load Tools"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelFab1
        '
        Me.PanelFab1.BackColor = System.Drawing.Color.Silver
        Me.PanelFab1.Controls.Add(Me.tsFab1Clockwise)
        Me.PanelFab1.Controls.Add(Me.Label64)
        Me.PanelFab1.Controls.Add(Me.btnLoadTool)
        Me.PanelFab1.Controls.Add(Me.btnOK1)
        Me.PanelFab1.Controls.Add(Me.Label2)
        Me.PanelFab1.Controls.Add(Me.Panel2)
        Me.PanelFab1.Controls.Add(Me.tlpFab1)
        Me.PanelFab1.Controls.Add(Me.picFab1)
        Me.PanelFab1.Controls.Add(Me.tsFAB1OnOff)
        Me.PanelFab1.Controls.Add(Me.lstFAB1)
        Me.PanelFab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFab1.Location = New System.Drawing.Point(3, 36)
        Me.PanelFab1.Name = "PanelFab1"
        Me.PanelFab1.Size = New System.Drawing.Size(1016, 518)
        Me.PanelFab1.TabIndex = 1
        '
        'tsFab1Clockwise
        '
        Me.tsFab1Clockwise.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsFab1Clockwise.Location = New System.Drawing.Point(51, 352)
        Me.tsFab1Clockwise.Name = "tsFab1Clockwise"
        Me.tsFab1Clockwise.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1Clockwise.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFab1Clockwise.Size = New System.Drawing.Size(62, 24)
        Me.tsFab1Clockwise.TabIndex = 110
        Me.tsFab1Clockwise.Visible = False
        '
        'Label64
        '
        Me.Label64.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(38, 332)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(86, 15)
        Me.Label64.TabIndex = 109
        Me.Label64.Text = "CLOCKWISE"
        Me.Label64.Visible = False
        '
        'btnLoadTool
        '
        Me.btnLoadTool.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnLoadTool.BackColor = System.Drawing.Color.DimGray
        Me.btnLoadTool.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLoadTool.FlatAppearance.BorderSize = 4
        Me.btnLoadTool.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadTool.ForeColor = System.Drawing.Color.White
        Me.btnLoadTool.Location = New System.Drawing.Point(413, 420)
        Me.btnLoadTool.Name = "btnLoadTool"
        Me.btnLoadTool.Size = New System.Drawing.Size(196, 76)
        Me.btnLoadTool.TabIndex = 47
        Me.btnLoadTool.Text = "LOAD"
        Me.btnLoadTool.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(38, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 23)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "FAB Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpFab1
        '
        Me.tlpFab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpFab1.ColumnCount = 6
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.91164!))
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35598!))
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35598!))
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35598!))
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.66445!))
        Me.tlpFab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.35598!))
        Me.tlpFab1.Controls.Add(Me.cboToolNameFab1, 5, 0)
        Me.tlpFab1.Controls.Add(Me.cboHSKChuckFab1, 3, 0)
        Me.tlpFab1.Controls.Add(Me.Label5, 0, 0)
        Me.tlpFab1.Controls.Add(Me.Label6, 0, 1)
        Me.tlpFab1.Controls.Add(Me.Label7, 0, 2)
        Me.tlpFab1.Controls.Add(Me.Label8, 0, 3)
        Me.tlpFab1.Controls.Add(Me.Label9, 0, 4)
        Me.tlpFab1.Controls.Add(Me.Label10, 0, 5)
        Me.tlpFab1.Controls.Add(Me.Label11, 2, 0)
        Me.tlpFab1.Controls.Add(Me.Label12, 2, 1)
        Me.tlpFab1.Controls.Add(Me.Label13, 2, 2)
        Me.tlpFab1.Controls.Add(Me.Label14, 2, 3)
        Me.tlpFab1.Controls.Add(Me.Label15, 2, 4)
        Me.tlpFab1.Controls.Add(Me.Label16, 2, 5)
        Me.tlpFab1.Controls.Add(Me.Label17, 4, 0)
        Me.tlpFab1.Controls.Add(Me.Label18, 4, 1)
        Me.tlpFab1.Controls.Add(Me.Label19, 4, 2)
        Me.tlpFab1.Controls.Add(Me.Label20, 4, 3)
        Me.tlpFab1.Controls.Add(Me.Label21, 4, 4)
        Me.tlpFab1.Controls.Add(Me.Label22, 4, 5)
        Me.tlpFab1.Controls.Add(Me.txtDepthFab1, 1, 4)
        Me.tlpFab1.Controls.Add(Me.txtStepsFab1, 1, 5)
        Me.tlpFab1.Controls.Add(Me.txtColletFab1, 3, 1)
        Me.tlpFab1.Controls.Add(Me.txtRPMFab1, 3, 2)
        Me.tlpFab1.Controls.Add(Me.txtStepRPMFab1, 3, 3)
        Me.tlpFab1.Controls.Add(Me.txtFeedFab1, 3, 4)
        Me.tlpFab1.Controls.Add(Me.txtFeedStepFab1, 3, 5)
        Me.tlpFab1.Controls.Add(Me.txtDIAFab1, 5, 1)
        Me.tlpFab1.Controls.Add(Me.txtLengthFab1, 5, 2)
        Me.tlpFab1.Controls.Add(Me.txtStepDIAFab1, 5, 3)
        Me.tlpFab1.Controls.Add(Me.txtStepLenFab1, 5, 4)
        Me.tlpFab1.Controls.Add(Me.txtCSAngleFab1, 5, 5)
        Me.tlpFab1.Controls.Add(Me.tsFab1Tap, 1, 0)
        Me.tlpFab1.Controls.Add(Me.tsFab1PathH, 1, 1)
        Me.tlpFab1.Controls.Add(Me.tsFab1PathW, 1, 2)
        Me.tlpFab1.Controls.Add(Me.tsFab12ndPass, 1, 3)
        Me.tlpFab1.Location = New System.Drawing.Point(136, 81)
        Me.tlpFab1.Name = "tlpFab1"
        Me.tlpFab1.RowCount = 6
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpFab1.Size = New System.Drawing.Size(636, 323)
        Me.tlpFab1.TabIndex = 42
        '
        'picFab1
        '
        Me.picFab1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFab1.BackColor = System.Drawing.Color.White
        Me.picFab1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picFab1.Image = My.Resources.Resources.Drill_Bit_D
        Me.picFab1.Location = New System.Drawing.Point(784, 94)
        Me.picFab1.Name = "picFab1"
        Me.picFab1.Size = New System.Drawing.Size(128, 270)
        Me.picFab1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFab1.TabIndex = 41
        Me.picFab1.TabStop = False
        '
        'tsFAB1OnOff
        '
        Me.tsFAB1OnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsFAB1OnOff.Location = New System.Drawing.Point(931, 204)
        Me.tsFAB1OnOff.Name = "tsFAB1OnOff"
        Me.tsFAB1OnOff.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFAB1OnOff.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFAB1OnOff.Size = New System.Drawing.Size(62, 24)
        Me.tsFAB1OnOff.TabIndex = 23
        '
        'lstFAB1
        '
        Me.lstFAB1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFAB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFAB1.FormattingEnabled = True
        Me.lstFAB1.ItemHeight = 18
        Me.lstFAB1.Items.AddRange(New Object() {"DRILL"})
        Me.lstFAB1.Location = New System.Drawing.Point(38, 127)
        Me.lstFAB1.Name = "lstFAB1"
        Me.lstFAB1.Size = New System.Drawing.Size(92, 202)
        Me.lstFAB1.TabIndex = 2
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMainMenu.FloatingPanel = Nothing
        Me.btnMainMenu.Location = New System.Drawing.Point(486, 6)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(43, 43)
        Me.btnMainMenu.TabIndex = 6
        Me.btnMainMenu.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.FloatingPanel = Nothing
        Me.btnBack.Location = New System.Drawing.Point(8, 6)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(43, 43)
        Me.btnBack.TabIndex = 7
        Me.btnBack.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnNext.BackColor = System.Drawing.Color.Green
        Me.btnNext.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(272, 6)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(131, 43)
        Me.btnNext.TabIndex = 73
        Me.btnNext.Text = "NEXT"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnUpdateTools
        '
        Me.btnUpdateTools.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdateTools.BackColor = System.Drawing.Color.Green
        Me.btnUpdateTools.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateTools.ForeColor = System.Drawing.Color.White
        Me.btnUpdateTools.Location = New System.Drawing.Point(12, 6)
        Me.btnUpdateTools.Name = "btnUpdateTools"
        Me.btnUpdateTools.Size = New System.Drawing.Size(186, 43)
        Me.btnUpdateTools.TabIndex = 71
        Me.btnUpdateTools.Text = "UPDATE TOOL"
        Me.btnUpdateTools.UseVisualStyleBackColor = False
        '
        'txtSawFeed
        '
        Me.txtSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSawFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawFeed.Location = New System.Drawing.Point(143, 9)
        Me.txtSawFeed.Multiline = True
        Me.txtSawFeed.Name = "txtSawFeed"
        Me.txtSawFeed.Size = New System.Drawing.Size(48, 37)
        Me.txtSawFeed.TabIndex = 70
        Me.txtSawFeed.Text = "3"
        Me.txtSawFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSawFeed
        '
        Me.btnSawFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSawFeed.BackColor = System.Drawing.Color.DimGray
        Me.btnSawFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawFeed.ForeColor = System.Drawing.Color.White
        Me.btnSawFeed.Location = New System.Drawing.Point(6, 6)
        Me.btnSawFeed.Name = "btnSawFeed"
        Me.btnSawFeed.Size = New System.Drawing.Size(131, 43)
        Me.btnSawFeed.TabIndex = 69
        Me.btnSawFeed.Text = "SAW FEED"
        Me.btnSawFeed.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.42253!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.47887!))
        Me.TableLayoutPanel6.Controls.Add(Me.txtSawFeed, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnSawFeed, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel6.TabIndex = 4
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
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel7, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnMainMenu, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.btnBack, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(3, 707)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1016, 55)
        Me.tlpBottomMenu.TabIndex = 40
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
        Me.btnExit.Location = New System.Drawing.Point(964, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(43, 43)
        Me.btnExit.TabIndex = 107
        Me.btnExit.TabStop = False
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.btnNext, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnUpdateTools, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(533, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(423, 55)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.tlpBottomMenu, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PanelFab1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 78.0924!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.9076!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel4.TabIndex = 102
        '
        'ctlFab4LoadTools1Spindle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Name = "ctlFab4LoadTools1Spindle"
        Me.Size = New System.Drawing.Size(1022, 765)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlFront.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBack.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelFab1.ResumeLayout(False)
        Me.PanelFab1.PerformLayout()
        Me.tlpFab1.ResumeLayout(False)
        Me.tlpFab1.PerformLayout()
        CType(Me.picFab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboToolNameFab1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboHSKChuckFab1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDepthFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtStepsFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtColletFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRPMFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtStepRPMFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFeedFab1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtFeedStepFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDIAFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLengthFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtStepDIAFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCSAngleFab1 As System.Windows.Forms.TextBox
    Friend WithEvents txtStepLenFab1 As System.Windows.Forms.TextBox
    Friend WithEvents tsFab1Tap As JCS.ToggleSwitch
    Friend WithEvents tsFab1PathH As JCS.ToggleSwitch
    Friend WithEvents tsFab1PathW As JCS.ToggleSwitch
    Friend WithEvents tsFab12ndPass As JCS.ToggleSwitch
    Friend WithEvents btnOK1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelFab1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlpFab1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picFab1 As System.Windows.Forms.PictureBox
    Friend WithEvents tsFAB1OnOff As JCS.ToggleSwitch
    Friend WithEvents lstFAB1 As System.Windows.Forms.ListBox
    Friend WithEvents btnMainMenu As TelneDex.ctlMainMenuButton
    Friend WithEvents btnBack As TelneDex.ctlBackButton
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnUpdateTools As System.Windows.Forms.Button
    Friend WithEvents txtSawFeed As System.Windows.Forms.TextBox
    Friend WithEvents btnSawFeed As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnTop As System.Windows.Forms.Button
    Friend WithEvents pnlFront As System.Windows.Forms.Panel
    Friend WithEvents btnFront As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnBottom As System.Windows.Forms.Button
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents btnBackFab As System.Windows.Forms.Button
    Friend WithEvents btnLoadTool As System.Windows.Forms.Button
    Friend WithEvents tsFab1Clockwise As JCS.ToggleSwitch
    Friend WithEvents Label64 As System.Windows.Forms.Label

End Class
