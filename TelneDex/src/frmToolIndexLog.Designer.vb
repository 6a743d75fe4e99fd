<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolIndexLog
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
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMotorName = New System.Windows.Forms.ComboBox()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fg1
        '
        Me.fg1.AllowEditing = False
        Me.fg1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.fg1.Location = New System.Drawing.Point(35, 94)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 19
        Me.fg1.Size = New System.Drawing.Size(462, 389)
        Me.fg1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Motor Name"
        '
        'cboMotorName
        '
        Me.cboMotorName.FormattingEnabled = True
        Me.cboMotorName.Location = New System.Drawing.Point(111, 48)
        Me.cboMotorName.Name = "cboMotorName"
        Me.cboMotorName.Size = New System.Drawing.Size(143, 21)
        Me.cboMotorName.TabIndex = 5
        '
        'frmToolIndexLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 495)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMotorName)
        Me.Controls.Add(Me.fg1)
        Me.Name = "frmToolIndexLog"
        Me.Text = "frmToolIndexLog"
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMotorName As System.Windows.Forms.ComboBox
End Class
