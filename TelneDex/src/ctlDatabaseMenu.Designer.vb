<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlDatabaseMenu
    Inherits BaseUC

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRacks = New System.Windows.Forms.Button()
        Me.btnPartsLibrary = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnChuckLibrary = New System.Windows.Forms.Button()
        Me.btnStockInventory = New System.Windows.Forms.Button()
        Me.btnToolLibrary = New System.Windows.Forms.Button()
        Me.btnDropInventory = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.btnBackupDatabases = New System.Windows.Forms.Button()
        Me.btnChangeDataSource = New System.Windows.Forms.Button()
        Me.btnCarouselLibrary = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnCarouselLibrary)
        Me.Panel1.Controls.Add(Me.btnRacks)
        Me.Panel1.Controls.Add(Me.btnPartsLibrary)
        Me.Panel1.Controls.Add(Me.btnReports)
        Me.Panel1.Controls.Add(Me.btnChuckLibrary)
        Me.Panel1.Controls.Add(Me.btnStockInventory)
        Me.Panel1.Controls.Add(Me.btnToolLibrary)
        Me.Panel1.Controls.Add(Me.btnDropInventory)
        Me.Panel1.Location = New System.Drawing.Point(125, 47)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(772, 545)
        Me.Panel1.TabIndex = 60
        '
        'btnRacks
        '
        Me.btnRacks.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRacks.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnRacks.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRacks.ForeColor = System.Drawing.Color.White
        Me.btnRacks.Location = New System.Drawing.Point(174, 438)
        Me.btnRacks.Name = "btnRacks"
        Me.btnRacks.Size = New System.Drawing.Size(207, 103)
        Me.btnRacks.TabIndex = 27
        Me.btnRacks.Text = "RACKS"
        Me.btnRacks.UseVisualStyleBackColor = False
        '
        'btnPartsLibrary
        '
        Me.btnPartsLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPartsLibrary.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnPartsLibrary.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPartsLibrary.FlatAppearance.BorderSize = 4
        Me.btnPartsLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartsLibrary.ForeColor = System.Drawing.Color.White
        Me.btnPartsLibrary.Location = New System.Drawing.Point(174, 111)
        Me.btnPartsLibrary.Name = "btnPartsLibrary"
        Me.btnPartsLibrary.Size = New System.Drawing.Size(207, 103)
        Me.btnPartsLibrary.TabIndex = 21
        Me.btnPartsLibrary.Text = "PARTS LIBRARY"
        Me.btnPartsLibrary.UseVisualStyleBackColor = False
        '
        'btnReports
        '
        Me.btnReports.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnReports.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnReports.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.ForeColor = System.Drawing.Color.White
        Me.btnReports.Location = New System.Drawing.Point(387, 329)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(207, 103)
        Me.btnReports.TabIndex = 26
        Me.btnReports.Text = "REPORTS"
        Me.btnReports.UseVisualStyleBackColor = False
        '
        'btnChuckLibrary
        '
        Me.btnChuckLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChuckLibrary.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnChuckLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChuckLibrary.ForeColor = System.Drawing.Color.White
        Me.btnChuckLibrary.Location = New System.Drawing.Point(387, 220)
        Me.btnChuckLibrary.Name = "btnChuckLibrary"
        Me.btnChuckLibrary.Size = New System.Drawing.Size(207, 103)
        Me.btnChuckLibrary.TabIndex = 24
        Me.btnChuckLibrary.Text = "CHUCK LIBRARY"
        Me.btnChuckLibrary.UseVisualStyleBackColor = False
        '
        'btnStockInventory
        '
        Me.btnStockInventory.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnStockInventory.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnStockInventory.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockInventory.ForeColor = System.Drawing.Color.White
        Me.btnStockInventory.Location = New System.Drawing.Point(174, 220)
        Me.btnStockInventory.Name = "btnStockInventory"
        Me.btnStockInventory.Size = New System.Drawing.Size(207, 103)
        Me.btnStockInventory.TabIndex = 22
        Me.btnStockInventory.Text = "STOCK INVENTORY"
        Me.btnStockInventory.UseVisualStyleBackColor = False
        '
        'btnToolLibrary
        '
        Me.btnToolLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnToolLibrary.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnToolLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToolLibrary.ForeColor = System.Drawing.Color.White
        Me.btnToolLibrary.Location = New System.Drawing.Point(387, 111)
        Me.btnToolLibrary.Name = "btnToolLibrary"
        Me.btnToolLibrary.Size = New System.Drawing.Size(207, 103)
        Me.btnToolLibrary.TabIndex = 23
        Me.btnToolLibrary.Text = "TOOL LIBRARY"
        Me.btnToolLibrary.UseVisualStyleBackColor = False
        '
        'btnDropInventory
        '
        Me.btnDropInventory.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDropInventory.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnDropInventory.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDropInventory.ForeColor = System.Drawing.Color.White
        Me.btnDropInventory.Location = New System.Drawing.Point(174, 329)
        Me.btnDropInventory.Name = "btnDropInventory"
        Me.btnDropInventory.Size = New System.Drawing.Size(207, 103)
        Me.btnDropInventory.TabIndex = 25
        Me.btnDropInventory.Text = "DROP INVENTORY"
        Me.btnDropInventory.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1022, 29)
        Me.Panel2.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1022, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DATABASE MENU"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.tlpBottomMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 706)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1022, 60)
        Me.Panel3.TabIndex = 108
        '
        'tlpBottomMenu
        '
        Me.tlpBottomMenu.ColumnCount = 5
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBottomMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlpBottomMenu.Controls.Add(Me.TableLayoutPanel15, 3, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlMainMenuButton1, 2, 0)
        Me.tlpBottomMenu.Controls.Add(Me.ctlBackButton1, 0, 0)
        Me.tlpBottomMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottomMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.tlpBottomMenu.RowCount = 1
        Me.tlpBottomMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottomMenu.Size = New System.Drawing.Size(1022, 60)
        Me.tlpBottomMenu.TabIndex = 105
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(60, 0)
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(536, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(426, 60)
        Me.TableLayoutPanel15.TabIndex = 5
        '
        'ctlMainMenuButton1
        '
        Me.ctlMainMenuButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlMainMenuButton1.FloatingPanel = Nothing
        Me.ctlMainMenuButton1.Location = New System.Drawing.Point(489, 8)
        Me.ctlMainMenuButton1.Name = "ctlMainMenuButton1"
        Me.ctlMainMenuButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlMainMenuButton1.TabIndex = 6
        '
        'ctlBackButton1
        '
        Me.ctlBackButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctlBackButton1.BackColor = System.Drawing.Color.Transparent
        Me.ctlBackButton1.FloatingPanel = Nothing
        Me.ctlBackButton1.Location = New System.Drawing.Point(8, 8)
        Me.ctlBackButton1.Name = "ctlBackButton1"
        Me.ctlBackButton1.Size = New System.Drawing.Size(43, 43)
        Me.ctlBackButton1.TabIndex = 7
        '
        'btnBackupDatabases
        '
        Me.btnBackupDatabases.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBackupDatabases.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnBackupDatabases.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackupDatabases.ForeColor = System.Drawing.Color.White
        Me.btnBackupDatabases.Location = New System.Drawing.Point(785, 47)
        Me.btnBackupDatabases.Name = "btnBackupDatabases"
        Me.btnBackupDatabases.Size = New System.Drawing.Size(207, 39)
        Me.btnBackupDatabases.TabIndex = 109
        Me.btnBackupDatabases.Text = "BACKUP DATABASES"
        Me.btnBackupDatabases.UseVisualStyleBackColor = False
        '
        'btnChangeDataSource
        '
        Me.btnChangeDataSource.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeDataSource.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnChangeDataSource.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeDataSource.ForeColor = System.Drawing.Color.White
        Me.btnChangeDataSource.Location = New System.Drawing.Point(37, 47)
        Me.btnChangeDataSource.Name = "btnChangeDataSource"
        Me.btnChangeDataSource.Size = New System.Drawing.Size(214, 39)
        Me.btnChangeDataSource.TabIndex = 110
        Me.btnChangeDataSource.Text = "CHANGE DATA SOURCE"
        Me.btnChangeDataSource.UseVisualStyleBackColor = False
        Me.btnChangeDataSource.Visible = False
        '
        'btnCarouselLibrary
        '
        Me.btnCarouselLibrary.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCarouselLibrary.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCarouselLibrary.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarouselLibrary.ForeColor = System.Drawing.Color.White
        Me.btnCarouselLibrary.Location = New System.Drawing.Point(387, 439)
        Me.btnCarouselLibrary.Name = "btnCarouselLibrary"
        Me.btnCarouselLibrary.Size = New System.Drawing.Size(207, 103)
        Me.btnCarouselLibrary.TabIndex = 28
        Me.btnCarouselLibrary.Text = "CAROUSEL LIBRARY"
        Me.btnCarouselLibrary.UseVisualStyleBackColor = False
        '
        'ctlDatabaseMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btnChangeDataSource)
        Me.Controls.Add(Me.btnBackupDatabases)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ctlDatabaseMenu"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPartsLibrary As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnChuckLibrary As System.Windows.Forms.Button
    Friend WithEvents btnStockInventory As System.Windows.Forms.Button
    Friend WithEvents btnToolLibrary As System.Windows.Forms.Button
    Friend WithEvents btnDropInventory As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents btnBackupDatabases As System.Windows.Forms.Button
    Friend WithEvents btnChangeDataSource As System.Windows.Forms.Button
    Friend WithEvents btnRacks As System.Windows.Forms.Button
    Friend WithEvents btnCarouselLibrary As System.Windows.Forms.Button

End Class
