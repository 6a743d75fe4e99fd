<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutBox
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
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutBox))
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPing = New System.Windows.Forms.Button()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnShowOutputs = New System.Windows.Forms.Button()
        Me.btnShowInputs = New System.Windows.Forms.Button()
        Me.btnShowAxes = New System.Windows.Forms.Button()
        Me.btnCheckDrillTemps = New System.Windows.Forms.Button()
        Me.TableLayoutPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 1
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.lbl2, 0, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lbl3, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lbl4, 0, 3)
        Me.TableLayoutPanel.Controls.Add(Me.TextBoxDescription, 0, 6)
        Me.TableLayoutPanel.Controls.Add(Me.Panel1, 0, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lbl5, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lbl6, 0, 5)
        Me.TableLayoutPanel.Controls.Add(Me.TableLayoutPanel1, 0, 7)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 9
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(459, 406)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'lbl1
        '
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Location = New System.Drawing.Point(6, 0)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl1.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(450, 17)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Product Name"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl2
        '
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Location = New System.Drawing.Point(6, 30)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl2.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(450, 17)
        Me.lbl2.TabIndex = 0
        Me.lbl2.Text = "Version"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl3
        '
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Location = New System.Drawing.Point(6, 60)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl3.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(450, 17)
        Me.lbl3.TabIndex = 0
        Me.lbl3.Text = "Copyright"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl4
        '
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Location = New System.Drawing.Point(6, 90)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl4.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(450, 17)
        Me.lbl4.TabIndex = 0
        Me.lbl4.Text = "Company Name"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDescription.Location = New System.Drawing.Point(6, 183)
        Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(450, 140)
        Me.TextBoxDescription.TabIndex = 0
        Me.TextBoxDescription.TabStop = False
        Me.TextBoxDescription.Text = resources.GetString("TextBoxDescription.Text")
        Me.TextBoxDescription.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 369)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 34)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPing, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(453, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(374, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 22)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        '
        'btnPing
        '
        Me.btnPing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPing.Location = New System.Drawing.Point(4, 8)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(94, 22)
        Me.btnPing.TabIndex = 5
        Me.btnPing.Text = "Ping Controllers"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Location = New System.Drawing.Point(3, 120)
        Me.lbl5.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(453, 17)
        Me.lbl5.TabIndex = 2
        Me.lbl5.Text = "Label1"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl6.Location = New System.Drawing.Point(3, 150)
        Me.lbl6.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(453, 17)
        Me.lbl6.TabIndex = 3
        Me.lbl6.Text = "Label1"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnShowOutputs, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnShowInputs, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnShowAxes, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCheckDrillTemps, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 329)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(453, 34)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'btnShowOutputs
        '
        Me.btnShowOutputs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnShowOutputs.Location = New System.Drawing.Point(233, 6)
        Me.btnShowOutputs.Name = "btnShowOutputs"
        Me.btnShowOutputs.Size = New System.Drawing.Size(100, 22)
        Me.btnShowOutputs.TabIndex = 2
        Me.btnShowOutputs.Text = "Show Outputs"
        Me.btnShowOutputs.UseVisualStyleBackColor = True
        '
        'btnShowInputs
        '
        Me.btnShowInputs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnShowInputs.Location = New System.Drawing.Point(120, 6)
        Me.btnShowInputs.Name = "btnShowInputs"
        Me.btnShowInputs.Size = New System.Drawing.Size(100, 22)
        Me.btnShowInputs.TabIndex = 1
        Me.btnShowInputs.Text = "Show Inputs"
        Me.btnShowInputs.UseVisualStyleBackColor = True
        '
        'btnShowAxes
        '
        Me.btnShowAxes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnShowAxes.Location = New System.Drawing.Point(7, 6)
        Me.btnShowAxes.Name = "btnShowAxes"
        Me.btnShowAxes.Size = New System.Drawing.Size(100, 22)
        Me.btnShowAxes.TabIndex = 0
        Me.btnShowAxes.Text = "Show Axes"
        Me.btnShowAxes.UseVisualStyleBackColor = True
        '
        'btnCheckDrillTemps
        '
        Me.btnCheckDrillTemps.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCheckDrillTemps.Location = New System.Drawing.Point(346, 6)
        Me.btnCheckDrillTemps.Name = "btnCheckDrillTemps"
        Me.btnCheckDrillTemps.Size = New System.Drawing.Size(100, 22)
        Me.btnCheckDrillTemps.TabIndex = 3
        Me.btnCheckDrillTemps.Text = "Check Temps"
        Me.btnCheckDrillTemps.UseVisualStyleBackColor = True
        '
        'frmAboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 418)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AboutBox1"
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnShowOutputs As Button
    Friend WithEvents btnShowInputs As Button
    Friend WithEvents btnShowAxes As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnPing As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnCheckDrillTemps As Button
End Class
