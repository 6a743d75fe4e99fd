<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnostic
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.cbMotors = New System.Windows.Forms.ComboBox()
        Me.lblMotor = New System.Windows.Forms.Label()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCurrentPos = New System.Windows.Forms.TextBox()
        Me.btnNeg = New System.Windows.Forms.Button()
        Me.btnPos = New System.Windows.Forms.Button()
        Me.btnMoveTo = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkUnattended = New System.Windows.Forms.CheckBox()
        Me.btnFindMax = New System.Windows.Forms.Button()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.txtTargetMoveVelocity = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTorqueLimit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTargetAccel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTargetJogVelocity = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDisableMotor = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtVirtPos = New System.Windows.Forms.TextBox()
        Me.lblEncoderPos = New System.Windows.Forms.Label()
        Me.txtPos = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFeedbackTorque = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFeedbackVel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkKeepOnTop = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkFeedbackOnly = New System.Windows.Forms.CheckBox()
        Me.ROBOTLOCATION = New System.Windows.Forms.Button()
        Me.robotloc = New System.Windows.Forms.TextBox()
        Me.button22 = New System.Windows.Forms.Button()
        Me.LastRobotloc = New System.Windows.Forms.TextBox()
        Me.btnRefindMotorsAfterHighVoltageShutdown = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbMotors
        '
        Me.cbMotors.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMotors.FormattingEnabled = True
        Me.cbMotors.Location = New System.Drawing.Point(117, 23)
        Me.cbMotors.Name = "cbMotors"
        Me.cbMotors.Size = New System.Drawing.Size(151, 32)
        Me.cbMotors.TabIndex = 0
        '
        'lblMotor
        '
        Me.lblMotor.AutoSize = True
        Me.lblMotor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.Location = New System.Drawing.Point(12, 26)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New System.Drawing.Size(73, 24)
        Me.lblMotor.TabIndex = 1
        Me.lblMotor.Text = "Motor #"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.txtCurrentPos, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnNeg, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnPos, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnMoveTo, 3, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(93, 89)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(274, 47)
        Me.TableLayoutPanel11.TabIndex = 3
        '
        'txtCurrentPos
        '
        Me.txtCurrentPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPos.Location = New System.Drawing.Point(68, 9)
        Me.txtCurrentPos.Margin = New System.Windows.Forms.Padding(0)
        Me.txtCurrentPos.Name = "txtCurrentPos"
        Me.txtCurrentPos.ReadOnly = True
        Me.txtCurrentPos.Size = New System.Drawing.Size(68, 29)
        Me.txtCurrentPos.TabIndex = 75
        Me.txtCurrentPos.TabStop = False
        Me.txtCurrentPos.Text = "3"
        Me.txtCurrentPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNeg
        '
        Me.btnNeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNeg.BackColor = System.Drawing.Color.DimGray
        Me.btnNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNeg.ForeColor = System.Drawing.Color.White
        Me.btnNeg.Location = New System.Drawing.Point(0, 0)
        Me.btnNeg.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNeg.Name = "btnNeg"
        Me.btnNeg.Size = New System.Drawing.Size(68, 47)
        Me.btnNeg.TabIndex = 71
        Me.btnNeg.TabStop = False
        Me.btnNeg.Text = "-"
        Me.btnNeg.UseVisualStyleBackColor = False
        '
        'btnPos
        '
        Me.btnPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPos.BackColor = System.Drawing.Color.DimGray
        Me.btnPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPos.ForeColor = System.Drawing.Color.White
        Me.btnPos.Location = New System.Drawing.Point(136, 0)
        Me.btnPos.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPos.Name = "btnPos"
        Me.btnPos.Size = New System.Drawing.Size(68, 47)
        Me.btnPos.TabIndex = 72
        Me.btnPos.TabStop = False
        Me.btnPos.Text = "+"
        Me.btnPos.UseVisualStyleBackColor = False
        '
        'btnMoveTo
        '
        Me.btnMoveTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveTo.BackColor = System.Drawing.Color.Gold
        Me.btnMoveTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveTo.ForeColor = System.Drawing.Color.Black
        Me.btnMoveTo.Location = New System.Drawing.Point(204, 0)
        Me.btnMoveTo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(70, 47)
        Me.btnMoveTo.TabIndex = 73
        Me.btnMoveTo.TabStop = False
        Me.btnMoveTo.Text = "MOVE TO"
        Me.btnMoveTo.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUnattended)
        Me.GroupBox1.Controls.Add(Me.btnFindMax)
        Me.GroupBox1.Controls.Add(Me.btnHome)
        Me.GroupBox1.Controls.Add(Me.txtTargetMoveVelocity)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTorqueLimit)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTargetAccel)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtTargetJogVelocity)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupBox1.Location = New System.Drawing.Point(349, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 141)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'chkUnattended
        '
        Me.chkUnattended.AutoSize = True
        Me.chkUnattended.Location = New System.Drawing.Point(252, 69)
        Me.chkUnattended.Name = "chkUnattended"
        Me.chkUnattended.Size = New System.Drawing.Size(112, 17)
        Me.chkUnattended.TabIndex = 75
        Me.chkUnattended.Text = "Unattended Move"
        Me.chkUnattended.UseVisualStyleBackColor = True
        '
        'btnFindMax
        '
        Me.btnFindMax.BackColor = System.Drawing.Color.DimGray
        Me.btnFindMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindMax.ForeColor = System.Drawing.Color.White
        Me.btnFindMax.Location = New System.Drawing.Point(3, 107)
        Me.btnFindMax.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFindMax.Name = "btnFindMax"
        Me.btnFindMax.Size = New System.Drawing.Size(79, 29)
        Me.btnFindMax.TabIndex = 74
        Me.btnFindMax.TabStop = False
        Me.btnFindMax.Text = "Find Max"
        Me.btnFindMax.UseVisualStyleBackColor = False
        '
        'btnHome
        '
        Me.btnHome.BackColor = System.Drawing.Color.DimGray
        Me.btnHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.ForeColor = System.Drawing.Color.White
        Me.btnHome.Location = New System.Drawing.Point(3, 71)
        Me.btnHome.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(79, 29)
        Me.btnHome.TabIndex = 73
        Me.btnHome.TabStop = False
        Me.btnHome.Text = "Home"
        Me.btnHome.UseVisualStyleBackColor = False
        '
        'txtTargetMoveVelocity
        '
        Me.txtTargetMoveVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetMoveVelocity.Location = New System.Drawing.Point(293, 10)
        Me.txtTargetMoveVelocity.Name = "txtTargetMoveVelocity"
        Me.txtTargetMoveVelocity.Size = New System.Drawing.Size(73, 24)
        Me.txtTargetMoveVelocity.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(190, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Move Velocity"
        '
        'txtTorqueLimit
        '
        Me.txtTorqueLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTorqueLimit.Location = New System.Drawing.Point(293, 40)
        Me.txtTorqueLimit.Name = "txtTorqueLimit"
        Me.txtTorqueLimit.Size = New System.Drawing.Size(73, 24)
        Me.txtTorqueLimit.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(189, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Torque Limit"
        '
        'txtTargetAccel
        '
        Me.txtTargetAccel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetAccel.Location = New System.Drawing.Point(106, 40)
        Me.txtTargetAccel.Name = "txtTargetAccel"
        Me.txtTargetAccel.Size = New System.Drawing.Size(73, 24)
        Me.txtTargetAccel.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Acceleration"
        '
        'txtTargetJogVelocity
        '
        Me.txtTargetJogVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTargetJogVelocity.Location = New System.Drawing.Point(106, 10)
        Me.txtTargetJogVelocity.Name = "txtTargetJogVelocity"
        Me.txtTargetJogVelocity.Size = New System.Drawing.Size(73, 24)
        Me.txtTargetJogVelocity.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Jog Velocity"
        '
        'btnDisableMotor
        '
        Me.btnDisableMotor.BackColor = System.Drawing.Color.DimGray
        Me.btnDisableMotor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisableMotor.ForeColor = System.Drawing.Color.White
        Me.btnDisableMotor.Location = New System.Drawing.Point(271, 25)
        Me.btnDisableMotor.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDisableMotor.Name = "btnDisableMotor"
        Me.btnDisableMotor.Size = New System.Drawing.Size(68, 29)
        Me.btnDisableMotor.TabIndex = 72
        Me.btnDisableMotor.TabStop = False
        Me.btnDisableMotor.Text = "Disable"
        Me.btnDisableMotor.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtVirtPos)
        Me.GroupBox2.Controls.Add(Me.lblEncoderPos)
        Me.GroupBox2.Controls.Add(Me.txtPos)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtFeedbackTorque)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtFeedbackVel)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 79)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Feedback"
        '
        'txtVirtPos
        '
        Me.txtVirtPos.Enabled = False
        Me.txtVirtPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVirtPos.Location = New System.Drawing.Point(236, 43)
        Me.txtVirtPos.Name = "txtVirtPos"
        Me.txtVirtPos.Size = New System.Drawing.Size(73, 24)
        Me.txtVirtPos.TabIndex = 12
        Me.txtVirtPos.Visible = False
        '
        'lblEncoderPos
        '
        Me.lblEncoderPos.AutoSize = True
        Me.lblEncoderPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncoderPos.Location = New System.Drawing.Point(171, 46)
        Me.lblEncoderPos.Name = "lblEncoderPos"
        Me.lblEncoderPos.Size = New System.Drawing.Size(65, 18)
        Me.lblEncoderPos.TabIndex = 11
        Me.lblEncoderPos.Text = "Enc Pos"
        Me.lblEncoderPos.Visible = False
        '
        'txtPos
        '
        Me.txtPos.Enabled = False
        Me.txtPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos.Location = New System.Drawing.Point(236, 10)
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(73, 24)
        Me.txtPos.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(171, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 18)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Position"
        '
        'txtFeedbackTorque
        '
        Me.txtFeedbackTorque.Enabled = False
        Me.txtFeedbackTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeedbackTorque.Location = New System.Drawing.Point(76, 43)
        Me.txtFeedbackTorque.Name = "txtFeedbackTorque"
        Me.txtFeedbackTorque.Size = New System.Drawing.Size(73, 24)
        Me.txtFeedbackTorque.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Torque"
        '
        'txtFeedbackVel
        '
        Me.txtFeedbackVel.Enabled = False
        Me.txtFeedbackVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeedbackVel.Location = New System.Drawing.Point(76, 10)
        Me.txtFeedbackVel.Name = "txtFeedbackVel"
        Me.txtFeedbackVel.Size = New System.Drawing.Size(73, 24)
        Me.txtFeedbackVel.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 18)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Velocity"
        '
        'chkKeepOnTop
        '
        Me.chkKeepOnTop.AutoSize = True
        Me.chkKeepOnTop.Location = New System.Drawing.Point(12, 1)
        Me.chkKeepOnTop.Name = "chkKeepOnTop"
        Me.chkKeepOnTop.Size = New System.Drawing.Size(88, 17)
        Me.chkKeepOnTop.TabIndex = 6
        Me.chkKeepOnTop.Text = "Keep on Top"
        Me.chkKeepOnTop.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'chkFeedbackOnly
        '
        Me.chkFeedbackOnly.AutoSize = True
        Me.chkFeedbackOnly.Location = New System.Drawing.Point(117, 0)
        Me.chkFeedbackOnly.Name = "chkFeedbackOnly"
        Me.chkFeedbackOnly.Size = New System.Drawing.Size(128, 17)
        Me.chkFeedbackOnly.TabIndex = 7
        Me.chkFeedbackOnly.Text = "Show Feedback Only"
        Me.chkFeedbackOnly.UseVisualStyleBackColor = True
        '
        'ROBOTLOCATION
        '
        Me.ROBOTLOCATION.BackColor = System.Drawing.Color.DimGray
        Me.ROBOTLOCATION.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ROBOTLOCATION.ForeColor = System.Drawing.Color.White
        Me.ROBOTLOCATION.Location = New System.Drawing.Point(21, 154)
        Me.ROBOTLOCATION.Margin = New System.Windows.Forms.Padding(0)
        Me.ROBOTLOCATION.Name = "ROBOTLOCATION"
        Me.ROBOTLOCATION.Size = New System.Drawing.Size(128, 29)
        Me.ROBOTLOCATION.TabIndex = 74
        Me.ROBOTLOCATION.TabStop = False
        Me.ROBOTLOCATION.Text = "Robot Location"
        Me.ROBOTLOCATION.UseVisualStyleBackColor = False
        '
        'robotloc
        '
        Me.robotloc.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.robotloc.Location = New System.Drawing.Point(162, 159)
        Me.robotloc.Name = "robotloc"
        Me.robotloc.Size = New System.Drawing.Size(73, 24)
        Me.robotloc.TabIndex = 75
        '
        'button22
        '
        Me.button22.BackColor = System.Drawing.Color.DimGray
        Me.button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button22.ForeColor = System.Drawing.Color.White
        Me.button22.Location = New System.Drawing.Point(248, 154)
        Me.button22.Margin = New System.Windows.Forms.Padding(0)
        Me.button22.Name = "button22"
        Me.button22.Size = New System.Drawing.Size(170, 29)
        Me.button22.TabIndex = 76
        Me.button22.TabStop = False
        Me.button22.Text = "Last Robot Location"
        Me.button22.UseVisualStyleBackColor = False
        '
        'LastRobotloc
        '
        Me.LastRobotloc.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastRobotloc.Location = New System.Drawing.Point(442, 159)
        Me.LastRobotloc.Name = "LastRobotloc"
        Me.LastRobotloc.Size = New System.Drawing.Size(73, 24)
        Me.LastRobotloc.TabIndex = 77
        '
        'btnRefindMotorsAfterHighVoltageShutdown
        '
        Me.btnRefindMotorsAfterHighVoltageShutdown.BackColor = System.Drawing.Color.DimGray
        Me.btnRefindMotorsAfterHighVoltageShutdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefindMotorsAfterHighVoltageShutdown.ForeColor = System.Drawing.Color.White
        Me.btnRefindMotorsAfterHighVoltageShutdown.Location = New System.Drawing.Point(21, 198)
        Me.btnRefindMotorsAfterHighVoltageShutdown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRefindMotorsAfterHighVoltageShutdown.Name = "btnRefindMotorsAfterHighVoltageShutdown"
        Me.btnRefindMotorsAfterHighVoltageShutdown.Size = New System.Drawing.Size(219, 58)
        Me.btnRefindMotorsAfterHighVoltageShutdown.TabIndex = 78
        Me.btnRefindMotorsAfterHighVoltageShutdown.TabStop = False
        Me.btnRefindMotorsAfterHighVoltageShutdown.Text = "Refind Motors After High Voltage Shutdown"
        Me.btnRefindMotorsAfterHighVoltageShutdown.UseVisualStyleBackColor = False
        '
        'frmDiagnostic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 265)
        Me.Controls.Add(Me.btnRefindMotorsAfterHighVoltageShutdown)
        Me.Controls.Add(Me.LastRobotloc)
        Me.Controls.Add(Me.button22)
        Me.Controls.Add(Me.robotloc)
        Me.Controls.Add(Me.ROBOTLOCATION)
        Me.Controls.Add(Me.chkFeedbackOnly)
        Me.Controls.Add(Me.chkKeepOnTop)
        Me.Controls.Add(Me.btnDisableMotor)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblMotor)
        Me.Controls.Add(Me.cbMotors)
        Me.MaximizeBox = False
        Me.Name = "frmDiagnostic"
        Me.Text = "Diagnostic"
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbMotors As System.Windows.Forms.ComboBox
    Friend WithEvents lblMotor As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCurrentPos As System.Windows.Forms.TextBox
    Friend WithEvents btnNeg As System.Windows.Forms.Button
    Friend WithEvents btnPos As System.Windows.Forms.Button
    Friend WithEvents btnMoveTo As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTorqueLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTargetAccel As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTargetJogVelocity As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFeedbackTorque As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFeedbackVel As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkKeepOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents txtTargetMoveVelocity As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVirtPos As System.Windows.Forms.TextBox
    Friend WithEvents lblEncoderPos As System.Windows.Forms.Label
    Friend WithEvents txtPos As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkFeedbackOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnDisableMotor As System.Windows.Forms.Button
    Friend WithEvents btnFindMax As System.Windows.Forms.Button
    Friend WithEvents btnHome As System.Windows.Forms.Button
    Friend WithEvents chkUnattended As System.Windows.Forms.CheckBox
    Friend WithEvents ROBOTLOCATION As System.Windows.Forms.Button
    Friend WithEvents robotloc As System.Windows.Forms.TextBox
    Friend WithEvents button22 As System.Windows.Forms.Button
    Friend WithEvents LastRobotloc As System.Windows.Forms.TextBox
    Friend WithEvents btnRefindMotorsAfterHighVoltageShutdown As System.Windows.Forms.Button
End Class
