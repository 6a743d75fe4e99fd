<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvletiaServer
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
        Me.txtSLServerName = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtSLServerPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSLServerName
        '
        Me.txtSLServerName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSLServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSLServerName.Location = New System.Drawing.Point(252, 28)
        Me.txtSLServerName.Margin = New System.Windows.Forms.Padding(7)
        Me.txtSLServerName.Name = "txtSLServerName"
        Me.txtSLServerName.Size = New System.Drawing.Size(466, 29)
        Me.txtSLServerName.TabIndex = 29
        Me.txtSLServerName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServerName
        '
        Me.lblServerName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Location = New System.Drawing.Point(16, 31)
        Me.lblServerName.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(165, 24)
        Me.lblServerName.TabIndex = 28
        Me.lblServerName.Text = "SERVER NAME:"
        '
        'txtSLServerPassword
        '
        Me.txtSLServerPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSLServerPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSLServerPassword.Location = New System.Drawing.Point(252, 85)
        Me.txtSLServerPassword.Margin = New System.Windows.Forms.Padding(7)
        Me.txtSLServerPassword.Name = "txtSLServerPassword"
        Me.txtSLServerPassword.Size = New System.Drawing.Size(466, 29)
        Me.txtSLServerPassword.TabIndex = 31
        Me.txtSLServerPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 24)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "SERVER PASSWORD:"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(536, 142)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(182, 71)
        Me.btnUpdate.TabIndex = 55
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnTest.BackColor = System.Drawing.Color.DimGray
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Location = New System.Drawing.Point(20, 142)
        Me.btnTest.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(182, 71)
        Me.btnTest.TabIndex = 56
        Me.btnTest.Text = "TEST"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'frmEvletiaServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(738, 241)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtSLServerPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSLServerName)
        Me.Controls.Add(Me.lblServerName)
        Me.Name = "frmEvletiaServer"
        Me.Text = "frmEvletiaServer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSLServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents txtSLServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
End Class
