<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManualDrillCalibration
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
        Me.tlpMeasured = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBackMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtBottomMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtFrontMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtTopMeasuredY = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtBackMeasuredZ = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtTopMeasuredX = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtFrontMeasuredZ = New System.Windows.Forms.TextBox()
        Me.txtBottomMeasuredX = New System.Windows.Forms.TextBox()
        Me.tlpExpected = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBackY = New System.Windows.Forms.TextBox()
        Me.txtBottomY = New System.Windows.Forms.TextBox()
        Me.txtFrontY = New System.Windows.Forms.TextBox()
        Me.txtTopY = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBackZ = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTopX = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFrontZ = New System.Windows.Forms.TextBox()
        Me.txtBottomX = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEnterValues = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlpMeasured.SuspendLayout()
        Me.tlpExpected.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMeasured
        '
        Me.tlpMeasured.ColumnCount = 5
        Me.tlpMeasured.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlpMeasured.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpMeasured.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.tlpMeasured.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpMeasured.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.tlpMeasured.Controls.Add(Me.Label28, 0, 3)
        Me.tlpMeasured.Controls.Add(Me.Label29, 0, 2)
        Me.tlpMeasured.Controls.Add(Me.Label30, 0, 1)
        Me.tlpMeasured.Controls.Add(Me.Label31, 0, 0)
        Me.tlpMeasured.Controls.Add(Me.txtBackMeasuredY, 4, 3)
        Me.tlpMeasured.Controls.Add(Me.txtBottomMeasuredY, 4, 2)
        Me.tlpMeasured.Controls.Add(Me.txtFrontMeasuredY, 4, 1)
        Me.tlpMeasured.Controls.Add(Me.txtTopMeasuredY, 4, 0)
        Me.tlpMeasured.Controls.Add(Me.Label36, 3, 3)
        Me.tlpMeasured.Controls.Add(Me.Label37, 3, 2)
        Me.tlpMeasured.Controls.Add(Me.Label38, 3, 1)
        Me.tlpMeasured.Controls.Add(Me.Label39, 3, 0)
        Me.tlpMeasured.Controls.Add(Me.txtBackMeasuredZ, 2, 3)
        Me.tlpMeasured.Controls.Add(Me.Label48, 1, 0)
        Me.tlpMeasured.Controls.Add(Me.txtTopMeasuredX, 2, 0)
        Me.tlpMeasured.Controls.Add(Me.Label49, 1, 1)
        Me.tlpMeasured.Controls.Add(Me.Label50, 1, 2)
        Me.tlpMeasured.Controls.Add(Me.Label51, 1, 3)
        Me.tlpMeasured.Controls.Add(Me.txtFrontMeasuredZ, 2, 1)
        Me.tlpMeasured.Controls.Add(Me.txtBottomMeasuredX, 2, 2)
        Me.tlpMeasured.Location = New System.Drawing.Point(26, 291)
        Me.tlpMeasured.Name = "tlpMeasured"
        Me.tlpMeasured.RowCount = 4
        Me.tlpMeasured.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasured.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasured.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasured.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasured.Size = New System.Drawing.Size(310, 234)
        Me.tlpMeasured.TabIndex = 96
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(31, 195)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 18)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "BACK"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(79, 18)
        Me.Label29.TabIndex = 91
        Me.Label29.Text = "BOTTOM"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(18, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 18)
        Me.Label30.TabIndex = 90
        Me.Label30.Text = "FRONT"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(41, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 18)
        Me.Label31.TabIndex = 89
        Me.Label31.Text = "TOP"
        '
        'txtBackMeasuredY
        '
        Me.txtBackMeasuredY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackMeasuredY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackMeasuredY.Location = New System.Drawing.Point(219, 189)
        Me.txtBackMeasuredY.Name = "txtBackMeasuredY"
        Me.txtBackMeasuredY.Size = New System.Drawing.Size(75, 29)
        Me.txtBackMeasuredY.TabIndex = 93
        Me.txtBackMeasuredY.Text = "1"
        Me.txtBackMeasuredY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomMeasuredY
        '
        Me.txtBottomMeasuredY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomMeasuredY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomMeasuredY.Location = New System.Drawing.Point(219, 130)
        Me.txtBottomMeasuredY.Name = "txtBottomMeasuredY"
        Me.txtBottomMeasuredY.Size = New System.Drawing.Size(75, 29)
        Me.txtBottomMeasuredY.TabIndex = 93
        Me.txtBottomMeasuredY.Text = "1"
        Me.txtBottomMeasuredY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontMeasuredY
        '
        Me.txtFrontMeasuredY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontMeasuredY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontMeasuredY.Location = New System.Drawing.Point(219, 72)
        Me.txtFrontMeasuredY.Name = "txtFrontMeasuredY"
        Me.txtFrontMeasuredY.Size = New System.Drawing.Size(75, 29)
        Me.txtFrontMeasuredY.TabIndex = 93
        Me.txtFrontMeasuredY.Text = "1"
        Me.txtFrontMeasuredY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopMeasuredY
        '
        Me.txtTopMeasuredY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopMeasuredY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopMeasuredY.Location = New System.Drawing.Point(219, 14)
        Me.txtTopMeasuredY.Name = "txtTopMeasuredY"
        Me.txtTopMeasuredY.Size = New System.Drawing.Size(75, 29)
        Me.txtTopMeasuredY.TabIndex = 92
        Me.txtTopMeasuredY.Text = "1"
        Me.txtTopMeasuredY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(198, 195)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(15, 18)
        Me.Label36.TabIndex = 92
        Me.Label36.Text = "Y"
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(198, 136)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 18)
        Me.Label37.TabIndex = 92
        Me.Label37.Text = "Y"
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(198, 78)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(15, 18)
        Me.Label38.TabIndex = 92
        Me.Label38.Text = "Y"
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(198, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 18)
        Me.Label39.TabIndex = 91
        Me.Label39.Text = "Y"
        '
        'txtBackMeasuredZ
        '
        Me.txtBackMeasuredZ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackMeasuredZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackMeasuredZ.Location = New System.Drawing.Point(115, 189)
        Me.txtBackMeasuredZ.Name = "txtBackMeasuredZ"
        Me.txtBackMeasuredZ.Size = New System.Drawing.Size(75, 29)
        Me.txtBackMeasuredZ.TabIndex = 96
        Me.txtBackMeasuredZ.Text = "1"
        Me.txtBackMeasuredZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(90, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(19, 18)
        Me.Label48.TabIndex = 90
        Me.Label48.Text = "X"
        '
        'txtTopMeasuredX
        '
        Me.txtTopMeasuredX.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopMeasuredX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopMeasuredX.Location = New System.Drawing.Point(115, 14)
        Me.txtTopMeasuredX.Name = "txtTopMeasuredX"
        Me.txtTopMeasuredX.Size = New System.Drawing.Size(75, 29)
        Me.txtTopMeasuredX.TabIndex = 91
        Me.txtTopMeasuredX.Text = "1"
        Me.txtTopMeasuredX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(91, 78)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(18, 18)
        Me.Label49.TabIndex = 92
        Me.Label49.Text = "Z"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(90, 136)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(19, 18)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "X"
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(91, 195)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(18, 18)
        Me.Label51.TabIndex = 94
        Me.Label51.Text = "Z"
        '
        'txtFrontMeasuredZ
        '
        Me.txtFrontMeasuredZ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontMeasuredZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontMeasuredZ.Location = New System.Drawing.Point(115, 72)
        Me.txtFrontMeasuredZ.Name = "txtFrontMeasuredZ"
        Me.txtFrontMeasuredZ.Size = New System.Drawing.Size(75, 29)
        Me.txtFrontMeasuredZ.TabIndex = 95
        Me.txtFrontMeasuredZ.Text = "1"
        Me.txtFrontMeasuredZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomMeasuredX
        '
        Me.txtBottomMeasuredX.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomMeasuredX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomMeasuredX.Location = New System.Drawing.Point(115, 130)
        Me.txtBottomMeasuredX.Name = "txtBottomMeasuredX"
        Me.txtBottomMeasuredX.Size = New System.Drawing.Size(75, 29)
        Me.txtBottomMeasuredX.TabIndex = 96
        Me.txtBottomMeasuredX.Text = "1"
        Me.txtBottomMeasuredX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tlpExpected
        '
        Me.tlpExpected.ColumnCount = 5
        Me.tlpExpected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tlpExpected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpExpected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.tlpExpected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpExpected.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.tlpExpected.Controls.Add(Me.Label5, 0, 3)
        Me.tlpExpected.Controls.Add(Me.Label7, 0, 2)
        Me.tlpExpected.Controls.Add(Me.Label8, 0, 1)
        Me.tlpExpected.Controls.Add(Me.Label12, 0, 0)
        Me.tlpExpected.Controls.Add(Me.txtBackY, 4, 3)
        Me.tlpExpected.Controls.Add(Me.txtBottomY, 4, 2)
        Me.tlpExpected.Controls.Add(Me.txtFrontY, 4, 1)
        Me.tlpExpected.Controls.Add(Me.txtTopY, 4, 0)
        Me.tlpExpected.Controls.Add(Me.Label13, 3, 3)
        Me.tlpExpected.Controls.Add(Me.Label14, 3, 2)
        Me.tlpExpected.Controls.Add(Me.Label15, 3, 1)
        Me.tlpExpected.Controls.Add(Me.Label16, 3, 0)
        Me.tlpExpected.Controls.Add(Me.txtBackZ, 2, 3)
        Me.tlpExpected.Controls.Add(Me.Label17, 1, 0)
        Me.tlpExpected.Controls.Add(Me.txtTopX, 2, 0)
        Me.tlpExpected.Controls.Add(Me.Label18, 1, 1)
        Me.tlpExpected.Controls.Add(Me.Label19, 1, 2)
        Me.tlpExpected.Controls.Add(Me.Label20, 1, 3)
        Me.tlpExpected.Controls.Add(Me.txtFrontZ, 2, 1)
        Me.tlpExpected.Controls.Add(Me.txtBottomX, 2, 2)
        Me.tlpExpected.Location = New System.Drawing.Point(26, 30)
        Me.tlpExpected.Name = "tlpExpected"
        Me.tlpExpected.RowCount = 4
        Me.tlpExpected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpExpected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpExpected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpExpected.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpExpected.Size = New System.Drawing.Size(310, 234)
        Me.tlpExpected.TabIndex = 97
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(31, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 18)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "BACK"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 18)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "BOTTOM"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 18)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "FRONT"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(41, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 18)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "TOP"
        '
        'txtBackY
        '
        Me.txtBackY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackY.Location = New System.Drawing.Point(219, 189)
        Me.txtBackY.Name = "txtBackY"
        Me.txtBackY.Size = New System.Drawing.Size(75, 29)
        Me.txtBackY.TabIndex = 93
        Me.txtBackY.Text = "1"
        Me.txtBackY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomY
        '
        Me.txtBottomY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomY.Location = New System.Drawing.Point(219, 130)
        Me.txtBottomY.Name = "txtBottomY"
        Me.txtBottomY.Size = New System.Drawing.Size(75, 29)
        Me.txtBottomY.TabIndex = 93
        Me.txtBottomY.Text = "1"
        Me.txtBottomY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFrontY
        '
        Me.txtFrontY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontY.Location = New System.Drawing.Point(219, 72)
        Me.txtFrontY.Name = "txtFrontY"
        Me.txtFrontY.Size = New System.Drawing.Size(75, 29)
        Me.txtFrontY.TabIndex = 93
        Me.txtFrontY.Text = "1"
        Me.txtFrontY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTopY
        '
        Me.txtTopY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopY.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopY.Location = New System.Drawing.Point(219, 14)
        Me.txtTopY.Name = "txtTopY"
        Me.txtTopY.Size = New System.Drawing.Size(75, 29)
        Me.txtTopY.TabIndex = 92
        Me.txtTopY.Text = "1"
        Me.txtTopY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(198, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 18)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "Y"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(198, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 18)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "Y"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(198, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 18)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Y"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(198, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 18)
        Me.Label16.TabIndex = 91
        Me.Label16.Text = "Y"
        '
        'txtBackZ
        '
        Me.txtBackZ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBackZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackZ.Location = New System.Drawing.Point(115, 189)
        Me.txtBackZ.Name = "txtBackZ"
        Me.txtBackZ.Size = New System.Drawing.Size(75, 29)
        Me.txtBackZ.TabIndex = 96
        Me.txtBackZ.Text = "1"
        Me.txtBackZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(90, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 18)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "X"
        '
        'txtTopX
        '
        Me.txtTopX.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTopX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopX.Location = New System.Drawing.Point(115, 14)
        Me.txtTopX.Name = "txtTopX"
        Me.txtTopX.Size = New System.Drawing.Size(75, 29)
        Me.txtTopX.TabIndex = 91
        Me.txtTopX.Text = "1"
        Me.txtTopX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(91, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(18, 18)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "Z"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(90, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 18)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "X"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(91, 195)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(18, 18)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Z"
        '
        'txtFrontZ
        '
        Me.txtFrontZ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtFrontZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrontZ.Location = New System.Drawing.Point(115, 72)
        Me.txtFrontZ.Name = "txtFrontZ"
        Me.txtFrontZ.Size = New System.Drawing.Size(75, 29)
        Me.txtFrontZ.TabIndex = 95
        Me.txtFrontZ.Text = "1"
        Me.txtFrontZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBottomX
        '
        Me.txtBottomX.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBottomX.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBottomX.Location = New System.Drawing.Point(115, 130)
        Me.txtBottomX.Name = "txtBottomX"
        Me.txtBottomX.Size = New System.Drawing.Size(75, 29)
        Me.txtBottomX.TabIndex = 96
        Me.txtBottomX.Text = "1"
        Me.txtBottomX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 18)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "EXPECTED"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 270)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 18)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "MEASURED"
        '
        'btnEnterValues
        '
        Me.btnEnterValues.BackColor = System.Drawing.Color.Green
        Me.btnEnterValues.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnEnterValues.FlatAppearance.BorderSize = 4
        Me.btnEnterValues.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnterValues.ForeColor = System.Drawing.Color.White
        Me.btnEnterValues.Location = New System.Drawing.Point(194, 531)
        Me.btnEnterValues.Name = "btnEnterValues"
        Me.btnEnterValues.Size = New System.Drawing.Size(142, 55)
        Me.btnEnterValues.TabIndex = 100
        Me.btnEnterValues.TabStop = False
        Me.btnEnterValues.Text = "UPDATE SETTINGS"
        Me.btnEnterValues.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Red
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCancel.FlatAppearance.BorderSize = 4
        Me.btnCancel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(26, 531)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(144, 55)
        Me.btnCancel.TabIndex = 124
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmManualDrillCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 597)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnEnterValues)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tlpExpected)
        Me.Controls.Add(Me.tlpMeasured)
        Me.Name = "frmManualDrillCalibration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmManualDrillCalibration"
        Me.tlpMeasured.ResumeLayout(False)
        Me.tlpMeasured.PerformLayout()
        Me.tlpExpected.ResumeLayout(False)
        Me.tlpExpected.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlpMeasured As TableLayoutPanel
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txtBackMeasuredY As TextBox
    Friend WithEvents txtBottomMeasuredY As TextBox
    Friend WithEvents txtFrontMeasuredY As TextBox
    Friend WithEvents txtTopMeasuredY As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents txtBackMeasuredZ As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents txtTopMeasuredX As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents txtFrontMeasuredZ As TextBox
    Friend WithEvents txtBottomMeasuredX As TextBox
    Friend WithEvents tlpExpected As TableLayoutPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtBackY As TextBox
    Friend WithEvents txtBottomY As TextBox
    Friend WithEvents txtFrontY As TextBox
    Friend WithEvents txtTopY As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtBackZ As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtTopX As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtFrontZ As TextBox
    Friend WithEvents txtBottomX As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnEnterValues As Button
    Friend WithEvents btnCancel As Button
End Class
