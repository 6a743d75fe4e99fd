<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQCSettings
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
        Me.tsQCEnabled = New JCS.ToggleSwitch()
        Me.lblQCEnabled = New System.Windows.Forms.Label()
        Me.lblQCType = New System.Windows.Forms.Label()
        Me.cboQCType = New System.Windows.Forms.ComboBox()
        Me.btnQCAmount = New System.Windows.Forms.Button()
        Me.txtQCAmount = New System.Windows.Forms.TextBox()
        Me.tsQCEnterMeasured = New JCS.ToggleSwitch()
        Me.lblQCEnterMeasured = New System.Windows.Forms.Label()
        Me.btnQCTolerance = New System.Windows.Forms.Button()
        Me.txtQCTolerance = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tsQCEnabled
        '
        Me.tsQCEnabled.Location = New System.Drawing.Point(20, 22)
        Me.tsQCEnabled.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsQCEnabled.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsQCEnabled.Size = New System.Drawing.Size(50, 19)
        Me.tsQCEnabled.Name = "tsQCEnabled"
        Me.tsQCEnabled.TabIndex = 0
        '
        'lblQCEnabled
        '
        Me.lblQCEnabled.AutoSize = True
        Me.lblQCEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCEnabled.Location = New System.Drawing.Point(80, 20)
        Me.lblQCEnabled.Text = "QC Enabled"
        Me.lblQCEnabled.Name = "lblQCEnabled"
        Me.lblQCEnabled.TabIndex = 1
        '
        'lblQCType
        '
        Me.lblQCType.AutoSize = True
        Me.lblQCType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCType.Location = New System.Drawing.Point(20, 65)
        Me.lblQCType.Text = "QC BY:"
        Me.lblQCType.Name = "lblQCType"
        Me.lblQCType.TabIndex = 2
        '
        'cboQCType
        '
        Me.cboQCType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQCType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQCType.Location = New System.Drawing.Point(250, 62)
        Me.cboQCType.Size = New System.Drawing.Size(200, 32)
        Me.cboQCType.Name = "cboQCType"
        Me.cboQCType.TabIndex = 3
        '
        'btnQCAmount
        '
        Me.btnQCAmount.BackColor = System.Drawing.Color.DimGray
        Me.btnQCAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQCAmount.ForeColor = System.Drawing.Color.White
        Me.btnQCAmount.Location = New System.Drawing.Point(20, 110)
        Me.btnQCAmount.Size = New System.Drawing.Size(210, 45)
        Me.btnQCAmount.Text = "QC AMOUNT"
        Me.btnQCAmount.UseVisualStyleBackColor = False
        Me.btnQCAmount.Name = "btnQCAmount"
        Me.btnQCAmount.TabIndex = 4
        '
        'txtQCAmount
        '
        Me.txtQCAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQCAmount.Location = New System.Drawing.Point(250, 118)
        Me.txtQCAmount.Size = New System.Drawing.Size(200, 29)
        Me.txtQCAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQCAmount.Name = "txtQCAmount"
        Me.txtQCAmount.TabIndex = 5
        '
        'tsQCEnterMeasured
        '
        Me.tsQCEnterMeasured.Location = New System.Drawing.Point(20, 177)
        Me.tsQCEnterMeasured.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsQCEnterMeasured.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsQCEnterMeasured.Size = New System.Drawing.Size(50, 19)
        Me.tsQCEnterMeasured.Name = "tsQCEnterMeasured"
        Me.tsQCEnterMeasured.TabIndex = 6
        '
        'lblQCEnterMeasured
        '
        Me.lblQCEnterMeasured.AutoSize = True
        Me.lblQCEnterMeasured.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCEnterMeasured.Location = New System.Drawing.Point(80, 175)
        Me.lblQCEnterMeasured.Text = "Enter Measured Length"
        Me.lblQCEnterMeasured.Name = "lblQCEnterMeasured"
        Me.lblQCEnterMeasured.TabIndex = 7
        '
        'btnQCTolerance
        '
        Me.btnQCTolerance.BackColor = System.Drawing.Color.DimGray
        Me.btnQCTolerance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQCTolerance.ForeColor = System.Drawing.Color.White
        Me.btnQCTolerance.Location = New System.Drawing.Point(20, 210)
        Me.btnQCTolerance.Size = New System.Drawing.Size(210, 45)
        Me.btnQCTolerance.Text = "QC TOLERANCE"
        Me.btnQCTolerance.UseVisualStyleBackColor = False
        Me.btnQCTolerance.Name = "btnQCTolerance"
        Me.btnQCTolerance.TabIndex = 8
        '
        'txtQCTolerance
        '
        Me.txtQCTolerance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQCTolerance.Location = New System.Drawing.Point(250, 218)
        Me.txtQCTolerance.Size = New System.Drawing.Size(200, 29)
        Me.txtQCTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQCTolerance.Name = "txtQCTolerance"
        Me.txtQCTolerance.TabIndex = 9
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(400, 262)
        Me.btnUpdate.Size = New System.Drawing.Size(182, 60)
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 10
        '
        'frmQCSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(600, 330)
        Me.Controls.Add(Me.tsQCEnabled)
        Me.Controls.Add(Me.lblQCEnabled)
        Me.Controls.Add(Me.lblQCType)
        Me.Controls.Add(Me.cboQCType)
        Me.Controls.Add(Me.btnQCAmount)
        Me.Controls.Add(Me.txtQCAmount)
        Me.Controls.Add(Me.tsQCEnterMeasured)
        Me.Controls.Add(Me.lblQCEnterMeasured)
        Me.Controls.Add(Me.btnQCTolerance)
        Me.Controls.Add(Me.txtQCTolerance)
        Me.Controls.Add(Me.btnUpdate)
        Me.Name = "frmQCSettings"
        Me.Text = "QC SETTINGS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsQCEnabled As JCS.ToggleSwitch
    Friend WithEvents lblQCEnabled As System.Windows.Forms.Label
    Friend WithEvents lblQCType As System.Windows.Forms.Label
    Friend WithEvents cboQCType As System.Windows.Forms.ComboBox
    Friend WithEvents btnQCAmount As System.Windows.Forms.Button
    Friend WithEvents txtQCAmount As System.Windows.Forms.TextBox
    Friend WithEvents tsQCEnterMeasured As JCS.ToggleSwitch
    Friend WithEvents lblQCEnterMeasured As System.Windows.Forms.Label
    Friend WithEvents btnQCTolerance As System.Windows.Forms.Button
    Friend WithEvents txtQCTolerance As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
End Class
