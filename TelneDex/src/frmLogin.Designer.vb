<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.btnUserID = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnPassword = New System.Windows.Forms.Button()
        Me.btnLogIn = New System.Windows.Forms.Button()
        Me.btnUserList = New System.Windows.Forms.Button()
        Me.lblServerStatus = New System.Windows.Forms.Label()
        Me.lnkReconnect = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'txtUserID
        '
        Me.txtUserID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(191, 54)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(169, 29)
        Me.txtUserID.TabIndex = 77
        Me.txtUserID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUserID
        '
        Me.btnUserID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUserID.BackColor = System.Drawing.Color.DimGray
        Me.btnUserID.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUserID.FlatAppearance.BorderSize = 4
        Me.btnUserID.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserID.ForeColor = System.Drawing.Color.White
        Me.btnUserID.Location = New System.Drawing.Point(20, 50)
        Me.btnUserID.Name = "btnUserID"
        Me.btnUserID.Size = New System.Drawing.Size(164, 41)
        Me.btnUserID.TabIndex = 78
        Me.btnUserID.TabStop = False
        Me.btnUserID.Text = "USER ID"
        Me.btnUserID.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(191, 112)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(169, 29)
        Me.txtPassword.TabIndex = 79
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'btnPassword
        '
        Me.btnPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPassword.BackColor = System.Drawing.Color.DimGray
        Me.btnPassword.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPassword.FlatAppearance.BorderSize = 4
        Me.btnPassword.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPassword.ForeColor = System.Drawing.Color.White
        Me.btnPassword.Location = New System.Drawing.Point(20, 108)
        Me.btnPassword.Name = "btnPassword"
        Me.btnPassword.Size = New System.Drawing.Size(164, 41)
        Me.btnPassword.TabIndex = 80
        Me.btnPassword.TabStop = False
        Me.btnPassword.Text = "PASSWORD"
        Me.btnPassword.UseVisualStyleBackColor = False
        '
        'btnLogIn
        '
        Me.btnLogIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnLogIn.BackColor = System.Drawing.Color.Green
        Me.btnLogIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnLogIn.FlatAppearance.BorderSize = 4
        Me.btnLogIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogIn.ForeColor = System.Drawing.Color.White
        Me.btnLogIn.Location = New System.Drawing.Point(229, 171)
        Me.btnLogIn.Name = "btnLogIn"
        Me.btnLogIn.Size = New System.Drawing.Size(131, 41)
        Me.btnLogIn.TabIndex = 81
        Me.btnLogIn.TabStop = False
        Me.btnLogIn.Text = "LOG IN"
        Me.btnLogIn.UseVisualStyleBackColor = False
        '
        'btnUserList
        '
        Me.btnUserList.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUserList.BackColor = System.Drawing.Color.DimGray
        Me.btnUserList.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUserList.FlatAppearance.BorderSize = 4
        Me.btnUserList.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserList.ForeColor = System.Drawing.Color.White
        Me.btnUserList.Location = New System.Drawing.Point(12, 171)
        Me.btnUserList.Name = "btnUserList"
        Me.btnUserList.Size = New System.Drawing.Size(181, 41)
        Me.btnUserList.TabIndex = 82
        Me.btnUserList.TabStop = False
        Me.btnUserList.Text = "VIEW/EDIT USER LIST"
        Me.btnUserList.UseVisualStyleBackColor = False
        '
        'lblServerStatus
        '
        Me.lblServerStatus.AutoSize = True
        Me.lblServerStatus.Location = New System.Drawing.Point(17, 9)
        Me.lblServerStatus.Name = "lblServerStatus"
        Me.lblServerStatus.Size = New System.Drawing.Size(122, 13)
        Me.lblServerStatus.TabIndex = 83
        Me.lblServerStatus.Text = "PRIDELIX STATUS:"
        '
        'lnkReconnect
        '
        Me.lnkReconnect.AutoSize = True
        Me.lnkReconnect.Location = New System.Drawing.Point(240, 9)
        Me.lnkReconnect.Name = "lnkReconnect"
        Me.lnkReconnect.Size = New System.Drawing.Size(74, 13)
        Me.lnkReconnect.TabIndex = 85
        Me.lnkReconnect.TabStop = True
        Me.lnkReconnect.Text = "RECONNECT"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(372, 237)
        Me.Controls.Add(Me.lnkReconnect)
        Me.Controls.Add(Me.lblServerStatus)
        Me.Controls.Add(Me.btnUserList)
        Me.Controls.Add(Me.btnLogIn)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.btnPassword)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.btnUserID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log In"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents btnUserID As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnPassword As System.Windows.Forms.Button
    Friend WithEvents btnLogIn As System.Windows.Forms.Button
    Friend WithEvents btnUserList As System.Windows.Forms.Button
    Friend WithEvents lblServerStatus As System.Windows.Forms.Label
    Friend WithEvents lnkReconnect As System.Windows.Forms.LinkLabel
End Class
