<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQCMessage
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
        Me.components = New System.ComponentModel.Container()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtMeasured = New System.Windows.Forms.TextBox()
        Me.lblMeasured = New System.Windows.Forms.Label()
        Me.lblExpected = New System.Windows.Forms.Label()
        Me.ScanTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(4, 3)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(524, 132)
        Me.lblMsg.TabIndex = 39
        Me.lblMsg.Text = "Error"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LimeGreen
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(205, 178)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(130, 57)
        Me.btnOK.TabIndex = 41
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtMeasured
        '
        Me.txtMeasured.BackColor = System.Drawing.SystemColors.Window
        Me.txtMeasured.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasured.Location = New System.Drawing.Point(428, 143)
        Me.txtMeasured.Name = "txtMeasured"
        Me.txtMeasured.Size = New System.Drawing.Size(100, 26)
        Me.txtMeasured.TabIndex = 42
        '
        'lblMeasured
        '
        Me.lblMeasured.AutoSize = True
        Me.lblMeasured.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasured.Location = New System.Drawing.Point(288, 146)
        Me.lblMeasured.Name = "lblMeasured"
        Me.lblMeasured.Size = New System.Drawing.Size(138, 20)
        Me.lblMeasured.TabIndex = 43
        Me.lblMeasured.Text = "Measured Length:"
        '
        'lblExpected
        '
        Me.lblExpected.AutoSize = True
        Me.lblExpected.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpected.Location = New System.Drawing.Point(12, 146)
        Me.lblExpected.Name = "lblExpected"
        Me.lblExpected.Size = New System.Drawing.Size(134, 20)
        Me.lblExpected.TabIndex = 45
        Me.lblExpected.Text = "Expected Length:"
        '
        'frmQCMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 242)
        Me.Controls.Add(Me.lblExpected)
        Me.Controls.Add(Me.lblMeasured)
        Me.Controls.Add(Me.txtMeasured)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmQCMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmQCMessage"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsg As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents txtMeasured As TextBox
    Friend WithEvents lblMeasured As Label
    Friend WithEvents lblExpected As Label
    Friend WithEvents ScanTimer As Timer
End Class
