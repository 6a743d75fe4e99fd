<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersionNotes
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
        Me.btnPreSawOffset = New System.Windows.Forms.Button()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fg1
        '
        Me.fg1.ColumnInfo = "2,1,0,0,0,95,Columns:"
        Me.fg1.Location = New System.Drawing.Point(12, 12)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.Count = 1
        Me.fg1.Rows.DefaultSize = 19
        Me.fg1.Size = New System.Drawing.Size(764, 470)
        Me.fg1.TabIndex = 0
        '
        'btnPreSawOffset
        '
        Me.btnPreSawOffset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPreSawOffset.BackColor = System.Drawing.Color.Red
        Me.btnPreSawOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPreSawOffset.FlatAppearance.BorderSize = 4
        Me.btnPreSawOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreSawOffset.ForeColor = System.Drawing.Color.White
        Me.btnPreSawOffset.Location = New System.Drawing.Point(625, 486)
        Me.btnPreSawOffset.Name = "btnPreSawOffset"
        Me.btnPreSawOffset.Size = New System.Drawing.Size(151, 37)
        Me.btnPreSawOffset.TabIndex = 101
        Me.btnPreSawOffset.Text = "CLOSE"
        Me.btnPreSawOffset.UseVisualStyleBackColor = False
        '
        'frmVersionNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 528)
        Me.Controls.Add(Me.btnPreSawOffset)
        Me.Controls.Add(Me.fg1)
        Me.Name = "frmVersionNotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmVersionNotes"
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnPreSawOffset As System.Windows.Forms.Button
End Class
