<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.LockedTableTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.C1TabCenter = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.ctlMainMenu1 = New ctlMainMenu()
        Me.ScanTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.C1TabCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1TabCenter.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'BackgroundWorker1
        '
        '
        'LockedTableTimer
        '
        Me.LockedTableTimer.Enabled = True
        Me.LockedTableTimer.Interval = 15000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'C1TabCenter
        '
        Me.C1TabCenter.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.C1TabCenter.BackColor = System.Drawing.SystemColors.Control
        Me.C1TabCenter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1TabCenter.Controls.Add(Me.C1DockingTabPage2)
        Me.C1TabCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TabCenter.Location = New System.Drawing.Point(0, 0)
        Me.C1TabCenter.Name = "C1TabCenter"
        Me.C1TabCenter.ShowTabs = False
        Me.C1TabCenter.Size = New System.Drawing.Size(1024, 768)
        Me.C1TabCenter.TabIndex = 0
        Me.C1TabCenter.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.FitToWidth
        Me.C1TabCenter.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1TabCenter.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.C1DockingTabPage2.Controls.Add(Me.ctlMainMenu1)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(1024, 767)
        Me.C1DockingTabPage2.TabBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.C1DockingTabPage2.TabBackColorSelected = System.Drawing.SystemColors.GradientActiveCaption
        Me.C1DockingTabPage2.TabIndex = 0
        Me.C1DockingTabPage2.Text = "Page2"
        '
        'ctlMainMenu1
        '
        Me.ctlMainMenu1.BackColor = System.Drawing.Color.Silver
        Me.ctlMainMenu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctlMainMenu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlMainMenu1.FloatingPanel = Nothing
        Me.ctlMainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.ctlMainMenu1.Name = "ctlMainMenu1"
        Me.ctlMainMenu1.Size = New System.Drawing.Size(1024, 767)
        Me.ctlMainMenu1.TabIndex = 0
        '
        'ScanTimer
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.C1TabCenter)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TelneDex 1100"
        CType(Me.C1TabCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1TabCenter.ResumeLayout(False)
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LockedTableTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents C1TabCenter As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents ctlMainMenu1 As ctlMainMenu
    Friend WithEvents ScanTimer As System.Windows.Forms.Timer
End Class
