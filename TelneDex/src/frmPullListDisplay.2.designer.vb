<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPullListDisplay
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbAutoLoad = New System.Windows.Forms.GroupBox()
        Me.gbRunning = New System.Windows.Forms.GroupBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(348, 291)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 55)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LOADING..."
        '
        'Timer1
        '
        '
        'gbAutoLoad
        '
        Me.gbAutoLoad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAutoLoad.BackColor = System.Drawing.Color.Gold
        Me.gbAutoLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAutoLoad.Location = New System.Drawing.Point(12, 110)
        Me.gbAutoLoad.Name = "gbAutoLoad"
        Me.gbAutoLoad.Size = New System.Drawing.Size(982, 610)
        Me.gbAutoLoad.TabIndex = 5
        Me.gbAutoLoad.TabStop = False
        Me.gbAutoLoad.Text = "ON AUTOLOADER"
        '
        'gbRunning
        '
        Me.gbRunning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRunning.BackColor = System.Drawing.Color.ForestGreen
        Me.gbRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRunning.Location = New System.Drawing.Point(12, 6)
        Me.gbRunning.Name = "gbRunning"
        Me.gbRunning.Size = New System.Drawing.Size(982, 98)
        Me.gbRunning.TabIndex = 4
        Me.gbRunning.TabStop = False
        Me.gbRunning.Text = "RUNNING"
        '
        'frmPullListDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 727)
        Me.Controls.Add(Me.gbAutoLoad)
        Me.Controls.Add(Me.gbRunning)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmPullListDisplay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pull List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
