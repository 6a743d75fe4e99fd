<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRSLogin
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
        Me.btnRSMultiLocation = New System.Windows.Forms.Button()
        Me.txtRSMultiLocation = New System.Windows.Forms.TextBox()
        Me.txtRSServerName = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.tsNetworkRS = New JCS.ToggleSwitch()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblServerName
        '
        Me.lblServerName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Location = New System.Drawing.Point(105, 50)
        Me.lblServerName.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(165, 24)
        Me.lblServerName.TabIndex = 8
        Me.lblServerName.Text = "SERVER NAME:"
        '
        'btnRSMultiLocation
        '
        Me.btnRSMultiLocation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRSMultiLocation.BackColor = System.Drawing.Color.DimGray
        Me.btnRSMultiLocation.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRSMultiLocation.FlatAppearance.BorderSize = 4
        Me.btnRSMultiLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRSMultiLocation.ForeColor = System.Drawing.Color.White
        Me.btnRSMultiLocation.Location = New System.Drawing.Point(15, 98)
        Me.btnRSMultiLocation.Margin = New System.Windows.Forms.Padding(7)
        Me.btnRSMultiLocation.Name = "btnRSMultiLocation"
        Me.btnRSMultiLocation.Size = New System.Drawing.Size(255, 85)
        Me.btnRSMultiLocation.TabIndex = 25
        Me.btnRSMultiLocation.TabStop = False
        Me.btnRSMultiLocation.Text = "PRIDELIX DATABASE LCOATION"
        Me.btnRSMultiLocation.UseVisualStyleBackColor = False
        '
        'txtRSMultiLocation
        '
        Me.txtRSMultiLocation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRSMultiLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSMultiLocation.Location = New System.Drawing.Point(307, 125)
        Me.txtRSMultiLocation.Margin = New System.Windows.Forms.Padding(7)
        Me.txtRSMultiLocation.Name = "txtRSMultiLocation"
        Me.txtRSMultiLocation.Size = New System.Drawing.Size(466, 29)
        Me.txtRSMultiLocation.TabIndex = 26
        Me.txtRSMultiLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRSServerName
        '
        Me.txtRSServerName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRSServerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSServerName.Location = New System.Drawing.Point(307, 47)
        Me.txtRSServerName.Margin = New System.Windows.Forms.Padding(7)
        Me.txtRSServerName.Name = "txtRSServerName"
        Me.txtRSServerName.Size = New System.Drawing.Size(466, 29)
        Me.txtRSServerName.TabIndex = 27
        Me.txtRSServerName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(591, 192)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(182, 71)
        Me.btnUpdate.TabIndex = 54
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'tsNetworkRS
        '
        Me.tsNetworkRS.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsNetworkRS.Location = New System.Drawing.Point(220, 222)
        Me.tsNetworkRS.Name = "tsNetworkRS"
        Me.tsNetworkRS.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsNetworkRS.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsNetworkRS.Size = New System.Drawing.Size(50, 19)
        Me.tsNetworkRS.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 18)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "NETWORK VERSION"
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Location = New System.Drawing.Point(374, 192)
        Me.btnTest.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(182, 71)
        Me.btnTest.TabIndex = 59
        Me.btnTest.Text = "TEST"
        Me.btnTest.UseVisualStyleBackColor = False
        '
        'frmRSLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(15.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(789, 327)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tsNetworkRS)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtRSServerName)
        Me.Controls.Add(Me.txtRSMultiLocation)
        Me.Controls.Add(Me.btnRSMultiLocation)
        Me.Controls.Add(Me.lblServerName)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(7)
        Me.Name = "frmRSLogin"
        Me.Text = "PrideLix Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents btnRSMultiLocation As System.Windows.Forms.Button
    Friend WithEvents txtRSMultiLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtRSServerName As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents tsNetworkRS As JCS.ToggleSwitch
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
End Class
