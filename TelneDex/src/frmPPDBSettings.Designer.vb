<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPPDBSettings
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
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.txtExtServerName = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tsDepleteInventory = New JCS.ToggleSwitch()
        Me.SuspendLayout()
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Location = New System.Drawing.Point(12, 155)
        Me.btnTest.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(182, 71)
        Me.btnTest.TabIndex = 7
        Me.btnTest.Text = "TEST"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(489, 155)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(182, 71)
        Me.btnUpdate.TabIndex = 8
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'txtExtServerName
        '
        Me.txtExtServerName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtExtServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtServerName.Location = New System.Drawing.Point(192, 16)
        Me.txtExtServerName.Margin = New System.Windows.Forms.Padding(7)
        Me.txtExtServerName.Name = "txtExtServerName"
        Me.txtExtServerName.Size = New System.Drawing.Size(473, 29)
        Me.txtExtServerName.TabIndex = 29
        Me.txtExtServerName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServerName
        '
        Me.lblServerName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Location = New System.Drawing.Point(13, 19)
        Me.lblServerName.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(165, 24)
        Me.lblServerName.TabIndex = 30
        Me.lblServerName.Text = "SERVER NAME:"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(542, 115)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(138, 18)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Deplete Inventory"
        '
        'tsDepleteInventory
        '
        Me.tsDepleteInventory.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsDepleteInventory.Location = New System.Drawing.Point(486, 114)
        Me.tsDepleteInventory.Name = "tsDepleteInventory"
        Me.tsDepleteInventory.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteInventory.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDepleteInventory.Size = New System.Drawing.Size(50, 19)
        Me.tsDepleteInventory.TabIndex = 57
        '
        'frmPPDBSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(681, 238)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tsDepleteInventory)
        Me.Controls.Add(Me.txtExtServerName)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnUpdate)
        Me.Name = "frmPPDBSettings"
        Me.Text = "frmGSDBSettings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtExtServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tsDepleteInventory As JCS.ToggleSwitch
End Class
