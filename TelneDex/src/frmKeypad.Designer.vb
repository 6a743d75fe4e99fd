<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeypad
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
		Me.ctlKeypad21 = New ctlKeypad2()
		Me.SuspendLayout()
		'
		'ctlKeypad21
		'
		Me.ctlKeypad21.BackColor = System.Drawing.Color.Silver
		Me.ctlKeypad21.IsPasscode = False
		Me.ctlKeypad21.Location = New System.Drawing.Point(1, 0)
		Me.ctlKeypad21.Name = "ctlKeypad21"
		Me.ctlKeypad21.Size = New System.Drawing.Size(456, 426)
		Me.ctlKeypad21.TabIndex = 0
		'
		'frmKeypad2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(456, 412)
		Me.Controls.Add(Me.ctlKeypad21)
		Me.Name = "frmKeypad2"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "frmKeypad2vb"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ctlKeypad21 As TelneDex.ctlKeypad2
End Class
