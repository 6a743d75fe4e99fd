Imports System.Windows.Forms

Partial Class ddPartList
    Inherits C1.Win.C1Input.DropDownForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ddPartList))
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.WaterMarkTextBox1 = New TelneDex.WaterMarkTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAddItem = New System.Windows.Forms.Button()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fg1
        '
        Me.fg1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg1.AllowEditing = False
        Me.fg1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fg1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg1.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.fg1.ColumnInfo = "1,0,0,0,0,95,Columns:"
        Me.fg1.Dock = System.Windows.Forms.DockStyle.Top
        Me.fg1.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg1.ExtendLastCol = True
        Me.fg1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg1.Location = New System.Drawing.Point(0, 0)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.Count = 1
        Me.fg1.Rows.DefaultSize = 19
        Me.fg1.Rows.Fixed = 0
        Me.fg1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg1.ShowCellLabels = True
        Me.fg1.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg1.Size = New System.Drawing.Size(388, 356)
        Me.fg1.StyleInfo = resources.GetString("fg1.StyleInfo")
        Me.fg1.TabIndex = 4
        Me.fg1.TabStop = False
        '
        'WaterMarkTextBox1
        '
        Me.WaterMarkTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.WaterMarkTextBox1.Location = New System.Drawing.Point(0, 362)
        Me.WaterMarkTextBox1.Name = "WaterMarkTextBox1"
        Me.WaterMarkTextBox1.Size = New System.Drawing.Size(349, 20)
        Me.WaterMarkTextBox1.TabIndex = 3
        Me.WaterMarkTextBox1.TabStop = False
        Me.WaterMarkTextBox1.WaterMarkColor = System.Drawing.Color.Gray
        Me.WaterMarkTextBox1.WaterMarkText = "Type here to search list"
        '
        'ToolTip1
        '
        '
        'btnAddItem
        '
        Me.btnAddItem.Location = New System.Drawing.Point(289, 388)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(83, 31)
        Me.btnAddItem.TabIndex = 8
        Me.btnAddItem.TabStop = False
        Me.btnAddItem.Text = "Add Item"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'ddPartList
        '
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClientSize = New System.Drawing.Size(388, 435)
        Me.Controls.Add(Me.btnAddItem)
        Me.Controls.Add(Me.fg1)
        Me.Controls.Add(Me.WaterMarkTextBox1)
        Me.FocusControl = Me.fg1
        Me.Name = "ddPartList"
        Me.Options = C1.Win.C1Input.DropDownFormOptionsFlags.AutoResize
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
