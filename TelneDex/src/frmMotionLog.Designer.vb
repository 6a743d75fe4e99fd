<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMotionLog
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
        Me.fgMotionLog = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cboScreen = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboOrderName = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPart = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMotor = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboAxis = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboDual = New System.Windows.Forms.ComboBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        CType(Me.fgMotionLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgMotionLog
        '
        Me.fgMotionLog.AllowEditing = False
        Me.fgMotionLog.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fgMotionLog.Location = New System.Drawing.Point(12, 112)
        Me.fgMotionLog.Name = "fgMotionLog"
        Me.fgMotionLog.Rows.DefaultSize = 19
        Me.fgMotionLog.Size = New System.Drawing.Size(960, 537)
        Me.fgMotionLog.TabIndex = 0
        '
        'cboScreen
        '
        Me.cboScreen.FormattingEnabled = True
        Me.cboScreen.Location = New System.Drawing.Point(122, 25)
        Me.cboScreen.Name = "cboScreen"
        Me.cboScreen.Size = New System.Drawing.Size(143, 21)
        Me.cboScreen.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Screen Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Order Name"
        '
        'cboOrderName
        '
        Me.cboOrderName.FormattingEnabled = True
        Me.cboOrderName.Location = New System.Drawing.Point(122, 66)
        Me.cboOrderName.Name = "cboOrderName"
        Me.cboOrderName.Size = New System.Drawing.Size(143, 21)
        Me.cboOrderName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(299, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Part Name"
        '
        'cboPart
        '
        Me.cboPart.FormattingEnabled = True
        Me.cboPart.Location = New System.Drawing.Point(398, 25)
        Me.cboPart.Name = "cboPart"
        Me.cboPart.Size = New System.Drawing.Size(143, 21)
        Me.cboPart.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(575, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Motor Name"
        '
        'cboMotor
        '
        Me.cboMotor.FormattingEnabled = True
        Me.cboMotor.Location = New System.Drawing.Point(649, 25)
        Me.cboMotor.Name = "cboMotor"
        Me.cboMotor.Size = New System.Drawing.Size(143, 21)
        Me.cboMotor.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(575, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Axis Name"
        '
        'cboAxis
        '
        Me.cboAxis.FormattingEnabled = True
        Me.cboAxis.Location = New System.Drawing.Point(649, 66)
        Me.cboAxis.Name = "cboAxis"
        Me.cboAxis.Size = New System.Drawing.Size(143, 21)
        Me.cboAxis.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(299, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Dual/Single Move"
        '
        'cboDual
        '
        Me.cboDual.FormattingEnabled = True
        Me.cboDual.Location = New System.Drawing.Point(398, 66)
        Me.cboDual.Name = "cboDual"
        Me.cboDual.Size = New System.Drawing.Size(143, 21)
        Me.cboDual.TabIndex = 11
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(832, 23)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(93, 23)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "Clear Filter"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(832, 64)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(93, 23)
        Me.btnApply.TabIndex = 14
        Me.btnApply.Text = "Apply Filter"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmMotionLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboDual)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboAxis)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboMotor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboPart)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboOrderName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboScreen)
        Me.Controls.Add(Me.fgMotionLog)
        Me.Name = "frmMotionLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motion Log"
        CType(Me.fgMotionLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgMotionLog As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cboScreen As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboOrderName As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPart As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMotor As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAxis As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDual As System.Windows.Forms.ComboBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
