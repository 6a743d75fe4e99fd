<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrid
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
		CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fg1
		'
		Me.fg1.ColumnInfo = "10,1,0,0,0,95,Columns:"
		Me.fg1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fg1.Location = New System.Drawing.Point(0, 0)
		Me.fg1.Name = "fg1"
		Me.fg1.Rows.DefaultSize = 19
		Me.fg1.Size = New System.Drawing.Size(822, 532)
		Me.fg1.TabIndex = 0
		'
		'frmGrid
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(822, 532)
		Me.Controls.Add(Me.fg1)
		Me.Name = "frmGrid"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Form1"
		CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
End Class
