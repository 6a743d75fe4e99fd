<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlFab5MakeCuts245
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlFab5MakeCuts245))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTotalCuts = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCurrentCut = New System.Windows.Forms.TextBox()
        Me.btnNextCut = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnPrevCut = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFinish2 = New System.Windows.Forms.TextBox()
        Me.txtPartNumber2 = New System.Windows.Forms.TextBox()
        Me.picDie2 = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel2 = New System.Windows.Forms.Panel()
        Me.lblFence2 = New System.Windows.Forms.Label()
        Me.txtFinish1 = New System.Windows.Forms.TextBox()
        Me.txtPartNumber1 = New System.Windows.Forms.TextBox()
        Me.picDie1 = New System.Windows.Forms.PictureBox()
        Me.panFenceSideLabel1 = New System.Windows.Forms.Panel()
        Me.lblFence1 = New System.Windows.Forms.Label()
        Me.lblBatch = New System.Windows.Forms.Label()
        Me.txtTotalPatterns = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCurrentPattern = New System.Windows.Forms.TextBox()
        Me.btnNextPattern = New System.Windows.Forms.Button()
        Me.btnPrevPattern = New System.Windows.Forms.Button()
        Me.tlpTrack1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTrack2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTrack1 = New System.Windows.Forms.Label()
        Me.lblTrack2 = New System.Windows.Forms.Label()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFenceSideLabel2.SuspendLayout()
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panFenceSideLabel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTotalCuts
        '
        Me.txtTotalCuts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtTotalCuts.Enabled = False
        Me.txtTotalCuts.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCuts.Location = New System.Drawing.Point(873, 49)
        Me.txtTotalCuts.Name = "txtTotalCuts"
        Me.txtTotalCuts.Size = New System.Drawing.Size(54, 24)
        Me.txtTotalCuts.TabIndex = 139
        Me.txtTotalCuts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(708, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 19)
        Me.Label11.TabIndex = 138
        Me.Label11.Text = "CUT"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(845, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 25)
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "OF"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurrentCut
        '
        Me.txtCurrentCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentCut.Enabled = False
        Me.txtCurrentCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentCut.Location = New System.Drawing.Point(789, 49)
        Me.txtCurrentCut.Name = "txtCurrentCut"
        Me.txtCurrentCut.Size = New System.Drawing.Size(54, 24)
        Me.txtCurrentCut.TabIndex = 136
        Me.txtCurrentCut.Text = "1"
        Me.txtCurrentCut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNextCut
        '
        Me.btnNextCut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNextCut.BackColor = System.Drawing.SystemColors.Control
        Me.btnNextCut.BackgroundImage = CType(resources.GetObject("btnNextCut.BackgroundImage"), System.Drawing.Image)
        Me.btnNextCut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNextCut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNextCut.FlatAppearance.BorderSize = 4
        Me.btnNextCut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextCut.ForeColor = System.Drawing.Color.White
        Me.btnNextCut.Location = New System.Drawing.Point(933, 39)
        Me.btnNextCut.Name = "btnNextCut"
        Me.btnNextCut.Size = New System.Drawing.Size(61, 39)
        Me.btnNextCut.TabIndex = 135
        Me.btnNextCut.TabStop = False
        Me.btnNextCut.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(21, 7)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 16)
        Me.lblStatus.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.Controls.Add(Me.lblStatus)
        Me.Panel2.Location = New System.Drawing.Point(202, 634)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(611, 30)
        Me.Panel2.TabIndex = 140
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1022, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "CUT PATTERNS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1022, 33)
        Me.Panel7.TabIndex = 13
        '
        'btnPrevCut
        '
        Me.btnPrevCut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrevCut.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevCut.BackgroundImage = My.Resources.Resources.ButtonLeft
        Me.btnPrevCut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPrevCut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrevCut.FlatAppearance.BorderSize = 4
        Me.btnPrevCut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevCut.ForeColor = System.Drawing.Color.White
        Me.btnPrevCut.Location = New System.Drawing.Point(646, 39)
        Me.btnPrevCut.Name = "btnPrevCut"
        Me.btnPrevCut.Size = New System.Drawing.Size(61, 39)
        Me.btnPrevCut.TabIndex = 134
        Me.btnPrevCut.TabStop = False
        Me.btnPrevCut.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.txtFinish2)
        Me.Panel1.Controls.Add(Me.txtPartNumber2)
        Me.Panel1.Controls.Add(Me.picDie2)
        Me.Panel1.Controls.Add(Me.panFenceSideLabel2)
        Me.Panel1.Controls.Add(Me.txtFinish1)
        Me.Panel1.Controls.Add(Me.txtPartNumber1)
        Me.Panel1.Controls.Add(Me.picDie1)
        Me.Panel1.Controls.Add(Me.panFenceSideLabel1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtTotalCuts)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtCurrentCut)
        Me.Panel1.Controls.Add(Me.btnNextCut)
        Me.Panel1.Controls.Add(Me.btnPrevCut)
        Me.Panel1.Controls.Add(Me.lblBatch)
        Me.Panel1.Controls.Add(Me.txtTotalPatterns)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtCurrentPattern)
        Me.Panel1.Controls.Add(Me.btnNextPattern)
        Me.Panel1.Controls.Add(Me.btnPrevPattern)
        Me.Panel1.Controls.Add(Me.tlpTrack1)
        Me.Panel1.Controls.Add(Me.tlpTrack2)
        Me.Panel1.Controls.Add(Me.lblTrack1)
        Me.Panel1.Controls.Add(Me.lblTrack2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 667)
        Me.Panel1.TabIndex = 14
        '
        'txtFinish2
        '
        Me.txtFinish2.BackColor = System.Drawing.Color.LightGray
        Me.txtFinish2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinish2.Location = New System.Drawing.Point(395, 548)
        Me.txtFinish2.Name = "txtFinish2"
        Me.txtFinish2.ReadOnly = True
        Me.txtFinish2.Size = New System.Drawing.Size(185, 22)
        Me.txtFinish2.TabIndex = 148
        Me.txtFinish2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartNumber2
        '
        Me.txtPartNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber2.Location = New System.Drawing.Point(395, 518)
        Me.txtPartNumber2.Name = "txtPartNumber2"
        Me.txtPartNumber2.ReadOnly = True
        Me.txtPartNumber2.Size = New System.Drawing.Size(186, 29)
        Me.txtPartNumber2.TabIndex = 145
        Me.txtPartNumber2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picDie2
        '
        Me.picDie2.BackColor = System.Drawing.Color.White
        Me.picDie2.Location = New System.Drawing.Point(202, 468)
        Me.picDie2.Name = "picDie2"
        Me.picDie2.Size = New System.Drawing.Size(156, 156)
        Me.picDie2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie2.TabIndex = 147
        Me.picDie2.TabStop = False
        '
        'panFenceSideLabel2
        '
        Me.panFenceSideLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panFenceSideLabel2.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel2.Controls.Add(Me.lblFence2)
        Me.panFenceSideLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panFenceSideLabel2.Location = New System.Drawing.Point(358, 468)
        Me.panFenceSideLabel2.Name = "panFenceSideLabel2"
        Me.panFenceSideLabel2.Size = New System.Drawing.Size(31, 156)
        Me.panFenceSideLabel2.TabIndex = 146
        '
        'lblFence2
        '
        Me.lblFence2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFence2.Location = New System.Drawing.Point(0, 0)
        Me.lblFence2.Name = "lblFence2"
        Me.lblFence2.Size = New System.Drawing.Size(31, 156)
        Me.lblFence2.TabIndex = 1
        Me.lblFence2.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.lblFence2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFinish1
        '
        Me.txtFinish1.BackColor = System.Drawing.Color.LightGray
        Me.txtFinish1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinish1.Location = New System.Drawing.Point(395, 271)
        Me.txtFinish1.Name = "txtFinish1"
        Me.txtFinish1.ReadOnly = True
        Me.txtFinish1.Size = New System.Drawing.Size(185, 22)
        Me.txtFinish1.TabIndex = 144
        Me.txtFinish1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartNumber1
        '
        Me.txtPartNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber1.Location = New System.Drawing.Point(395, 242)
        Me.txtPartNumber1.Name = "txtPartNumber1"
        Me.txtPartNumber1.ReadOnly = True
        Me.txtPartNumber1.Size = New System.Drawing.Size(186, 29)
        Me.txtPartNumber1.TabIndex = 141
        Me.txtPartNumber1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picDie1
        '
        Me.picDie1.BackColor = System.Drawing.Color.White
        Me.picDie1.Location = New System.Drawing.Point(202, 189)
        Me.picDie1.Name = "picDie1"
        Me.picDie1.Size = New System.Drawing.Size(156, 156)
        Me.picDie1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie1.TabIndex = 143
        Me.picDie1.TabStop = False
        '
        'panFenceSideLabel1
        '
        Me.panFenceSideLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panFenceSideLabel1.BackColor = System.Drawing.Color.Gold
        Me.panFenceSideLabel1.Controls.Add(Me.lblFence1)
        Me.panFenceSideLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panFenceSideLabel1.Location = New System.Drawing.Point(358, 189)
        Me.panFenceSideLabel1.Name = "panFenceSideLabel1"
        Me.panFenceSideLabel1.Size = New System.Drawing.Size(31, 156)
        Me.panFenceSideLabel1.TabIndex = 142
        '
        'lblFence1
        '
        Me.lblFence1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFence1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFence1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFence1.Location = New System.Drawing.Point(0, 0)
        Me.lblFence1.Name = "lblFence1"
        Me.lblFence1.Size = New System.Drawing.Size(31, 156)
        Me.lblFence1.TabIndex = 1
        Me.lblFence1.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.lblFence1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBatch
        '
        Me.lblBatch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBatch.AutoSize = True
        Me.lblBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatch.Location = New System.Drawing.Point(3, 8)
        Me.lblBatch.Name = "lblBatch"
        Me.lblBatch.Size = New System.Drawing.Size(106, 29)
        Me.lblBatch.TabIndex = 133
        Me.lblBatch.Text = "BATCH:"
        '
        'txtTotalPatterns
        '
        Me.txtTotalPatterns.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtTotalPatterns.Enabled = False
        Me.txtTotalPatterns.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPatterns.Location = New System.Drawing.Point(873, 10)
        Me.txtTotalPatterns.Name = "txtTotalPatterns"
        Me.txtTotalPatterns.Size = New System.Drawing.Size(54, 24)
        Me.txtTotalPatterns.TabIndex = 132
        Me.txtTotalPatterns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(708, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 19)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "PATTERN"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(845, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 25)
        Me.Label13.TabIndex = 130
        Me.Label13.Text = "OF"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCurrentPattern
        '
        Me.txtCurrentPattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentPattern.Enabled = False
        Me.txtCurrentPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPattern.Location = New System.Drawing.Point(789, 10)
        Me.txtCurrentPattern.Name = "txtCurrentPattern"
        Me.txtCurrentPattern.Size = New System.Drawing.Size(54, 24)
        Me.txtCurrentPattern.TabIndex = 129
        Me.txtCurrentPattern.Text = "1"
        Me.txtCurrentPattern.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNextPattern
        '
        Me.btnNextPattern.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNextPattern.BackColor = System.Drawing.SystemColors.Control
        Me.btnNextPattern.BackgroundImage = CType(resources.GetObject("btnNextPattern.BackgroundImage"), System.Drawing.Image)
        Me.btnNextPattern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNextPattern.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNextPattern.FlatAppearance.BorderSize = 4
        Me.btnNextPattern.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextPattern.ForeColor = System.Drawing.Color.White
        Me.btnNextPattern.Location = New System.Drawing.Point(933, 0)
        Me.btnNextPattern.Name = "btnNextPattern"
        Me.btnNextPattern.Size = New System.Drawing.Size(61, 39)
        Me.btnNextPattern.TabIndex = 128
        Me.btnNextPattern.TabStop = False
        Me.btnNextPattern.UseVisualStyleBackColor = False
        '
        'btnPrevPattern
        '
        Me.btnPrevPattern.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrevPattern.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevPattern.BackgroundImage = My.Resources.Resources.ButtonLeft
        Me.btnPrevPattern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPrevPattern.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPrevPattern.FlatAppearance.BorderSize = 4
        Me.btnPrevPattern.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevPattern.ForeColor = System.Drawing.Color.White
        Me.btnPrevPattern.Location = New System.Drawing.Point(646, 0)
        Me.btnPrevPattern.Name = "btnPrevPattern"
        Me.btnPrevPattern.Size = New System.Drawing.Size(61, 39)
        Me.btnPrevPattern.TabIndex = 127
        Me.btnPrevPattern.TabStop = False
        Me.btnPrevPattern.UseVisualStyleBackColor = False
        '
        'tlpTrack1
        '
        Me.tlpTrack1.BackColor = System.Drawing.Color.Transparent
        Me.tlpTrack1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpTrack1.ColumnCount = 1
        Me.tlpTrack1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrack1.Location = New System.Drawing.Point(57, 84)
        Me.tlpTrack1.Name = "tlpTrack1"
        Me.tlpTrack1.RowCount = 1
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.tlpTrack1.Size = New System.Drawing.Size(876, 99)
        Me.tlpTrack1.TabIndex = 122
        '
        'tlpTrack2
        '
        Me.tlpTrack2.BackColor = System.Drawing.Color.Transparent
        Me.tlpTrack2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpTrack2.ColumnCount = 1
        Me.tlpTrack2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTrack2.Location = New System.Drawing.Point(51, 363)
        Me.tlpTrack2.Name = "tlpTrack2"
        Me.tlpTrack2.RowCount = 1
        Me.tlpTrack2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.tlpTrack2.Size = New System.Drawing.Size(876, 99)
        Me.tlpTrack2.TabIndex = 116
        '
        'lblTrack1
        '
        Me.lblTrack1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTrack1.AutoSize = True
        Me.lblTrack1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack1.Location = New System.Drawing.Point(50, 58)
        Me.lblTrack1.Name = "lblTrack1"
        Me.lblTrack1.Size = New System.Drawing.Size(108, 25)
        Me.lblTrack1.TabIndex = 115
        Me.lblTrack1.Text = "TRACK 1"
        '
        'lblTrack2
        '
        Me.lblTrack2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTrack2.AutoSize = True
        Me.lblTrack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack2.Location = New System.Drawing.Point(46, 335)
        Me.lblTrack2.Name = "lblTrack2"
        Me.lblTrack2.Size = New System.Drawing.Size(108, 25)
        Me.lblTrack2.TabIndex = 114
        Me.lblTrack2.Text = "TRACK 2"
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.tlpBottomMenu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 706)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1022, 60)
        Me.Panel9.TabIndex = 111
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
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
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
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
        Me.TableLayoutPanel14.ColumnCount = 4
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 78.91566!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.08434!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(421, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.03502!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.96498!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 216.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnStart, 2, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(541, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(421, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'btnStart
        '
        Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnStart.BackColor = System.Drawing.Color.Green
        Me.btnStart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStart.FlatAppearance.BorderSize = 4
        Me.btnStart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(270, 8)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(131, 43)
        Me.btnStart.TabIndex = 7
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'ctlFab5MakeCuts245
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlFab5MakeCuts245"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFenceSideLabel2.ResumeLayout(False)
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panFenceSideLabel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtTotalCuts As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtCurrentCut As TextBox
    Friend WithEvents btnNextCut As Button
    Friend WithEvents lblStatus As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents btnPrevCut As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblBatch As Label
    Friend WithEvents txtTotalPatterns As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtCurrentPattern As TextBox
    Friend WithEvents btnNextPattern As Button
    Friend WithEvents btnPrevPattern As Button
    Friend WithEvents tlpTrack1 As TableLayoutPanel
    Friend WithEvents tlpTrack2 As TableLayoutPanel
    Friend WithEvents lblTrack1 As Label
    Friend WithEvents lblTrack2 As Label
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnStart As Button
    Friend WithEvents txtFinish1 As TextBox
    Friend WithEvents txtPartNumber1 As TextBox
    Friend WithEvents picDie1 As PictureBox
    Friend WithEvents panFenceSideLabel1 As Panel
    Friend WithEvents lblFence1 As Label
    Friend WithEvents txtFinish2 As TextBox
    Friend WithEvents txtPartNumber2 As TextBox
    Friend WithEvents picDie2 As PictureBox
    Friend WithEvents panFenceSideLabel2 As Panel
    Friend WithEvents lblFence2 As Label
End Class
