<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlotDoor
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpSecondSide2 = New System.Windows.Forms.TableLayoutPanel()
        Me.fgSecondSide2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnSecondSide2 = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpSecondSide1 = New System.Windows.Forms.TableLayoutPanel()
        Me.fgSecondSide1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnSecondSide1 = New System.Windows.Forms.Button()
        Me.tlpMainSide1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMainSide1 = New System.Windows.Forms.Button()
        Me.fgMainSide1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tlpMainSide2 = New System.Windows.Forms.TableLayoutPanel()
        Me.fgMainSide2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnMainSide2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpMain.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSecondSide2.SuspendLayout()
        CType(Me.fgSecondSide2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSecondSide1.SuspendLayout()
        CType(Me.fgSecondSide1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMainSide1.SuspendLayout()
        CType(Me.fgMainSide1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMainSide2.SuspendLayout()
        CType(Me.fgMainSide2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.5!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.5!))
        Me.tlpMain.Controls.Add(Me.Panel11, 2, 0)
        Me.tlpMain.Controls.Add(Me.Chart2, 1, 1)
        Me.tlpMain.Controls.Add(Me.tlpSecondSide2, 0, 1)
        Me.tlpMain.Controls.Add(Me.Chart1, 1, 0)
        Me.tlpMain.Controls.Add(Me.tlpSecondSide1, 0, 0)
        Me.tlpMain.Controls.Add(Me.tlpMainSide1, 3, 0)
        Me.tlpMain.Controls.Add(Me.tlpMainSide2, 3, 1)
        Me.tlpMain.Controls.Add(Me.Panel1, 2, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Size = New System.Drawing.Size(982, 711)
        Me.tlpMain.TabIndex = 0
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.Gold
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel11.Location = New System.Drawing.Point(636, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(23, 349)
        Me.Panel11.TabIndex = 111
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(-4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 366)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea3.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend3)
        Me.Chart2.Location = New System.Drawing.Point(322, 358)
        Me.Chart2.Name = "Chart2"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Chart2.Series.Add(Series3)
        Me.Chart2.Size = New System.Drawing.Size(308, 350)
        Me.Chart2.TabIndex = 13
        '
        'tlpSecondSide2
        '
        Me.tlpSecondSide2.ColumnCount = 1
        Me.tlpSecondSide2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSecondSide2.Controls.Add(Me.fgSecondSide2, 0, 0)
        Me.tlpSecondSide2.Controls.Add(Me.btnSecondSide2, 0, 1)
        Me.tlpSecondSide2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSecondSide2.Location = New System.Drawing.Point(3, 358)
        Me.tlpSecondSide2.Name = "tlpSecondSide2"
        Me.tlpSecondSide2.RowCount = 2
        Me.tlpSecondSide2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.tlpSecondSide2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpSecondSide2.Size = New System.Drawing.Size(313, 350)
        Me.tlpSecondSide2.TabIndex = 11
        '
        'fgSecondSide2
        '
        Me.fgSecondSide2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgSecondSide2.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.fgSecondSide2.Location = New System.Drawing.Point(3, 3)
        Me.fgSecondSide2.Name = "fgSecondSide2"
        Me.fgSecondSide2.Rows.DefaultSize = 19
        Me.fgSecondSide2.Size = New System.Drawing.Size(307, 291)
        Me.fgSecondSide2.TabIndex = 10
        '
        'btnSecondSide2
        '
        Me.btnSecondSide2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSecondSide2.BackColor = System.Drawing.Color.Red
        Me.btnSecondSide2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSecondSide2.FlatAppearance.BorderSize = 4
        Me.btnSecondSide2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecondSide2.ForeColor = System.Drawing.Color.White
        Me.btnSecondSide2.Location = New System.Drawing.Point(37, 304)
        Me.btnSecondSide2.Name = "btnSecondSide2"
        Me.btnSecondSide2.Size = New System.Drawing.Size(239, 39)
        Me.btnSecondSide2.TabIndex = 12
        Me.btnSecondSide2.Text = "PRINT LIST"
        Me.btnSecondSide2.UseVisualStyleBackColor = False
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(322, 3)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(308, 349)
        Me.Chart1.TabIndex = 9
        '
        'tlpSecondSide1
        '
        Me.tlpSecondSide1.ColumnCount = 1
        Me.tlpSecondSide1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSecondSide1.Controls.Add(Me.fgSecondSide1, 0, 0)
        Me.tlpSecondSide1.Controls.Add(Me.btnSecondSide1, 0, 1)
        Me.tlpSecondSide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSecondSide1.Location = New System.Drawing.Point(3, 3)
        Me.tlpSecondSide1.Name = "tlpSecondSide1"
        Me.tlpSecondSide1.RowCount = 2
        Me.tlpSecondSide1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.tlpSecondSide1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpSecondSide1.Size = New System.Drawing.Size(313, 349)
        Me.tlpSecondSide1.TabIndex = 0
        '
        'fgSecondSide1
        '
        Me.fgSecondSide1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgSecondSide1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.fgSecondSide1.Location = New System.Drawing.Point(3, 3)
        Me.fgSecondSide1.Name = "fgSecondSide1"
        Me.fgSecondSide1.Rows.DefaultSize = 19
        Me.fgSecondSide1.Size = New System.Drawing.Size(307, 290)
        Me.fgSecondSide1.TabIndex = 10
        Me.fgSecondSide1.Visible = False
        '
        'btnSecondSide1
        '
        Me.btnSecondSide1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSecondSide1.BackColor = System.Drawing.Color.Red
        Me.btnSecondSide1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSecondSide1.FlatAppearance.BorderSize = 4
        Me.btnSecondSide1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecondSide1.ForeColor = System.Drawing.Color.White
        Me.btnSecondSide1.Location = New System.Drawing.Point(37, 303)
        Me.btnSecondSide1.Name = "btnSecondSide1"
        Me.btnSecondSide1.Size = New System.Drawing.Size(239, 39)
        Me.btnSecondSide1.TabIndex = 12
        Me.btnSecondSide1.Text = "PRINT LIST"
        Me.btnSecondSide1.UseVisualStyleBackColor = False
        Me.btnSecondSide1.Visible = False
        '
        'tlpMainSide1
        '
        Me.tlpMainSide1.ColumnCount = 1
        Me.tlpMainSide1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMainSide1.Controls.Add(Me.btnMainSide1, 0, 1)
        Me.tlpMainSide1.Controls.Add(Me.fgMainSide1, 0, 0)
        Me.tlpMainSide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMainSide1.Location = New System.Drawing.Point(665, 3)
        Me.tlpMainSide1.Name = "tlpMainSide1"
        Me.tlpMainSide1.RowCount = 2
        Me.tlpMainSide1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.tlpMainSide1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpMainSide1.Size = New System.Drawing.Size(314, 349)
        Me.tlpMainSide1.TabIndex = 10
        '
        'btnMainSide1
        '
        Me.btnMainSide1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMainSide1.BackColor = System.Drawing.Color.Blue
        Me.btnMainSide1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMainSide1.FlatAppearance.BorderSize = 4
        Me.btnMainSide1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainSide1.ForeColor = System.Drawing.Color.White
        Me.btnMainSide1.Location = New System.Drawing.Point(37, 303)
        Me.btnMainSide1.Name = "btnMainSide1"
        Me.btnMainSide1.Size = New System.Drawing.Size(239, 39)
        Me.btnMainSide1.TabIndex = 13
        Me.btnMainSide1.Text = "MAIN SIDE FIRST"
        Me.btnMainSide1.UseVisualStyleBackColor = False
        '
        'fgMainSide1
        '
        Me.fgMainSide1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgMainSide1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.fgMainSide1.Location = New System.Drawing.Point(3, 3)
        Me.fgMainSide1.Name = "fgMainSide1"
        Me.fgMainSide1.Rows.DefaultSize = 19
        Me.fgMainSide1.Size = New System.Drawing.Size(308, 290)
        Me.fgMainSide1.TabIndex = 11
        '
        'tlpMainSide2
        '
        Me.tlpMainSide2.ColumnCount = 1
        Me.tlpMainSide2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMainSide2.Controls.Add(Me.fgMainSide2, 0, 0)
        Me.tlpMainSide2.Controls.Add(Me.btnMainSide2, 0, 1)
        Me.tlpMainSide2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMainSide2.Location = New System.Drawing.Point(665, 358)
        Me.tlpMainSide2.Name = "tlpMainSide2"
        Me.tlpMainSide2.RowCount = 2
        Me.tlpMainSide2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.0!))
        Me.tlpMainSide2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpMainSide2.Size = New System.Drawing.Size(314, 350)
        Me.tlpMainSide2.TabIndex = 12
        '
        'fgMainSide2
        '
        Me.fgMainSide2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgMainSide2.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.fgMainSide2.Location = New System.Drawing.Point(3, 3)
        Me.fgMainSide2.Name = "fgMainSide2"
        Me.fgMainSide2.Rows.DefaultSize = 19
        Me.fgMainSide2.Size = New System.Drawing.Size(308, 291)
        Me.fgMainSide2.TabIndex = 11
        '
        'btnMainSide2
        '
        Me.btnMainSide2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnMainSide2.BackColor = System.Drawing.Color.Blue
        Me.btnMainSide2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnMainSide2.FlatAppearance.BorderSize = 4
        Me.btnMainSide2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainSide2.ForeColor = System.Drawing.Color.White
        Me.btnMainSide2.Location = New System.Drawing.Point(37, 304)
        Me.btnMainSide2.Name = "btnMainSide2"
        Me.btnMainSide2.Size = New System.Drawing.Size(239, 39)
        Me.btnMainSide2.TabIndex = 13
        Me.btnMainSide2.Text = "MAIN SIDE FIRST"
        Me.btnMainSide2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gold
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(636, 358)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(23, 350)
        Me.Panel1.TabIndex = 112
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(-4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 367)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPlotDoor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(982, 711)
        Me.Controls.Add(Me.tlpMain)
        Me.Name = "frmPlotDoor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPlotDoor"
        Me.tlpMain.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSecondSide2.ResumeLayout(False)
        CType(Me.fgSecondSide2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSecondSide1.ResumeLayout(False)
        CType(Me.fgSecondSide1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMainSide1.ResumeLayout(False)
        CType(Me.fgMainSide1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMainSide2.ResumeLayout(False)
        CType(Me.fgMainSide2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
