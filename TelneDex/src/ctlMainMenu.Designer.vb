<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainMenu
    Inherits BaseUC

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SSPanel4 = New System.Windows.Forms.Panel()
        Me.btnFabJob = New System.Windows.Forms.Button()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.btnDatabases = New System.Windows.Forms.Button()
        Me.btnMachineSetup = New System.Windows.Forms.Button()
        Me.btnCalibration = New System.Windows.Forms.Button()
        Me.btnHomeAxis = New System.Windows.Forms.Button()
        Me.btnSystemSettings = New System.Windows.Forms.Button()
        Me.btnSecurity = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me.SuspendLayout()
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 29)
        Me.Panel1.TabIndex = 60
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1022, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MAIN MENU"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SSPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SSPanel4.BackColor = System.Drawing.Color.Transparent
        Me.SSPanel4.Controls.Add(Me.btnFabJob)
        Me.SSPanel4.Controls.Add(Me.btnManual)
        Me.SSPanel4.Controls.Add(Me.btnDatabases)
        Me.SSPanel4.Controls.Add(Me.btnMachineSetup)
        Me.SSPanel4.Controls.Add(Me.btnCalibration)
        Me.SSPanel4.Controls.Add(Me.btnHomeAxis)
        Me.SSPanel4.Controls.Add(Me.btnSystemSettings)
        Me.SSPanel4.Controls.Add(Me.btnSecurity)
        Me.SSPanel4.Controls.Add(Me.btnReports)
        Me.SSPanel4.Location = New System.Drawing.Point(125, 102)
        Me.SSPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(772, 563)
        Me.SSPanel4.TabIndex = 57
        Me.btnFabJob.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFabJob.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnFabJob.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFabJob.ForeColor = System.Drawing.Color.White
        Me.btnFabJob.Location = New System.Drawing.Point(95, 131)
        Me.btnFabJob.Name = "btnFabJob"
        Me.btnFabJob.Size = New System.Drawing.Size(190, 96)
        Me.btnFabJob.TabIndex = 0
        Me.btnFabJob.Text = "FAB JOB"
        Me.btnFabJob.UseVisualStyleBackColor = False
        Me.btnManual.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnManual.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnManual.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManual.ForeColor = System.Drawing.Color.White
        Me.btnManual.Location = New System.Drawing.Point(291, 131)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(190, 96)
        Me.btnManual.TabIndex = 1
        Me.btnManual.Text = "MANUAL"
        Me.btnManual.UseVisualStyleBackColor = False
        Me.btnDatabases.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDatabases.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnDatabases.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatabases.ForeColor = System.Drawing.Color.White
        Me.btnDatabases.Location = New System.Drawing.Point(489, 131)
        Me.btnDatabases.Name = "btnDatabases"
        Me.btnDatabases.Size = New System.Drawing.Size(190, 96)
        Me.btnDatabases.TabIndex = 2
        Me.btnDatabases.Text = "DATABASES"
        Me.btnDatabases.UseVisualStyleBackColor = False
        Me.btnMachineSetup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMachineSetup.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMachineSetup.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMachineSetup.ForeColor = System.Drawing.Color.White
        Me.btnMachineSetup.Location = New System.Drawing.Point(95, 233)
        Me.btnMachineSetup.Name = "btnMachineSetup"
        Me.btnMachineSetup.Size = New System.Drawing.Size(190, 96)
        Me.btnMachineSetup.TabIndex = 3
        Me.btnMachineSetup.Text = "MACHINE SETUP"
        Me.btnMachineSetup.UseVisualStyleBackColor = False
        Me.btnCalibration.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibration.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibration.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibration.ForeColor = System.Drawing.Color.White
        Me.btnCalibration.Location = New System.Drawing.Point(291, 233)
        Me.btnCalibration.Name = "btnCalibration"
        Me.btnCalibration.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibration.TabIndex = 4
        Me.btnCalibration.Text = "CALIBRATION"
        Me.btnCalibration.UseVisualStyleBackColor = False
        Me.btnHomeAxis.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHomeAxis.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnHomeAxis.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeAxis.ForeColor = System.Drawing.Color.White
        Me.btnHomeAxis.Location = New System.Drawing.Point(489, 233)
        Me.btnHomeAxis.Name = "btnHomeAxis"
        Me.btnHomeAxis.Size = New System.Drawing.Size(190, 96)
        Me.btnHomeAxis.TabIndex = 5
        Me.btnHomeAxis.Text = "HOME AXIS"
        Me.btnHomeAxis.UseVisualStyleBackColor = False
        Me.btnSystemSettings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSystemSettings.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnSystemSettings.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSystemSettings.ForeColor = System.Drawing.Color.White
        Me.btnSystemSettings.Location = New System.Drawing.Point(95, 335)
        Me.btnSystemSettings.Name = "btnSystemSettings"
        Me.btnSystemSettings.Size = New System.Drawing.Size(190, 96)
        Me.btnSystemSettings.TabIndex = 6
        Me.btnSystemSettings.Text = "SYSTEM SETTINGS"
        Me.btnSystemSettings.UseVisualStyleBackColor = False
        Me.btnSecurity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSecurity.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnSecurity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecurity.ForeColor = System.Drawing.Color.White
        Me.btnSecurity.Location = New System.Drawing.Point(291, 335)
        Me.btnSecurity.Name = "btnSecurity"
        Me.btnSecurity.Size = New System.Drawing.Size(190, 96)
        Me.btnSecurity.TabIndex = 7
        Me.btnSecurity.Text = "SECURITY"
        Me.btnSecurity.UseVisualStyleBackColor = False
        Me.btnReports.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnReports.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnReports.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.ForeColor = System.Drawing.Color.White
        Me.btnReports.Location = New System.Drawing.Point(489, 335)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(190, 96)
        Me.btnReports.TabIndex = 8
        Me.btnReports.Text = "REPORTS"
        Me.btnReports.UseVisualStyleBackColor = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.SSPanel4)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlMainMenu"
        Me.Size = New System.Drawing.Size(1024, 767)
        Me.Panel1.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SSPanel4 As System.Windows.Forms.Panel
    Friend WithEvents btnFabJob As System.Windows.Forms.Button
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents btnDatabases As System.Windows.Forms.Button
    Friend WithEvents btnMachineSetup As System.Windows.Forms.Button
    Friend WithEvents btnCalibration As System.Windows.Forms.Button
    Friend WithEvents btnHomeAxis As System.Windows.Forms.Button
    Friend WithEvents btnSystemSettings As System.Windows.Forms.Button
    Friend WithEvents btnSecurity As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button

End Class
