<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDualCutTest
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
        Me.chkKeepClampsOn = New System.Windows.Forms.CheckBox()
        Me.tlpAngle = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboCutType = New System.Windows.Forms.ComboBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCutSteps = New System.Windows.Forms.TextBox()
        Me.btnCutSteps = New System.Windows.Forms.Button()
        Me.btnHeight = New System.Windows.Forms.Button()
        Me.btnDepth = New System.Windows.Forms.Button()
        Me.btnFeed = New System.Windows.Forms.Button()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.txtFeed = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tsOil = New JCS.ToggleSwitch()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSaw1Down = New System.Windows.Forms.Button()
        Me.btnSaw2Down = New System.Windows.Forms.Button()
        Me.btnSaw1In = New System.Windows.Forms.Button()
        Me.btnSaw2In = New System.Windows.Forms.Button()
        Me.tlpAngle.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkKeepClampsOn
        '
        Me.chkKeepClampsOn.AutoSize = True
        Me.chkKeepClampsOn.Location = New System.Drawing.Point(233, 241)
        Me.chkKeepClampsOn.Name = "chkKeepClampsOn"
        Me.chkKeepClampsOn.Size = New System.Drawing.Size(105, 17)
        Me.chkKeepClampsOn.TabIndex = 119
        Me.chkKeepClampsOn.Text = "Keep Clamps On"
        Me.chkKeepClampsOn.UseVisualStyleBackColor = True
        '
        'tlpAngle
        '
        Me.tlpAngle.ColumnCount = 1
        Me.tlpAngle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAngle.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.tlpAngle.Controls.Add(Me.btnStart, 0, 2)
        Me.tlpAngle.Location = New System.Drawing.Point(277, 15)
        Me.tlpAngle.Name = "tlpAngle"
        Me.tlpAngle.RowCount = 3
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.09756!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.90244!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpAngle.Size = New System.Drawing.Size(226, 179)
        Me.tlpAngle.TabIndex = 117
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.09091!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.90909!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboCutType, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 69)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(220, 54)
        Me.TableLayoutPanel2.TabIndex = 69
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Cut Type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCutType
        '
        Me.cboCutType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCutType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCutType.FormattingEnabled = True
        Me.cboCutType.Items.AddRange(New Object() {"SAW 1", "SAW 2", "DUAL"})
        Me.cboCutType.Location = New System.Drawing.Point(93, 14)
        Me.cboCutType.Name = "cboCutType"
        Me.cboCutType.Size = New System.Drawing.Size(97, 26)
        Me.cboCutType.TabIndex = 1
        Me.cboCutType.Text = "Pick Cut"
        '
        'btnStart
        '
        Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStart.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnStart.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnStart.FlatAppearance.BorderSize = 4
        Me.btnStart.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(45, 129)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(136, 46)
        Me.btnStart.TabIndex = 70
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "START CUT"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.56158!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.43842!))
        Me.TableLayoutPanel9.Controls.Add(Me.txtCutSteps, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnCutSteps, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btnHeight, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnDepth, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnFeed, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txtHeight, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.txtDepth, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.txtFeed, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.tsOil, 1, 4)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 5
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.36647!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.82846!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.42553!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.87234!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(203, 230)
        Me.TableLayoutPanel9.TabIndex = 116
        '
        'txtCutSteps
        '
        Me.txtCutSteps.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCutSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCutSteps.Location = New System.Drawing.Point(130, 168)
        Me.txtCutSteps.Name = "txtCutSteps"
        Me.txtCutSteps.Size = New System.Drawing.Size(70, 29)
        Me.txtCutSteps.TabIndex = 1
        Me.txtCutSteps.Text = "1"
        Me.txtCutSteps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCutSteps
        '
        Me.btnCutSteps.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCutSteps.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCutSteps.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCutSteps.FlatAppearance.BorderSize = 4
        Me.btnCutSteps.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutSteps.ForeColor = System.Drawing.Color.White
        Me.btnCutSteps.Location = New System.Drawing.Point(4, 167)
        Me.btnCutSteps.Name = "btnCutSteps"
        Me.btnCutSteps.Size = New System.Drawing.Size(119, 31)
        Me.btnCutSteps.TabIndex = 51
        Me.btnCutSteps.TabStop = False
        Me.btnCutSteps.Text = "CUT STEPS"
        Me.btnCutSteps.UseVisualStyleBackColor = False
        '
        'btnHeight
        '
        Me.btnHeight.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnHeight.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnHeight.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHeight.FlatAppearance.BorderSize = 4
        Me.btnHeight.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHeight.ForeColor = System.Drawing.Color.White
        Me.btnHeight.Location = New System.Drawing.Point(3, 5)
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Size = New System.Drawing.Size(121, 45)
        Me.btnHeight.TabIndex = 51
        Me.btnHeight.TabStop = False
        Me.btnHeight.Text = "PART HEIGHT"
        Me.btnHeight.UseVisualStyleBackColor = False
        '
        'btnDepth
        '
        Me.btnDepth.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDepth.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnDepth.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDepth.FlatAppearance.BorderSize = 4
        Me.btnDepth.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepth.ForeColor = System.Drawing.Color.White
        Me.btnDepth.Location = New System.Drawing.Point(3, 61)
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.Size = New System.Drawing.Size(121, 48)
        Me.btnDepth.TabIndex = 52
        Me.btnDepth.TabStop = False
        Me.btnDepth.Text = "PART DEPTH"
        Me.btnDepth.UseVisualStyleBackColor = False
        '
        'btnFeed
        '
        Me.btnFeed.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFeed.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnFeed.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFeed.FlatAppearance.BorderSize = 4
        Me.btnFeed.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFeed.ForeColor = System.Drawing.Color.White
        Me.btnFeed.Location = New System.Drawing.Point(3, 121)
        Me.btnFeed.Name = "btnFeed"
        Me.btnFeed.Size = New System.Drawing.Size(121, 35)
        Me.btnFeed.TabIndex = 53
        Me.btnFeed.TabStop = False
        Me.btnFeed.Text = "SAW FEED"
        Me.btnFeed.UseVisualStyleBackColor = False
        '
        'txtHeight
        '
        Me.txtHeight.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(130, 13)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(70, 29)
        Me.txtHeight.TabIndex = 1
        Me.txtHeight.Text = "5"
        Me.txtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDepth
        '
        Me.txtDepth.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepth.Location = New System.Drawing.Point(130, 71)
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Size = New System.Drawing.Size(70, 29)
        Me.txtDepth.TabIndex = 60
        Me.txtDepth.Text = "10"
        Me.txtDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeed
        '
        Me.txtFeed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeed.Location = New System.Drawing.Point(130, 124)
        Me.txtFeed.Name = "txtFeed"
        Me.txtFeed.Size = New System.Drawing.Size(70, 29)
        Me.txtFeed.TabIndex = 61
        Me.txtFeed.Text = "1"
        Me.txtFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(86, 206)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "OIL"
        '
        'tsOil
        '
        Me.tsOil.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsOil.Checked = True
        Me.tsOil.Location = New System.Drawing.Point(130, 208)
        Me.tsOil.Name = "tsOil"
        Me.tsOil.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOil.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOil.Size = New System.Drawing.Size(50, 17)
        Me.tsOil.TabIndex = 62
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.btnSaw1Down, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.btnSaw2Down, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.btnSaw2In, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnSaw1In, 0, 0)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(16, 274)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(420, 109)
        Me.TableLayoutPanel12.TabIndex = 120
        '
        'btnSaw1Down
        '
        Me.btnSaw1Down.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaw1Down.BackColor = System.Drawing.Color.DimGray
        Me.btnSaw1Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaw1Down.ForeColor = System.Drawing.Color.White
        Me.btnSaw1Down.Location = New System.Drawing.Point(3, 57)
        Me.btnSaw1Down.Name = "btnSaw1Down"
        Me.btnSaw1Down.Size = New System.Drawing.Size(204, 49)
        Me.btnSaw1Down.TabIndex = 115
        Me.btnSaw1Down.TabStop = False
        Me.btnSaw1Down.Text = "INFEED SAW DOWN"
        Me.btnSaw1Down.UseVisualStyleBackColor = False
        '
        'btnSaw2Down
        '
        Me.btnSaw2Down.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaw2Down.BackColor = System.Drawing.Color.DimGray
        Me.btnSaw2Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaw2Down.ForeColor = System.Drawing.Color.White
        Me.btnSaw2Down.Location = New System.Drawing.Point(213, 57)
        Me.btnSaw2Down.Name = "btnSaw2Down"
        Me.btnSaw2Down.Size = New System.Drawing.Size(204, 49)
        Me.btnSaw2Down.TabIndex = 115
        Me.btnSaw2Down.TabStop = False
        Me.btnSaw2Down.Text = "OUTFEED SAW DOWN"
        Me.btnSaw2Down.UseVisualStyleBackColor = False
        '
        'btnSaw1In
        '
        Me.btnSaw1In.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaw1In.BackColor = System.Drawing.Color.DimGray
        Me.btnSaw1In.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaw1In.ForeColor = System.Drawing.Color.White
        Me.btnSaw1In.Location = New System.Drawing.Point(3, 3)
        Me.btnSaw1In.Name = "btnSaw1In"
        Me.btnSaw1In.Size = New System.Drawing.Size(204, 48)
        Me.btnSaw1In.TabIndex = 114
        Me.btnSaw1In.TabStop = False
        Me.btnSaw1In.Text = "INFEED SAW UP"
        Me.btnSaw1In.UseVisualStyleBackColor = False
        '
        'btnSaw2In
        '
        Me.btnSaw2In.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaw2In.BackColor = System.Drawing.Color.DimGray
        Me.btnSaw2In.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaw2In.ForeColor = System.Drawing.Color.White
        Me.btnSaw2In.Location = New System.Drawing.Point(213, 3)
        Me.btnSaw2In.Name = "btnSaw2In"
        Me.btnSaw2In.Size = New System.Drawing.Size(204, 48)
        Me.btnSaw2In.TabIndex = 114
        Me.btnSaw2In.TabStop = False
        Me.btnSaw2In.Text = "OUTFEED SAW UP"
        Me.btnSaw2In.UseVisualStyleBackColor = False
        '
        'frmDualCutTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 395)
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.Controls.Add(Me.chkKeepClampsOn)
        Me.Controls.Add(Me.tlpAngle)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Name = "frmDualCutTest"
        Me.Text = "frmDualCutTest"
        Me.tlpAngle.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkKeepClampsOn As System.Windows.Forms.CheckBox
    Friend WithEvents tlpAngle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboCutType As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCutSteps As System.Windows.Forms.TextBox
    Friend WithEvents btnCutSteps As System.Windows.Forms.Button
    Friend WithEvents btnHeight As System.Windows.Forms.Button
    Friend WithEvents btnDepth As System.Windows.Forms.Button
    Friend WithEvents btnFeed As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tsOil As JCS.ToggleSwitch
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSaw1Down As System.Windows.Forms.Button
    Friend WithEvents btnSaw2Down As System.Windows.Forms.Button
    Friend WithEvents btnSaw2In As System.Windows.Forms.Button
    Friend WithEvents btnSaw1In As System.Windows.Forms.Button
End Class
