<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlShowDemo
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
        Me.components = New System.ComponentModel.Container
        Me.SSPanel4 = New System.Windows.Forms.Panel
        Me.lblRobotError = New System.Windows.Forms.Label
        Me.lblRobotConnectionError = New System.Windows.Forms.Label
        Me.btnMoveSlides = New System.Windows.Forms.Button
        Me.btnUnParkRobot = New System.Windows.Forms.Button
        Me.btnParkRobot = New System.Windows.Forms.Button
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnStartDemo = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SSPanel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSPanel4
        '
        Me.SSPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SSPanel4.BackColor = System.Drawing.Color.Silver
        Me.SSPanel4.Controls.Add(Me.lblRobotError)
        Me.SSPanel4.Controls.Add(Me.lblRobotConnectionError)
        Me.SSPanel4.Controls.Add(Me.btnMoveSlides)
        Me.SSPanel4.Controls.Add(Me.btnUnParkRobot)
        Me.SSPanel4.Controls.Add(Me.btnParkRobot)
        Me.SSPanel4.Controls.Add(Me.lblUpdate)
        Me.SSPanel4.Controls.Add(Me.PictureBox1)
        Me.SSPanel4.Controls.Add(Me.btnExit)
        Me.SSPanel4.Controls.Add(Me.btnStartDemo)
        Me.SSPanel4.Location = New System.Drawing.Point(-1, -1)
        Me.SSPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(1024, 767)
        Me.SSPanel4.TabIndex = 58
        '
        'lblRobotError
        '
        Me.lblRobotError.AutoSize = True
        Me.lblRobotError.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRobotError.ForeColor = System.Drawing.Color.Red
        Me.lblRobotError.Location = New System.Drawing.Point(264, 576)
        Me.lblRobotError.Name = "lblRobotError"
        Me.lblRobotError.Size = New System.Drawing.Size(505, 24)
        Me.lblRobotError.TabIndex = 38
        Me.lblRobotError.Text = "Robot Error.    Press and reset estop, then switch key"
        Me.lblRobotError.Visible = False
        '
        'lblRobotConnectionError
        '
        Me.lblRobotConnectionError.AutoSize = True
        Me.lblRobotConnectionError.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRobotConnectionError.ForeColor = System.Drawing.Color.Red
        Me.lblRobotConnectionError.Location = New System.Drawing.Point(213, 552)
        Me.lblRobotConnectionError.Name = "lblRobotConnectionError"
        Me.lblRobotConnectionError.Size = New System.Drawing.Size(606, 24)
        Me.lblRobotConnectionError.TabIndex = 37
        Me.lblRobotConnectionError.Text = "Robot Connection Error.  Press and reset estop, then switch key"
        Me.lblRobotConnectionError.Visible = False
        '
        'btnMoveSlides
        '
        Me.btnMoveSlides.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMoveSlides.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMoveSlides.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveSlides.ForeColor = System.Drawing.Color.White
        Me.btnMoveSlides.Location = New System.Drawing.Point(609, 424)
        Me.btnMoveSlides.Name = "btnMoveSlides"
        Me.btnMoveSlides.Size = New System.Drawing.Size(190, 96)
        Me.btnMoveSlides.TabIndex = 36
        Me.btnMoveSlides.Text = "MOVE SLIDES"
        Me.btnMoveSlides.UseVisualStyleBackColor = False
        '
        'btnUnParkRobot
        '
        Me.btnUnParkRobot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUnParkRobot.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnUnParkRobot.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnParkRobot.ForeColor = System.Drawing.Color.White
        Me.btnUnParkRobot.Location = New System.Drawing.Point(609, 322)
        Me.btnUnParkRobot.Name = "btnUnParkRobot"
        Me.btnUnParkRobot.Size = New System.Drawing.Size(190, 96)
        Me.btnUnParkRobot.TabIndex = 35
        Me.btnUnParkRobot.Text = "UNPARK ROBOT"
        Me.btnUnParkRobot.UseVisualStyleBackColor = False
        '
        'btnParkRobot
        '
        Me.btnParkRobot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnParkRobot.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnParkRobot.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParkRobot.ForeColor = System.Drawing.Color.White
        Me.btnParkRobot.Location = New System.Drawing.Point(413, 322)
        Me.btnParkRobot.Name = "btnParkRobot"
        Me.btnParkRobot.Size = New System.Drawing.Size(190, 96)
        Me.btnParkRobot.TabIndex = 34
        Me.btnParkRobot.Text = "PARK ROBOT"
        Me.btnParkRobot.UseVisualStyleBackColor = False
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.BackColor = System.Drawing.Color.Silver
        Me.lblUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblUpdate.Location = New System.Drawing.Point(515, 35)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(0, 20)
        Me.lblUpdate.TabIndex = 33
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.RF1100logo
        Me.PictureBox1.Location = New System.Drawing.Point(217, 113)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(582, 203)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnExit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(413, 424)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(190, 96)
        Me.btnExit.TabIndex = 28
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnStartDemo
        '
        Me.btnStartDemo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStartDemo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnStartDemo.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartDemo.ForeColor = System.Drawing.Color.White
        Me.btnStartDemo.Location = New System.Drawing.Point(217, 322)
        Me.btnStartDemo.Name = "btnStartDemo"
        Me.btnStartDemo.Size = New System.Drawing.Size(190, 96)
        Me.btnStartDemo.TabIndex = 23
        Me.btnStartDemo.Text = "START DEMO"
        Me.btnStartDemo.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 29)
        Me.Panel1.TabIndex = 59
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1022, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ROBOT DEMO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'ctlShowDemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SSPanel4)
        Me.Name = "ctlShowDemo"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.SSPanel4.ResumeLayout(False)
        Me.SSPanel4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSPanel4 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnStartDemo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnParkRobot As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnUnParkRobot As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnMoveSlides As System.Windows.Forms.Button
    Friend WithEvents lblRobotError As System.Windows.Forms.Label
    Friend WithEvents lblRobotConnectionError As System.Windows.Forms.Label

End Class
