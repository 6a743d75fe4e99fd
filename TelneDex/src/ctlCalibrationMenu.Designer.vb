<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCalibrationMenu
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
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton
        Me.ctlBackButton1 = New TelneDex.ctlBackButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.SSPanel4 = New System.Windows.Forms.Panel
        Me.btnCalibrateUnloader = New System.Windows.Forms.Button
        Me.btnCalibrateRobot = New System.Windows.Forms.Button
        Me.btnCalibrateRollers = New System.Windows.Forms.Button
        Me.btnCalibrateMiterSaw = New System.Windows.Forms.Button
        Me.btnCalibrateBevel = New System.Windows.Forms.Button
        Me.btnCalibrateSaw = New System.Windows.Forms.Button
        Me.btnCalibrationTorque = New System.Windows.Forms.Button
        Me.btnCalibrateDrills = New System.Windows.Forms.Button
        Me.btnCalibratePusher = New System.Windows.Forms.Button
        Me.btnCalibratePlunger = New System.Windows.Forms.Button
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 706)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 60)
        Me.Panel3.TabIndex = 112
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
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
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
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(489, 8)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 6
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
        Me.Panel1.TabIndex = 111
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
        Me.Label1.Text = "CALIBRATION MENU"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SSPanel4
        '
        Me.SSPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SSPanel4.BackColor = System.Drawing.Color.Transparent
        Me.SSPanel4.Controls.Add(Me.btnCalibrateUnloader)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateRobot)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateRollers)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateMiterSaw)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateBevel)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateSaw)
        Me.SSPanel4.Controls.Add(Me.btnCalibrationTorque)
        Me.SSPanel4.Controls.Add(Me.btnCalibrateDrills)
        Me.SSPanel4.Controls.Add(Me.btnCalibratePusher)
        Me.SSPanel4.Controls.Add(Me.btnCalibratePlunger)
        Me.SSPanel4.Location = New System.Drawing.Point(125, 102)
        Me.SSPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(772, 563)
        Me.SSPanel4.TabIndex = 110
        '
        'btnCalibrateUnloader
        '
        Me.btnCalibrateUnloader.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateUnloader.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateUnloader.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateUnloader.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateUnloader.Location = New System.Drawing.Point(295, 394)
        Me.btnCalibrateUnloader.Name = "btnCalibrateUnloader"
        Me.btnCalibrateUnloader.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateUnloader.TabIndex = 36
        Me.btnCalibrateUnloader.Text = "CALIBRATE UNLOADER"
        Me.btnCalibrateUnloader.UseVisualStyleBackColor = False
        '
        'btnCalibrateRobot
        '
        Me.btnCalibrateRobot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateRobot.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateRobot.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateRobot.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateRobot.Location = New System.Drawing.Point(512, 275)
        Me.btnCalibrateRobot.Name = "btnCalibrateRobot"
        Me.btnCalibrateRobot.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateRobot.TabIndex = 35
        Me.btnCalibrateRobot.Text = "CALIBRATE ROBOT "
        Me.btnCalibrateRobot.UseVisualStyleBackColor = False
        '
        'btnCalibrateRollers
        '
        Me.btnCalibrateRollers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateRollers.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateRollers.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateRollers.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateRollers.Location = New System.Drawing.Point(74, 275)
        Me.btnCalibrateRollers.Name = "btnCalibrateRollers"
        Me.btnCalibrateRollers.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateRollers.TabIndex = 34
        Me.btnCalibrateRollers.Text = "CALIBRATE ROLLERS"
        Me.btnCalibrateRollers.UseVisualStyleBackColor = False
        '
        'btnCalibrateMiterSaw
        '
        Me.btnCalibrateMiterSaw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateMiterSaw.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateMiterSaw.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateMiterSaw.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateMiterSaw.Location = New System.Drawing.Point(512, 154)
        Me.btnCalibrateMiterSaw.Name = "btnCalibrateMiterSaw"
        Me.btnCalibrateMiterSaw.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateMiterSaw.TabIndex = 33
        Me.btnCalibrateMiterSaw.Text = "CALIBRATE MITER CUT LENGTH"
        Me.btnCalibrateMiterSaw.UseVisualStyleBackColor = False
        '
        'btnCalibrateBevel
        '
        Me.btnCalibrateBevel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateBevel.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateBevel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateBevel.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateBevel.Location = New System.Drawing.Point(295, 275)
        Me.btnCalibrateBevel.Name = "btnCalibrateBevel"
        Me.btnCalibrateBevel.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateBevel.TabIndex = 32
        Me.btnCalibrateBevel.Text = "CALIBRATE BEVEL CUT LENGTH"
        Me.btnCalibrateBevel.UseVisualStyleBackColor = False
        '
        'btnCalibrateSaw
        '
        Me.btnCalibrateSaw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateSaw.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateSaw.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateSaw.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateSaw.Location = New System.Drawing.Point(74, 154)
        Me.btnCalibrateSaw.Name = "btnCalibrateSaw"
        Me.btnCalibrateSaw.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateSaw.TabIndex = 31
        Me.btnCalibrateSaw.Text = "CALIBRATE SAW"
        Me.btnCalibrateSaw.UseVisualStyleBackColor = False
        '
        'btnCalibrationTorque
        '
        Me.btnCalibrationTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrationTorque.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrationTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrationTorque.ForeColor = System.Drawing.Color.White
        Me.btnCalibrationTorque.Location = New System.Drawing.Point(295, 154)
        Me.btnCalibrationTorque.Name = "btnCalibrationTorque"
        Me.btnCalibrationTorque.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrationTorque.TabIndex = 30
        Me.btnCalibrationTorque.Text = "SET CALIBRATION TORQUE"
        Me.btnCalibrationTorque.UseVisualStyleBackColor = False
        '
        'btnCalibrateDrills
        '
        Me.btnCalibrateDrills.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrateDrills.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrateDrills.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrateDrills.ForeColor = System.Drawing.Color.White
        Me.btnCalibrateDrills.Location = New System.Drawing.Point(512, 39)
        Me.btnCalibrateDrills.Name = "btnCalibrateDrills"
        Me.btnCalibrateDrills.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrateDrills.TabIndex = 29
        Me.btnCalibrateDrills.Text = "CALIBRATE DRILLS"
        Me.btnCalibrateDrills.UseVisualStyleBackColor = False
        '
        'btnCalibratePusher
        '
        Me.btnCalibratePusher.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibratePusher.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibratePusher.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibratePusher.ForeColor = System.Drawing.Color.White
        Me.btnCalibratePusher.Location = New System.Drawing.Point(74, 39)
        Me.btnCalibratePusher.Name = "btnCalibratePusher"
        Me.btnCalibratePusher.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibratePusher.TabIndex = 28
        Me.btnCalibratePusher.Text = "CALIBRATE PUSHER"
        Me.btnCalibratePusher.UseVisualStyleBackColor = False
        '
        'btnCalibratePlunger
        '
        Me.btnCalibratePlunger.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibratePlunger.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibratePlunger.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibratePlunger.ForeColor = System.Drawing.Color.White
        Me.btnCalibratePlunger.Location = New System.Drawing.Point(295, 39)
        Me.btnCalibratePlunger.Name = "btnCalibratePlunger"
        Me.btnCalibratePlunger.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibratePlunger.TabIndex = 23
        Me.btnCalibratePlunger.Text = "CALIBRATE PLUNGER"
        Me.btnCalibratePlunger.UseVisualStyleBackColor = False
        '
        'ctlCalibrationMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SSPanel4)
        Me.Name = "ctlCalibrationMenu"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCalibrateDrills As System.Windows.Forms.Button
    Friend WithEvents btnCalibratePusher As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCalibratePlunger As System.Windows.Forms.Button
    Friend WithEvents SSPanel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCalibrationTorque As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateSaw As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateBevel As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateMiterSaw As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateRollers As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateRobot As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateUnloader As System.Windows.Forms.Button

End Class
