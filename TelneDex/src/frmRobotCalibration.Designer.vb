Partial Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnHomeCarousel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSaveOffsets = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnFront = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnTop = New System.Windows.Forms.Button()
        Me.txtFrontZ = New System.Windows.Forms.TextBox()
        Me.txtFrontY = New System.Windows.Forms.TextBox()
        Me.txtFrontX = New System.Windows.Forms.TextBox()
        Me.txtBackZ = New System.Windows.Forms.TextBox()
        Me.txtBackY = New System.Windows.Forms.TextBox()
        Me.txtBackX = New System.Windows.Forms.TextBox()
        Me.txtTopZ = New System.Windows.Forms.TextBox()
        Me.txtTopY = New System.Windows.Forms.TextBox()
        Me.txtTopX = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnFront2 = New System.Windows.Forms.Button()
        Me.btnBack2 = New System.Windows.Forms.Button()
        Me.btnTop2 = New System.Windows.Forms.Button()
        Me.txt2FrontZ = New System.Windows.Forms.TextBox()
        Me.txt2FrontY = New System.Windows.Forms.TextBox()
        Me.txt2FrontX = New System.Windows.Forms.TextBox()
        Me.txt2BackZ = New System.Windows.Forms.TextBox()
        Me.txt2BackY = New System.Windows.Forms.TextBox()
        Me.txt2BackX = New System.Windows.Forms.TextBox()
        Me.txt2TopZ = New System.Windows.Forms.TextBox()
        Me.txt2TopY = New System.Windows.Forms.TextBox()
        Me.txt2TopX = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnBottom2 = New System.Windows.Forms.Button()
        Me.txt2BottomZ = New System.Windows.Forms.TextBox()
        Me.txt2BottomY = New System.Windows.Forms.TextBox()
        Me.txt2BottomX = New System.Windows.Forms.TextBox()
        Me.btnBottom = New System.Windows.Forms.Button()
        Me.txtBottomZ = New System.Windows.Forms.TextBox()
        Me.txtBottomY = New System.Windows.Forms.TextBox()
        Me.txtBottomX = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblJogInterval = New System.Windows.Forms.Label()
        Me.BackZ_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontZ_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomZ_minus_32 = New System.Windows.Forms.Button()
        Me.TopZ_Minus_32 = New System.Windows.Forms.Button()
        Me.BackZ_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontZ_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomZ_Plus_32 = New System.Windows.Forms.Button()
        Me.TopZ_plus_32 = New System.Windows.Forms.Button()
        Me.BackY_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontY_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomY_Plus_32 = New System.Windows.Forms.Button()
        Me.BackX_Plus_32 = New System.Windows.Forms.Button()
        Me.FrontX_Plus_32 = New System.Windows.Forms.Button()
        Me.BottomX_Plus_32 = New System.Windows.Forms.Button()
        Me.BackY_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontY_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomY_Minus_32 = New System.Windows.Forms.Button()
        Me.BackX_Minus_32 = New System.Windows.Forms.Button()
        Me.FrontX_Minus_32 = New System.Windows.Forms.Button()
        Me.BottomX_Minus_32 = New System.Windows.Forms.Button()
        Me.TopY_plus_32 = New System.Windows.Forms.Button()
        Me.TopY_minus_32 = New System.Windows.Forms.Button()
        Me.TopX_Plus_32 = New System.Windows.Forms.Button()
        Me.TopX_Minus_32 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BACK2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.BACK2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.BACK2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.FRONT2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.BOTTOM2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Z_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Z_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Y_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2Y_MINUS_32 = New System.Windows.Forms.Button()
        Me.TOP2X_PLUS_32 = New System.Windows.Forms.Button()
        Me.TOP2X_MINUS_32 = New System.Windows.Forms.Button()
        Me.btnPreloadTop = New System.Windows.Forms.Button()
        Me.btnPreloadBack = New System.Windows.Forms.Button()
        Me.btnPreloadBottom = New System.Windows.Forms.Button()
        Me.btnPreloadFront = New System.Windows.Forms.Button()
        Me.btnPreloadCarousel = New System.Windows.Forms.Button()
        Me.btnRotationalOrgin = New System.Windows.Forms.Button()
        Me.txtRotationalOrgin = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtRobotLocation = New System.Windows.Forms.TextBox()
        Me.BtnStepRobot = New System.Windows.Forms.Button()
        Me.txtStepRobot = New System.Windows.Forms.TextBox()
        Me.lstRobotPositions = New System.Windows.Forms.CheckedListBox()
        Me.lblGripperRed = New System.Windows.Forms.Label()
        Me.chkGripperBlue = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHomeCarousel
        '
        Me.btnHomeCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnHomeCarousel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHomeCarousel.FlatAppearance.BorderSize = 4
        Me.btnHomeCarousel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeCarousel.ForeColor = System.Drawing.Color.White
        Me.btnHomeCarousel.Location = New System.Drawing.Point(563, 577)
        Me.btnHomeCarousel.Name = "btnHomeCarousel"
        Me.btnHomeCarousel.Size = New System.Drawing.Size(124, 45)
        Me.btnHomeCarousel.TabIndex = 26
        Me.btnHomeCarousel.TabStop = False
        Me.btnHomeCarousel.Text = "Home Carousel"
        Me.btnHomeCarousel.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(711, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 24)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Z"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(469, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 24)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(222, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 24)
        Me.Label3.TabIndex = 191
        Me.Label3.Text = "X"
        '
        'btnSaveOffsets
        '
        Me.btnSaveOffsets.BackColor = System.Drawing.Color.DimGray
        Me.btnSaveOffsets.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSaveOffsets.FlatAppearance.BorderSize = 4
        Me.btnSaveOffsets.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveOffsets.ForeColor = System.Drawing.Color.White
        Me.btnSaveOffsets.Location = New System.Drawing.Point(756, 578)
        Me.btnSaveOffsets.Name = "btnSaveOffsets"
        Me.btnSaveOffsets.Size = New System.Drawing.Size(106, 43)
        Me.btnSaveOffsets.TabIndex = 25
        Me.btnSaveOffsets.Text = "SAVE"
        Me.btnSaveOffsets.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Red
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExit.FlatAppearance.BorderSize = 4
        Me.btnExit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(868, 578)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(106, 43)
        Me.btnExit.TabIndex = 27
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnFront
        '
        Me.btnFront.BackColor = System.Drawing.Color.DimGray
        Me.btnFront.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront.FlatAppearance.BorderSize = 4
        Me.btnFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront.ForeColor = System.Drawing.Color.White
        Me.btnFront.Location = New System.Drawing.Point(5, 196)
        Me.btnFront.Name = "btnFront"
        Me.btnFront.Size = New System.Drawing.Size(100, 43)
        Me.btnFront.TabIndex = 188
        Me.btnFront.TabStop = False
        Me.btnFront.Text = "FRONT"
        Me.btnFront.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.DimGray
        Me.btnBack.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBack.FlatAppearance.BorderSize = 4
        Me.btnBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(5, 245)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(100, 43)
        Me.btnBack.TabIndex = 187
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "BACK"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnTop
        '
        Me.btnTop.BackColor = System.Drawing.Color.DimGray
        Me.btnTop.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop.FlatAppearance.BorderSize = 4
        Me.btnTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop.ForeColor = System.Drawing.Color.White
        Me.btnTop.Location = New System.Drawing.Point(5, 98)
        Me.btnTop.Name = "btnTop"
        Me.btnTop.Size = New System.Drawing.Size(100, 43)
        Me.btnTop.TabIndex = 185
        Me.btnTop.TabStop = False
        Me.btnTop.Text = "TOP"
        Me.btnTop.UseVisualStyleBackColor = False
        '
        'txtFrontZ
        '
        Me.txtFrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontZ.Location = New System.Drawing.Point(677, 201)
        Me.txtFrontZ.Name = "txtFrontZ"
        Me.txtFrontZ.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontZ.TabIndex = 9
        Me.txtFrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontY
        '
        Me.txtFrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontY.Location = New System.Drawing.Point(433, 201)
        Me.txtFrontY.Name = "txtFrontY"
        Me.txtFrontY.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontY.TabIndex = 8
        Me.txtFrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontX
        '
        Me.txtFrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontX.Location = New System.Drawing.Point(185, 201)
        Me.txtFrontX.Name = "txtFrontX"
        Me.txtFrontX.Size = New System.Drawing.Size(94, 29)
        Me.txtFrontX.TabIndex = 7
        Me.txtFrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackZ
        '
        Me.txtBackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackZ.Location = New System.Drawing.Point(677, 250)
        Me.txtBackZ.Name = "txtBackZ"
        Me.txtBackZ.Size = New System.Drawing.Size(94, 29)
        Me.txtBackZ.TabIndex = 12
        Me.txtBackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackY
        '
        Me.txtBackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackY.Location = New System.Drawing.Point(433, 251)
        Me.txtBackY.Name = "txtBackY"
        Me.txtBackY.Size = New System.Drawing.Size(94, 29)
        Me.txtBackY.TabIndex = 11
        Me.txtBackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBackX
        '
        Me.txtBackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackX.Location = New System.Drawing.Point(185, 250)
        Me.txtBackX.Name = "txtBackX"
        Me.txtBackX.Size = New System.Drawing.Size(94, 29)
        Me.txtBackX.TabIndex = 10
        Me.txtBackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopZ
        '
        Me.txtTopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopZ.Location = New System.Drawing.Point(677, 104)
        Me.txtTopZ.Name = "txtTopZ"
        Me.txtTopZ.Size = New System.Drawing.Size(94, 29)
        Me.txtTopZ.TabIndex = 3
        Me.txtTopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopY
        '
        Me.txtTopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopY.Location = New System.Drawing.Point(433, 104)
        Me.txtTopY.Name = "txtTopY"
        Me.txtTopY.Size = New System.Drawing.Size(94, 29)
        Me.txtTopY.TabIndex = 2
        Me.txtTopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopX
        '
        Me.txtTopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopX.Location = New System.Drawing.Point(185, 104)
        Me.txtTopX.Name = "txtTopX"
        Me.txtTopX.Size = New System.Drawing.Size(94, 29)
        Me.txtTopX.TabIndex = 1
        Me.txtTopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(228, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(406, 37)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "ROBOT SLIDE OFFSETS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(711, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 24)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Z"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(469, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 24)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "Y"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(222, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 24)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "X"
        '
        'btnFront2
        '
        Me.btnFront2.BackColor = System.Drawing.Color.DimGray
        Me.btnFront2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFront2.FlatAppearance.BorderSize = 4
        Me.btnFront2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFront2.ForeColor = System.Drawing.Color.White
        Me.btnFront2.Location = New System.Drawing.Point(5, 158)
        Me.btnFront2.Name = "btnFront2"
        Me.btnFront2.Size = New System.Drawing.Size(100, 43)
        Me.btnFront2.TabIndex = 210
        Me.btnFront2.TabStop = False
        Me.btnFront2.Text = "FRONT"
        Me.btnFront2.UseVisualStyleBackColor = False
        '
        'btnBack2
        '
        Me.btnBack2.BackColor = System.Drawing.Color.DimGray
        Me.btnBack2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBack2.FlatAppearance.BorderSize = 4
        Me.btnBack2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack2.ForeColor = System.Drawing.Color.White
        Me.btnBack2.Location = New System.Drawing.Point(5, 207)
        Me.btnBack2.Name = "btnBack2"
        Me.btnBack2.Size = New System.Drawing.Size(100, 43)
        Me.btnBack2.TabIndex = 209
        Me.btnBack2.TabStop = False
        Me.btnBack2.Text = "BACK"
        Me.btnBack2.UseVisualStyleBackColor = False
        '
        'btnTop2
        '
        Me.btnTop2.BackColor = System.Drawing.Color.DimGray
        Me.btnTop2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTop2.FlatAppearance.BorderSize = 4
        Me.btnTop2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTop2.ForeColor = System.Drawing.Color.White
        Me.btnTop2.Location = New System.Drawing.Point(5, 55)
        Me.btnTop2.Name = "btnTop2"
        Me.btnTop2.Size = New System.Drawing.Size(100, 43)
        Me.btnTop2.TabIndex = 207
        Me.btnTop2.TabStop = False
        Me.btnTop2.Text = "TOP"
        Me.btnTop2.UseVisualStyleBackColor = False
        '
        'txt2FrontZ
        '
        Me.txt2FrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontZ.Location = New System.Drawing.Point(677, 163)
        Me.txt2FrontZ.Name = "txt2FrontZ"
        Me.txt2FrontZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontZ.TabIndex = 21
        Me.txt2FrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2FrontY
        '
        Me.txt2FrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontY.Location = New System.Drawing.Point(433, 163)
        Me.txt2FrontY.Name = "txt2FrontY"
        Me.txt2FrontY.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontY.TabIndex = 20
        Me.txt2FrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2FrontX
        '
        Me.txt2FrontX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2FrontX.Location = New System.Drawing.Point(185, 163)
        Me.txt2FrontX.Name = "txt2FrontX"
        Me.txt2FrontX.Size = New System.Drawing.Size(94, 29)
        Me.txt2FrontX.TabIndex = 19
        Me.txt2FrontX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackZ
        '
        Me.txt2BackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackZ.Location = New System.Drawing.Point(677, 212)
        Me.txt2BackZ.Name = "txt2BackZ"
        Me.txt2BackZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackZ.TabIndex = 24
        Me.txt2BackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackY
        '
        Me.txt2BackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackY.Location = New System.Drawing.Point(433, 212)
        Me.txt2BackY.Name = "txt2BackY"
        Me.txt2BackY.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackY.TabIndex = 23
        Me.txt2BackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BackX
        '
        Me.txt2BackX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BackX.Location = New System.Drawing.Point(185, 212)
        Me.txt2BackX.Name = "txt2BackX"
        Me.txt2BackX.Size = New System.Drawing.Size(94, 29)
        Me.txt2BackX.TabIndex = 22
        Me.txt2BackX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopZ
        '
        Me.txt2TopZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopZ.Location = New System.Drawing.Point(677, 60)
        Me.txt2TopZ.Name = "txt2TopZ"
        Me.txt2TopZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopZ.TabIndex = 15
        Me.txt2TopZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopY
        '
        Me.txt2TopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopY.Location = New System.Drawing.Point(433, 60)
        Me.txt2TopY.Name = "txt2TopY"
        Me.txt2TopY.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopY.TabIndex = 14
        Me.txt2TopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2TopX
        '
        Me.txt2TopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2TopX.Location = New System.Drawing.Point(185, 60)
        Me.txt2TopX.Name = "txt2TopX"
        Me.txt2TopX.Size = New System.Drawing.Size(94, 29)
        Me.txt2TopX.TabIndex = 13
        Me.txt2TopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(247, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(324, 24)
        Me.Label8.TabIndex = 214
        Me.Label8.Text = "TOP / BACK / OFFSETS - CROSSED"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(231, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 24)
        Me.Label9.TabIndex = 215
        Me.Label9.Text = "BOTTOM / FRONT OFFSETS - UNCROSSED"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBottom2
        '
        Me.btnBottom2.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom2.FlatAppearance.BorderSize = 4
        Me.btnBottom2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom2.ForeColor = System.Drawing.Color.White
        Me.btnBottom2.Location = New System.Drawing.Point(5, 108)
        Me.btnBottom2.Name = "btnBottom2"
        Me.btnBottom2.Size = New System.Drawing.Size(100, 43)
        Me.btnBottom2.TabIndex = 219
        Me.btnBottom2.TabStop = False
        Me.btnBottom2.Text = "BOTTOM"
        Me.btnBottom2.UseVisualStyleBackColor = False
        '
        'txt2BottomZ
        '
        Me.txt2BottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomZ.Location = New System.Drawing.Point(677, 113)
        Me.txt2BottomZ.Name = "txt2BottomZ"
        Me.txt2BottomZ.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomZ.TabIndex = 18
        Me.txt2BottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BottomY
        '
        Me.txt2BottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomY.Location = New System.Drawing.Point(433, 113)
        Me.txt2BottomY.Name = "txt2BottomY"
        Me.txt2BottomY.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomY.TabIndex = 17
        Me.txt2BottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2BottomX
        '
        Me.txt2BottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2BottomX.Location = New System.Drawing.Point(185, 113)
        Me.txt2BottomX.Name = "txt2BottomX"
        Me.txt2BottomX.Size = New System.Drawing.Size(94, 29)
        Me.txt2BottomX.TabIndex = 16
        Me.txt2BottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBottom
        '
        Me.btnBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnBottom.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBottom.FlatAppearance.BorderSize = 4
        Me.btnBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBottom.ForeColor = System.Drawing.Color.White
        Me.btnBottom.Location = New System.Drawing.Point(5, 147)
        Me.btnBottom.Name = "btnBottom"
        Me.btnBottom.Size = New System.Drawing.Size(100, 43)
        Me.btnBottom.TabIndex = 223
        Me.btnBottom.TabStop = False
        Me.btnBottom.Text = "BOTTOM"
        Me.btnBottom.UseVisualStyleBackColor = False
        '
        'txtBottomZ
        '
        Me.txtBottomZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomZ.Location = New System.Drawing.Point(677, 152)
        Me.txtBottomZ.Name = "txtBottomZ"
        Me.txtBottomZ.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomZ.TabIndex = 6
        Me.txtBottomZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomY
        '
        Me.txtBottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomY.Location = New System.Drawing.Point(433, 153)
        Me.txtBottomY.Name = "txtBottomY"
        Me.txtBottomY.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomY.TabIndex = 5
        Me.txtBottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomX
        '
        Me.txtBottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomX.Location = New System.Drawing.Point(185, 153)
        Me.txtBottomX.Name = "txtBottomX"
        Me.txtBottomX.Size = New System.Drawing.Size(94, 29)
        Me.txtBottomX.TabIndex = 4
        Me.txtBottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblJogInterval)
        Me.Panel1.Controls.Add(Me.BackZ_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontZ_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomZ_minus_32)
        Me.Panel1.Controls.Add(Me.TopZ_Minus_32)
        Me.Panel1.Controls.Add(Me.BackZ_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontZ_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomZ_Plus_32)
        Me.Panel1.Controls.Add(Me.TopZ_plus_32)
        Me.Panel1.Controls.Add(Me.BackY_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontY_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomY_Plus_32)
        Me.Panel1.Controls.Add(Me.BackX_Plus_32)
        Me.Panel1.Controls.Add(Me.FrontX_Plus_32)
        Me.Panel1.Controls.Add(Me.BottomX_Plus_32)
        Me.Panel1.Controls.Add(Me.BackY_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontY_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomY_Minus_32)
        Me.Panel1.Controls.Add(Me.BackX_Minus_32)
        Me.Panel1.Controls.Add(Me.FrontX_Minus_32)
        Me.Panel1.Controls.Add(Me.BottomX_Minus_32)
        Me.Panel1.Controls.Add(Me.TopY_plus_32)
        Me.Panel1.Controls.Add(Me.TopY_minus_32)
        Me.Panel1.Controls.Add(Me.TopX_Plus_32)
        Me.Panel1.Controls.Add(Me.TopX_Minus_32)
        Me.Panel1.Controls.Add(Me.btnBottom)
        Me.Panel1.Controls.Add(Me.txtBottomZ)
        Me.Panel1.Controls.Add(Me.txtBottomY)
        Me.Panel1.Controls.Add(Me.txtBottomX)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnFront)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.btnTop)
        Me.Panel1.Controls.Add(Me.txtFrontZ)
        Me.Panel1.Controls.Add(Me.txtFrontY)
        Me.Panel1.Controls.Add(Me.txtFrontX)
        Me.Panel1.Controls.Add(Me.txtBackZ)
        Me.Panel1.Controls.Add(Me.txtBackY)
        Me.Panel1.Controls.Add(Me.txtBackX)
        Me.Panel1.Controls.Add(Me.txtTopZ)
        Me.Panel1.Controls.Add(Me.txtTopY)
        Me.Panel1.Controls.Add(Me.txtTopX)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(7, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(842, 297)
        Me.Panel1.TabIndex = 224
        '
        'lblJogInterval
        '
        Me.lblJogInterval.AutoSize = True
        Me.lblJogInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogInterval.ForeColor = System.Drawing.Color.Red
        Me.lblJogInterval.Location = New System.Drawing.Point(24, 33)
        Me.lblJogInterval.Name = "lblJogInterval"
        Me.lblJogInterval.Size = New System.Drawing.Size(150, 24)
        Me.lblJogInterval.TabIndex = 248
        Me.lblJogInterval.Text = "Jog Interval: 1/32"
        '
        'BackZ_Minus_32
        '
        Me.BackZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackZ_Minus_32.Location = New System.Drawing.Point(617, 249)
        Me.BackZ_Minus_32.Name = "BackZ_Minus_32"
        Me.BackZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackZ_Minus_32.TabIndex = 247
        Me.BackZ_Minus_32.TabStop = False
        Me.BackZ_Minus_32.Text = "-"
        Me.BackZ_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontZ_Minus_32
        '
        Me.FrontZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontZ_Minus_32.Location = New System.Drawing.Point(617, 200)
        Me.FrontZ_Minus_32.Name = "FrontZ_Minus_32"
        Me.FrontZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontZ_Minus_32.TabIndex = 246
        Me.FrontZ_Minus_32.TabStop = False
        Me.FrontZ_Minus_32.Text = "-"
        Me.FrontZ_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomZ_minus_32
        '
        Me.BottomZ_minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomZ_minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomZ_minus_32.FlatAppearance.BorderSize = 4
        Me.BottomZ_minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomZ_minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomZ_minus_32.Location = New System.Drawing.Point(617, 151)
        Me.BottomZ_minus_32.Name = "BottomZ_minus_32"
        Me.BottomZ_minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomZ_minus_32.TabIndex = 245
        Me.BottomZ_minus_32.TabStop = False
        Me.BottomZ_minus_32.Text = "-"
        Me.BottomZ_minus_32.UseVisualStyleBackColor = False
        '
        'TopZ_Minus_32
        '
        Me.TopZ_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopZ_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopZ_Minus_32.FlatAppearance.BorderSize = 4
        Me.TopZ_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopZ_Minus_32.ForeColor = System.Drawing.Color.White
        Me.TopZ_Minus_32.Location = New System.Drawing.Point(617, 102)
        Me.TopZ_Minus_32.Name = "TopZ_Minus_32"
        Me.TopZ_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopZ_Minus_32.TabIndex = 244
        Me.TopZ_Minus_32.TabStop = False
        Me.TopZ_Minus_32.Text = "-"
        Me.TopZ_Minus_32.UseVisualStyleBackColor = False
        '
        'BackZ_Plus_32
        '
        Me.BackZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackZ_Plus_32.Location = New System.Drawing.Point(777, 249)
        Me.BackZ_Plus_32.Name = "BackZ_Plus_32"
        Me.BackZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackZ_Plus_32.TabIndex = 243
        Me.BackZ_Plus_32.TabStop = False
        Me.BackZ_Plus_32.Text = "+"
        Me.BackZ_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontZ_Plus_32
        '
        Me.FrontZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontZ_Plus_32.Location = New System.Drawing.Point(777, 200)
        Me.FrontZ_Plus_32.Name = "FrontZ_Plus_32"
        Me.FrontZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontZ_Plus_32.TabIndex = 242
        Me.FrontZ_Plus_32.TabStop = False
        Me.FrontZ_Plus_32.Text = "+"
        Me.FrontZ_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomZ_Plus_32
        '
        Me.BottomZ_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomZ_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomZ_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomZ_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomZ_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomZ_Plus_32.Location = New System.Drawing.Point(777, 151)
        Me.BottomZ_Plus_32.Name = "BottomZ_Plus_32"
        Me.BottomZ_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomZ_Plus_32.TabIndex = 241
        Me.BottomZ_Plus_32.TabStop = False
        Me.BottomZ_Plus_32.Text = "+"
        Me.BottomZ_Plus_32.UseVisualStyleBackColor = False
        '
        'TopZ_plus_32
        '
        Me.TopZ_plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopZ_plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopZ_plus_32.FlatAppearance.BorderSize = 4
        Me.TopZ_plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopZ_plus_32.ForeColor = System.Drawing.Color.White
        Me.TopZ_plus_32.Location = New System.Drawing.Point(777, 102)
        Me.TopZ_plus_32.Name = "TopZ_plus_32"
        Me.TopZ_plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopZ_plus_32.TabIndex = 240
        Me.TopZ_plus_32.TabStop = False
        Me.TopZ_plus_32.Text = "+"
        Me.TopZ_plus_32.UseVisualStyleBackColor = False
        '
        'BackY_Plus_32
        '
        Me.BackY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackY_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackY_Plus_32.Location = New System.Drawing.Point(533, 249)
        Me.BackY_Plus_32.Name = "BackY_Plus_32"
        Me.BackY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackY_Plus_32.TabIndex = 239
        Me.BackY_Plus_32.TabStop = False
        Me.BackY_Plus_32.Text = "+"
        Me.BackY_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontY_Plus_32
        '
        Me.FrontY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontY_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontY_Plus_32.Location = New System.Drawing.Point(533, 200)
        Me.FrontY_Plus_32.Name = "FrontY_Plus_32"
        Me.FrontY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontY_Plus_32.TabIndex = 238
        Me.FrontY_Plus_32.TabStop = False
        Me.FrontY_Plus_32.Text = "+"
        Me.FrontY_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomY_Plus_32
        '
        Me.BottomY_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomY_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomY_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomY_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomY_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomY_Plus_32.Location = New System.Drawing.Point(533, 151)
        Me.BottomY_Plus_32.Name = "BottomY_Plus_32"
        Me.BottomY_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomY_Plus_32.TabIndex = 237
        Me.BottomY_Plus_32.TabStop = False
        Me.BottomY_Plus_32.Text = "+"
        Me.BottomY_Plus_32.UseVisualStyleBackColor = False
        '
        'BackX_Plus_32
        '
        Me.BackX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackX_Plus_32.FlatAppearance.BorderSize = 4
        Me.BackX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BackX_Plus_32.Location = New System.Drawing.Point(285, 249)
        Me.BackX_Plus_32.Name = "BackX_Plus_32"
        Me.BackX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackX_Plus_32.TabIndex = 236
        Me.BackX_Plus_32.TabStop = False
        Me.BackX_Plus_32.Text = "+"
        Me.BackX_Plus_32.UseVisualStyleBackColor = False
        '
        'FrontX_Plus_32
        '
        Me.FrontX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontX_Plus_32.FlatAppearance.BorderSize = 4
        Me.FrontX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.FrontX_Plus_32.Location = New System.Drawing.Point(285, 200)
        Me.FrontX_Plus_32.Name = "FrontX_Plus_32"
        Me.FrontX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontX_Plus_32.TabIndex = 235
        Me.FrontX_Plus_32.TabStop = False
        Me.FrontX_Plus_32.Text = "+"
        Me.FrontX_Plus_32.UseVisualStyleBackColor = False
        '
        'BottomX_Plus_32
        '
        Me.BottomX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomX_Plus_32.FlatAppearance.BorderSize = 4
        Me.BottomX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.BottomX_Plus_32.Location = New System.Drawing.Point(285, 151)
        Me.BottomX_Plus_32.Name = "BottomX_Plus_32"
        Me.BottomX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomX_Plus_32.TabIndex = 234
        Me.BottomX_Plus_32.TabStop = False
        Me.BottomX_Plus_32.Text = "+"
        Me.BottomX_Plus_32.UseVisualStyleBackColor = False
        '
        'BackY_Minus_32
        '
        Me.BackY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackY_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackY_Minus_32.Location = New System.Drawing.Point(373, 249)
        Me.BackY_Minus_32.Name = "BackY_Minus_32"
        Me.BackY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackY_Minus_32.TabIndex = 233
        Me.BackY_Minus_32.TabStop = False
        Me.BackY_Minus_32.Text = "-"
        Me.BackY_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontY_Minus_32
        '
        Me.FrontY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontY_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontY_Minus_32.Location = New System.Drawing.Point(373, 200)
        Me.FrontY_Minus_32.Name = "FrontY_Minus_32"
        Me.FrontY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontY_Minus_32.TabIndex = 232
        Me.FrontY_Minus_32.TabStop = False
        Me.FrontY_Minus_32.Text = "-"
        Me.FrontY_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomY_Minus_32
        '
        Me.BottomY_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomY_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomY_Minus_32.FlatAppearance.BorderSize = 4
        Me.BottomY_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomY_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomY_Minus_32.Location = New System.Drawing.Point(373, 151)
        Me.BottomY_Minus_32.Name = "BottomY_Minus_32"
        Me.BottomY_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomY_Minus_32.TabIndex = 231
        Me.BottomY_Minus_32.TabStop = False
        Me.BottomY_Minus_32.Text = "-"
        Me.BottomY_Minus_32.UseVisualStyleBackColor = False
        '
        'BackX_Minus_32
        '
        Me.BackX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BackX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BackX_Minus_32.FlatAppearance.BorderSize = 4
        Me.BackX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BackX_Minus_32.Location = New System.Drawing.Point(125, 250)
        Me.BackX_Minus_32.Name = "BackX_Minus_32"
        Me.BackX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BackX_Minus_32.TabIndex = 230
        Me.BackX_Minus_32.TabStop = False
        Me.BackX_Minus_32.Text = "-"
        Me.BackX_Minus_32.UseVisualStyleBackColor = False
        '
        'FrontX_Minus_32
        '
        Me.FrontX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.FrontX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FrontX_Minus_32.FlatAppearance.BorderSize = 4
        Me.FrontX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.FrontX_Minus_32.Location = New System.Drawing.Point(125, 200)
        Me.FrontX_Minus_32.Name = "FrontX_Minus_32"
        Me.FrontX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.FrontX_Minus_32.TabIndex = 229
        Me.FrontX_Minus_32.TabStop = False
        Me.FrontX_Minus_32.Text = "-"
        Me.FrontX_Minus_32.UseVisualStyleBackColor = False
        '
        'BottomX_Minus_32
        '
        Me.BottomX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.BottomX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BottomX_Minus_32.FlatAppearance.BorderSize = 4
        Me.BottomX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.BottomX_Minus_32.Location = New System.Drawing.Point(125, 151)
        Me.BottomX_Minus_32.Name = "BottomX_Minus_32"
        Me.BottomX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.BottomX_Minus_32.TabIndex = 228
        Me.BottomX_Minus_32.TabStop = False
        Me.BottomX_Minus_32.Text = "-"
        Me.BottomX_Minus_32.UseVisualStyleBackColor = False
        '
        'TopY_plus_32
        '
        Me.TopY_plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopY_plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopY_plus_32.FlatAppearance.BorderSize = 4
        Me.TopY_plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopY_plus_32.ForeColor = System.Drawing.Color.White
        Me.TopY_plus_32.Location = New System.Drawing.Point(533, 102)
        Me.TopY_plus_32.Name = "TopY_plus_32"
        Me.TopY_plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopY_plus_32.TabIndex = 227
        Me.TopY_plus_32.TabStop = False
        Me.TopY_plus_32.Text = "+"
        Me.TopY_plus_32.UseVisualStyleBackColor = False
        '
        'TopY_minus_32
        '
        Me.TopY_minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopY_minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopY_minus_32.FlatAppearance.BorderSize = 4
        Me.TopY_minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopY_minus_32.ForeColor = System.Drawing.Color.White
        Me.TopY_minus_32.Location = New System.Drawing.Point(373, 102)
        Me.TopY_minus_32.Name = "TopY_minus_32"
        Me.TopY_minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopY_minus_32.TabIndex = 226
        Me.TopY_minus_32.TabStop = False
        Me.TopY_minus_32.Text = "-"
        Me.TopY_minus_32.UseVisualStyleBackColor = False
        '
        'TopX_Plus_32
        '
        Me.TopX_Plus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopX_Plus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopX_Plus_32.FlatAppearance.BorderSize = 4
        Me.TopX_Plus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopX_Plus_32.ForeColor = System.Drawing.Color.White
        Me.TopX_Plus_32.Location = New System.Drawing.Point(285, 102)
        Me.TopX_Plus_32.Name = "TopX_Plus_32"
        Me.TopX_Plus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopX_Plus_32.TabIndex = 225
        Me.TopX_Plus_32.TabStop = False
        Me.TopX_Plus_32.Text = "+"
        Me.TopX_Plus_32.UseVisualStyleBackColor = False
        '
        'TopX_Minus_32
        '
        Me.TopX_Minus_32.BackColor = System.Drawing.Color.DimGray
        Me.TopX_Minus_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TopX_Minus_32.FlatAppearance.BorderSize = 4
        Me.TopX_Minus_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopX_Minus_32.ForeColor = System.Drawing.Color.White
        Me.TopX_Minus_32.Location = New System.Drawing.Point(125, 102)
        Me.TopX_Minus_32.Name = "TopX_Minus_32"
        Me.TopX_Minus_32.Size = New System.Drawing.Size(54, 34)
        Me.TopX_Minus_32.TabIndex = 224
        Me.TopX_Minus_32.TabStop = False
        Me.TopX_Minus_32.Text = "-"
        Me.TopX_Minus_32.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.BACK2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.BACK2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.BACK2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.FRONT2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.BOTTOM2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Z_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Z_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Y_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2Y_MINUS_32)
        Me.Panel2.Controls.Add(Me.TOP2X_PLUS_32)
        Me.Panel2.Controls.Add(Me.TOP2X_MINUS_32)
        Me.Panel2.Controls.Add(Me.btnBottom2)
        Me.Panel2.Controls.Add(Me.txt2BottomZ)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txt2BottomY)
        Me.Panel2.Controls.Add(Me.txt2BottomX)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btnFront2)
        Me.Panel2.Controls.Add(Me.btnBack2)
        Me.Panel2.Controls.Add(Me.btnTop2)
        Me.Panel2.Controls.Add(Me.txt2FrontZ)
        Me.Panel2.Controls.Add(Me.txt2FrontY)
        Me.Panel2.Controls.Add(Me.txt2FrontX)
        Me.Panel2.Controls.Add(Me.txt2BackZ)
        Me.Panel2.Controls.Add(Me.txt2BackY)
        Me.Panel2.Controls.Add(Me.txt2BackX)
        Me.Panel2.Controls.Add(Me.txt2TopZ)
        Me.Panel2.Controls.Add(Me.txt2TopY)
        Me.Panel2.Controls.Add(Me.txt2TopX)
        Me.Panel2.Location = New System.Drawing.Point(7, 312)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(842, 257)
        Me.Panel2.TabIndex = 225
        '
        'BACK2Z_MINUS_32
        '
        Me.BACK2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Z_MINUS_32.Location = New System.Drawing.Point(617, 211)
        Me.BACK2Z_MINUS_32.Name = "BACK2Z_MINUS_32"
        Me.BACK2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Z_MINUS_32.TabIndex = 268
        Me.BACK2Z_MINUS_32.TabStop = False
        Me.BACK2Z_MINUS_32.Text = "-"
        Me.BACK2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Z_PLUS_32
        '
        Me.BACK2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Z_PLUS_32.Location = New System.Drawing.Point(777, 211)
        Me.BACK2Z_PLUS_32.Name = "BACK2Z_PLUS_32"
        Me.BACK2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Z_PLUS_32.TabIndex = 267
        Me.BACK2Z_PLUS_32.TabStop = False
        Me.BACK2Z_PLUS_32.Text = "+"
        Me.BACK2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Y_PLUS_32
        '
        Me.BACK2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Y_PLUS_32.Location = New System.Drawing.Point(533, 211)
        Me.BACK2Y_PLUS_32.Name = "BACK2Y_PLUS_32"
        Me.BACK2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Y_PLUS_32.TabIndex = 266
        Me.BACK2Y_PLUS_32.TabStop = False
        Me.BACK2Y_PLUS_32.Text = "+"
        Me.BACK2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2X_PLUS_32
        '
        Me.BACK2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2X_PLUS_32.Location = New System.Drawing.Point(285, 211)
        Me.BACK2X_PLUS_32.Name = "BACK2X_PLUS_32"
        Me.BACK2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2X_PLUS_32.TabIndex = 265
        Me.BACK2X_PLUS_32.TabStop = False
        Me.BACK2X_PLUS_32.Text = "+"
        Me.BACK2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'BACK2Y_MINUS_32
        '
        Me.BACK2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2Y_MINUS_32.Location = New System.Drawing.Point(373, 211)
        Me.BACK2Y_MINUS_32.Name = "BACK2Y_MINUS_32"
        Me.BACK2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2Y_MINUS_32.TabIndex = 264
        Me.BACK2Y_MINUS_32.TabStop = False
        Me.BACK2Y_MINUS_32.Text = "-"
        Me.BACK2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'BACK2X_MINUS_32
        '
        Me.BACK2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BACK2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BACK2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BACK2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BACK2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BACK2X_MINUS_32.Location = New System.Drawing.Point(125, 211)
        Me.BACK2X_MINUS_32.Name = "BACK2X_MINUS_32"
        Me.BACK2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BACK2X_MINUS_32.TabIndex = 263
        Me.BACK2X_MINUS_32.TabStop = False
        Me.BACK2X_MINUS_32.Text = "-"
        Me.BACK2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Z_MINUS_32
        '
        Me.FRONT2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Z_MINUS_32.Location = New System.Drawing.Point(617, 162)
        Me.FRONT2Z_MINUS_32.Name = "FRONT2Z_MINUS_32"
        Me.FRONT2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Z_MINUS_32.TabIndex = 262
        Me.FRONT2Z_MINUS_32.TabStop = False
        Me.FRONT2Z_MINUS_32.Text = "-"
        Me.FRONT2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Z_PLUS_32
        '
        Me.FRONT2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Z_PLUS_32.Location = New System.Drawing.Point(777, 162)
        Me.FRONT2Z_PLUS_32.Name = "FRONT2Z_PLUS_32"
        Me.FRONT2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Z_PLUS_32.TabIndex = 261
        Me.FRONT2Z_PLUS_32.TabStop = False
        Me.FRONT2Z_PLUS_32.Text = "+"
        Me.FRONT2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Y_PLUS_32
        '
        Me.FRONT2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Y_PLUS_32.Location = New System.Drawing.Point(533, 162)
        Me.FRONT2Y_PLUS_32.Name = "FRONT2Y_PLUS_32"
        Me.FRONT2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Y_PLUS_32.TabIndex = 260
        Me.FRONT2Y_PLUS_32.TabStop = False
        Me.FRONT2Y_PLUS_32.Text = "+"
        Me.FRONT2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2X_PLUS_32
        '
        Me.FRONT2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2X_PLUS_32.Location = New System.Drawing.Point(285, 162)
        Me.FRONT2X_PLUS_32.Name = "FRONT2X_PLUS_32"
        Me.FRONT2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2X_PLUS_32.TabIndex = 259
        Me.FRONT2X_PLUS_32.TabStop = False
        Me.FRONT2X_PLUS_32.Text = "+"
        Me.FRONT2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2Y_MINUS_32
        '
        Me.FRONT2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2Y_MINUS_32.Location = New System.Drawing.Point(373, 162)
        Me.FRONT2Y_MINUS_32.Name = "FRONT2Y_MINUS_32"
        Me.FRONT2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2Y_MINUS_32.TabIndex = 258
        Me.FRONT2Y_MINUS_32.TabStop = False
        Me.FRONT2Y_MINUS_32.Text = "-"
        Me.FRONT2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'FRONT2X_MINUS_32
        '
        Me.FRONT2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.FRONT2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.FRONT2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.FRONT2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRONT2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.FRONT2X_MINUS_32.Location = New System.Drawing.Point(125, 162)
        Me.FRONT2X_MINUS_32.Name = "FRONT2X_MINUS_32"
        Me.FRONT2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.FRONT2X_MINUS_32.TabIndex = 257
        Me.FRONT2X_MINUS_32.TabStop = False
        Me.FRONT2X_MINUS_32.Text = "-"
        Me.FRONT2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Z_MINUS_32
        '
        Me.BOTTOM2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Z_MINUS_32.Location = New System.Drawing.Point(617, 112)
        Me.BOTTOM2Z_MINUS_32.Name = "BOTTOM2Z_MINUS_32"
        Me.BOTTOM2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Z_MINUS_32.TabIndex = 256
        Me.BOTTOM2Z_MINUS_32.TabStop = False
        Me.BOTTOM2Z_MINUS_32.Text = "-"
        Me.BOTTOM2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Z_PLUS_32
        '
        Me.BOTTOM2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Z_PLUS_32.Location = New System.Drawing.Point(777, 112)
        Me.BOTTOM2Z_PLUS_32.Name = "BOTTOM2Z_PLUS_32"
        Me.BOTTOM2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Z_PLUS_32.TabIndex = 255
        Me.BOTTOM2Z_PLUS_32.TabStop = False
        Me.BOTTOM2Z_PLUS_32.Text = "+"
        Me.BOTTOM2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Y_PLUS_32
        '
        Me.BOTTOM2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Y_PLUS_32.Location = New System.Drawing.Point(533, 112)
        Me.BOTTOM2Y_PLUS_32.Name = "BOTTOM2Y_PLUS_32"
        Me.BOTTOM2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Y_PLUS_32.TabIndex = 254
        Me.BOTTOM2Y_PLUS_32.TabStop = False
        Me.BOTTOM2Y_PLUS_32.Text = "+"
        Me.BOTTOM2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2X_PLUS_32
        '
        Me.BOTTOM2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2X_PLUS_32.Location = New System.Drawing.Point(285, 112)
        Me.BOTTOM2X_PLUS_32.Name = "BOTTOM2X_PLUS_32"
        Me.BOTTOM2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2X_PLUS_32.TabIndex = 253
        Me.BOTTOM2X_PLUS_32.TabStop = False
        Me.BOTTOM2X_PLUS_32.Text = "+"
        Me.BOTTOM2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2Y_MINUS_32
        '
        Me.BOTTOM2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2Y_MINUS_32.Location = New System.Drawing.Point(373, 112)
        Me.BOTTOM2Y_MINUS_32.Name = "BOTTOM2Y_MINUS_32"
        Me.BOTTOM2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2Y_MINUS_32.TabIndex = 252
        Me.BOTTOM2Y_MINUS_32.TabStop = False
        Me.BOTTOM2Y_MINUS_32.Text = "-"
        Me.BOTTOM2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'BOTTOM2X_MINUS_32
        '
        Me.BOTTOM2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.BOTTOM2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BOTTOM2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.BOTTOM2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOTTOM2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.BOTTOM2X_MINUS_32.Location = New System.Drawing.Point(125, 112)
        Me.BOTTOM2X_MINUS_32.Name = "BOTTOM2X_MINUS_32"
        Me.BOTTOM2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.BOTTOM2X_MINUS_32.TabIndex = 251
        Me.BOTTOM2X_MINUS_32.TabStop = False
        Me.BOTTOM2X_MINUS_32.Text = "-"
        Me.BOTTOM2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Z_MINUS_32
        '
        Me.TOP2Z_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Z_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Z_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Z_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Z_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Z_MINUS_32.Location = New System.Drawing.Point(617, 59)
        Me.TOP2Z_MINUS_32.Name = "TOP2Z_MINUS_32"
        Me.TOP2Z_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Z_MINUS_32.TabIndex = 250
        Me.TOP2Z_MINUS_32.TabStop = False
        Me.TOP2Z_MINUS_32.Text = "-"
        Me.TOP2Z_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Z_PLUS_32
        '
        Me.TOP2Z_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Z_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Z_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Z_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Z_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Z_PLUS_32.Location = New System.Drawing.Point(777, 59)
        Me.TOP2Z_PLUS_32.Name = "TOP2Z_PLUS_32"
        Me.TOP2Z_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Z_PLUS_32.TabIndex = 249
        Me.TOP2Z_PLUS_32.TabStop = False
        Me.TOP2Z_PLUS_32.Text = "+"
        Me.TOP2Z_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Y_PLUS_32
        '
        Me.TOP2Y_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Y_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Y_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Y_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Y_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Y_PLUS_32.Location = New System.Drawing.Point(533, 59)
        Me.TOP2Y_PLUS_32.Name = "TOP2Y_PLUS_32"
        Me.TOP2Y_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Y_PLUS_32.TabIndex = 248
        Me.TOP2Y_PLUS_32.TabStop = False
        Me.TOP2Y_PLUS_32.Text = "+"
        Me.TOP2Y_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2Y_MINUS_32
        '
        Me.TOP2Y_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2Y_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2Y_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2Y_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2Y_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2Y_MINUS_32.Location = New System.Drawing.Point(373, 59)
        Me.TOP2Y_MINUS_32.Name = "TOP2Y_MINUS_32"
        Me.TOP2Y_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2Y_MINUS_32.TabIndex = 247
        Me.TOP2Y_MINUS_32.TabStop = False
        Me.TOP2Y_MINUS_32.Text = "-"
        Me.TOP2Y_MINUS_32.UseVisualStyleBackColor = False
        '
        'TOP2X_PLUS_32
        '
        Me.TOP2X_PLUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2X_PLUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2X_PLUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2X_PLUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2X_PLUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2X_PLUS_32.Location = New System.Drawing.Point(285, 59)
        Me.TOP2X_PLUS_32.Name = "TOP2X_PLUS_32"
        Me.TOP2X_PLUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2X_PLUS_32.TabIndex = 246
        Me.TOP2X_PLUS_32.TabStop = False
        Me.TOP2X_PLUS_32.Text = "+"
        Me.TOP2X_PLUS_32.UseVisualStyleBackColor = False
        '
        'TOP2X_MINUS_32
        '
        Me.TOP2X_MINUS_32.BackColor = System.Drawing.Color.DimGray
        Me.TOP2X_MINUS_32.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.TOP2X_MINUS_32.FlatAppearance.BorderSize = 4
        Me.TOP2X_MINUS_32.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TOP2X_MINUS_32.ForeColor = System.Drawing.Color.White
        Me.TOP2X_MINUS_32.Location = New System.Drawing.Point(125, 59)
        Me.TOP2X_MINUS_32.Name = "TOP2X_MINUS_32"
        Me.TOP2X_MINUS_32.Size = New System.Drawing.Size(54, 34)
        Me.TOP2X_MINUS_32.TabIndex = 245
        Me.TOP2X_MINUS_32.TabStop = False
        Me.TOP2X_MINUS_32.Text = "-"
        Me.TOP2X_MINUS_32.UseVisualStyleBackColor = False
        '
        'btnPreloadTop
        '
        Me.btnPreloadTop.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadTop.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadTop.ForeColor = System.Drawing.Color.White
        Me.btnPreloadTop.Location = New System.Drawing.Point(857, 91)
        Me.btnPreloadTop.Name = "btnPreloadTop"
        Me.btnPreloadTop.Size = New System.Drawing.Size(124, 52)
        Me.btnPreloadTop.TabIndex = 226
        Me.btnPreloadTop.Text = "Preload Top"
        Me.btnPreloadTop.UseVisualStyleBackColor = False
        '
        'btnPreloadBack
        '
        Me.btnPreloadBack.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadBack.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadBack.ForeColor = System.Drawing.Color.White
        Me.btnPreloadBack.Location = New System.Drawing.Point(857, 149)
        Me.btnPreloadBack.Name = "btnPreloadBack"
        Me.btnPreloadBack.Size = New System.Drawing.Size(124, 52)
        Me.btnPreloadBack.TabIndex = 229
        Me.btnPreloadBack.Text = "Preload Back"
        Me.btnPreloadBack.UseVisualStyleBackColor = False
        '
        'btnPreloadBottom
        '
        Me.btnPreloadBottom.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadBottom.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadBottom.ForeColor = System.Drawing.Color.White
        Me.btnPreloadBottom.Location = New System.Drawing.Point(857, 395)
        Me.btnPreloadBottom.Name = "btnPreloadBottom"
        Me.btnPreloadBottom.Size = New System.Drawing.Size(124, 52)
        Me.btnPreloadBottom.TabIndex = 230
        Me.btnPreloadBottom.Text = "Preload Bottom"
        Me.btnPreloadBottom.UseVisualStyleBackColor = False
        '
        'btnPreloadFront
        '
        Me.btnPreloadFront.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadFront.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadFront.ForeColor = System.Drawing.Color.White
        Me.btnPreloadFront.Location = New System.Drawing.Point(857, 453)
        Me.btnPreloadFront.Name = "btnPreloadFront"
        Me.btnPreloadFront.Size = New System.Drawing.Size(124, 52)
        Me.btnPreloadFront.TabIndex = 231
        Me.btnPreloadFront.Text = "Preload Front"
        Me.btnPreloadFront.UseVisualStyleBackColor = False
        '
        'btnPreloadCarousel
        '
        Me.btnPreloadCarousel.BackColor = System.Drawing.Color.DimGray
        Me.btnPreloadCarousel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnPreloadCarousel.ForeColor = System.Drawing.Color.White
        Me.btnPreloadCarousel.Location = New System.Drawing.Point(857, 511)
        Me.btnPreloadCarousel.Name = "btnPreloadCarousel"
        Me.btnPreloadCarousel.Size = New System.Drawing.Size(124, 52)
        Me.btnPreloadCarousel.TabIndex = 232
        Me.btnPreloadCarousel.Text = "Preload Carousel"
        Me.btnPreloadCarousel.UseVisualStyleBackColor = False
        '
        'btnRotationalOrgin
        '
        Me.btnRotationalOrgin.BackColor = System.Drawing.Color.DimGray
        Me.btnRotationalOrgin.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRotationalOrgin.FlatAppearance.BorderSize = 4
        Me.btnRotationalOrgin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotationalOrgin.ForeColor = System.Drawing.Color.White
        Me.btnRotationalOrgin.Location = New System.Drawing.Point(12, 577)
        Me.btnRotationalOrgin.Name = "btnRotationalOrgin"
        Me.btnRotationalOrgin.Size = New System.Drawing.Size(155, 45)
        Me.btnRotationalOrgin.TabIndex = 233
        Me.btnRotationalOrgin.TabStop = False
        Me.btnRotationalOrgin.Text = "Rotational Orgin"
        Me.btnRotationalOrgin.UseVisualStyleBackColor = False
        '
        'txtRotationalOrgin
        '
        Me.txtRotationalOrgin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRotationalOrgin.Location = New System.Drawing.Point(173, 583)
        Me.txtRotationalOrgin.Name = "txtRotationalOrgin"
        Me.txtRotationalOrgin.Size = New System.Drawing.Size(94, 29)
        Me.txtRotationalOrgin.TabIndex = 234
        Me.txtRotationalOrgin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button1.FlatAppearance.BorderSize = 4
        Me.Button1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(310, 577)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 45)
        Me.Button1.TabIndex = 235
        Me.Button1.TabStop = False
        Me.Button1.Text = "Robot Location"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtRobotLocation
        '
        Me.txtRobotLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRobotLocation.Location = New System.Drawing.Point(423, 583)
        Me.txtRobotLocation.Name = "txtRobotLocation"
        Me.txtRobotLocation.Size = New System.Drawing.Size(94, 29)
        Me.txtRobotLocation.TabIndex = 236
        Me.txtRobotLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnStepRobot
        '
        Me.BtnStepRobot.BackColor = System.Drawing.Color.DimGray
        Me.BtnStepRobot.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.BtnStepRobot.ForeColor = System.Drawing.Color.White
        Me.BtnStepRobot.Location = New System.Drawing.Point(857, 207)
        Me.BtnStepRobot.Name = "BtnStepRobot"
        Me.BtnStepRobot.Size = New System.Drawing.Size(124, 52)
        Me.BtnStepRobot.TabIndex = 237
        Me.BtnStepRobot.Text = "Step Robot"
        Me.BtnStepRobot.UseVisualStyleBackColor = False
        '
        'txtStepRobot
        '
        Me.txtStepRobot.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStepRobot.Location = New System.Drawing.Point(871, 266)
        Me.txtStepRobot.Name = "txtStepRobot"
        Me.txtStepRobot.Size = New System.Drawing.Size(94, 29)
        Me.txtStepRobot.TabIndex = 238
        Me.txtStepRobot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lstRobotPositions
        '
        Me.lstRobotPositions.FormattingEnabled = True
        Me.lstRobotPositions.Location = New System.Drawing.Point(858, 301)
        Me.lstRobotPositions.Name = "lstRobotPositions"
        Me.lstRobotPositions.Size = New System.Drawing.Size(120, 79)
        Me.lstRobotPositions.TabIndex = 239
        '
        'lblGripperRed
        '
        Me.lblGripperRed.AutoSize = True
        Me.lblGripperRed.ForeColor = System.Drawing.Color.Red
        Me.lblGripperRed.Location = New System.Drawing.Point(865, 14)
        Me.lblGripperRed.Name = "lblGripperRed"
        Me.lblGripperRed.Size = New System.Drawing.Size(101, 13)
        Me.lblGripperRed.TabIndex = 240
        Me.lblGripperRed.Text = "Default:Gripper Red"
        '
        'chkGripperBlue
        '
        Me.chkGripperBlue.AutoSize = True
        Me.chkGripperBlue.Location = New System.Drawing.Point(870, 43)
        Me.chkGripperBlue.Name = "chkGripperBlue"
        Me.chkGripperBlue.Size = New System.Drawing.Size(84, 17)
        Me.chkGripperBlue.TabIndex = 241
        Me.chkGripperBlue.Text = "Gripper Blue"
        Me.chkGripperBlue.UseVisualStyleBackColor = True
        '
        'frmRobotCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(990, 630)
        Me.Controls.Add(Me.chkGripperBlue)
        Me.Controls.Add(Me.lblGripperRed)
        Me.Controls.Add(Me.lstRobotPositions)
        Me.Controls.Add(Me.txtStepRobot)
        Me.Controls.Add(Me.BtnStepRobot)
        Me.Controls.Add(Me.txtRobotLocation)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtRotationalOrgin)
        Me.Controls.Add(Me.btnRotationalOrgin)
        Me.Controls.Add(Me.btnPreloadCarousel)
        Me.Controls.Add(Me.btnPreloadFront)
        Me.Controls.Add(Me.btnPreloadBottom)
        Me.Controls.Add(Me.btnPreloadBack)
        Me.Controls.Add(Me.btnPreloadTop)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnHomeCarousel)
        Me.Controls.Add(Me.btnSaveOffsets)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRobotCalibration"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Robot Slide Offsets"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
