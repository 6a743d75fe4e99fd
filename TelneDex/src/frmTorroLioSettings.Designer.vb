<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorroLioSettings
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
        Me.gbFilter = New System.Windows.Forms.GroupBox()
        Me.tsSill = New JCS.ToggleSwitch()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tsHead = New JCS.ToggleSwitch()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.tsRJamb = New JCS.ToggleSwitch()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tsLJamb = New JCS.ToggleSwitch()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnAutoloadCleats = New System.Windows.Forms.Button()
        Me.txtAutoloadCleats = New System.Windows.Forms.TextBox()
        Me.fgLabelSettings = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.tsSecondScreen = New JCS.ToggleSwitch()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.gbFilter.SuspendLayout()
        CType(Me.fgLabelSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbFilter
        '
        Me.gbFilter.Controls.Add(Me.tsSill)
        Me.gbFilter.Controls.Add(Me.Label6)
        Me.gbFilter.Controls.Add(Me.tsHead)
        Me.gbFilter.Controls.Add(Me.lblHead)
        Me.gbFilter.Controls.Add(Me.tsRJamb)
        Me.gbFilter.Controls.Add(Me.Label4)
        Me.gbFilter.Controls.Add(Me.tsLJamb)
        Me.gbFilter.Controls.Add(Me.Label8)
        Me.gbFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFilter.Location = New System.Drawing.Point(27, 12)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(173, 144)
        Me.gbFilter.TabIndex = 77
        Me.gbFilter.TabStop = False
        Me.gbFilter.Text = "Merge Filter - Include"
        '
        'tsSill
        '
        Me.tsSill.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsSill.Location = New System.Drawing.Point(6, 112)
        Me.tsSill.Name = "tsSill"
        Me.tsSill.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSill.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSill.Size = New System.Drawing.Size(50, 19)
        Me.tsSill.TabIndex = 49
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(82, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 18)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "SILL"
        '
        'tsHead
        '
        Me.tsHead.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsHead.Location = New System.Drawing.Point(6, 82)
        Me.tsHead.Name = "tsHead"
        Me.tsHead.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsHead.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsHead.Size = New System.Drawing.Size(50, 19)
        Me.tsHead.TabIndex = 47
        '
        'lblHead
        '
        Me.lblHead.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHead.AutoSize = True
        Me.lblHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.Location = New System.Drawing.Point(82, 83)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(53, 18)
        Me.lblHead.TabIndex = 46
        Me.lblHead.Text = "HEAD"
        '
        'tsRJamb
        '
        Me.tsRJamb.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsRJamb.Location = New System.Drawing.Point(6, 54)
        Me.tsRJamb.Name = "tsRJamb"
        Me.tsRJamb.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRJamb.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsRJamb.Size = New System.Drawing.Size(50, 19)
        Me.tsRJamb.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(82, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "R-JAMB"
        '
        'tsLJamb
        '
        Me.tsLJamb.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsLJamb.Location = New System.Drawing.Point(6, 24)
        Me.tsLJamb.Name = "tsLJamb"
        Me.tsLJamb.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsLJamb.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsLJamb.Size = New System.Drawing.Size(50, 18)
        Me.tsLJamb.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(82, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 18)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "L-JAMB"
        '
        'btnAutoloadCleats
        '
        Me.btnAutoloadCleats.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAutoloadCleats.BackColor = System.Drawing.Color.DimGray
        Me.btnAutoloadCleats.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnAutoloadCleats.FlatAppearance.BorderSize = 4
        Me.btnAutoloadCleats.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoloadCleats.ForeColor = System.Drawing.Color.White
        Me.btnAutoloadCleats.Location = New System.Drawing.Point(215, 124)
        Me.btnAutoloadCleats.Name = "btnAutoloadCleats"
        Me.btnAutoloadCleats.Size = New System.Drawing.Size(164, 49)
        Me.btnAutoloadCleats.TabIndex = 98
        Me.btnAutoloadCleats.Text = "AUTOLOAD CLEATS"
        Me.btnAutoloadCleats.UseVisualStyleBackColor = False
        '
        'txtAutoloadCleats
        '
        Me.txtAutoloadCleats.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtAutoloadCleats.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutoloadCleats.Location = New System.Drawing.Point(388, 132)
        Me.txtAutoloadCleats.Name = "txtAutoloadCleats"
        Me.txtAutoloadCleats.Size = New System.Drawing.Size(76, 29)
        Me.txtAutoloadCleats.TabIndex = 99
        Me.txtAutoloadCleats.Text = "0"
        Me.txtAutoloadCleats.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fgLabelSettings
        '
        Me.fgLabelSettings.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fgLabelSettings.Location = New System.Drawing.Point(27, 186)
        Me.fgLabelSettings.Name = "fgLabelSettings"
        Me.fgLabelSettings.Rows.DefaultSize = 19
        Me.fgLabelSettings.Size = New System.Drawing.Size(434, 178)
        Me.fgLabelSettings.TabIndex = 100
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 18)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "LABEL SETTINGS"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(330, 374)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(131, 52)
        Me.btnUpdate.TabIndex = 102
        Me.btnUpdate.Text = "UPDATE"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'tsSecondScreen
        '
        Me.tsSecondScreen.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsSecondScreen.Location = New System.Drawing.Point(231, 22)
        Me.tsSecondScreen.Name = "tsSecondScreen"
        Me.tsSecondScreen.OffFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSecondScreen.OnFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSecondScreen.Size = New System.Drawing.Size(50, 18)
        Me.tsSecondScreen.TabIndex = 104
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(287, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 18)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "PULL LIST DISPLAY"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(272, 49)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(120, 64)
        Me.CheckedListBox1.TabIndex = 105
        '
        'frmTorroLioSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 438)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.tsSecondScreen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fgLabelSettings)
        Me.Controls.Add(Me.btnAutoloadCleats)
        Me.Controls.Add(Me.txtAutoloadCleats)
        Me.Controls.Add(Me.gbFilter)
        Me.Name = "frmTorroLioSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTorroLioSettings"
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        CType(Me.fgLabelSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents tsSill As JCS.ToggleSwitch
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tsHead As JCS.ToggleSwitch
    Friend WithEvents lblHead As System.Windows.Forms.Label
    Friend WithEvents tsRJamb As JCS.ToggleSwitch
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tsLJamb As JCS.ToggleSwitch
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAutoloadCleats As System.Windows.Forms.Button
    Friend WithEvents txtAutoloadCleats As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents tsSecondScreen As JCS.ToggleSwitch
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents fgLabelSettings As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
End Class
