<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalibrateRollers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalibrateRollers))
        Me.btnUpdateTorques = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRoller4Torque = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRoller3Torque = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRoller2Torque = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRoller1Torque = New System.Windows.Forms.TextBox()
        Me.btnRoller4Torque = New System.Windows.Forms.Button()
        Me.btnRoller2Torque = New System.Windows.Forms.Button()
        Me.btnRoller3Torque = New System.Windows.Forms.Button()
        Me.btnRoller1Torque = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRoller2ToolIndex = New System.Windows.Forms.TextBox()
        Me.txtRoller1ToolIndex = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRoller1MaxDim = New System.Windows.Forms.TextBox()
        Me.txtRoller2MaxDim = New System.Windows.Forms.TextBox()
        Me.txtRoller3MaxDim = New System.Windows.Forms.TextBox()
        Me.txtRoller4MaxDim = New System.Windows.Forms.TextBox()
        Me.txtRoller3ToolIndex = New System.Windows.Forms.TextBox()
        Me.txtRoller4ToolIndex = New System.Windows.Forms.TextBox()
        Me.lblToolIndex = New System.Windows.Forms.Label()
        Me.btnTestR4 = New System.Windows.Forms.Button()
        Me.btnTestR2 = New System.Windows.Forms.Button()
        Me.btnTestR3 = New System.Windows.Forms.Button()
        Me.btnTestR1 = New System.Windows.Forms.Button()
        Me.btnRollerTorque = New System.Windows.Forms.Button()
        Me.txtRollerTorque = New System.Windows.Forms.TextBox()
        Me.gbTest = New System.Windows.Forms.GroupBox()
        Me.gbFindRollerToolIndexes = New System.Windows.Forms.GroupBox()
        Me.btnSetMaxDimsToToolIndex = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnFindRollerToolIndexes = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnPartDepth = New System.Windows.Forms.Button()
        Me.txtPartDepth = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbTest.SuspendLayout()
        Me.gbFindRollerToolIndexes.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUpdateTorques
        '
        Me.btnUpdateTorques.BackColor = System.Drawing.Color.Green
        Me.btnUpdateTorques.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdateTorques.FlatAppearance.BorderSize = 4
        Me.btnUpdateTorques.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateTorques.ForeColor = System.Drawing.Color.White
        Me.btnUpdateTorques.Location = New System.Drawing.Point(413, 353)
        Me.btnUpdateTorques.Name = "btnUpdateTorques"
        Me.btnUpdateTorques.Size = New System.Drawing.Size(165, 43)
        Me.btnUpdateTorques.TabIndex = 115
        Me.btnUpdateTorques.TabStop = False
        Me.btnUpdateTorques.Text = "UPDATE"
        Me.btnUpdateTorques.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(446, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 20)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "TENSION OUT"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Visible = False
        '
        'txtRoller4Torque
        '
        Me.txtRoller4Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller4Torque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller4Torque.Location = New System.Drawing.Point(464, 62)
        Me.txtRoller4Torque.Name = "txtRoller4Torque"
        Me.txtRoller4Torque.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller4Torque.TabIndex = 113
        Me.txtRoller4Torque.Text = "0"
        Me.txtRoller4Torque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRoller4Torque.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(356, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 20)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "FAB OUT"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRoller3Torque
        '
        Me.txtRoller3Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller3Torque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller3Torque.Location = New System.Drawing.Point(355, 62)
        Me.txtRoller3Torque.Name = "txtRoller3Torque"
        Me.txtRoller3Torque.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller3Torque.TabIndex = 111
        Me.txtRoller3Torque.Text = "0"
        Me.txtRoller3Torque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(266, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "FAB IN"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRoller2Torque
        '
        Me.txtRoller2Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller2Torque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller2Torque.Location = New System.Drawing.Point(257, 62)
        Me.txtRoller2Torque.Name = "txtRoller2Torque"
        Me.txtRoller2Torque.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller2Torque.TabIndex = 109
        Me.txtRoller2Torque.Text = "0"
        Me.txtRoller2Torque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(190, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 24)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "AUTO SET TORQUES"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(140, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "TENSION IN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRoller1Torque
        '
        Me.txtRoller1Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller1Torque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller1Torque.Location = New System.Drawing.Point(149, 62)
        Me.txtRoller1Torque.Name = "txtRoller1Torque"
        Me.txtRoller1Torque.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller1Torque.TabIndex = 105
        Me.txtRoller1Torque.Text = "0"
        Me.txtRoller1Torque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRoller4Torque
        '
        Me.btnRoller4Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller4Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller4Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Torque.Location = New System.Drawing.Point(302, 96)
        Me.btnRoller4Torque.Name = "btnRoller4Torque"
        Me.btnRoller4Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller4Torque.TabIndex = 104
        Me.btnRoller4Torque.TabStop = False
        Me.btnRoller4Torque.Text = "TENSION ROLLER OUT"
        Me.btnRoller4Torque.UseVisualStyleBackColor = False
        '
        'btnRoller2Torque
        '
        Me.btnRoller2Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller2Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller2Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Torque.Location = New System.Drawing.Point(302, 37)
        Me.btnRoller2Torque.Name = "btnRoller2Torque"
        Me.btnRoller2Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller2Torque.TabIndex = 103
        Me.btnRoller2Torque.TabStop = False
        Me.btnRoller2Torque.Text = "FAB ROLLER IN"
        Me.btnRoller2Torque.UseVisualStyleBackColor = False
        '
        'btnRoller3Torque
        '
        Me.btnRoller3Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller3Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller3Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller3Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller3Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller3Torque.Location = New System.Drawing.Point(92, 96)
        Me.btnRoller3Torque.Name = "btnRoller3Torque"
        Me.btnRoller3Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller3Torque.TabIndex = 102
        Me.btnRoller3Torque.TabStop = False
        Me.btnRoller3Torque.Text = "FAB ROLLER OUT"
        Me.btnRoller3Torque.UseVisualStyleBackColor = False
        '
        'btnRoller1Torque
        '
        Me.btnRoller1Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller1Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller1Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller1Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller1Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller1Torque.Location = New System.Drawing.Point(92, 37)
        Me.btnRoller1Torque.Name = "btnRoller1Torque"
        Me.btnRoller1Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller1Torque.TabIndex = 101
        Me.btnRoller1Torque.TabStop = False
        Me.btnRoller1Torque.Text = "TENSION ROLLER IN"
        Me.btnRoller1Torque.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.84525!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.76929!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.39404!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.50306!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.48836!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller2ToolIndex, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller1ToolIndex, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller1Torque, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller4Torque, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller2Torque, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller3Torque, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller1MaxDim, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller2MaxDim, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller3MaxDim, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller4MaxDim, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller3ToolIndex, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRoller4ToolIndex, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblToolIndex, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 145)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(566, 204)
        Me.TableLayoutPanel1.TabIndex = 116
        '
        'txtRoller2ToolIndex
        '
        Me.txtRoller2ToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller2ToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller2ToolIndex.Location = New System.Drawing.Point(257, 164)
        Me.txtRoller2ToolIndex.Name = "txtRoller2ToolIndex"
        Me.txtRoller2ToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller2ToolIndex.TabIndex = 125
        Me.txtRoller2ToolIndex.Text = "0"
        Me.txtRoller2ToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller1ToolIndex
        '
        Me.txtRoller1ToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller1ToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller1ToolIndex.Location = New System.Drawing.Point(149, 164)
        Me.txtRoller1ToolIndex.Name = "txtRoller1ToolIndex"
        Me.txtRoller1ToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller1ToolIndex.TabIndex = 123
        Me.txtRoller1ToolIndex.Text = "0"
        Me.txtRoller1ToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 40)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "CALIBRATION TORQUE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(28, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 20)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "MAX DIM"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRoller1MaxDim
        '
        Me.txtRoller1MaxDim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller1MaxDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller1MaxDim.Location = New System.Drawing.Point(149, 113)
        Me.txtRoller1MaxDim.Name = "txtRoller1MaxDim"
        Me.txtRoller1MaxDim.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller1MaxDim.TabIndex = 118
        Me.txtRoller1MaxDim.Text = "0"
        Me.txtRoller1MaxDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller2MaxDim
        '
        Me.txtRoller2MaxDim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller2MaxDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller2MaxDim.Location = New System.Drawing.Point(257, 113)
        Me.txtRoller2MaxDim.Name = "txtRoller2MaxDim"
        Me.txtRoller2MaxDim.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller2MaxDim.TabIndex = 119
        Me.txtRoller2MaxDim.Text = "0"
        Me.txtRoller2MaxDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller3MaxDim
        '
        Me.txtRoller3MaxDim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller3MaxDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller3MaxDim.Location = New System.Drawing.Point(355, 113)
        Me.txtRoller3MaxDim.Name = "txtRoller3MaxDim"
        Me.txtRoller3MaxDim.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller3MaxDim.TabIndex = 120
        Me.txtRoller3MaxDim.Text = "0"
        Me.txtRoller3MaxDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller4MaxDim
        '
        Me.txtRoller4MaxDim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller4MaxDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller4MaxDim.Location = New System.Drawing.Point(464, 113)
        Me.txtRoller4MaxDim.Name = "txtRoller4MaxDim"
        Me.txtRoller4MaxDim.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller4MaxDim.TabIndex = 121
        Me.txtRoller4MaxDim.Text = "0"
        Me.txtRoller4MaxDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller3ToolIndex
        '
        Me.txtRoller3ToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller3ToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller3ToolIndex.Location = New System.Drawing.Point(355, 164)
        Me.txtRoller3ToolIndex.Name = "txtRoller3ToolIndex"
        Me.txtRoller3ToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller3ToolIndex.TabIndex = 122
        Me.txtRoller3ToolIndex.Text = "0"
        Me.txtRoller3ToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRoller4ToolIndex
        '
        Me.txtRoller4ToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller4ToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller4ToolIndex.Location = New System.Drawing.Point(464, 164)
        Me.txtRoller4ToolIndex.Name = "txtRoller4ToolIndex"
        Me.txtRoller4ToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller4ToolIndex.TabIndex = 124
        Me.txtRoller4ToolIndex.Text = "0"
        Me.txtRoller4ToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblToolIndex
        '
        Me.lblToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblToolIndex.AutoSize = True
        Me.lblToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToolIndex.Location = New System.Drawing.Point(14, 168)
        Me.lblToolIndex.Name = "lblToolIndex"
        Me.lblToolIndex.Size = New System.Drawing.Size(105, 20)
        Me.lblToolIndex.TabIndex = 117
        Me.lblToolIndex.Text = "TOOL INDEX"
        Me.lblToolIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTestR4
        '
        Me.btnTestR4.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR4.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR4.FlatAppearance.BorderSize = 4
        Me.btnTestR4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR4.ForeColor = System.Drawing.Color.White
        Me.btnTestR4.Location = New System.Drawing.Point(365, 95)
        Me.btnTestR4.Name = "btnTestR4"
        Me.btnTestR4.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR4.TabIndex = 121
        Me.btnTestR4.TabStop = False
        Me.btnTestR4.Text = "TENSION ROLLER OUT"
        Me.btnTestR4.UseVisualStyleBackColor = False
        '
        'btnTestR2
        '
        Me.btnTestR2.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR2.FlatAppearance.BorderSize = 4
        Me.btnTestR2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR2.ForeColor = System.Drawing.Color.White
        Me.btnTestR2.Location = New System.Drawing.Point(365, 36)
        Me.btnTestR2.Name = "btnTestR2"
        Me.btnTestR2.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR2.TabIndex = 120
        Me.btnTestR2.TabStop = False
        Me.btnTestR2.Text = "FAB ROLLER IN"
        Me.btnTestR2.UseVisualStyleBackColor = False
        '
        'btnTestR3
        '
        Me.btnTestR3.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR3.FlatAppearance.BorderSize = 4
        Me.btnTestR3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR3.ForeColor = System.Drawing.Color.White
        Me.btnTestR3.Location = New System.Drawing.Point(159, 95)
        Me.btnTestR3.Name = "btnTestR3"
        Me.btnTestR3.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR3.TabIndex = 119
        Me.btnTestR3.TabStop = False
        Me.btnTestR3.Text = "FAB ROLLER OUT"
        Me.btnTestR3.UseVisualStyleBackColor = False
        '
        'btnTestR1
        '
        Me.btnTestR1.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR1.FlatAppearance.BorderSize = 4
        Me.btnTestR1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR1.ForeColor = System.Drawing.Color.White
        Me.btnTestR1.Location = New System.Drawing.Point(159, 36)
        Me.btnTestR1.Name = "btnTestR1"
        Me.btnTestR1.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR1.TabIndex = 118
        Me.btnTestR1.TabStop = False
        Me.btnTestR1.Text = "TENSION ROLLER IN"
        Me.btnTestR1.UseVisualStyleBackColor = False
        '
        'btnRollerTorque
        '
        Me.btnRollerTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnRollerTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRollerTorque.FlatAppearance.BorderSize = 4
        Me.btnRollerTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRollerTorque.ForeColor = System.Drawing.Color.White
        Me.btnRollerTorque.Location = New System.Drawing.Point(5, 36)
        Me.btnRollerTorque.Name = "btnRollerTorque"
        Me.btnRollerTorque.Size = New System.Drawing.Size(141, 51)
        Me.btnRollerTorque.TabIndex = 125
        Me.btnRollerTorque.TabStop = False
        Me.btnRollerTorque.Text = "PART ROLLER TORQUE"
        Me.btnRollerTorque.UseVisualStyleBackColor = False
        '
        'txtRollerTorque
        '
        Me.txtRollerTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollerTorque.Location = New System.Drawing.Point(33, 89)
        Me.txtRollerTorque.Name = "txtRollerTorque"
        Me.txtRollerTorque.Size = New System.Drawing.Size(80, 29)
        Me.txtRollerTorque.TabIndex = 124
        Me.txtRollerTorque.Text = "0"
        Me.txtRollerTorque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbTest
        '
        Me.gbTest.Controls.Add(Me.btnRollerTorque)
        Me.gbTest.Controls.Add(Me.txtRollerTorque)
        Me.gbTest.Controls.Add(Me.btnTestR4)
        Me.gbTest.Controls.Add(Me.btnTestR2)
        Me.gbTest.Controls.Add(Me.btnTestR3)
        Me.gbTest.Controls.Add(Me.btnTestR1)
        Me.gbTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTest.Location = New System.Drawing.Point(12, 406)
        Me.gbTest.Name = "gbTest"
        Me.gbTest.Size = New System.Drawing.Size(566, 150)
        Me.gbTest.TabIndex = 126
        Me.gbTest.TabStop = False
        Me.gbTest.Text = "TEST CLAMPING TORQUE"
        '
        'gbFindRollerToolIndexes
        '
        Me.gbFindRollerToolIndexes.Controls.Add(Me.btnSetMaxDimsToToolIndex)
        Me.gbFindRollerToolIndexes.Controls.Add(Me.Label10)
        Me.gbFindRollerToolIndexes.Controls.Add(Me.btnFindRollerToolIndexes)
        Me.gbFindRollerToolIndexes.Controls.Add(Me.Label8)
        Me.gbFindRollerToolIndexes.Controls.Add(Me.Label9)
        Me.gbFindRollerToolIndexes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.gbFindRollerToolIndexes.Location = New System.Drawing.Point(592, 18)
        Me.gbFindRollerToolIndexes.Name = "gbFindRollerToolIndexes"
        Me.gbFindRollerToolIndexes.Size = New System.Drawing.Size(370, 467)
        Me.gbFindRollerToolIndexes.TabIndex = 127
        Me.gbFindRollerToolIndexes.TabStop = False
        Me.gbFindRollerToolIndexes.Text = "Find Roller Tool Indexes"
        '
        'btnSetMaxDimsToToolIndex
        '
        Me.btnSetMaxDimsToToolIndex.BackColor = System.Drawing.Color.DimGray
        Me.btnSetMaxDimsToToolIndex.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnSetMaxDimsToToolIndex.FlatAppearance.BorderSize = 4
        Me.btnSetMaxDimsToToolIndex.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetMaxDimsToToolIndex.ForeColor = System.Drawing.Color.White
        Me.btnSetMaxDimsToToolIndex.Location = New System.Drawing.Point(48, 362)
        Me.btnSetMaxDimsToToolIndex.Name = "btnSetMaxDimsToToolIndex"
        Me.btnSetMaxDimsToToolIndex.Size = New System.Drawing.Size(293, 77)
        Me.btnSetMaxDimsToToolIndex.TabIndex = 131
        Me.btnSetMaxDimsToToolIndex.TabStop = False
        Me.btnSetMaxDimsToToolIndex.Text = "SET ALL MAX DIMS TO CORRESPONDING TOOL INDEXES"
        Me.btnSetMaxDimsToToolIndex.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 293)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(346, 29)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "5.  When complete, CLICK ""UPDATE"" to save the new tool indexes."
        '
        'btnFindRollerToolIndexes
        '
        Me.btnFindRollerToolIndexes.BackColor = System.Drawing.Color.DimGray
        Me.btnFindRollerToolIndexes.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnFindRollerToolIndexes.FlatAppearance.BorderSize = 4
        Me.btnFindRollerToolIndexes.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindRollerToolIndexes.ForeColor = System.Drawing.Color.White
        Me.btnFindRollerToolIndexes.Location = New System.Drawing.Point(48, 235)
        Me.btnFindRollerToolIndexes.Name = "btnFindRollerToolIndexes"
        Me.btnFindRollerToolIndexes.Size = New System.Drawing.Size(293, 43)
        Me.btnFindRollerToolIndexes.TabIndex = 129
        Me.btnFindRollerToolIndexes.TabStop = False
        Me.btnFindRollerToolIndexes.Text = "FIND ROLLER TOOL INDEXES"
        Me.btnFindRollerToolIndexes.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(337, 30)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "Instructions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(346, 152)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'btnPartDepth
        '
        Me.btnPartDepth.BackColor = System.Drawing.Color.DimGray
        Me.btnPartDepth.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPartDepth.FlatAppearance.BorderSize = 4
        Me.btnPartDepth.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartDepth.ForeColor = System.Drawing.Color.White
        Me.btnPartDepth.Location = New System.Drawing.Point(12, 356)
        Me.btnPartDepth.Name = "btnPartDepth"
        Me.btnPartDepth.Size = New System.Drawing.Size(141, 43)
        Me.btnPartDepth.TabIndex = 128
        Me.btnPartDepth.TabStop = False
        Me.btnPartDepth.Text = "PART DEPTH"
        Me.btnPartDepth.UseVisualStyleBackColor = False
        '
        'txtPartDepth
        '
        Me.txtPartDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartDepth.Location = New System.Drawing.Point(168, 361)
        Me.txtPartDepth.Name = "txtPartDepth"
        Me.txtPartDepth.Size = New System.Drawing.Size(80, 29)
        Me.txtPartDepth.TabIndex = 129
        Me.txtPartDepth.Text = "0"
        Me.txtPartDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.DimGray
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnClose.FlatAppearance.BorderSize = 4
        Me.btnClose.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(829, 507)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 43)
        Me.btnClose.TabIndex = 130
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "CLOSE"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmCalibrateRollers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(973, 562)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtPartDepth)
        Me.Controls.Add(Me.btnPartDepth)
        Me.Controls.Add(Me.gbFindRollerToolIndexes)
        Me.Controls.Add(Me.btnUpdateTorques)
        Me.Controls.Add(Me.gbTest)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnRoller4Torque)
        Me.Controls.Add(Me.btnRoller2Torque)
        Me.Controls.Add(Me.btnRoller3Torque)
        Me.Controls.Add(Me.btnRoller1Torque)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalibrateRollers"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calibrate Rollers"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbTest.ResumeLayout(False)
        Me.gbTest.PerformLayout()
        Me.gbFindRollerToolIndexes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUpdateTorques As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRoller4Torque As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRoller3Torque As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRoller2Torque As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRoller1Torque As System.Windows.Forms.TextBox
    Friend WithEvents btnRoller4Torque As System.Windows.Forms.Button
    Friend WithEvents btnRoller2Torque As System.Windows.Forms.Button
    Friend WithEvents btnRoller3Torque As System.Windows.Forms.Button
    Friend WithEvents btnRoller1Torque As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtRoller2ToolIndex As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller1ToolIndex As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRoller1MaxDim As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller2MaxDim As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller3MaxDim As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller4MaxDim As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller3ToolIndex As System.Windows.Forms.TextBox
    Friend WithEvents txtRoller4ToolIndex As System.Windows.Forms.TextBox
    Friend WithEvents lblToolIndex As System.Windows.Forms.Label
    Friend WithEvents btnTestR4 As System.Windows.Forms.Button
    Friend WithEvents btnTestR2 As System.Windows.Forms.Button
    Friend WithEvents btnTestR3 As System.Windows.Forms.Button
    Friend WithEvents btnTestR1 As System.Windows.Forms.Button
    Friend WithEvents btnRollerTorque As System.Windows.Forms.Button
    Friend WithEvents txtRollerTorque As System.Windows.Forms.TextBox
    Friend WithEvents gbTest As System.Windows.Forms.GroupBox
    Friend WithEvents gbFindRollerToolIndexes As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnPartDepth As System.Windows.Forms.Button
    Friend WithEvents txtPartDepth As System.Windows.Forms.TextBox
    Friend WithEvents btnFindRollerToolIndexes As System.Windows.Forms.Button
    Friend WithEvents btnSetMaxDimsToToolIndex As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
