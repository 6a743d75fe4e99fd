<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlConveyorMSG
    Inherits System.Windows.Forms.UserControl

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
        Me.lblMessageLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSelectPart = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnAffirmative = New System.Windows.Forms.Button()
        Me.btnNegative = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessageLabel
        '
        Me.lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageLabel.Location = New System.Drawing.Point(11, 23)
        Me.lblMessageLabel.Name = "lblMessageLabel"
        Me.lblMessageLabel.Size = New System.Drawing.Size(524, 114)
        Me.lblMessageLabel.TabIndex = 36
        Me.lblMessageLabel.Text = "Error"
        Me.lblMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnSelectPart)
        Me.Panel1.Controls.Add(Me.btnMainMenu)
        Me.Panel1.Controls.Add(Me.lblMessageLabel)
        Me.Panel1.Controls.Add(Me.btnAffirmative)
        Me.Panel1.Controls.Add(Me.btnNegative)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(550, 242)
        Me.Panel1.TabIndex = 1
        '
        'btnSelectPart
        '
        Me.btnSelectPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectPart.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnSelectPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectPart.ForeColor = System.Drawing.Color.White
        Me.btnSelectPart.Location = New System.Drawing.Point(128, 161)
        Me.btnSelectPart.Name = "btnSelectPart"
        Me.btnSelectPart.Size = New System.Drawing.Size(114, 57)
        Me.btnSelectPart.TabIndex = 40
        Me.btnSelectPart.Text = "SELECT NEW PART"
        Me.btnSelectPart.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMainMenu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu.ForeColor = System.Drawing.Color.White
        Me.btnMainMenu.Location = New System.Drawing.Point(8, 161)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(114, 57)
        Me.btnMainMenu.TabIndex = 39
        Me.btnMainMenu.Text = "MAIN MENU"
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'btnAffirmative
        '
        Me.btnAffirmative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAffirmative.BackColor = System.Drawing.Color.LimeGreen
        Me.btnAffirmative.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAffirmative.Location = New System.Drawing.Point(409, 161)
        Me.btnAffirmative.Name = "btnAffirmative"
        Me.btnAffirmative.Size = New System.Drawing.Size(130, 57)
        Me.btnAffirmative.TabIndex = 38
        Me.btnAffirmative.Text = "OK"
        Me.btnAffirmative.UseVisualStyleBackColor = False
        '
        'btnNegative
        '
        Me.btnNegative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNegative.BackColor = System.Drawing.Color.Red
        Me.btnNegative.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNegative.Location = New System.Drawing.Point(273, 161)
        Me.btnNegative.Name = "btnNegative"
        Me.btnNegative.Size = New System.Drawing.Size(130, 57)
        Me.btnNegative.TabIndex = 37
        Me.btnNegative.Text = "SKIP"
        Me.btnNegative.UseVisualStyleBackColor = False
        '
        'ctlConveyorMSG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlConveyorMSG"
        Me.Size = New System.Drawing.Size(550, 242)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessageLabel As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnSelectPart As Button
    Friend WithEvents btnMainMenu As Button
    Friend WithEvents btnAffirmative As Button
    Friend WithEvents btnNegative As Button
End Class
