<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalibrationTorque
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
        Me.btnSetTopTorque = New System.Windows.Forms.Button()
        Me.btnSetBottomTorque = New System.Windows.Forms.Button()
        Me.btnSetFrontTorque = New System.Windows.Forms.Button()
        Me.btnSetBackTorque = New System.Windows.Forms.Button()
        Me.txtTopTorque = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFrontTorque = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBottomTorque = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBackTorque = New System.Windows.Forms.TextBox()
        Me.btnUpdateTorques = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnSetTopTorque
        '
        Me.btnSetTopTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSetTopTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnSetTopTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetTopTorque.FlatAppearance.BorderSize = 4
        Me.btnSetTopTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTopTorque.ForeColor = System.Drawing.Color.White
        Me.btnSetTopTorque.Location = New System.Drawing.Point(38, 55)
        Me.btnSetTopTorque.Name = "btnSetTopTorque"
        Me.btnSetTopTorque.Size = New System.Drawing.Size(151, 43)
        Me.btnSetTopTorque.TabIndex = 37
        Me.btnSetTopTorque.TabStop = False
        Me.btnSetTopTorque.Text = "TOP"
        Me.btnSetTopTorque.UseVisualStyleBackColor = False
        '
        'btnSetBottomTorque
        '
        Me.btnSetBottomTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSetBottomTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnSetBottomTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetBottomTorque.FlatAppearance.BorderSize = 4
        Me.btnSetBottomTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetBottomTorque.ForeColor = System.Drawing.Color.White
        Me.btnSetBottomTorque.Location = New System.Drawing.Point(38, 114)
        Me.btnSetBottomTorque.Name = "btnSetBottomTorque"
        Me.btnSetBottomTorque.Size = New System.Drawing.Size(151, 43)
        Me.btnSetBottomTorque.TabIndex = 38
        Me.btnSetBottomTorque.TabStop = False
        Me.btnSetBottomTorque.Text = "BOTTOM"
        Me.btnSetBottomTorque.UseVisualStyleBackColor = False
        '
        'btnSetFrontTorque
        '
        Me.btnSetFrontTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSetFrontTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnSetFrontTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetFrontTorque.FlatAppearance.BorderSize = 4
        Me.btnSetFrontTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetFrontTorque.ForeColor = System.Drawing.Color.White
        Me.btnSetFrontTorque.Location = New System.Drawing.Point(245, 55)
        Me.btnSetFrontTorque.Name = "btnSetFrontTorque"
        Me.btnSetFrontTorque.Size = New System.Drawing.Size(151, 43)
        Me.btnSetFrontTorque.TabIndex = 39
        Me.btnSetFrontTorque.TabStop = False
        Me.btnSetFrontTorque.Text = "FRONT"
        Me.btnSetFrontTorque.UseVisualStyleBackColor = False
        '
        'btnSetBackTorque
        '
        Me.btnSetBackTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSetBackTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnSetBackTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetBackTorque.FlatAppearance.BorderSize = 4
        Me.btnSetBackTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetBackTorque.ForeColor = System.Drawing.Color.White
        Me.btnSetBackTorque.Location = New System.Drawing.Point(245, 114)
        Me.btnSetBackTorque.Name = "btnSetBackTorque"
        Me.btnSetBackTorque.Size = New System.Drawing.Size(151, 43)
        Me.btnSetBackTorque.TabIndex = 40
        Me.btnSetBackTorque.TabStop = False
        Me.btnSetBackTorque.Text = "BACK"
        Me.btnSetBackTorque.UseVisualStyleBackColor = False
        Me.btnSetBackTorque.Visible = False
        '
        'txtTopTorque
        '
        Me.txtTopTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopTorque.Location = New System.Drawing.Point(38, 258)
        Me.txtTopTorque.Name = "txtTopTorque"
        Me.txtTopTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtTopTorque.TabIndex = 41
        Me.txtTopTorque.Text = "0"
        Me.txtTopTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(55, 231)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "TOP"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(55, 191)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(327, 24)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "CURRENT CALIBRATION TORQUES"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(120, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 24)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "AUTO SET TORQUES"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(136, 231)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 20)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "FRONT"
        '
        'txtFrontTorque
        '
        Me.txtFrontTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontTorque.Location = New System.Drawing.Point(128, 258)
        Me.txtFrontTorque.Name = "txtFrontTorque"
        Me.txtFrontTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtFrontTorque.TabIndex = 94
        Me.txtFrontTorque.Text = "0"
        Me.txtFrontTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(227, 231)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 20)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "BOTTOM"
        '
        'txtBottomTorque
        '
        Me.txtBottomTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomTorque.Location = New System.Drawing.Point(225, 258)
        Me.txtBottomTorque.Name = "txtBottomTorque"
        Me.txtBottomTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtBottomTorque.TabIndex = 96
        Me.txtBottomTorque.Text = "0"
        Me.txtBottomTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(330, 231)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 20)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "BACK"
        Me.Label5.Visible = False
        '
        'txtBackTorque
        '
        Me.txtBackTorque.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackTorque.Location = New System.Drawing.Point(316, 258)
        Me.txtBackTorque.Name = "txtBackTorque"
        Me.txtBackTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtBackTorque.TabIndex = 98
        Me.txtBackTorque.Text = "0"
        Me.txtBackTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBackTorque.Visible = False
        '
        'btnUpdateTorques
        '
        Me.btnUpdateTorques.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdateTorques.BackColor = System.Drawing.Color.DimGray
        Me.btnUpdateTorques.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdateTorques.FlatAppearance.BorderSize = 4
        Me.btnUpdateTorques.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateTorques.ForeColor = System.Drawing.Color.White
        Me.btnUpdateTorques.Location = New System.Drawing.Point(263, 326)
        Me.btnUpdateTorques.Name = "btnUpdateTorques"
        Me.btnUpdateTorques.Size = New System.Drawing.Size(165, 43)
        Me.btnUpdateTorques.TabIndex = 100
        Me.btnUpdateTorques.TabStop = False
        Me.btnUpdateTorques.Text = "UPDATE TORQUES"
        Me.btnUpdateTorques.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExit.BackColor = System.Drawing.Color.Red
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnExit.FlatAppearance.BorderSize = 4
        Me.btnExit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(12, 326)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(106, 43)
        Me.btnExit.TabIndex = 101
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmCalibrationTorque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 381)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnUpdateTorques)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBackTorque)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBottomTorque)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFrontTorque)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTopTorque)
        Me.Controls.Add(Me.btnSetBackTorque)
        Me.Controls.Add(Me.btnSetFrontTorque)
        Me.Controls.Add(Me.btnSetBottomTorque)
        Me.Controls.Add(Me.btnSetTopTorque)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalibrationTorque"
        Me.ShowIcon = False
        Me.Text = "Torque Calibration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSetTopTorque As System.Windows.Forms.Button
    Friend WithEvents btnSetBottomTorque As System.Windows.Forms.Button
    Friend WithEvents btnSetFrontTorque As System.Windows.Forms.Button
    Friend WithEvents btnSetBackTorque As System.Windows.Forms.Button
    Friend WithEvents txtTopTorque As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFrontTorque As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBottomTorque As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBackTorque As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateTorques As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
