<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExternalDBSettings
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
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtExtServerName = New System.Windows.Forms.TextBox()
        Me.lblDatabaseName = New System.Windows.Forms.Label()
        Me.txtExtDatabaseName = New System.Windows.Forms.TextBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.txtExtUserID = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtExtPassword = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblServerName
        '
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Location = New System.Drawing.Point(13, 19)
        Me.lblServerName.Text = "SERVER NAME:"
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.TabIndex = 0
        '
        'txtExtServerName
        '
        Me.txtExtServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtServerName.Location = New System.Drawing.Point(220, 16)
        Me.txtExtServerName.Size = New System.Drawing.Size(450, 29)
        Me.txtExtServerName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtServerName.Name = "txtExtServerName"
        Me.txtExtServerName.TabIndex = 1
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.AutoSize = True
        Me.lblDatabaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseName.Location = New System.Drawing.Point(13, 64)
        Me.lblDatabaseName.Text = "DATABASE NAME:"
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.TabIndex = 2
        '
        'txtExtDatabaseName
        '
        Me.txtExtDatabaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtDatabaseName.Location = New System.Drawing.Point(220, 61)
        Me.txtExtDatabaseName.Size = New System.Drawing.Size(450, 29)
        Me.txtExtDatabaseName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtDatabaseName.Name = "txtExtDatabaseName"
        Me.txtExtDatabaseName.TabIndex = 3
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Location = New System.Drawing.Point(13, 109)
        Me.lblUserID.Text = "USER ID:"
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.TabIndex = 4
        '
        'txtExtUserID
        '
        Me.txtExtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtUserID.Location = New System.Drawing.Point(220, 106)
        Me.txtExtUserID.Size = New System.Drawing.Size(450, 29)
        Me.txtExtUserID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtUserID.Name = "txtExtUserID"
        Me.txtExtUserID.TabIndex = 5
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(13, 154)
        Me.lblPassword.Text = "PASSWORD:"
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 6
        '
        'txtExtPassword
        '
        Me.txtExtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtExtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtPassword.Location = New System.Drawing.Point(220, 151)
        Me.txtExtPassword.Size = New System.Drawing.Size(450, 29)
        Me.txtExtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtPassword.Name = "txtExtPassword"
        Me.txtExtPassword.TabIndex = 7
        '
        'btnTest
        '
        Me.btnTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Location = New System.Drawing.Point(12, 212)
        Me.btnTest.Size = New System.Drawing.Size(182, 71)
        Me.btnTest.Text = "TEST"
        Me.btnTest.UseVisualStyleBackColor = False
        Me.btnTest.Name = "btnTest"
        Me.btnTest.TabIndex = 8
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(487, 212)
        Me.btnUpdate.Size = New System.Drawing.Size(182, 71)
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 9
        '
        'frmExternalDBSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(681, 300)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.txtExtServerName)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.txtExtDatabaseName)
        Me.Controls.Add(Me.lblUserID)
        Me.Controls.Add(Me.txtExtUserID)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtExtPassword)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnUpdate)
        Me.Name = "frmExternalDBSettings"
        Me.Text = "EXTERNAL DATABASE SETTINGS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents txtExtServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents txtExtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtExtUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtExtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
End Class
