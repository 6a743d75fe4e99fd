<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMainMenuButton
    Inherits TelneDex.BaseUC

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnMainMenu
        '
        Me.btnMainMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnMainMenu.BackgroundImage = Global.TelneDex.My.Resources.Resources.Home_Gray
        Me.btnMainMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnMainMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMainMenu.FlatAppearance.BorderSize = 0
        Me.btnMainMenu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnMainMenu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(43, 43)
        Me.btnMainMenu.TabIndex = 3
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'ctlMainMenuButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnMainMenu)
        Me.Name = "ctlMainMenuButton"
        Me.Size = New System.Drawing.Size(43, 43)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMainMenu As System.Windows.Forms.Button

End Class
