<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCutTest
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
        Me.tlpAngle = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAngle = New System.Windows.Forms.Button()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboCutType = New System.Windows.Forms.ComboBox()
        Me.btnMoveToAngle = New System.Windows.Forms.Button()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnHSawIn = New System.Windows.Forms.Button()
        Me.btnHSawOut = New System.Windows.Forms.Button()
        Me.btnVSawOut = New System.Windows.Forms.Button()
        Me.btnVSawIn = New System.Windows.Forms.Button()
        Me.chkKeepClampsOn = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.tlpAngle.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Green
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.Location = New System.Drawing.Point(369, 313)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(134, 70)
        Me.btnStart.TabIndex = 109
        Me.btnStart.TabStop = False
        Me.btnStart.Text = "MAKE CUT"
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
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(203, 235)
        Me.TableLayoutPanel9.TabIndex = 110
        '
        'txtCutSteps
        '
        Me.txtCutSteps.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCutSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCutSteps.Location = New System.Drawing.Point(130, 171)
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
        Me.btnCutSteps.Location = New System.Drawing.Point(4, 168)
        Me.btnCutSteps.Name = "btnCutSteps"
        Me.btnCutSteps.Size = New System.Drawing.Size(119, 35)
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
        Me.btnHeight.Location = New System.Drawing.Point(3, 3)
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Size = New System.Drawing.Size(121, 51)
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
        Me.btnDepth.Size = New System.Drawing.Size(121, 51)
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
        Me.btnFeed.Location = New System.Drawing.Point(3, 123)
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
        Me.txtHeight.Location = New System.Drawing.Point(130, 14)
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
        Me.txtDepth.Location = New System.Drawing.Point(130, 72)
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
        Me.txtFeed.Location = New System.Drawing.Point(130, 126)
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
        Me.Label9.Location = New System.Drawing.Point(86, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "OIL"
        '
        'tsOil
        '
        Me.tsOil.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.tsOil.Checked = True
        Me.tsOil.Location = New System.Drawing.Point(130, 211)
        Me.tsOil.Name = "tsOil"
        Me.tsOil.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOil.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsOil.Size = New System.Drawing.Size(50, 19)
        Me.tsOil.TabIndex = 62
        '
        'tlpAngle
        '
        Me.tlpAngle.ColumnCount = 1
        Me.tlpAngle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAngle.Controls.Add(Me.btnAngle, 0, 0)
        Me.tlpAngle.Controls.Add(Me.txtAngle, 0, 2)
        Me.tlpAngle.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.tlpAngle.Controls.Add(Me.btnMoveToAngle, 0, 3)
        Me.tlpAngle.Location = New System.Drawing.Point(355, 12)
        Me.tlpAngle.Name = "tlpAngle"
        Me.tlpAngle.RowCount = 4
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.09756!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.90244!))
        Me.tlpAngle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpAngle.Size = New System.Drawing.Size(148, 191)
        Me.tlpAngle.TabIndex = 111
        '
        'btnAngle
        '
        Me.btnAngle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAngle.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnAngle.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAngle.FlatAppearance.BorderSize = 4
        Me.btnAngle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAngle.ForeColor = System.Drawing.Color.White
        Me.btnAngle.Location = New System.Drawing.Point(6, 4)
        Me.btnAngle.Name = "btnAngle"
        Me.btnAngle.Size = New System.Drawing.Size(136, 34)
        Me.btnAngle.TabIndex = 50
        Me.btnAngle.TabStop = False
        Me.btnAngle.Text = "ANGLE"
        Me.btnAngle.UseVisualStyleBackColor = False
        '
        'txtAngle
        '
        Me.txtAngle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAngle.Location = New System.Drawing.Point(11, 84)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(126, 29)
        Me.txtAngle.TabIndex = 68
        Me.txtAngle.Text = "90"
        Me.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.16901!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.83099!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboCutType, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 46)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(142, 32)
        Me.TableLayoutPanel2.TabIndex = 69
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboCutType
        '
        Me.cboCutType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCutType.FormattingEnabled = True
        Me.cboCutType.Items.AddRange(New Object() {"MITER", "BEVEL"})
        Me.cboCutType.Location = New System.Drawing.Point(42, 3)
        Me.cboCutType.Name = "cboCutType"
        Me.cboCutType.Size = New System.Drawing.Size(97, 26)
        Me.cboCutType.TabIndex = 1
        Me.cboCutType.Text = "MITER"
        '
        'btnMoveToAngle
        '
        Me.btnMoveToAngle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMoveToAngle.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMoveToAngle.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMoveToAngle.FlatAppearance.BorderSize = 4
        Me.btnMoveToAngle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveToAngle.ForeColor = System.Drawing.Color.White
        Me.btnMoveToAngle.Location = New System.Drawing.Point(6, 120)
        Me.btnMoveToAngle.Name = "btnMoveToAngle"
        Me.btnMoveToAngle.Size = New System.Drawing.Size(136, 65)
        Me.btnMoveToAngle.TabIndex = 70
        Me.btnMoveToAngle.TabStop = False
        Me.btnMoveToAngle.Text = "MOVE TO ANGLE NOW"
        Me.btnMoveToAngle.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.btnHSawIn, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btnHSawOut, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.btnVSawOut, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.btnVSawIn, 0, 2)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(221, 221)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 4
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(140, 162)
        Me.TableLayoutPanel12.TabIndex = 113
        '
        'btnHSawIn
        '
        Me.btnHSawIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHSawIn.BackColor = System.Drawing.Color.DimGray
        Me.btnHSawIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHSawIn.ForeColor = System.Drawing.Color.White
        Me.btnHSawIn.Location = New System.Drawing.Point(3, 3)
        Me.btnHSawIn.Name = "btnHSawIn"
        Me.btnHSawIn.Size = New System.Drawing.Size(134, 34)
        Me.btnHSawIn.TabIndex = 114
        Me.btnHSawIn.TabStop = False
        Me.btnHSawIn.Text = "H-SAW-IN"
        Me.btnHSawIn.UseVisualStyleBackColor = False
        '
        'btnHSawOut
        '
        Me.btnHSawOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHSawOut.BackColor = System.Drawing.Color.DimGray
        Me.btnHSawOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHSawOut.ForeColor = System.Drawing.Color.White
        Me.btnHSawOut.Location = New System.Drawing.Point(3, 43)
        Me.btnHSawOut.Name = "btnHSawOut"
        Me.btnHSawOut.Size = New System.Drawing.Size(134, 34)
        Me.btnHSawOut.TabIndex = 115
        Me.btnHSawOut.TabStop = False
        Me.btnHSawOut.Text = "H-SAW-OUT"
        Me.btnHSawOut.UseVisualStyleBackColor = False
        '
        'btnVSawOut
        '
        Me.btnVSawOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVSawOut.BackColor = System.Drawing.Color.DimGray
        Me.btnVSawOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVSawOut.ForeColor = System.Drawing.Color.White
        Me.btnVSawOut.Location = New System.Drawing.Point(3, 123)
        Me.btnVSawOut.Name = "btnVSawOut"
        Me.btnVSawOut.Size = New System.Drawing.Size(134, 36)
        Me.btnVSawOut.TabIndex = 108
        Me.btnVSawOut.TabStop = False
        Me.btnVSawOut.Text = "V-SAW-OUT"
        Me.btnVSawOut.UseVisualStyleBackColor = False
        '
        'btnVSawIn
        '
        Me.btnVSawIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVSawIn.BackColor = System.Drawing.Color.DimGray
        Me.btnVSawIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVSawIn.ForeColor = System.Drawing.Color.White
        Me.btnVSawIn.Location = New System.Drawing.Point(3, 83)
        Me.btnVSawIn.Name = "btnVSawIn"
        Me.btnVSawIn.Size = New System.Drawing.Size(134, 34)
        Me.btnVSawIn.TabIndex = 107
        Me.btnVSawIn.TabStop = False
        Me.btnVSawIn.Text = "V-SAW-IN"
        Me.btnVSawIn.UseVisualStyleBackColor = False
        '
        'chkKeepClampsOn
        '
        Me.chkKeepClampsOn.AutoSize = True
        Me.chkKeepClampsOn.Location = New System.Drawing.Point(373, 292)
        Me.chkKeepClampsOn.Name = "chkKeepClampsOn"
        Me.chkKeepClampsOn.Size = New System.Drawing.Size(105, 17)
        Me.chkKeepClampsOn.TabIndex = 114
        Me.chkKeepClampsOn.Text = "Keep Clamps On"
        Me.chkKeepClampsOn.UseVisualStyleBackColor = True
        '
        'frmCutTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 395)
        Me.Controls.Add(Me.chkKeepClampsOn)
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.Controls.Add(Me.tlpAngle)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Controls.Add(Me.btnStart)
        Me.MaximizeBox = False
        Me.Name = "frmCutTest"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cut Test"
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.tlpAngle.ResumeLayout(False)
        Me.tlpAngle.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnHeight As System.Windows.Forms.Button
    Friend WithEvents btnDepth As System.Windows.Forms.Button
    Friend WithEvents btnFeed As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tsOil As JCS.ToggleSwitch
    Friend WithEvents tlpAngle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveToAngle As System.Windows.Forms.Button
    Friend WithEvents btnAngle As System.Windows.Forms.Button
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboCutType As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnVSawOut As System.Windows.Forms.Button
    Friend WithEvents btnVSawIn As System.Windows.Forms.Button
    Friend WithEvents btnHSawIn As System.Windows.Forms.Button
    Friend WithEvents btnHSawOut As System.Windows.Forms.Button
    Friend WithEvents chkKeepClampsOn As System.Windows.Forms.CheckBox
    Friend WithEvents txtCutSteps As System.Windows.Forms.TextBox
    Friend WithEvents btnCutSteps As System.Windows.Forms.Button
End Class
