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

    'Required by the Windows Form Designer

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
        Me.btnPing = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.TableLayoutPanel.Controls.Add(Me.Panel1, 0, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lbl5, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lbl6, 0, 5)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(9, 9)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 8
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.029354!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.029354!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.029354!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.027173!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.027173!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.029354!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.79888!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.029354!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(429, 392)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'lbl1
        '
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Location = New System.Drawing.Point(6, 0)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl1.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(420, 17)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Product Name"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl2
        '
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Location = New System.Drawing.Point(6, 35)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl2.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(420, 17)
        Me.lbl2.TabIndex = 0
        Me.lbl2.Text = "Version"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl3
        '
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Location = New System.Drawing.Point(6, 70)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl3.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(420, 17)
        Me.lbl3.TabIndex = 0
        Me.lbl3.Text = "Copyright"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl4
        '
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Location = New System.Drawing.Point(6, 105)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lbl4.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(420, 17)
        Me.lbl4.TabIndex = 0
        Me.lbl4.Text = "Company Name"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDescription.Location = New System.Drawing.Point(6, 213)
        Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(420, 138)
        Me.TextBoxDescription.TabIndex = 0
        Me.TextBoxDescription.TabStop = False
        Me.TextBoxDescription.Text = resources.GetString("TextBoxDescription.Text")
        Me.TextBoxDescription.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPing)
        Me.Panel1.Controls.Add(Me.OKButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 357)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 32)
        Me.Panel1.TabIndex = 1
        '
        'btnPing
        '
        Me.btnPing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPing.Location = New System.Drawing.Point(58, 10)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(94, 22)
        Me.btnPing.TabIndex = 2
        Me.btnPing.Text = "Ping Controllers"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(345, 10)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 22)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "&OK"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Location = New System.Drawing.Point(3, 140)
        Me.lbl5.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(423, 17)
        Me.lbl5.TabIndex = 2
        Me.lbl5.Text = "Label1"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl6.Location = New System.Drawing.Point(3, 175)
        Me.lbl6.MaximumSize = New System.Drawing.Size(0, 17)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(423, 17)
        Me.lbl6.TabIndex = 3
        Me.lbl6.Text = "Label1"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 410)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AboutBox1"
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OKButton As System.Windows.Forms.Button

End Class
