<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatchPart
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
        Me.txtPartNumber1 = New System.Windows.Forms.TextBox()
        Me.picDie1 = New System.Windows.Forms.PictureBox()
        Me.btnAffirmative = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPartNumber2 = New System.Windows.Forms.TextBox()
        Me.picDie2 = New System.Windows.Forms.PictureBox()
        Me.txtPartNumber3 = New System.Windows.Forms.TextBox()
        Me.picDie3 = New System.Windows.Forms.PictureBox()
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDie3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPartNumber1
        '
        Me.txtPartNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber1.Location = New System.Drawing.Point(327, 214)
        Me.txtPartNumber1.Name = "txtPartNumber1"
        Me.txtPartNumber1.ReadOnly = True
        Me.txtPartNumber1.Size = New System.Drawing.Size(156, 27)
        Me.txtPartNumber1.TabIndex = 112
        Me.txtPartNumber1.Text = "162001"
        Me.txtPartNumber1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picDie1
        '
        Me.picDie1.BackColor = System.Drawing.Color.White
        Me.picDie1.Image = My.Resources.Resources._162001
        Me.picDie1.Location = New System.Drawing.Point(327, 55)
        Me.picDie1.Name = "picDie1"
        Me.picDie1.Size = New System.Drawing.Size(156, 156)
        Me.picDie1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie1.TabIndex = 113
        Me.picDie1.TabStop = false
        '
        'btnAffirmative
        '
        Me.btnAffirmative.BackColor = System.Drawing.Color.LimeGreen
        Me.btnAffirmative.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAffirmative.Location = New System.Drawing.Point(340, 265)
        Me.btnAffirmative.Name = "btnAffirmative"
        Me.btnAffirmative.Size = New System.Drawing.Size(130, 57)
        Me.btnAffirmative.TabIndex = 114
        Me.btnAffirmative.Text = "OK"
        Me.btnAffirmative.UseVisualStyleBackColor = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(316, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 29)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "MATCH PART"
        '
        'txtPartNumber2
        '
        Me.txtPartNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber2.Location = New System.Drawing.Point(84, 214)
        Me.txtPartNumber2.Name = "txtPartNumber2"
        Me.txtPartNumber2.ReadOnly = True
        Me.txtPartNumber2.Size = New System.Drawing.Size(156, 27)
        Me.txtPartNumber2.TabIndex = 116
        Me.txtPartNumber2.Text = "162001"
        Me.txtPartNumber2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPartNumber2.Visible = false
        '
        'picDie2
        '
        Me.picDie2.BackColor = System.Drawing.Color.White
        Me.picDie2.Image = My.Resources.Resources._162001
        Me.picDie2.Location = New System.Drawing.Point(84, 55)
        Me.picDie2.Name = "picDie2"
        Me.picDie2.Size = New System.Drawing.Size(156, 156)
        Me.picDie2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie2.TabIndex = 117
        Me.picDie2.TabStop = false
        Me.picDie2.Visible = false
        '
        'txtPartNumber3
        '
        Me.txtPartNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartNumber3.Location = New System.Drawing.Point(593, 214)
        Me.txtPartNumber3.Name = "txtPartNumber3"
        Me.txtPartNumber3.ReadOnly = True
        Me.txtPartNumber3.Size = New System.Drawing.Size(156, 27)
        Me.txtPartNumber3.TabIndex = 118
        Me.txtPartNumber3.Text = "162001"
        Me.txtPartNumber3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPartNumber3.Visible = false
        '
        'picDie3
        '
        Me.picDie3.BackColor = System.Drawing.Color.White
        Me.picDie3.Image = My.Resources.Resources._162001
        Me.picDie3.Location = New System.Drawing.Point(593, 55)
        Me.picDie3.Name = "picDie3"
        Me.picDie3.Size = New System.Drawing.Size(156, 156)
        Me.picDie3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDie3.TabIndex = 119
        Me.picDie3.TabStop = false
        Me.picDie3.Visible = false
        '
        'frmMatchPart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.IndianRed
        Me.ClientSize = New System.Drawing.Size(826, 340)
        Me.Controls.Add(Me.txtPartNumber3)
        Me.Controls.Add(Me.picDie3)
        Me.Controls.Add(Me.txtPartNumber2)
        Me.Controls.Add(Me.picDie2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAffirmative)
        Me.Controls.Add(Me.txtPartNumber1)
        Me.Controls.Add(Me.picDie1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMatchPart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMatchPart"
        CType(Me.picDie1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDie2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDie3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents txtPartNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents picDie1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAffirmative As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPartNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents picDie2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPartNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents picDie3 As System.Windows.Forms.PictureBox
End Class
