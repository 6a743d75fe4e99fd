<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPrinter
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCurrentPrinter = New System.Windows.Forms.TextBox()
        Me.lbPrinters = New System.Windows.Forms.ListBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbDecimal = New System.Windows.Forms.RadioButton()
        Me.rbFraction = New System.Windows.Forms.RadioButton()
        Me.tsFabOnlyLabels = New JCS.ToggleSwitch()
        Me.tsPrintMiterLabel = New JCS.ToggleSwitch()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tsPrintLabels = New JCS.ToggleSwitch()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tsDoubleLabels = New JCS.ToggleSwitch()
        Me.tsPrintBarcode = New JCS.ToggleSwitch()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current:"
        '
        'txtCurrentPrinter
        '
        Me.txtCurrentPrinter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPrinter.Location = New System.Drawing.Point(102, 20)
        Me.txtCurrentPrinter.Name = "txtCurrentPrinter"
        Me.txtCurrentPrinter.Size = New System.Drawing.Size(286, 26)
        Me.txtCurrentPrinter.TabIndex = 1
        '
        'lbPrinters
        '
        Me.lbPrinters.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrinters.FormattingEnabled = True
        Me.lbPrinters.ItemHeight = 20
        Me.lbPrinters.Location = New System.Drawing.Point(33, 52)
        Me.lbPrinters.Name = "lbPrinters"
        Me.lbPrinters.Size = New System.Drawing.Size(355, 224)
        Me.lbPrinters.TabIndex = 2
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(316, 474)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnSelect"
        Me.btnUpdate.Size = New System.Drawing.Size(131, 52)
        Me.btnUpdate.TabIndex = 54
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCancel.BackColor = System.Drawing.Color.Red
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(161, 474)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(131, 52)
        Me.btnCancel.TabIndex = 55
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbDecimal)
        Me.GroupBox1.Controls.Add(Me.rbFraction)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 474)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(146, 52)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Display length as:"
        '
        'rbDecimal
        '
        Me.rbDecimal.AutoSize = True
        Me.rbDecimal.Location = New System.Drawing.Point(75, 30)
        Me.rbDecimal.Name = "rbDecimal"
        Me.rbDecimal.Size = New System.Drawing.Size(63, 17)
        Me.rbDecimal.TabIndex = 1
        Me.rbDecimal.Text = "Decimal"
        Me.rbDecimal.UseVisualStyleBackColor = True
        '
        'rbFraction
        '
        Me.rbFraction.AutoSize = True
        Me.rbFraction.Checked = True
        Me.rbFraction.Location = New System.Drawing.Point(6, 30)
        Me.rbFraction.Name = "rbFraction"
        Me.rbFraction.Size = New System.Drawing.Size(63, 17)
        Me.rbFraction.TabIndex = 0
        Me.rbFraction.TabStop = True
        Me.rbFraction.Text = "Fraction"
        Me.rbFraction.UseVisualStyleBackColor = True
        '
        'tsFabOnlyLabels
        '
        Me.tsFabOnlyLabels.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsFabOnlyLabels.Location = New System.Drawing.Point(221, 114)
        Me.tsFabOnlyLabels.Name = "tsFabOnlyLabels"
        Me.tsFabOnlyLabels.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFabOnlyLabels.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsFabOnlyLabels.Size = New System.Drawing.Size(50, 19)
        Me.tsFabOnlyLabels.TabIndex = 71
        '
        'tsPrintMiterLabel
        '
        Me.tsPrintMiterLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsPrintMiterLabel.Location = New System.Drawing.Point(221, 64)
        Me.tsPrintMiterLabel.Name = "tsPrintMiterLabel"
        Me.tsPrintMiterLabel.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintMiterLabel.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintMiterLabel.Size = New System.Drawing.Size(50, 19)
        Me.tsPrintMiterLabel.TabIndex = 70
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(66, 55)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 36)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "Print Double Labels"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(277, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(131, 18)
        Me.Label13.TabIndex = 66
        Me.Label13.Text = "Print Miter Label"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(66, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 18)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Print Barcode"
        '
        'tsPrintLabels
        '
        Me.tsPrintLabels.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsPrintLabels.Location = New System.Drawing.Point(10, 15)
        Me.tsPrintLabels.Name = "tsPrintLabels"
        Me.tsPrintLabels.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintLabels.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintLabels.Size = New System.Drawing.Size(50, 19)
        Me.tsPrintLabels.TabIndex = 68
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 18)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Print Labels"
        '
        'tsDoubleLabels
        '
        Me.tsDoubleLabels.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsDoubleLabels.Location = New System.Drawing.Point(10, 64)
        Me.tsDoubleLabels.Name = "tsDoubleLabels"
        Me.tsDoubleLabels.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDoubleLabels.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsDoubleLabels.Size = New System.Drawing.Size(50, 19)
        Me.tsDoubleLabels.TabIndex = 69
        '
        'tsPrintBarcode
        '
        Me.tsPrintBarcode.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsPrintBarcode.Location = New System.Drawing.Point(10, 114)
        Me.tsPrintBarcode.Name = "tsPrintBarcode"
        Me.tsPrintBarcode.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintBarcode.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPrintBarcode.Size = New System.Drawing.Size(50, 19)
        Me.tsPrintBarcode.TabIndex = 67
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(277, 105)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 36)
        Me.Label25.TabIndex = 72
        Me.Label25.Text = "Print Fab Only Labels"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tsPrintBarcode, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tsPrintLabels, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tsFabOnlyLabels, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tsPrintMiterLabel, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tsDoubleLabels, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label25, 3, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 298)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(425, 149)
        Me.TableLayoutPanel1.TabIndex = 73
        '
        'frmSelectPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 538)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.lbPrinters)
        Me.Controls.Add(Me.txtCurrentPrinter)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSelectPrinter"
        Me.Text = "frmSelectPrinter"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentPrinter As System.Windows.Forms.TextBox
    Friend WithEvents lbPrinters As System.Windows.Forms.ListBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDecimal As System.Windows.Forms.RadioButton
    Friend WithEvents rbFraction As System.Windows.Forms.RadioButton
    Friend WithEvents tsFabOnlyLabels As JCS.ToggleSwitch
    Friend WithEvents tsPrintMiterLabel As JCS.ToggleSwitch
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tsPrintLabels As JCS.ToggleSwitch
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tsDoubleLabels As JCS.ToggleSwitch
    Friend WithEvents tsPrintBarcode As JCS.ToggleSwitch
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
