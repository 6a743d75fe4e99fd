<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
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
        Me.fgUserList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.cboLevel = New System.Windows.Forms.ComboBox()
        Me.btnEditUser = New System.Windows.Forms.Button()
        Me.btnNewUser = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUserID = New System.Windows.Forms.Button()
        Me.btnPassword = New System.Windows.Forms.Button()
        Me.btnConfirmPassword = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.fgUserList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgUserList
        '
        Me.fgUserList.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fgUserList.Location = New System.Drawing.Point(22, 302)
        Me.fgUserList.Name = "fgUserList"
        Me.fgUserList.Rows.DefaultSize = 19
        Me.fgUserList.Size = New System.Drawing.Size(411, 271)
        Me.fgUserList.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Clearance Level"
        '
        'txtUserID
        '
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(273, 20)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(160, 26)
        Me.txtUserID.TabIndex = 5
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(273, 64)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(160, 26)
        Me.txtPassword.TabIndex = 6
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmPassword.Location = New System.Drawing.Point(273, 108)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Size = New System.Drawing.Size(160, 26)
        Me.txtConfirmPassword.TabIndex = 7
        '
        'cboLevel
        '
        Me.cboLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLevel.FormattingEnabled = True
        Me.cboLevel.Location = New System.Drawing.Point(273, 155)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(160, 28)
        Me.cboLevel.TabIndex = 8
        '
        'btnEditUser
        '
        Me.btnEditUser.BackColor = System.Drawing.Color.Green
        Me.btnEditUser.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnEditUser.FlatAppearance.BorderSize = 4
        Me.btnEditUser.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditUser.ForeColor = System.Drawing.Color.White
        Me.btnEditUser.Location = New System.Drawing.Point(22, 255)
        Me.btnEditUser.Name = "btnEditUser"
        Me.btnEditUser.Size = New System.Drawing.Size(183, 41)
        Me.btnEditUser.TabIndex = 83
        Me.btnEditUser.TabStop = False
        Me.btnEditUser.Text = "UPDATE"
        Me.btnEditUser.UseVisualStyleBackColor = False
        '
        'btnNewUser
        '
        Me.btnNewUser.BackColor = System.Drawing.Color.DimGray
        Me.btnNewUser.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnNewUser.FlatAppearance.BorderSize = 4
        Me.btnNewUser.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewUser.ForeColor = System.Drawing.Color.White
        Me.btnNewUser.Location = New System.Drawing.Point(22, 206)
        Me.btnNewUser.Name = "btnNewUser"
        Me.btnNewUser.Size = New System.Drawing.Size(183, 41)
        Me.btnNewUser.TabIndex = 84
        Me.btnNewUser.TabStop = False
        Me.btnNewUser.Text = "CREATE NEW USER"
        Me.btnNewUser.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.DimGray
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDelete.FlatAppearance.BorderSize = 4
        Me.btnDelete.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Location = New System.Drawing.Point(224, 206)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(209, 41)
        Me.btnDelete.TabIndex = 85
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "DELETE SELECTED USER"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUserID
        '
        Me.btnUserID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUserID.BackColor = System.Drawing.Color.DimGray
        Me.btnUserID.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUserID.FlatAppearance.BorderSize = 4
        Me.btnUserID.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserID.ForeColor = System.Drawing.Color.White
        Me.btnUserID.Location = New System.Drawing.Point(22, 13)
        Me.btnUserID.Name = "btnUserID"
        Me.btnUserID.Size = New System.Drawing.Size(193, 41)
        Me.btnUserID.TabIndex = 86
        Me.btnUserID.TabStop = False
        Me.btnUserID.Text = "USER ID"
        Me.btnUserID.UseVisualStyleBackColor = False
        '
        'btnPassword
        '
        Me.btnPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPassword.BackColor = System.Drawing.Color.DimGray
        Me.btnPassword.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPassword.FlatAppearance.BorderSize = 4
        Me.btnPassword.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPassword.ForeColor = System.Drawing.Color.White
        Me.btnPassword.Location = New System.Drawing.Point(22, 57)
        Me.btnPassword.Name = "btnPassword"
        Me.btnPassword.Size = New System.Drawing.Size(193, 41)
        Me.btnPassword.TabIndex = 87
        Me.btnPassword.TabStop = False
        Me.btnPassword.Text = "PASSWORD"
        Me.btnPassword.UseVisualStyleBackColor = False
        '
        'btnConfirmPassword
        '
        Me.btnConfirmPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnConfirmPassword.BackColor = System.Drawing.Color.DimGray
        Me.btnConfirmPassword.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnConfirmPassword.FlatAppearance.BorderSize = 4
        Me.btnConfirmPassword.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirmPassword.ForeColor = System.Drawing.Color.White
        Me.btnConfirmPassword.Location = New System.Drawing.Point(22, 101)
        Me.btnConfirmPassword.Name = "btnConfirmPassword"
        Me.btnConfirmPassword.Size = New System.Drawing.Size(193, 41)
        Me.btnConfirmPassword.TabIndex = 88
        Me.btnConfirmPassword.TabStop = False
        Me.btnConfirmPassword.Text = "CONFIRM PASSWORD"
        Me.btnConfirmPassword.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.DimGray
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnClose.FlatAppearance.BorderSize = 4
        Me.btnClose.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(224, 255)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(209, 41)
        Me.btnClose.TabIndex = 89
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "CLOSE"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(462, 585)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnConfirmPassword)
        Me.Controls.Add(Me.btnPassword)
        Me.Controls.Add(Me.btnUserID)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNewUser)
        Me.Controls.Add(Me.btnEditUser)
        Me.Controls.Add(Me.cboLevel)
        Me.Controls.Add(Me.txtConfirmPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fgUserList)
        Me.Name = "frmUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Users"
        CType(Me.fgUserList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents btnEditUser As System.Windows.Forms.Button
    Friend WithEvents btnNewUser As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUserID As System.Windows.Forms.Button
    Friend WithEvents btnPassword As System.Windows.Forms.Button
    Friend WithEvents btnConfirmPassword As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents fgUserList As C1.Win.C1FlexGrid.C1FlexGrid
End Class
