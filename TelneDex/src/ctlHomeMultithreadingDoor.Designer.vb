<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlHomeMultithreadingDoor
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
        Me.lblTopZStatus = New System.Windows.Forms.Label()
        Me.lblTopYStatus = New System.Windows.Forms.Label()
        Me.lblTopXStatus = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tsTopOn = New JCS.ToggleSwitch()
        Me.tsRollerOn = New JCS.ToggleSwitch()
        Me.tlpBack = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBackZStatus = New System.Windows.Forms.Label()
        Me.lblBackYStatus = New System.Windows.Forms.Label()
        Me.lblBackXStatus = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tsBackOn = New JCS.ToggleSwitch()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblRoller2 = New System.Windows.Forms.Label()
        Me.lblRollers = New System.Windows.Forms.Label()
        Me.lblRoller1Status = New System.Windows.Forms.Label()
        Me.tlpPusher = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tsPusherOn = New JCS.ToggleSwitch()
        Me.lblPusherStatus = New System.Windows.Forms.Label()
        Me.lblRoller1 = New System.Windows.Forms.Label()
        Me.lblRoller2Status = New System.Windows.Forms.Label()
        Me.tlpRoller = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRoller3Status = New System.Windows.Forms.Label()
        Me.lblRoller4Status = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.picPusher = New System.Windows.Forms.PictureBox()
        Me.picRollers = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tsMultithreading = New JCS.ToggleSwitch()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.picTop = New System.Windows.Forms.PictureBox()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBottomZStatus = New System.Windows.Forms.Label()
        Me.lblBottomYStatus = New System.Windows.Forms.Label()
        Me.lblBottomXStatus = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tsBottomOn = New JCS.ToggleSwitch()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.picBottom = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlpBack.SuspendLayout()
        Me.tlpPusher.SuspendLayout()
        Me.tlpRoller.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.picPusher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTop.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTopZStatus
        '
        Me.lblTopZStatus.AutoSize = True
        Me.lblTopZStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopZStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopZStatus.Location = New System.Drawing.Point(103, 159)
        Me.lblTopZStatus.Name = "lblTopZStatus"
        Me.lblTopZStatus.Size = New System.Drawing.Size(143, 55)
        Me.lblTopZStatus.TabIndex = 49
        Me.lblTopZStatus.Text = "Z"
        Me.lblTopZStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTopYStatus
        '
        Me.lblTopYStatus.AutoSize = True
        Me.lblTopYStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopYStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopYStatus.Location = New System.Drawing.Point(103, 106)
        Me.lblTopYStatus.Name = "lblTopYStatus"
        Me.lblTopYStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblTopYStatus.TabIndex = 48
        Me.lblTopYStatus.Text = "Y"
        Me.lblTopYStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTopXStatus
        '
        Me.lblTopXStatus.AutoSize = True
        Me.lblTopXStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTopXStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopXStatus.Location = New System.Drawing.Point(103, 53)
        Me.lblTopXStatus.Name = "lblTopXStatus"
        Me.lblTopXStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblTopXStatus.TabIndex = 47
        Me.lblTopXStatus.Text = "X"
        Me.lblTopXStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 20)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "X"
        '
        'tsTopOn
        '
        Me.tsTopOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsTopOn.Location = New System.Drawing.Point(196, 17)
        Me.tsTopOn.Name = "tsTopOn"
        Me.tsTopOn.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOn.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTopOn.Size = New System.Drawing.Size(50, 19)
        Me.tsTopOn.TabIndex = 42
        '
        'tsRollerOn
        '
        Me.tsRollerOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsRollerOn.Location = New System.Drawing.Point(192, 6)
        Me.tsRollerOn.Name = "tsRollerOn"
        Me.tsRollerOn.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRollerOn.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRollerOn.Size = New System.Drawing.Size(50, 19)
        Me.tsRollerOn.TabIndex = 43
        '
        'tlpBack
        '
        Me.tlpBack.ColumnCount = 2
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.56225!))
        Me.tlpBack.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.43775!))
        Me.tlpBack.Controls.Add(Me.lblBackZStatus, 1, 3)
        Me.tlpBack.Controls.Add(Me.lblBackYStatus, 1, 2)
        Me.tlpBack.Controls.Add(Me.lblBackXStatus, 1, 1)
        Me.tlpBack.Controls.Add(Me.Label24, 0, 1)
        Me.tlpBack.Controls.Add(Me.tsBackOn, 1, 0)
        Me.tlpBack.Controls.Add(Me.Label25, 0, 0)
        Me.tlpBack.Controls.Add(Me.Label26, 0, 2)
        Me.tlpBack.Controls.Add(Me.Label27, 0, 3)
        Me.tlpBack.Location = New System.Drawing.Point(3, 223)
        Me.tlpBack.Name = "tlpBack"
        Me.tlpBack.RowCount = 4
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBack.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBack.Size = New System.Drawing.Size(249, 214)
        Me.tlpBack.TabIndex = 50
        '
        'lblBackZStatus
        '
        Me.lblBackZStatus.AutoSize = True
        Me.lblBackZStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBackZStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackZStatus.Location = New System.Drawing.Point(103, 159)
        Me.lblBackZStatus.Name = "lblBackZStatus"
        Me.lblBackZStatus.Size = New System.Drawing.Size(143, 55)
        Me.lblBackZStatus.TabIndex = 49
        Me.lblBackZStatus.Text = "Z"
        Me.lblBackZStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackYStatus
        '
        Me.lblBackYStatus.AutoSize = True
        Me.lblBackYStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBackYStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackYStatus.Location = New System.Drawing.Point(103, 106)
        Me.lblBackYStatus.Name = "lblBackYStatus"
        Me.lblBackYStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblBackYStatus.TabIndex = 48
        Me.lblBackYStatus.Text = "Y"
        Me.lblBackYStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackXStatus
        '
        Me.lblBackXStatus.AutoSize = True
        Me.lblBackXStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBackXStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackXStatus.Location = New System.Drawing.Point(103, 53)
        Me.lblBackXStatus.Name = "lblBackXStatus"
        Me.lblBackXStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblBackXStatus.TabIndex = 47
        Me.lblBackXStatus.Text = "X"
        Me.lblBackXStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(40, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 20)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "X"
        '
        'tsBackOn
        '
        Me.tsBackOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsBackOn.Location = New System.Drawing.Point(196, 17)
        Me.tsBackOn.Name = "tsBackOn"
        Me.tsBackOn.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBackOn.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBackOn.Size = New System.Drawing.Size(50, 19)
        Me.tsBackOn.TabIndex = 42
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(20, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 24)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "BACK"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(40, 122)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 20)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Y"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(40, 176)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 20)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "Z"
        '
        'lblRoller2
        '
        Me.lblRoller2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRoller2.AutoSize = True
        Me.lblRoller2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller2.Location = New System.Drawing.Point(17, 130)
        Me.lblRoller2.Name = "lblRoller2"
        Me.lblRoller2.Size = New System.Drawing.Size(87, 20)
        Me.lblRoller2.TabIndex = 48
        Me.lblRoller2.Text = "ROLLER 2"
        '
        'lblRollers
        '
        Me.lblRollers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRollers.AutoSize = True
        Me.lblRollers.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRollers.Location = New System.Drawing.Point(13, 4)
        Me.lblRollers.Name = "lblRollers"
        Me.lblRollers.Size = New System.Drawing.Size(96, 24)
        Me.lblRollers.TabIndex = 5
        Me.lblRollers.Text = "ROLLERS"
        '
        'lblRoller1Status
        '
        Me.lblRoller1Status.AutoSize = True
        Me.lblRoller1Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoller1Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller1Status.Location = New System.Drawing.Point(125, 32)
        Me.lblRoller1Status.Name = "lblRoller1Status"
        Me.lblRoller1Status.Size = New System.Drawing.Size(117, 72)
        Me.lblRoller1Status.TabIndex = 45
        Me.lblRoller1Status.Text = "X"
        Me.lblRoller1Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpPusher
        '
        Me.tlpPusher.ColumnCount = 2
        Me.tlpPusher.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPusher.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPusher.Controls.Add(Me.Label33, 0, 0)
        Me.tlpPusher.Controls.Add(Me.tsPusherOn, 1, 0)
        Me.tlpPusher.Controls.Add(Me.lblPusherStatus, 1, 1)
        Me.tlpPusher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPusher.Location = New System.Drawing.Point(3, 333)
        Me.tlpPusher.Name = "tlpPusher"
        Me.tlpPusher.RowCount = 3
        Me.tlpPusher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.46205!))
        Me.tlpPusher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 79.53796!))
        Me.tlpPusher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.tlpPusher.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPusher.Size = New System.Drawing.Size(245, 324)
        Me.tlpPusher.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(87, 24)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "PUSHER"
        '
        'tsPusherOn
        '
        Me.tsPusherOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsPusherOn.Location = New System.Drawing.Point(192, 9)
        Me.tsPusherOn.Name = "tsPusherOn"
        Me.tsPusherOn.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPusherOn.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPusherOn.Size = New System.Drawing.Size(50, 19)
        Me.tsPusherOn.TabIndex = 43
        '
        'lblPusherStatus
        '
        Me.lblPusherStatus.AutoSize = True
        Me.lblPusherStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPusherStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPusherStatus.Location = New System.Drawing.Point(125, 38)
        Me.lblPusherStatus.Name = "lblPusherStatus"
        Me.lblPusherStatus.Size = New System.Drawing.Size(117, 147)
        Me.lblPusherStatus.TabIndex = 45
        Me.lblPusherStatus.Text = "X"
        Me.lblPusherStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoller1
        '
        Me.lblRoller1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRoller1.AutoSize = True
        Me.lblRoller1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller1.Location = New System.Drawing.Point(17, 58)
        Me.lblRoller1.Name = "lblRoller1"
        Me.lblRoller1.Size = New System.Drawing.Size(87, 20)
        Me.lblRoller1.TabIndex = 46
        Me.lblRoller1.Text = "ROLLER 1"
        '
        'lblRoller2Status
        '
        Me.lblRoller2Status.AutoSize = True
        Me.lblRoller2Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoller2Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller2Status.Location = New System.Drawing.Point(125, 104)
        Me.lblRoller2Status.Name = "lblRoller2Status"
        Me.lblRoller2Status.Size = New System.Drawing.Size(117, 72)
        Me.lblRoller2Status.TabIndex = 49
        Me.lblRoller2Status.Text = "X"
        Me.lblRoller2Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpRoller
        '
        Me.tlpRoller.ColumnCount = 2
        Me.tlpRoller.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRoller.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRoller.Controls.Add(Me.lblRoller1, 0, 1)
        Me.tlpRoller.Controls.Add(Me.lblRollers, 0, 0)
        Me.tlpRoller.Controls.Add(Me.tsRollerOn, 1, 0)
        Me.tlpRoller.Controls.Add(Me.lblRoller1Status, 1, 1)
        Me.tlpRoller.Controls.Add(Me.Label8, 0, 4)
        Me.tlpRoller.Controls.Add(Me.lblRoller2Status, 1, 2)
        Me.tlpRoller.Controls.Add(Me.lblRoller2, 0, 2)
        Me.tlpRoller.Controls.Add(Me.Label5, 0, 3)
        Me.tlpRoller.Controls.Add(Me.lblRoller3Status, 1, 3)
        Me.tlpRoller.Controls.Add(Me.lblRoller4Status, 1, 4)
        Me.tlpRoller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRoller.Location = New System.Drawing.Point(3, 3)
        Me.tlpRoller.Name = "tlpRoller"
        Me.tlpRoller.RowCount = 5
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.5!))
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.5!))
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.5!))
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.5!))
        Me.tlpRoller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRoller.Size = New System.Drawing.Size(245, 324)
        Me.tlpRoller.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 20)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "ROLLER 4"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 20)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "ROLLER 3"
        '
        'lblRoller3Status
        '
        Me.lblRoller3Status.AutoSize = True
        Me.lblRoller3Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoller3Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller3Status.Location = New System.Drawing.Point(125, 176)
        Me.lblRoller3Status.Name = "lblRoller3Status"
        Me.lblRoller3Status.Size = New System.Drawing.Size(117, 72)
        Me.lblRoller3Status.TabIndex = 52
        Me.lblRoller3Status.Text = "X"
        Me.lblRoller3Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoller4Status
        '
        Me.lblRoller4Status.AutoSize = True
        Me.lblRoller4Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRoller4Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoller4Status.Location = New System.Drawing.Point(125, 248)
        Me.lblRoller4Status.Name = "lblRoller4Status"
        Me.lblRoller4Status.Size = New System.Drawing.Size(117, 76)
        Me.lblRoller4Status.TabIndex = 53
        Me.lblRoller4Status.Text = "X"
        Me.lblRoller4Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.tlpPusher, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.picPusher, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.picRollers, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tlpRoller, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(511, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(502, 660)
        Me.TableLayoutPanel8.TabIndex = 1
        '
        'picPusher
        '
        Me.picPusher.BackColor = System.Drawing.Color.White
        Me.picPusher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPusher.Image = My.Resources.Resources.RhinoPusher_Left
        Me.picPusher.Location = New System.Drawing.Point(254, 333)
        Me.picPusher.Name = "picPusher"
        Me.picPusher.Size = New System.Drawing.Size(245, 318)
        Me.picPusher.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPusher.TabIndex = 2
        Me.picPusher.TabStop = False
        '
        'picRollers
        '
        Me.picRollers.BackColor = System.Drawing.Color.White
        Me.picRollers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRollers.Image = My.Resources.Resources.RF9500_300_Inffed_Outfeed
        Me.picRollers.Location = New System.Drawing.Point(254, 3)
        Me.picRollers.Name = "picRollers"
        Me.picRollers.Size = New System.Drawing.Size(245, 318)
        Me.picRollers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRollers.TabIndex = 3
        Me.picRollers.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "TOP"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Y"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Z"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(447, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "HOME AXIS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'btnHome
        '
        Me.btnHome.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHome.BackColor = System.Drawing.Color.Green
        Me.btnHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.ForeColor = System.Drawing.Color.White
        Me.btnHome.Location = New System.Drawing.Point(265, 8)
        Me.btnHome.Margin = New System.Windows.Forms.Padding(3, 3, 30, 3)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(131, 43)
        Me.btnHome.TabIndex = 61
        Me.btnHome.Text = "HOME"
        Me.btnHome.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnHome, 1, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(35, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(175, 24)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "MULTITHREADING"
        Me.Label7.Visible = False
        '
        'tsMultithreading
        '
        Me.tsMultithreading.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsMultithreading.Checked = True
        Me.tsMultithreading.Location = New System.Drawing.Point(216, 20)
        Me.tsMultithreading.Name = "tsMultithreading"
        Me.tsMultithreading.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMultithreading.Size = New System.Drawing.Size(50, 19)
        Me.tsMultithreading.TabIndex = 43
        Me.tsMultithreading.Visible = False
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel14.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tsMultithreading, 1, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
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
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.Control
        Me.Panel11.Controls.Add(Me.tlpBottomMenu)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 706)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1022, 60)
        Me.Panel11.TabIndex = 115
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Silver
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 766)
        Me.TableLayoutPanel1.TabIndex = 4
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
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel8, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1016, 666)
        Me.TableLayoutPanel2.TabIndex = 116
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.45963!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 247.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.picTop, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tlpTop, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tlpBack, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.tlpBottom, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.picBack, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.picBottom, 1, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(502, 660)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.White
        Me.picTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTop.Image = My.Resources.Resources.RF1400_500_TP21
        Me.picTop.Location = New System.Drawing.Point(258, 3)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(239, 214)
        Me.picTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTop.TabIndex = 44
        Me.picTop.TabStop = False
        '
        'tlpTop
        '
        Me.tlpTop.ColumnCount = 2
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.56225!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.43775!))
        Me.tlpTop.Controls.Add(Me.lblTopZStatus, 1, 3)
        Me.tlpTop.Controls.Add(Me.lblTopYStatus, 1, 2)
        Me.tlpTop.Controls.Add(Me.lblTopXStatus, 1, 1)
        Me.tlpTop.Controls.Add(Me.Label6, 0, 1)
        Me.tlpTop.Controls.Add(Me.tsTopOn, 1, 0)
        Me.tlpTop.Controls.Add(Me.Label1, 0, 0)
        Me.tlpTop.Controls.Add(Me.Label2, 0, 2)
        Me.tlpTop.Controls.Add(Me.Label4, 0, 3)
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTop.Location = New System.Drawing.Point(3, 3)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 4
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpTop.Size = New System.Drawing.Size(249, 214)
        Me.tlpTop.TabIndex = 43
        '
        'tlpBottom
        '
        Me.tlpBottom.ColumnCount = 2
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.56225!))
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.43775!))
        Me.tlpBottom.Controls.Add(Me.lblBottomZStatus, 1, 3)
        Me.tlpBottom.Controls.Add(Me.lblBottomYStatus, 1, 2)
        Me.tlpBottom.Controls.Add(Me.lblBottomXStatus, 1, 1)
        Me.tlpBottom.Controls.Add(Me.Label17, 0, 1)
        Me.tlpBottom.Controls.Add(Me.tsBottomOn, 1, 0)
        Me.tlpBottom.Controls.Add(Me.Label18, 0, 0)
        Me.tlpBottom.Controls.Add(Me.Label19, 0, 2)
        Me.tlpBottom.Controls.Add(Me.Label20, 0, 3)
        Me.tlpBottom.Location = New System.Drawing.Point(3, 443)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 4
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBottom.Size = New System.Drawing.Size(249, 214)
        Me.tlpBottom.TabIndex = 49
        '
        'lblBottomZStatus
        '
        Me.lblBottomZStatus.AutoSize = True
        Me.lblBottomZStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBottomZStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomZStatus.Location = New System.Drawing.Point(103, 159)
        Me.lblBottomZStatus.Name = "lblBottomZStatus"
        Me.lblBottomZStatus.Size = New System.Drawing.Size(143, 55)
        Me.lblBottomZStatus.TabIndex = 49
        Me.lblBottomZStatus.Text = "Z"
        Me.lblBottomZStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBottomYStatus
        '
        Me.lblBottomYStatus.AutoSize = True
        Me.lblBottomYStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBottomYStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomYStatus.Location = New System.Drawing.Point(103, 106)
        Me.lblBottomYStatus.Name = "lblBottomYStatus"
        Me.lblBottomYStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblBottomYStatus.TabIndex = 48
        Me.lblBottomYStatus.Text = "Y"
        Me.lblBottomYStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBottomXStatus
        '
        Me.lblBottomXStatus.AutoSize = True
        Me.lblBottomXStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBottomXStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomXStatus.Location = New System.Drawing.Point(103, 53)
        Me.lblBottomXStatus.Name = "lblBottomXStatus"
        Me.lblBottomXStatus.Size = New System.Drawing.Size(143, 53)
        Me.lblBottomXStatus.TabIndex = 47
        Me.lblBottomXStatus.Text = "X"
        Me.lblBottomXStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(40, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 20)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "X"
        '
        'tsBottomOn
        '
        Me.tsBottomOn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsBottomOn.Location = New System.Drawing.Point(196, 17)
        Me.tsBottomOn.Name = "tsBottomOn"
        Me.tsBottomOn.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOn.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsBottomOn.Size = New System.Drawing.Size(50, 19)
        Me.tsBottomOn.TabIndex = 42
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 24)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "BOTTOM"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(40, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 20)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Y"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(40, 176)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 20)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "Z"
        '
        'picBack
        '
        Me.picBack.BackColor = System.Drawing.Color.White
        Me.picBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBack.Image = My.Resources.Resources.RF1400_500_BK21
        Me.picBack.Location = New System.Drawing.Point(258, 223)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(239, 214)
        Me.picBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBack.TabIndex = 47
        Me.picBack.TabStop = False
        '
        'picBottom
        '
        Me.picBottom.BackColor = System.Drawing.Color.White
        Me.picBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBottom.Image = My.Resources.Resources.RF1400_500_BT21
        Me.picBottom.Location = New System.Drawing.Point(258, 443)
        Me.picBottom.Name = "picBottom"
        Me.picBottom.Size = New System.Drawing.Size(239, 214)
        Me.picBottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBottom.TabIndex = 46
        Me.picBottom.TabStop = False
        '
        'ctlHomeMultithreadingDoor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlHomeMultithreadingDoor"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.tlpBack.ResumeLayout(False)
        Me.tlpBack.PerformLayout()
        Me.tlpPusher.ResumeLayout(False)
        Me.tlpPusher.PerformLayout()
        Me.tlpRoller.ResumeLayout(False)
        Me.tlpRoller.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.picPusher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRollers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTopZStatus As System.Windows.Forms.Label
    Friend WithEvents lblTopYStatus As System.Windows.Forms.Label
    Friend WithEvents lblTopXStatus As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tsTopOn As JCS.ToggleSwitch
    Friend WithEvents tsRollerOn As JCS.ToggleSwitch
    Friend WithEvents tlpBack As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBackZStatus As System.Windows.Forms.Label
    Friend WithEvents lblBackYStatus As System.Windows.Forms.Label
    Friend WithEvents lblBackXStatus As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tsBackOn As JCS.ToggleSwitch
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblRoller2 As System.Windows.Forms.Label
    Friend WithEvents lblRollers As System.Windows.Forms.Label
    Friend WithEvents lblRoller1Status As System.Windows.Forms.Label
    Friend WithEvents tlpPusher As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents tsPusherOn As JCS.ToggleSwitch
    Friend WithEvents lblPusherStatus As System.Windows.Forms.Label
    Friend WithEvents lblRoller1 As System.Windows.Forms.Label
    Friend WithEvents lblRoller2Status As System.Windows.Forms.Label
    Friend WithEvents picPusher As System.Windows.Forms.PictureBox
    Friend WithEvents picRollers As System.Windows.Forms.PictureBox
    Friend WithEvents tlpRoller As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents btnHome As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tsMultithreading As JCS.ToggleSwitch
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents picTop As PictureBox
    Friend WithEvents tlpTop As TableLayoutPanel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents tlpBottom As TableLayoutPanel
    Friend WithEvents lblBottomZStatus As Label
    Friend WithEvents lblBottomYStatus As Label
    Friend WithEvents lblBottomXStatus As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents tsBottomOn As JCS.ToggleSwitch
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents picBottom As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblRoller3Status As Label
    Friend WithEvents lblRoller4Status As Label
End Class
