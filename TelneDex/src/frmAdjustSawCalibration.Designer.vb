<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustSawCalibration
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.txtBevelLeftSideAdjustment = New System.Windows.Forms.TextBox
        Me.btnBevelBladeThickness = New System.Windows.Forms.Button
        Me.btnMiterBladeThickness = New System.Windows.Forms.Button
        Me.btnBevelZOffset = New System.Windows.Forms.Button
        Me.txtBevelZOffset = New System.Windows.Forms.TextBox
        Me.txtMiterBladeThickness = New System.Windows.Forms.TextBox
        Me.txtBevelBladeThickness = New System.Windows.Forms.TextBox
        Me.btnRotationalOffset = New System.Windows.Forms.Button
        Me.txtRotationalOffset = New System.Windows.Forms.TextBox
        Me.btnBevelLeftSideAdjustment = New System.Windows.Forms.Button
        Me.txtBevelZOffsetNew = New System.Windows.Forms.TextBox
        Me.txtRotationalOffsetNew = New System.Windows.Forms.TextBox
        Me.txtMiterBladeThicknessNew = New System.Windows.Forms.TextBox
        Me.txtBevelRightSideAdjustment = New System.Windows.Forms.TextBox
        Me.txtBevelBladeThicknessNew = New System.Windows.Forms.TextBox
        Me.txtBevelLeftSideAdjustmentNew = New System.Windows.Forms.TextBox
        Me.txtBevelRightSideAdjustmentNew = New System.Windows.Forms.TextBox
        Me.btnBevelRightSideAdjustment = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtSawKerf = New System.Windows.Forms.TextBox
        Me.btnSawKerf = New System.Windows.Forms.Button
        Me.btnBevelKerf = New System.Windows.Forms.Button
        Me.txtBevelKerf = New System.Windows.Forms.TextBox
        Me.btnSawXOffset = New System.Windows.Forms.Button
        Me.txtSawXOffset = New System.Windows.Forms.TextBox
        Me.btnBevelStrokeYOffset = New System.Windows.Forms.Button
        Me.txtBevelStrokeYOffset = New System.Windows.Forms.TextBox
        Me.txtSawKerfNew = New System.Windows.Forms.TextBox
        Me.txtBevelKerfNew = New System.Windows.Forms.TextBox
        Me.txtSawXOffsetNew = New System.Windows.Forms.TextBox
        Me.txtBevelStrokeYOffsetNew = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnApply = New System.Windows.Forms.Button
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelLeftSideAdjustment, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBevelBladeThickness, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnMiterBladeThickness, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBevelZOffset, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelZOffset, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMiterBladeThickness, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelBladeThickness, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnRotationalOffset, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRotationalOffset, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBevelLeftSideAdjustment, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelZOffsetNew, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtRotationalOffsetNew, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMiterBladeThicknessNew, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelRightSideAdjustment, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelBladeThicknessNew, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelLeftSideAdjustmentNew, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBevelRightSideAdjustmentNew, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.btnBevelRightSideAdjustment, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28082!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28474!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28474!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28759!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28759!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.2858!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28872!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(471, 230)
        Me.TableLayoutPanel2.TabIndex = 122
        '
        'txtBevelLeftSideAdjustment
        '
        Me.txtBevelLeftSideAdjustment.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelLeftSideAdjustment.Enabled = False
        Me.txtBevelLeftSideAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelLeftSideAdjustment.Location = New System.Drawing.Point(285, 163)
        Me.txtBevelLeftSideAdjustment.Name = "txtBevelLeftSideAdjustment"
        Me.txtBevelLeftSideAdjustment.Size = New System.Drawing.Size(88, 29)
        Me.txtBevelLeftSideAdjustment.TabIndex = 129
        Me.txtBevelLeftSideAdjustment.Text = "0"
        Me.txtBevelLeftSideAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBevelBladeThickness
        '
        Me.btnBevelBladeThickness.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelBladeThickness.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelBladeThickness.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelBladeThickness.FlatAppearance.BorderSize = 4
        Me.btnBevelBladeThickness.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelBladeThickness.ForeColor = System.Drawing.Color.White
        Me.btnBevelBladeThickness.Location = New System.Drawing.Point(8, 131)
        Me.btnBevelBladeThickness.Name = "btnBevelBladeThickness"
        Me.btnBevelBladeThickness.Size = New System.Drawing.Size(271, 26)
        Me.btnBevelBladeThickness.TabIndex = 123
        Me.btnBevelBladeThickness.TabStop = False
        Me.btnBevelBladeThickness.Text = "BEVEL BLADE THICKNESS"
        Me.btnBevelBladeThickness.UseVisualStyleBackColor = False
        '
        'btnMiterBladeThickness
        '
        Me.btnMiterBladeThickness.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMiterBladeThickness.BackColor = System.Drawing.Color.DimGray
        Me.btnMiterBladeThickness.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMiterBladeThickness.FlatAppearance.BorderSize = 4
        Me.btnMiterBladeThickness.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiterBladeThickness.ForeColor = System.Drawing.Color.White
        Me.btnMiterBladeThickness.Location = New System.Drawing.Point(8, 99)
        Me.btnMiterBladeThickness.Name = "btnMiterBladeThickness"
        Me.btnMiterBladeThickness.Size = New System.Drawing.Size(271, 26)
        Me.btnMiterBladeThickness.TabIndex = 121
        Me.btnMiterBladeThickness.TabStop = False
        Me.btnMiterBladeThickness.Text = "MITER BLADE THICKNESS"
        Me.btnMiterBladeThickness.UseVisualStyleBackColor = False
        '
        'btnBevelZOffset
        '
        Me.btnBevelZOffset.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelZOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelZOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelZOffset.FlatAppearance.BorderSize = 4
        Me.btnBevelZOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelZOffset.ForeColor = System.Drawing.Color.White
        Me.btnBevelZOffset.Location = New System.Drawing.Point(8, 35)
        Me.btnBevelZOffset.Name = "btnBevelZOffset"
        Me.btnBevelZOffset.Size = New System.Drawing.Size(271, 26)
        Me.btnBevelZOffset.TabIndex = 82
        Me.btnBevelZOffset.TabStop = False
        Me.btnBevelZOffset.Text = "BEVEL Z-OFFSET"
        Me.btnBevelZOffset.UseVisualStyleBackColor = False
        '
        'txtBevelZOffset
        '
        Me.txtBevelZOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelZOffset.Enabled = False
        Me.txtBevelZOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelZOffset.Location = New System.Drawing.Point(285, 35)
        Me.txtBevelZOffset.Name = "txtBevelZOffset"
        Me.txtBevelZOffset.Size = New System.Drawing.Size(88, 29)
        Me.txtBevelZOffset.TabIndex = 81
        Me.txtBevelZOffset.Text = "0"
        Me.txtBevelZOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiterBladeThickness
        '
        Me.txtMiterBladeThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMiterBladeThickness.Enabled = False
        Me.txtMiterBladeThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterBladeThickness.Location = New System.Drawing.Point(285, 99)
        Me.txtMiterBladeThickness.Name = "txtMiterBladeThickness"
        Me.txtMiterBladeThickness.Size = New System.Drawing.Size(88, 29)
        Me.txtMiterBladeThickness.TabIndex = 122
        Me.txtMiterBladeThickness.Text = "0"
        Me.txtMiterBladeThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelBladeThickness
        '
        Me.txtBevelBladeThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelBladeThickness.Enabled = False
        Me.txtBevelBladeThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelBladeThickness.Location = New System.Drawing.Point(285, 131)
        Me.txtBevelBladeThickness.Name = "txtBevelBladeThickness"
        Me.txtBevelBladeThickness.Size = New System.Drawing.Size(88, 29)
        Me.txtBevelBladeThickness.TabIndex = 124
        Me.txtBevelBladeThickness.Text = "0"
        Me.txtBevelBladeThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRotationalOffset
        '
        Me.btnRotationalOffset.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRotationalOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnRotationalOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRotationalOffset.FlatAppearance.BorderSize = 4
        Me.btnRotationalOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotationalOffset.ForeColor = System.Drawing.Color.White
        Me.btnRotationalOffset.Location = New System.Drawing.Point(8, 67)
        Me.btnRotationalOffset.Name = "btnRotationalOffset"
        Me.btnRotationalOffset.Size = New System.Drawing.Size(271, 26)
        Me.btnRotationalOffset.TabIndex = 125
        Me.btnRotationalOffset.TabStop = False
        Me.btnRotationalOffset.Text = "BEVEL ROTATION OFFSET"
        Me.btnRotationalOffset.UseVisualStyleBackColor = False
        '
        'txtRotationalOffset
        '
        Me.txtRotationalOffset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRotationalOffset.Enabled = False
        Me.txtRotationalOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRotationalOffset.Location = New System.Drawing.Point(285, 67)
        Me.txtRotationalOffset.Name = "txtRotationalOffset"
        Me.txtRotationalOffset.Size = New System.Drawing.Size(88, 29)
        Me.txtRotationalOffset.TabIndex = 126
        Me.txtRotationalOffset.Text = "0"
        Me.txtRotationalOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBevelLeftSideAdjustment
        '
        Me.btnBevelLeftSideAdjustment.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelLeftSideAdjustment.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelLeftSideAdjustment.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnBevelLeftSideAdjustment.ForeColor = System.Drawing.Color.White
        Me.btnBevelLeftSideAdjustment.Location = New System.Drawing.Point(8, 163)
        Me.btnBevelLeftSideAdjustment.Name = "btnBevelLeftSideAdjustment"
        Me.btnBevelLeftSideAdjustment.Size = New System.Drawing.Size(271, 26)
        Me.btnBevelLeftSideAdjustment.TabIndex = 127
        Me.btnBevelLeftSideAdjustment.Text = "BEVEL LEFT SIDE ADJUSTMENT"
        Me.btnBevelLeftSideAdjustment.UseVisualStyleBackColor = False
        '
        'txtBevelZOffsetNew
        '
        Me.txtBevelZOffsetNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelZOffsetNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelZOffsetNew.Location = New System.Drawing.Point(379, 35)
        Me.txtBevelZOffsetNew.Name = "txtBevelZOffsetNew"
        Me.txtBevelZOffsetNew.Size = New System.Drawing.Size(89, 29)
        Me.txtBevelZOffsetNew.TabIndex = 131
        Me.txtBevelZOffsetNew.Text = "0"
        Me.txtBevelZOffsetNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRotationalOffsetNew
        '
        Me.txtRotationalOffsetNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtRotationalOffsetNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRotationalOffsetNew.Location = New System.Drawing.Point(379, 67)
        Me.txtRotationalOffsetNew.Name = "txtRotationalOffsetNew"
        Me.txtRotationalOffsetNew.Size = New System.Drawing.Size(89, 29)
        Me.txtRotationalOffsetNew.TabIndex = 132
        Me.txtRotationalOffsetNew.Text = "0"
        Me.txtRotationalOffsetNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiterBladeThicknessNew
        '
        Me.txtMiterBladeThicknessNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtMiterBladeThicknessNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiterBladeThicknessNew.Location = New System.Drawing.Point(379, 99)
        Me.txtMiterBladeThicknessNew.Name = "txtMiterBladeThicknessNew"
        Me.txtMiterBladeThicknessNew.Size = New System.Drawing.Size(89, 29)
        Me.txtMiterBladeThicknessNew.TabIndex = 133
        Me.txtMiterBladeThicknessNew.Text = "0"
        Me.txtMiterBladeThicknessNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelRightSideAdjustment
        '
        Me.txtBevelRightSideAdjustment.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelRightSideAdjustment.Enabled = False
        Me.txtBevelRightSideAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelRightSideAdjustment.Location = New System.Drawing.Point(285, 196)
        Me.txtBevelRightSideAdjustment.Name = "txtBevelRightSideAdjustment"
        Me.txtBevelRightSideAdjustment.Size = New System.Drawing.Size(88, 29)
        Me.txtBevelRightSideAdjustment.TabIndex = 130
        Me.txtBevelRightSideAdjustment.Text = "0"
        Me.txtBevelRightSideAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelBladeThicknessNew
        '
        Me.txtBevelBladeThicknessNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelBladeThicknessNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelBladeThicknessNew.Location = New System.Drawing.Point(379, 131)
        Me.txtBevelBladeThicknessNew.Name = "txtBevelBladeThicknessNew"
        Me.txtBevelBladeThicknessNew.Size = New System.Drawing.Size(89, 29)
        Me.txtBevelBladeThicknessNew.TabIndex = 136
        Me.txtBevelBladeThicknessNew.Text = "0"
        Me.txtBevelBladeThicknessNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelLeftSideAdjustmentNew
        '
        Me.txtBevelLeftSideAdjustmentNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelLeftSideAdjustmentNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelLeftSideAdjustmentNew.Location = New System.Drawing.Point(379, 163)
        Me.txtBevelLeftSideAdjustmentNew.Name = "txtBevelLeftSideAdjustmentNew"
        Me.txtBevelLeftSideAdjustmentNew.Size = New System.Drawing.Size(89, 29)
        Me.txtBevelLeftSideAdjustmentNew.TabIndex = 137
        Me.txtBevelLeftSideAdjustmentNew.Text = "0"
        Me.txtBevelLeftSideAdjustmentNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelRightSideAdjustmentNew
        '
        Me.txtBevelRightSideAdjustmentNew.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBevelRightSideAdjustmentNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelRightSideAdjustmentNew.Location = New System.Drawing.Point(379, 196)
        Me.txtBevelRightSideAdjustmentNew.Name = "txtBevelRightSideAdjustmentNew"
        Me.txtBevelRightSideAdjustmentNew.Size = New System.Drawing.Size(89, 29)
        Me.txtBevelRightSideAdjustmentNew.TabIndex = 138
        Me.txtBevelRightSideAdjustmentNew.Text = "0"
        Me.txtBevelRightSideAdjustmentNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBevelRightSideAdjustment
        '
        Me.btnBevelRightSideAdjustment.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBevelRightSideAdjustment.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelRightSideAdjustment.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!)
        Me.btnBevelRightSideAdjustment.ForeColor = System.Drawing.Color.White
        Me.btnBevelRightSideAdjustment.Location = New System.Drawing.Point(8, 195)
        Me.btnBevelRightSideAdjustment.Name = "btnBevelRightSideAdjustment"
        Me.btnBevelRightSideAdjustment.Size = New System.Drawing.Size(271, 32)
        Me.btnBevelRightSideAdjustment.TabIndex = 128
        Me.btnBevelRightSideAdjustment.Text = "BEVEL RIGHT SIDE ADJUSTMENT"
        Me.btnBevelRightSideAdjustment.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(285, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 26)
        Me.Button1.TabIndex = 139
        Me.Button1.Text = "Original"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(379, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 26)
        Me.Button2.TabIndex = 140
        Me.Button2.Text = "New"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtSawKerf
        '
        Me.txtSawKerf.Enabled = False
        Me.txtSawKerf.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawKerf.Location = New System.Drawing.Point(749, 31)
        Me.txtSawKerf.Name = "txtSawKerf"
        Me.txtSawKerf.Size = New System.Drawing.Size(76, 29)
        Me.txtSawKerf.TabIndex = 124
        Me.txtSawKerf.Text = "0"
        Me.txtSawKerf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSawKerf
        '
        Me.btnSawKerf.BackColor = System.Drawing.Color.DimGray
        Me.btnSawKerf.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawKerf.FlatAppearance.BorderSize = 4
        Me.btnSawKerf.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawKerf.ForeColor = System.Drawing.Color.White
        Me.btnSawKerf.Location = New System.Drawing.Point(576, 25)
        Me.btnSawKerf.Name = "btnSawKerf"
        Me.btnSawKerf.Size = New System.Drawing.Size(164, 41)
        Me.btnSawKerf.TabIndex = 123
        Me.btnSawKerf.TabStop = False
        Me.btnSawKerf.Text = "SAW KERF"
        Me.btnSawKerf.UseVisualStyleBackColor = False
        '
        'btnBevelKerf
        '
        Me.btnBevelKerf.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelKerf.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelKerf.FlatAppearance.BorderSize = 4
        Me.btnBevelKerf.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelKerf.ForeColor = System.Drawing.Color.White
        Me.btnBevelKerf.Location = New System.Drawing.Point(576, 70)
        Me.btnBevelKerf.Name = "btnBevelKerf"
        Me.btnBevelKerf.Size = New System.Drawing.Size(164, 41)
        Me.btnBevelKerf.TabIndex = 126
        Me.btnBevelKerf.TabStop = False
        Me.btnBevelKerf.Text = "BEVEL KERF"
        Me.btnBevelKerf.UseVisualStyleBackColor = False
        '
        'txtBevelKerf
        '
        Me.txtBevelKerf.Enabled = False
        Me.txtBevelKerf.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelKerf.Location = New System.Drawing.Point(749, 76)
        Me.txtBevelKerf.Name = "txtBevelKerf"
        Me.txtBevelKerf.Size = New System.Drawing.Size(76, 29)
        Me.txtBevelKerf.TabIndex = 125
        Me.txtBevelKerf.Text = "0"
        Me.txtBevelKerf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSawXOffset
        '
        Me.btnSawXOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnSawXOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSawXOffset.FlatAppearance.BorderSize = 4
        Me.btnSawXOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSawXOffset.ForeColor = System.Drawing.Color.White
        Me.btnSawXOffset.Location = New System.Drawing.Point(576, 115)
        Me.btnSawXOffset.Name = "btnSawXOffset"
        Me.btnSawXOffset.Size = New System.Drawing.Size(164, 41)
        Me.btnSawXOffset.TabIndex = 127
        Me.btnSawXOffset.Text = "SAW X-OFFSET"
        Me.btnSawXOffset.UseVisualStyleBackColor = False
        '
        'txtSawXOffset
        '
        Me.txtSawXOffset.Enabled = False
        Me.txtSawXOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawXOffset.Location = New System.Drawing.Point(749, 121)
        Me.txtSawXOffset.Name = "txtSawXOffset"
        Me.txtSawXOffset.Size = New System.Drawing.Size(76, 29)
        Me.txtSawXOffset.TabIndex = 128
        Me.txtSawXOffset.Text = "0"
        Me.txtSawXOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBevelStrokeYOffset
        '
        Me.btnBevelStrokeYOffset.BackColor = System.Drawing.Color.DimGray
        Me.btnBevelStrokeYOffset.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBevelStrokeYOffset.FlatAppearance.BorderSize = 4
        Me.btnBevelStrokeYOffset.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBevelStrokeYOffset.ForeColor = System.Drawing.Color.White
        Me.btnBevelStrokeYOffset.Location = New System.Drawing.Point(576, 159)
        Me.btnBevelStrokeYOffset.Name = "btnBevelStrokeYOffset"
        Me.btnBevelStrokeYOffset.Size = New System.Drawing.Size(164, 41)
        Me.btnBevelStrokeYOffset.TabIndex = 129
        Me.btnBevelStrokeYOffset.Text = "BEVEL Y OFFSET"
        Me.btnBevelStrokeYOffset.UseVisualStyleBackColor = False
        '
        'txtBevelStrokeYOffset
        '
        Me.txtBevelStrokeYOffset.Enabled = False
        Me.txtBevelStrokeYOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelStrokeYOffset.Location = New System.Drawing.Point(749, 165)
        Me.txtBevelStrokeYOffset.Name = "txtBevelStrokeYOffset"
        Me.txtBevelStrokeYOffset.Size = New System.Drawing.Size(76, 29)
        Me.txtBevelStrokeYOffset.TabIndex = 130
        Me.txtBevelStrokeYOffset.Text = "0"
        Me.txtBevelStrokeYOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSawKerfNew
        '
        Me.txtSawKerfNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawKerfNew.Location = New System.Drawing.Point(831, 31)
        Me.txtSawKerfNew.Name = "txtSawKerfNew"
        Me.txtSawKerfNew.Size = New System.Drawing.Size(76, 29)
        Me.txtSawKerfNew.TabIndex = 131
        Me.txtSawKerfNew.Text = "0"
        Me.txtSawKerfNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelKerfNew
        '
        Me.txtBevelKerfNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelKerfNew.Location = New System.Drawing.Point(831, 76)
        Me.txtBevelKerfNew.Name = "txtBevelKerfNew"
        Me.txtBevelKerfNew.Size = New System.Drawing.Size(76, 29)
        Me.txtBevelKerfNew.TabIndex = 132
        Me.txtBevelKerfNew.Text = "0"
        Me.txtBevelKerfNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSawXOffsetNew
        '
        Me.txtSawXOffsetNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSawXOffsetNew.Location = New System.Drawing.Point(831, 121)
        Me.txtSawXOffsetNew.Name = "txtSawXOffsetNew"
        Me.txtSawXOffsetNew.Size = New System.Drawing.Size(76, 29)
        Me.txtSawXOffsetNew.TabIndex = 133
        Me.txtSawXOffsetNew.Text = "0"
        Me.txtSawXOffsetNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBevelStrokeYOffsetNew
        '
        Me.txtBevelStrokeYOffsetNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBevelStrokeYOffsetNew.Location = New System.Drawing.Point(831, 165)
        Me.txtBevelStrokeYOffsetNew.Name = "txtBevelStrokeYOffsetNew"
        Me.txtBevelStrokeYOffsetNew.Size = New System.Drawing.Size(76, 29)
        Me.txtBevelStrokeYOffsetNew.TabIndex = 134
        Me.txtBevelStrokeYOffsetNew.Text = "0"
        Me.txtBevelStrokeYOffsetNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(750, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 141
        Me.Button3.Text = "Original"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(831, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 142
        Me.Button4.Text = "New"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1FlexGrid1.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.C1FlexGrid1.Location = New System.Drawing.Point(8, 247)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.DefaultSize = 19
        Me.C1FlexGrid1.Size = New System.Drawing.Size(1193, 345)
        Me.C1FlexGrid1.TabIndex = 143
        '
        'btnApply
        '
        Me.btnApply.BackColor = System.Drawing.Color.Green
        Me.btnApply.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnApply.FlatAppearance.BorderSize = 4
        Me.btnApply.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.ForeColor = System.Drawing.Color.White
        Me.btnApply.Location = New System.Drawing.Point(1000, 150)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(164, 41)
        Me.btnApply.TabIndex = 144
        Me.btnApply.TabStop = False
        Me.btnApply.Text = "APPLY CHANGES"
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'frmAdjustSawCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1206, 597)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txtSawKerfNew)
        Me.Controls.Add(Me.txtBevelKerfNew)
        Me.Controls.Add(Me.txtSawXOffsetNew)
        Me.Controls.Add(Me.txtBevelStrokeYOffsetNew)
        Me.Controls.Add(Me.txtSawKerf)
        Me.Controls.Add(Me.btnSawKerf)
        Me.Controls.Add(Me.btnBevelKerf)
        Me.Controls.Add(Me.txtBevelKerf)
        Me.Controls.Add(Me.btnSawXOffset)
        Me.Controls.Add(Me.txtSawXOffset)
        Me.Controls.Add(Me.btnBevelStrokeYOffset)
        Me.Controls.Add(Me.txtBevelStrokeYOffset)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "frmAdjustSawCalibration"
        Me.Text = "frmAdjustSawCalibration"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBevelRightSideAdjustment As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelLeftSideAdjustment As System.Windows.Forms.TextBox
    Friend WithEvents btnBevelBladeThickness As System.Windows.Forms.Button
    Friend WithEvents btnMiterBladeThickness As System.Windows.Forms.Button
    Friend WithEvents btnBevelZOffset As System.Windows.Forms.Button
    Friend WithEvents txtBevelZOffset As System.Windows.Forms.TextBox
    Friend WithEvents txtMiterBladeThickness As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelBladeThickness As System.Windows.Forms.TextBox
    Friend WithEvents btnRotationalOffset As System.Windows.Forms.Button
    Friend WithEvents txtRotationalOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnBevelLeftSideAdjustment As System.Windows.Forms.Button
    Friend WithEvents btnBevelRightSideAdjustment As System.Windows.Forms.Button
    Friend WithEvents txtSawKerf As System.Windows.Forms.TextBox
    Friend WithEvents btnSawKerf As System.Windows.Forms.Button
    Friend WithEvents btnBevelKerf As System.Windows.Forms.Button
    Friend WithEvents txtBevelKerf As System.Windows.Forms.TextBox
    Friend WithEvents btnSawXOffset As System.Windows.Forms.Button
    Friend WithEvents txtSawXOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnBevelStrokeYOffset As System.Windows.Forms.Button
    Friend WithEvents txtBevelStrokeYOffset As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelZOffsetNew As System.Windows.Forms.TextBox
    Friend WithEvents txtRotationalOffsetNew As System.Windows.Forms.TextBox
    Friend WithEvents txtMiterBladeThicknessNew As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelBladeThicknessNew As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelLeftSideAdjustmentNew As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelRightSideAdjustmentNew As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtSawKerfNew As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelKerfNew As System.Windows.Forms.TextBox
    Friend WithEvents txtSawXOffsetNew As System.Windows.Forms.TextBox
    Friend WithEvents txtBevelStrokeYOffsetNew As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
