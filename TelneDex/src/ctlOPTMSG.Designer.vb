<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlOPTMSG
    Inherits System.Windows.Forms.UserControl

    'UserControl_Form overrides dispose to clean up the component list.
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

    'Required by the Windows UserControl_Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows UserControl_Form Designer
    'It can be modified using the Windows UserControl_Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMessageLabel = New System.Windows.Forms.Label
        Me.btnAffirmative = New System.Windows.Forms.Button
        Me.btnNegative = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblMessageLabel)
        Me.Panel1.Controls.Add(Me.btnAffirmative)
        Me.Panel1.Controls.Add(Me.btnNegative)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(550, 242)
        Me.Panel1.TabIndex = 1
        '
        'lblMessageLabel
        '
        Me.lblMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageLabel.Location = New System.Drawing.Point(11, 23)
        Me.lblMessageLabel.Name = "lblMessageLabel"
        Me.lblMessageLabel.Size = New System.Drawing.Size(524, 118)
        Me.lblMessageLabel.TabIndex = 36
        Me.lblMessageLabel.Text = "Error"
        Me.lblMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAffirmative
        '
        Me.btnAffirmative.BackColor = System.Drawing.Color.LimeGreen
        Me.btnAffirmative.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAffirmative.Location = New System.Drawing.Point(303, 161)
        Me.btnAffirmative.Name = "btnAffirmative"
        Me.btnAffirmative.Size = New System.Drawing.Size(130, 57)
        Me.btnAffirmative.TabIndex = 38
        Me.btnAffirmative.Text = "OK"
        Me.btnAffirmative.UseVisualStyleBackColor = False
        Me.btnAffirmative.Visible = False
        '
        'btnNegative
        '
        Me.btnNegative.BackColor = System.Drawing.Color.Red
        Me.btnNegative.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNegative.Location = New System.Drawing.Point(117, 161)
        Me.btnNegative.Name = "btnNegative"
        Me.btnNegative.Size = New System.Drawing.Size(130, 57)
        Me.btnNegative.TabIndex = 37
        Me.btnNegative.Text = "NO"
        Me.btnNegative.UseVisualStyleBackColor = False
        Me.btnNegative.Visible = False
        '
        'ctlOPTMSG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlOPTMSG"
        Me.Size = New System.Drawing.Size(550, 242)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMessageLabel As System.Windows.Forms.Label
    Friend WithEvents btnAffirmative As System.Windows.Forms.Button
    Friend WithEvents btnNegative As System.Windows.Forms.Button

End Class
