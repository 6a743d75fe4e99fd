<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFabLog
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
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cboDates = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtFromDate = New System.Windows.Forms.DateTimePicker()
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbOrders = New System.Windows.Forms.CheckedListBox()
        Me.lbParts = New System.Windows.Forms.CheckedListBox()
        Me.lbFinishes = New System.Windows.Forms.CheckedListBox()
        Me.lbFabType = New System.Windows.Forms.CheckedListBox()
        Me.lbFabLocation = New System.Windows.Forms.CheckedListBox()
        Me.chkShowIncomplete = New System.Windows.Forms.CheckBox()
        Me.cboAutoExport = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtExportTime = New System.Windows.Forms.DateTimePicker()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Location = New System.Drawing.Point(860, 609)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(112, 43)
        Me.btnExport.TabIndex = 81
        Me.btnExport.Text = "Export To Excel"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(877, 188)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(93, 23)
        Me.btnApply.TabIndex = 80
        Me.btnApply.Text = "Apply Filter"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(877, 159)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(93, 23)
        Me.btnClear.TabIndex = 79
        Me.btnClear.Text = "Clear Filter"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'cboDates
        '
        Me.cboDates.FormattingEnabled = True
        Me.cboDates.Location = New System.Drawing.Point(726, 161)
        Me.cboDates.Name = "cboDates"
        Me.cboDates.Size = New System.Drawing.Size(121, 21)
        Me.cboDates.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(653, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Time Span"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(361, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 16)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "From"
        '
        'dtToDate
        '
        Me.dtToDate.Location = New System.Drawing.Point(647, 191)
        Me.dtToDate.Name = "dtToDate"
        Me.dtToDate.Size = New System.Drawing.Size(200, 20)
        Me.dtToDate.TabIndex = 71
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(616, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 16)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "To"
        '
        'dtFromDate
        '
        Me.dtFromDate.Location = New System.Drawing.Point(406, 191)
        Me.dtFromDate.Name = "dtFromDate"
        Me.dtFromDate.Size = New System.Drawing.Size(200, 20)
        Me.dtFromDate.TabIndex = 70
        '
        'fg1
        '
        Me.fg1.AllowEditing = False
        Me.fg1.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fg1.Location = New System.Drawing.Point(10, 217)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 19
        Me.fg1.Size = New System.Drawing.Size(960, 386)
        Me.fg1.TabIndex = 68
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 16)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Orders"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(221, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 16)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Parts"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(544, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 16)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Fab Type"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(705, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 16)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Fab Location"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(381, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 16)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Finishes"
        '
        'lbOrders
        '
        Me.lbOrders.FormattingEnabled = True
        Me.lbOrders.Location = New System.Drawing.Point(29, 27)
        Me.lbOrders.Name = "lbOrders"
        Me.lbOrders.Size = New System.Drawing.Size(131, 169)
        Me.lbOrders.TabIndex = 92
        '
        'lbParts
        '
        Me.lbParts.FormattingEnabled = True
        Me.lbParts.Location = New System.Drawing.Point(189, 27)
        Me.lbParts.Name = "lbParts"
        Me.lbParts.Size = New System.Drawing.Size(131, 169)
        Me.lbParts.TabIndex = 93
        '
        'lbFinishes
        '
        Me.lbFinishes.FormattingEnabled = True
        Me.lbFinishes.Location = New System.Drawing.Point(355, 27)
        Me.lbFinishes.Name = "lbFinishes"
        Me.lbFinishes.Size = New System.Drawing.Size(131, 139)
        Me.lbFinishes.TabIndex = 94
        '
        'lbFabType
        '
        Me.lbFabType.FormattingEnabled = True
        Me.lbFabType.Location = New System.Drawing.Point(516, 27)
        Me.lbFabType.Name = "lbFabType"
        Me.lbFabType.Size = New System.Drawing.Size(131, 139)
        Me.lbFabType.TabIndex = 95
        '
        'lbFabLocation
        '
        Me.lbFabLocation.FormattingEnabled = True
        Me.lbFabLocation.Location = New System.Drawing.Point(685, 27)
        Me.lbFabLocation.Name = "lbFabLocation"
        Me.lbFabLocation.Size = New System.Drawing.Size(131, 109)
        Me.lbFabLocation.TabIndex = 96
        '
        'chkShowIncomplete
        '
        Me.chkShowIncomplete.AutoSize = True
        Me.chkShowIncomplete.Location = New System.Drawing.Point(836, 119)
        Me.chkShowIncomplete.Name = "chkShowIncomplete"
        Me.chkShowIncomplete.Size = New System.Drawing.Size(134, 17)
        Me.chkShowIncomplete.TabIndex = 97
        Me.chkShowIncomplete.Text = "Show Incomplete Fabs"
        Me.chkShowIncomplete.UseVisualStyleBackColor = True
        '
        'cboAutoExport
        '
        Me.cboAutoExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAutoExport.FormattingEnabled = True
        Me.cboAutoExport.Location = New System.Drawing.Point(138, 621)
        Me.cboAutoExport.Name = "cboAutoExport"
        Me.cboAutoExport.Size = New System.Drawing.Size(121, 24)
        Me.cboAutoExport.TabIndex = 98
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 624)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Auto Export Every: "
        '
        'dtExportTime
        '
        Me.dtExportTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtExportTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtExportTime.Location = New System.Drawing.Point(276, 622)
        Me.dtExportTime.Name = "dtExportTime"
        Me.dtExportTime.Size = New System.Drawing.Size(114, 22)
        Me.dtExportTime.TabIndex = 100
        Me.dtExportTime.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(406, 611)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(80, 41)
        Me.btnUpdate.TabIndex = 101
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'frmFabLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.dtExportTime)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboAutoExport)
        Me.Controls.Add(Me.chkShowIncomplete)
        Me.Controls.Add(Me.lbFabLocation)
        Me.Controls.Add(Me.lbFabType)
        Me.Controls.Add(Me.lbFinishes)
        Me.Controls.Add(Me.lbParts)
        Me.Controls.Add(Me.lbOrders)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.cboDates)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtToDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtFromDate)
        Me.Controls.Add(Me.fg1)
        Me.Name = "frmFabLog"
        Me.Text = "Fab Log"
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents cboDates As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbOrders As System.Windows.Forms.CheckedListBox
    Friend WithEvents lbParts As System.Windows.Forms.CheckedListBox
    Friend WithEvents lbFinishes As System.Windows.Forms.CheckedListBox
    Friend WithEvents lbFabType As System.Windows.Forms.CheckedListBox
    Friend WithEvents lbFabLocation As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkShowIncomplete As System.Windows.Forms.CheckBox
    Private WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cboAutoExport As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtExportTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
End Class
