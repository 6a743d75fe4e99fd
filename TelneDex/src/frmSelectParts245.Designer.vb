<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectParts245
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectParts245))
        Me.lblNonPrio = New System.Windows.Forms.Label()
        Me.lblPrio = New System.Windows.Forms.Label()
        Me.fg2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSelectParts = New System.Windows.Forms.Button()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNonPrio
        '
        Me.lblNonPrio.AutoSize = True
        Me.lblNonPrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonPrio.Location = New System.Drawing.Point(51, 295)
        Me.lblNonPrio.Name = "lblNonPrio"
        Me.lblNonPrio.Size = New System.Drawing.Size(56, 15)
        Me.lblNonPrio.TabIndex = 132
        Me.lblNonPrio.Text = "TRACK 2"
        Me.lblNonPrio.Visible = False
        '
        'lblPrio
        '
        Me.lblPrio.AutoSize = True
        Me.lblPrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrio.Location = New System.Drawing.Point(51, 41)
        Me.lblPrio.Name = "lblPrio"
        Me.lblPrio.Size = New System.Drawing.Size(56, 15)
        Me.lblPrio.TabIndex = 131
        Me.lblPrio.Text = "TRACK 1"
        Me.lblPrio.Visible = False
        '
        'fg2
        '
        Me.fg2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fg2.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg2.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg2.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg2.Location = New System.Drawing.Point(54, 313)
        Me.fg2.Name = "fg2"
        Me.fg2.Rows.DefaultSize = 25
        Me.fg2.Size = New System.Drawing.Size(696, 216)
        Me.fg2.StyleInfo = resources.GetString("fg2.StyleInfo")
        Me.fg2.TabIndex = 130
        '
        'fg1
        '
        Me.fg1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fg1.ColumnInfo = "10,1,0,0,0,125,Columns:"
        Me.fg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.fg1.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fg1.Location = New System.Drawing.Point(54, 59)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 25
        Me.fg1.Size = New System.Drawing.Size(692, 216)
        Me.fg1.StyleInfo = resources.GetString("fg1.StyleInfo")
        Me.fg1.TabIndex = 129
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(800, 33)
        Me.Panel7.TabIndex = 133
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(800, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "PLEASE SELECT THE PARTS YOU WOULD LIKE TO RUN ON EACH TRACK"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelectParts
        '
        Me.btnSelectParts.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSelectParts.BackColor = System.Drawing.Color.Green
        Me.btnSelectParts.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSelectParts.FlatAppearance.BorderSize = 4
        Me.btnSelectParts.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectParts.ForeColor = System.Drawing.Color.White
        Me.btnSelectParts.Location = New System.Drawing.Point(598, 535)
        Me.btnSelectParts.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnSelectParts.Name = "btnSelectParts"
        Me.btnSelectParts.Size = New System.Drawing.Size(152, 43)
        Me.btnSelectParts.TabIndex = 134
        Me.btnSelectParts.Text = "SELECT PARTS"
        Me.btnSelectParts.UseVisualStyleBackColor = False
        '
        'frmSelectParts245
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 586)
        Me.Controls.Add(Me.btnSelectParts)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.lblNonPrio)
        Me.Controls.Add(Me.lblPrio)
        Me.Controls.Add(Me.fg2)
        Me.Controls.Add(Me.fg1)
        Me.Name = "frmSelectParts245"
        Me.Text = "frmSelectParts245"
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNonPrio As Label
    Friend WithEvents lblPrio As Label
    Private WithEvents fg2 As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents btnSelectParts As Button
End Class
