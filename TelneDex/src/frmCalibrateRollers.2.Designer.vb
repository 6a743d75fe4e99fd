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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnTestR4 = New System.Windows.Forms.Button()
        Me.btnTestR2 = New System.Windows.Forms.Button()
        Me.btnTestR3 = New System.Windows.Forms.Button()
        Me.btnTestR1 = New System.Windows.Forms.Button()
        Me.txtPartDepth = New System.Windows.Forms.TextBox()
        Me.btnPartDepth = New System.Windows.Forms.Button()
        Me.btnRollerTorque = New System.Windows.Forms.Button()
        Me.txtRollerTorque = New System.Windows.Forms.TextBox()
        Me.gbTest = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbTest.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUpdateTorques
        '
        Me.btnUpdateTorques.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdateTorques.BackColor = System.Drawing.Color.Green
        Me.btnUpdateTorques.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdateTorques.FlatAppearance.BorderSize = 4
        Me.btnUpdateTorques.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateTorques.ForeColor = System.Drawing.Color.White
        Me.btnUpdateTorques.Location = New System.Drawing.Point(430, 353)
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
        Me.Label5.Location = New System.Drawing.Point(462, 15)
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
        Me.txtRoller4Torque.Location = New System.Drawing.Point(480, 62)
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
        Me.Label4.Location = New System.Drawing.Point(370, 15)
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
        Me.txtRoller3Torque.Location = New System.Drawing.Point(369, 62)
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
        Me.Label3.Location = New System.Drawing.Point(277, 15)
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
        Me.txtRoller2Torque.Location = New System.Drawing.Point(267, 62)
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
        Me.Label2.Location = New System.Drawing.Point(195, 7)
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
        Me.Label1.Location = New System.Drawing.Point(147, 15)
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
        Me.txtRoller1Torque.Location = New System.Drawing.Point(156, 62)
        Me.txtRoller1Torque.Name = "txtRoller1Torque"
        Me.txtRoller1Torque.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller1Torque.TabIndex = 105
        Me.txtRoller1Torque.Text = "0"
        Me.txtRoller1Torque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRoller4Torque
        '
        Me.btnRoller4Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRoller4Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller4Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller4Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller4Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller4Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller4Torque.Location = New System.Drawing.Point(312, 96)
        Me.btnRoller4Torque.Name = "btnRoller4Torque"
        Me.btnRoller4Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller4Torque.TabIndex = 104
        Me.btnRoller4Torque.TabStop = False
        Me.btnRoller4Torque.Text = "TENSION ROLLER OUT"
        Me.btnRoller4Torque.UseVisualStyleBackColor = False
        '
        'btnRoller2Torque
        '
        Me.btnRoller2Torque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRoller2Torque.BackColor = System.Drawing.Color.DimGray
        Me.btnRoller2Torque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRoller2Torque.FlatAppearance.BorderSize = 4
        Me.btnRoller2Torque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoller2Torque.ForeColor = System.Drawing.Color.White
        Me.btnRoller2Torque.Location = New System.Drawing.Point(312, 37)
        Me.btnRoller2Torque.Name = "btnRoller2Torque"
        Me.btnRoller2Torque.Size = New System.Drawing.Size(190, 43)
        Me.btnRoller2Torque.TabIndex = 103
        Me.btnRoller2Torque.TabStop = False
        Me.btnRoller2Torque.Text = "FAB ROLLER IN"
        Me.btnRoller2Torque.UseVisualStyleBackColor = False
        '
        'btnRoller3Torque
        '
        Me.btnRoller3Torque.Anchor = System.Windows.Forms.AnchorStyles.None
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
        Me.btnRoller1Torque.Anchor = System.Windows.Forms.AnchorStyles.None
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
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.None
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
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 145)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(583, 204)
        Me.TableLayoutPanel1.TabIndex = 116
        '
        'txtRoller2ToolIndex
        '
        Me.txtRoller2ToolIndex.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRoller2ToolIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoller2ToolIndex.Location = New System.Drawing.Point(267, 164)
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
        Me.txtRoller1ToolIndex.Location = New System.Drawing.Point(156, 164)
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
        Me.Label6.Location = New System.Drawing.Point(11, 56)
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
        Me.Label7.Location = New System.Drawing.Point(30, 117)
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
        Me.txtRoller1MaxDim.Location = New System.Drawing.Point(156, 113)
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
        Me.txtRoller2MaxDim.Location = New System.Drawing.Point(267, 113)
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
        Me.txtRoller3MaxDim.Location = New System.Drawing.Point(369, 113)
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
        Me.txtRoller4MaxDim.Location = New System.Drawing.Point(480, 113)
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
        Me.txtRoller3ToolIndex.Location = New System.Drawing.Point(369, 164)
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
        Me.txtRoller4ToolIndex.Location = New System.Drawing.Point(480, 164)
        Me.txtRoller4ToolIndex.Name = "txtRoller4ToolIndex"
        Me.txtRoller4ToolIndex.Size = New System.Drawing.Size(80, 29)
        Me.txtRoller4ToolIndex.TabIndex = 124
        Me.txtRoller4ToolIndex.Text = "0"
        Me.txtRoller4ToolIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 20)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "TOOL INDEX"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTestR4
        '
        Me.btnTestR4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTestR4.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR4.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR4.FlatAppearance.BorderSize = 4
        Me.btnTestR4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR4.ForeColor = System.Drawing.Color.White
        Me.btnTestR4.Location = New System.Drawing.Point(398, 100)
        Me.btnTestR4.Name = "btnTestR4"
        Me.btnTestR4.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR4.TabIndex = 121
        Me.btnTestR4.TabStop = False
        Me.btnTestR4.Text = "TENSION ROLLER OUT"
        Me.btnTestR4.UseVisualStyleBackColor = False
        '
        'btnTestR2
        '
        Me.btnTestR2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTestR2.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR2.FlatAppearance.BorderSize = 4
        Me.btnTestR2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR2.ForeColor = System.Drawing.Color.White
        Me.btnTestR2.Location = New System.Drawing.Point(398, 41)
        Me.btnTestR2.Name = "btnTestR2"
        Me.btnTestR2.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR2.TabIndex = 120
        Me.btnTestR2.TabStop = False
        Me.btnTestR2.Text = "FAB ROLLER IN"
        Me.btnTestR2.UseVisualStyleBackColor = False
        '
        'btnTestR3
        '
        Me.btnTestR3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTestR3.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR3.FlatAppearance.BorderSize = 4
        Me.btnTestR3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR3.ForeColor = System.Drawing.Color.White
        Me.btnTestR3.Location = New System.Drawing.Point(178, 100)
        Me.btnTestR3.Name = "btnTestR3"
        Me.btnTestR3.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR3.TabIndex = 119
        Me.btnTestR3.TabStop = False
        Me.btnTestR3.Text = "FAB ROLLER OUT"
        Me.btnTestR3.UseVisualStyleBackColor = False
        '
        'btnTestR1
        '
        Me.btnTestR1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTestR1.BackColor = System.Drawing.Color.DimGray
        Me.btnTestR1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTestR1.FlatAppearance.BorderSize = 4
        Me.btnTestR1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestR1.ForeColor = System.Drawing.Color.White
        Me.btnTestR1.Location = New System.Drawing.Point(178, 41)
        Me.btnTestR1.Name = "btnTestR1"
        Me.btnTestR1.Size = New System.Drawing.Size(190, 43)
        Me.btnTestR1.TabIndex = 118
        Me.btnTestR1.TabStop = False
        Me.btnTestR1.Text = "TENSION ROLLER IN"
        Me.btnTestR1.UseVisualStyleBackColor = False
        '
        'txtPartDepth
        '
        Me.txtPartDepth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPartDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartDepth.Location = New System.Drawing.Point(33, 69)
        Me.txtPartDepth.Name = "txtPartDepth"
        Me.txtPartDepth.Size = New System.Drawing.Size(80, 29)
        Me.txtPartDepth.TabIndex = 122
        Me.txtPartDepth.Text = "0"
        Me.txtPartDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPartDepth
        '
        Me.btnPartDepth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPartDepth.BackColor = System.Drawing.Color.DimGray
        Me.btnPartDepth.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPartDepth.FlatAppearance.BorderSize = 4
        Me.btnPartDepth.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPartDepth.ForeColor = System.Drawing.Color.White
        Me.btnPartDepth.Location = New System.Drawing.Point(5, 20)
        Me.btnPartDepth.Name = "btnPartDepth"
        Me.btnPartDepth.Size = New System.Drawing.Size(141, 43)
        Me.btnPartDepth.TabIndex = 123
        Me.btnPartDepth.TabStop = False
        Me.btnPartDepth.Text = "PART DEPTH"
        Me.btnPartDepth.UseVisualStyleBackColor = False
        '
        'btnRollerTorque
        '
        Me.btnRollerTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRollerTorque.BackColor = System.Drawing.Color.DimGray
        Me.btnRollerTorque.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRollerTorque.FlatAppearance.BorderSize = 4
        Me.btnRollerTorque.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRollerTorque.ForeColor = System.Drawing.Color.White
        Me.btnRollerTorque.Location = New System.Drawing.Point(5, 100)
        Me.btnRollerTorque.Name = "btnRollerTorque"
        Me.btnRollerTorque.Size = New System.Drawing.Size(141, 51)
        Me.btnRollerTorque.TabIndex = 125
        Me.btnRollerTorque.TabStop = False
        Me.btnRollerTorque.Text = "PART ROLLER TORQUE"
        Me.btnRollerTorque.UseVisualStyleBackColor = False
        '
        'txtRollerTorque
        '
        Me.txtRollerTorque.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRollerTorque.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollerTorque.Location = New System.Drawing.Point(33, 153)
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
        Me.gbTest.Controls.Add(Me.btnPartDepth)
        Me.gbTest.Controls.Add(Me.txtPartDepth)
        Me.gbTest.Controls.Add(Me.btnTestR4)
        Me.gbTest.Controls.Add(Me.btnTestR2)
        Me.gbTest.Controls.Add(Me.btnTestR3)
        Me.gbTest.Controls.Add(Me.btnTestR1)
        Me.gbTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTest.Location = New System.Drawing.Point(12, 389)
        Me.gbTest.Name = "gbTest"
        Me.gbTest.Size = New System.Drawing.Size(596, 186)
        Me.gbTest.TabIndex = 126
        Me.gbTest.TabStop = False
        Me.gbTest.Text = "TEST CLAMPING TORQUE"
        '
        'frmCalibrateRollers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 577)
        Me.Controls.Add(Me.btnUpdateTorques)
        Me.Controls.Add(Me.gbTest)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnRoller4Torque)
        Me.Controls.Add(Me.btnRoller2Torque)
        Me.Controls.Add(Me.btnRoller3Torque)
        Me.Controls.Add(Me.btnRoller1Torque)
        Me.Name = "frmCalibrateRollers"
        Me.Text = "frmCalibrateRollerTorque"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbTest.ResumeLayout(False)
        Me.gbTest.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
