<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ctlCalibratePusher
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlCalibratePusher))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMeasureRail = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton2 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton2 = New TelneDex.ctlBackButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cbTrackSelection = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnMeasuringTorque = New System.Windows.Forms.Button()
        Me.txtMeasuringTorque = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlStatusBar = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnCalibrate = New System.Windows.Forms.Button()
        Me.txtStockSize = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnSawOutClamp = New System.Windows.Forms.Button()
        Me.btnAdjustMindim = New System.Windows.Forms.Button()
        Me.txtMeasuredCut = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnExecuteCut = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnMovePusher = New System.Windows.Forms.Button()
        Me.txtExpectedCut = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtMoveTo1 = New System.Windows.Forms.TextBox()
        Me.txtMoveTo2 = New System.Windows.Forms.TextBox()
        Me.btnAdjustCalibration = New System.Windows.Forms.Button()
        Me.txtMeasuredMove = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnMoveTo = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnMoveTo1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnlStatusBar.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 1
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
        Me.Panel2.TabIndex = 116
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
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnMeasureRail, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'btnMeasureRail
        '
        Me.btnMeasureRail.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMeasureRail.BackColor = System.Drawing.Color.Green
        Me.btnMeasureRail.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasureRail.FlatAppearance.BorderSize = 4
        Me.btnMeasureRail.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasureRail.ForeColor = System.Drawing.Color.White
        Me.btnMeasureRail.Location = New System.Drawing.Point(3, 8)
        Me.btnMeasureRail.Name = "btnMeasureRail"
        Me.btnMeasureRail.Size = New System.Drawing.Size(163, 43)
        Me.btnMeasureRail.TabIndex = 55
        Me.btnMeasureRail.TabStop = False
        Me.btnMeasureRail.Text = "MEASURE RAIL"
        Me.btnMeasureRail.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel7.TabIndex = 5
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
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel3.Controls.Add(Me.cbTrackSelection)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 33)
        Me.Panel3.TabIndex = 64
        '
        'cbTrackSelection
        '
        Me.cbTrackSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTrackSelection.FormattingEnabled = True
        Me.cbTrackSelection.Items.AddRange(New Object() {"Track 1", "Track 2"})
        Me.cbTrackSelection.Location = New System.Drawing.Point(9, 3)
        Me.cbTrackSelection.Name = "cbTrackSelection"
        Me.cbTrackSelection.Size = New System.Drawing.Size(81, 28)
        Me.cbTrackSelection.TabIndex = 3
        Me.cbTrackSelection.Text = "Track 1"
        Me.cbTrackSelection.Visible = False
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
        Me.Label3.Text = "CALIBRATE PUSHER"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 667)
        Me.Panel1.TabIndex = 65
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnMeasuringTorque)
        Me.Panel7.Controls.Add(Me.txtMeasuringTorque)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.pnlStatusBar)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel7.Location = New System.Drawing.Point(3, 249)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1010, 415)
        Me.Panel7.TabIndex = 87
        '
        'btnMeasuringTorque
        '
        Me.btnMeasuringTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMeasuringTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnMeasuringTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMeasuringTorque.FlatAppearance.BorderSize = 4
        Me.btnMeasuringTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMeasuringTorque.ForeColor = System.Drawing.Color.White
        Me.btnMeasuringTorque.Location = New System.Drawing.Point(509, 277)
        Me.btnMeasuringTorque.Name = "btnMeasuringTorque"
        Me.btnMeasuringTorque.Size = New System.Drawing.Size(192, 43)
        Me.btnMeasuringTorque.TabIndex = 95
        Me.btnMeasuringTorque.TabStop = False
        Me.btnMeasuringTorque.Text = "MEASURING TORQUE"
        Me.btnMeasuringTorque.UseVisualStyleBackColor = False
        Me.btnMeasuringTorque.Visible = False
        '
        'txtMeasuringTorque
        '
        Me.txtMeasuringTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuringTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuringTorque.Location = New System.Drawing.Point(707, 282)
        Me.txtMeasuringTorque.Name = "txtMeasuringTorque"
        Me.txtMeasuringTorque.Size = New System.Drawing.Size(128, 29)
        Me.txtMeasuringTorque.TabIndex = 94
        Me.txtMeasuringTorque.Text = "0"
        Me.txtMeasuringTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMeasuringTorque.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-2, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1015, 30)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "CALIBRATE/TEST MEASURING"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(554, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(349, 30)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Testing Instructions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(100, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(349, 30)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Calibration Instructions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(554, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(349, 126)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "1. Measure extrusion by hand" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Enter extrusion length" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Press test button" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. F" &
    "ollow instructions in yellow status bar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. Measured length will display" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(100, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(370, 254)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'pnlStatusBar
        '
        Me.pnlStatusBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatusBar.BackColor = System.Drawing.Color.Yellow
        Me.pnlStatusBar.Controls.Add(Me.lblStatus)
        Me.pnlStatusBar.Location = New System.Drawing.Point(151, 379)
        Me.pnlStatusBar.Name = "pnlStatusBar"
        Me.pnlStatusBar.Size = New System.Drawing.Size(705, 34)
        Me.pnlStatusBar.TabIndex = 75
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(23, 8)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(679, 20)
        Me.lblStatus.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnTest, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCalibrate, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtStockSize, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(151, 326)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(705, 50)
        Me.TableLayoutPanel2.TabIndex = 74
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 25)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "EXTRUSION LENGTH:"
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnTest.BackColor = System.Drawing.Color.Green
        Me.btnTest.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTest.FlatAppearance.BorderSize = 4
        Me.btnTest.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Location = New System.Drawing.Point(552, 3)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(128, 43)
        Me.btnTest.TabIndex = 54
        Me.btnTest.TabStop = False
        Me.btnTest.Text = "TEST"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCalibrate.BackColor = System.Drawing.Color.Green
        Me.btnCalibrate.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCalibrate.FlatAppearance.BorderSize = 4
        Me.btnCalibrate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrate.ForeColor = System.Drawing.Color.White
        Me.btnCalibrate.Location = New System.Drawing.Point(410, 3)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(128, 43)
        Me.btnCalibrate.TabIndex = 54
        Me.btnCalibrate.TabStop = False
        Me.btnCalibrate.Text = "CALIBRATE"
        Me.btnCalibrate.UseVisualStyleBackColor = False
        '
        'txtStockSize
        '
        Me.txtStockSize.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtStockSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockSize.Location = New System.Drawing.Point(254, 10)
        Me.txtStockSize.Name = "txtStockSize"
        Me.txtStockSize.Size = New System.Drawing.Size(128, 29)
        Me.txtStockSize.TabIndex = 61
        Me.txtStockSize.Text = "0"
        Me.txtStockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1016, 246)
        Me.Panel4.TabIndex = 86
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.70079!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.29921!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1016, 246)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSawOutClamp)
        Me.Panel5.Controls.Add(Me.btnAdjustMindim)
        Me.Panel5.Controls.Add(Me.txtMeasuredCut)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.btnExecuteCut)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.btnMovePusher)
        Me.Panel5.Controls.Add(Me.txtExpectedCut)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(447, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(566, 240)
        Me.Panel5.TabIndex = 0
        '
        'btnSawOutClamp
        '
        Me.btnSawOutClamp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSawOutClamp.BackColor = System.Drawing.Color.DimGray
        Me.btnSawOutClamp.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawOutClamp.FlatAppearance.BorderSize = 4
        Me.btnSawOutClamp.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawOutClamp.ForeColor = System.Drawing.Color.White
        Me.btnSawOutClamp.Location = New System.Drawing.Point(275, 95)
        Me.btnSawOutClamp.Name = "btnSawOutClamp"
        Me.btnSawOutClamp.Size = New System.Drawing.Size(143, 43)
        Me.btnSawOutClamp.TabIndex = 93
        Me.btnSawOutClamp.TabStop = False
        Me.btnSawOutClamp.Text = "S-OUT ROLLER"
        Me.btnSawOutClamp.UseVisualStyleBackColor = False
        '
        'btnAdjustMindim
        '
        Me.btnAdjustMindim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAdjustMindim.BackColor = System.Drawing.Color.Green
        Me.btnAdjustMindim.Enabled = False
        Me.btnAdjustMindim.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdjustMindim.FlatAppearance.BorderSize = 4
        Me.btnAdjustMindim.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjustMindim.ForeColor = System.Drawing.Color.White
        Me.btnAdjustMindim.Location = New System.Drawing.Point(415, 147)
        Me.btnAdjustMindim.Name = "btnAdjustMindim"
        Me.btnAdjustMindim.Size = New System.Drawing.Size(146, 43)
        Me.btnAdjustMindim.TabIndex = 92
        Me.btnAdjustMindim.TabStop = False
        Me.btnAdjustMindim.Text = "ADJUST MINDIM"
        Me.btnAdjustMindim.UseVisualStyleBackColor = False
        '
        'txtMeasuredCut
        '
        Me.txtMeasuredCut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuredCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredCut.Location = New System.Drawing.Point(250, 152)
        Me.txtMeasuredCut.Name = "txtMeasuredCut"
        Me.txtMeasuredCut.Size = New System.Drawing.Size(128, 29)
        Me.txtMeasuredCut.TabIndex = 91
        Me.txtMeasuredCut.Text = "0"
        Me.txtMeasuredCut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(252, 24)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "3. Enter measured cut length"
        '
        'btnExecuteCut
        '
        Me.btnExecuteCut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnExecuteCut.BackColor = System.Drawing.Color.Green
        Me.btnExecuteCut.Enabled = False
        Me.btnExecuteCut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExecuteCut.FlatAppearance.BorderSize = 4
        Me.btnExecuteCut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteCut.ForeColor = System.Drawing.Color.White
        Me.btnExecuteCut.Location = New System.Drawing.Point(447, 95)
        Me.btnExecuteCut.Name = "btnExecuteCut"
        Me.btnExecuteCut.Size = New System.Drawing.Size(116, 43)
        Me.btnExecuteCut.TabIndex = 89
        Me.btnExecuteCut.TabStop = False
        Me.btnExecuteCut.Text = "CUT PART"
        Me.btnExecuteCut.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(268, 24)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "2. Push part against the pusher"
        '
        'btnMovePusher
        '
        Me.btnMovePusher.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMovePusher.BackColor = System.Drawing.Color.Green
        Me.btnMovePusher.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMovePusher.FlatAppearance.BorderSize = 4
        Me.btnMovePusher.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePusher.ForeColor = System.Drawing.Color.White
        Me.btnMovePusher.Location = New System.Drawing.Point(386, 43)
        Me.btnMovePusher.Name = "btnMovePusher"
        Me.btnMovePusher.Size = New System.Drawing.Size(178, 43)
        Me.btnMovePusher.TabIndex = 87
        Me.btnMovePusher.TabStop = False
        Me.btnMovePusher.Text = "POSITION PUSHER"
        Me.btnMovePusher.UseVisualStyleBackColor = False
        '
        'txtExpectedCut
        '
        Me.txtExpectedCut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtExpectedCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpectedCut.Location = New System.Drawing.Point(254, 48)
        Me.txtExpectedCut.Name = "txtExpectedCut"
        Me.txtExpectedCut.Size = New System.Drawing.Size(128, 29)
        Me.txtExpectedCut.TabIndex = 86
        Me.txtExpectedCut.Text = "5"
        Me.txtExpectedCut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(251, 24)
        Me.Label10.TabIndex = 85
        Me.Label10.Text = "1. Enter expected cut length "
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(561, 29)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "CALIBRATE MINDIM"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtMoveTo1)
        Me.Panel6.Controls.Add(Me.txtMoveTo2)
        Me.Panel6.Controls.Add(Me.btnAdjustCalibration)
        Me.Panel6.Controls.Add(Me.txtMeasuredMove)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.btnMoveTo)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.btnMoveTo1)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(438, 240)
        Me.Panel6.TabIndex = 1
        '
        'txtMoveTo1
        '
        Me.txtMoveTo1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMoveTo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoveTo1.Location = New System.Drawing.Point(186, 37)
        Me.txtMoveTo1.Name = "txtMoveTo1"
        Me.txtMoveTo1.Size = New System.Drawing.Size(65, 29)
        Me.txtMoveTo1.TabIndex = 96
        Me.txtMoveTo1.Text = "1"
        Me.txtMoveTo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMoveTo2
        '
        Me.txtMoveTo2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMoveTo2.Enabled = False
        Me.txtMoveTo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoveTo2.Location = New System.Drawing.Point(186, 89)
        Me.txtMoveTo2.Name = "txtMoveTo2"
        Me.txtMoveTo2.Size = New System.Drawing.Size(97, 29)
        Me.txtMoveTo2.TabIndex = 95
        Me.txtMoveTo2.Text = "144"
        Me.txtMoveTo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAdjustCalibration
        '
        Me.btnAdjustCalibration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAdjustCalibration.BackColor = System.Drawing.Color.Green
        Me.btnAdjustCalibration.Enabled = False
        Me.btnAdjustCalibration.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAdjustCalibration.FlatAppearance.BorderSize = 4
        Me.btnAdjustCalibration.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjustCalibration.ForeColor = System.Drawing.Color.White
        Me.btnAdjustCalibration.Location = New System.Drawing.Point(104, 192)
        Me.btnAdjustCalibration.Name = "btnAdjustCalibration"
        Me.btnAdjustCalibration.Size = New System.Drawing.Size(207, 43)
        Me.btnAdjustCalibration.TabIndex = 94
        Me.btnAdjustCalibration.TabStop = False
        Me.btnAdjustCalibration.Text = "ADJUST CALIBRATION"
        Me.btnAdjustCalibration.UseVisualStyleBackColor = False
        '
        'txtMeasuredMove
        '
        Me.txtMeasuredMove.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMeasuredMove.Enabled = False
        Me.txtMeasuredMove.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasuredMove.Location = New System.Drawing.Point(166, 157)
        Me.txtMeasuredMove.Name = "txtMeasuredMove"
        Me.txtMeasuredMove.Size = New System.Drawing.Size(97, 29)
        Me.txtMeasuredMove.TabIndex = 93
        Me.txtMeasuredMove.Text = "0"
        Me.txtMeasuredMove.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 132)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(394, 20)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "4. Enter measurement between mark and pusher plate"
        '
        'btnMoveTo
        '
        Me.btnMoveTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMoveTo.BackColor = System.Drawing.Color.Green
        Me.btnMoveTo.Enabled = False
        Me.btnMoveTo.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMoveTo.FlatAppearance.BorderSize = 4
        Me.btnMoveTo.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveTo.ForeColor = System.Drawing.Color.White
        Me.btnMoveTo.Location = New System.Drawing.Point(2, 84)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(178, 43)
        Me.btnMoveTo.TabIndex = 90
        Me.btnMoveTo.TabStop = False
        Me.btnMoveTo.Text = "3. MOVE TO "
        Me.btnMoveTo.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(257, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(178, 24)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "2. Make mark on rail"
        '
        'btnMoveTo1
        '
        Me.btnMoveTo1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnMoveTo1.BackColor = System.Drawing.Color.Green
        Me.btnMoveTo1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMoveTo1.FlatAppearance.BorderSize = 4
        Me.btnMoveTo1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveTo1.ForeColor = System.Drawing.Color.White
        Me.btnMoveTo1.Location = New System.Drawing.Point(2, 32)
        Me.btnMoveTo1.Name = "btnMoveTo1"
        Me.btnMoveTo1.Size = New System.Drawing.Size(178, 43)
        Me.btnMoveTo1.TabIndex = 88
        Me.btnMoveTo1.TabStop = False
        Me.btnMoveTo1.Text = "1. MOVE TO "
        Me.btnMoveTo1.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.DarkGray
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(436, 29)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "CALIBRATE POSITIONER"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlCalibratePusher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlCalibratePusher"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnlStatusBar.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton2 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton2 As TelneDex.ctlBackButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAdjustMindim As System.Windows.Forms.Button
    Friend WithEvents txtMeasuredCut As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnExecuteCut As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnMovePusher As System.Windows.Forms.Button
    Friend WithEvents txtExpectedCut As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnAdjustCalibration As System.Windows.Forms.Button
    Friend WithEvents txtMeasuredMove As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnMoveTo As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnMoveTo1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSawOutClamp As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlStatusBar As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents txtStockSize As TextBox
    Friend WithEvents txtMoveTo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMoveTo1 As System.Windows.Forms.TextBox
    Friend WithEvents btnMeasureRail As Button
    Friend WithEvents btnMeasuringTorque As Button
    Friend WithEvents txtMeasuringTorque As TextBox
    Friend WithEvents cbTrackSelection As ComboBox
End Class
