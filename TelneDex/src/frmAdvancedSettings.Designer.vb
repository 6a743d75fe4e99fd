<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedSettings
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
        Me.tsAddPartsOnMerge = New JCS.ToggleSwitch()
        Me.lblAddPartsOnMerge = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tsAddPartsOnMerge
        '
        Me.tsAddPartsOnMerge.Location = New System.Drawing.Point(20, 32)
        Me.tsAddPartsOnMerge.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAddPartsOnMerge.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsAddPartsOnMerge.Size = New System.Drawing.Size(50, 19)
        Me.tsAddPartsOnMerge.Name = "tsAddPartsOnMerge"
        Me.tsAddPartsOnMerge.TabIndex = 0
        '
        'lblAddPartsOnMerge
        '
        Me.lblAddPartsOnMerge.AutoSize = True
        Me.lblAddPartsOnMerge.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddPartsOnMerge.Location = New System.Drawing.Point(80, 30)
        Me.lblAddPartsOnMerge.Text = "Add Parts On Merge"
        Me.lblAddPartsOnMerge.Name = "lblAddPartsOnMerge"
        Me.lblAddPartsOnMerge.TabIndex = 1
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(300, 80)
        Me.btnUpdate.Size = New System.Drawing.Size(182, 60)
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 2
        '
        'frmAdvancedSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(500, 160)
        Me.Controls.Add(Me.tsAddPartsOnMerge)
        Me.Controls.Add(Me.lblAddPartsOnMerge)
        Me.Controls.Add(Me.btnUpdate)
        Me.Name = "frmAdvancedSettings"
        Me.Text = "ADVANCED SETTINGS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsAddPartsOnMerge As JCS.ToggleSwitch
    Friend WithEvents lblAddPartsOnMerge As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
End Class
