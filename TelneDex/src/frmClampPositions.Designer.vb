<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmClampPositions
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
        Me.txtHFabIn = New System.Windows.Forms.TextBox()
        Me.btnHFabIn = New System.Windows.Forms.Button()
        Me.txtVFabIn = New System.Windows.Forms.TextBox()
        Me.btnVFabIn = New System.Windows.Forms.Button()
        Me.txtVFabOut = New System.Windows.Forms.TextBox()
        Me.btnVFabOut = New System.Windows.Forms.Button()
        Me.txtHFabOut = New System.Windows.Forms.TextBox()
        Me.btnHFabOut = New System.Windows.Forms.Button()
        Me.txtHSawIn = New System.Windows.Forms.TextBox()
        Me.btnHSawIn = New System.Windows.Forms.Button()
        Me.txtBlackSawIn = New System.Windows.Forms.TextBox()
        Me.btnBlackSawIn = New System.Windows.Forms.Button()
        Me.txtVSawIn = New System.Windows.Forms.TextBox()
        Me.btnVSawIn = New System.Windows.Forms.Button()
        Me.txtVSawOut = New System.Windows.Forms.TextBox()
        Me.btnVSawOut = New System.Windows.Forms.Button()
        Me.txtBlackSawOut = New System.Windows.Forms.TextBox()
        Me.btnBlackSawOut = New System.Windows.Forms.Button()
        Me.txtHSawOut = New System.Windows.Forms.TextBox()
        Me.btnHSawOut = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.txtTensionRollerIn = New System.Windows.Forms.TextBox()
        Me.btnTensionRollerIn = New System.Windows.Forms.Button()
        Me.txtTensionRollerOut = New System.Windows.Forms.TextBox()
        Me.btnTensionRollerOut = New System.Windows.Forms.Button()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.rbOnlyFurthest = New System.Windows.Forms.RadioButton()
        Me.rbAsManyAsPossible = New System.Windows.Forms.RadioButton()
        Me.gb1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHFabIn
        '
        Me.txtHFabIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHFabIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHFabIn.Location = New System.Drawing.Point(200, 61)
        Me.txtHFabIn.Name = "txtHFabIn"
        Me.txtHFabIn.Size = New System.Drawing.Size(76, 29)
        Me.txtHFabIn.TabIndex = 30
        Me.txtHFabIn.Text = "0"
        Me.txtHFabIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnHFabIn
        '
        Me.btnHFabIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHFabIn.BackColor = System.Drawing.Color.DimGray
        Me.btnHFabIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHFabIn.FlatAppearance.BorderSize = 4
        Me.btnHFabIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHFabIn.ForeColor = System.Drawing.Color.White
        Me.btnHFabIn.Location = New System.Drawing.Point(12, 57)
        Me.btnHFabIn.Name = "btnHFabIn"
        Me.btnHFabIn.Size = New System.Drawing.Size(182, 41)
        Me.btnHFabIn.TabIndex = 31
        Me.btnHFabIn.TabStop = False
        Me.btnHFabIn.Text = "Saw To H Fab In"
        Me.btnHFabIn.UseVisualStyleBackColor = False
        '
        'txtVFabIn
        '
        Me.txtVFabIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVFabIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVFabIn.Location = New System.Drawing.Point(200, 108)
        Me.txtVFabIn.Name = "txtVFabIn"
        Me.txtVFabIn.Size = New System.Drawing.Size(76, 29)
        Me.txtVFabIn.TabIndex = 32
        Me.txtVFabIn.Text = "0"
        Me.txtVFabIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVFabIn
        '
        Me.btnVFabIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnVFabIn.BackColor = System.Drawing.Color.DimGray
        Me.btnVFabIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnVFabIn.FlatAppearance.BorderSize = 4
        Me.btnVFabIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVFabIn.ForeColor = System.Drawing.Color.White
        Me.btnVFabIn.Location = New System.Drawing.Point(12, 104)
        Me.btnVFabIn.Name = "btnVFabIn"
        Me.btnVFabIn.Size = New System.Drawing.Size(182, 41)
        Me.btnVFabIn.TabIndex = 33
        Me.btnVFabIn.TabStop = False
        Me.btnVFabIn.Text = "Saw To V Fab In"
        Me.btnVFabIn.UseVisualStyleBackColor = False
        '
        'txtVFabOut
        '
        Me.txtVFabOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVFabOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVFabOut.Location = New System.Drawing.Point(200, 155)
        Me.txtVFabOut.Name = "txtVFabOut"
        Me.txtVFabOut.Size = New System.Drawing.Size(76, 29)
        Me.txtVFabOut.TabIndex = 34
        Me.txtVFabOut.Text = "0"
        Me.txtVFabOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVFabOut
        '
        Me.btnVFabOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnVFabOut.BackColor = System.Drawing.Color.DimGray
        Me.btnVFabOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnVFabOut.FlatAppearance.BorderSize = 4
        Me.btnVFabOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVFabOut.ForeColor = System.Drawing.Color.White
        Me.btnVFabOut.Location = New System.Drawing.Point(12, 151)
        Me.btnVFabOut.Name = "btnVFabOut"
        Me.btnVFabOut.Size = New System.Drawing.Size(182, 41)
        Me.btnVFabOut.TabIndex = 35
        Me.btnVFabOut.TabStop = False
        Me.btnVFabOut.Text = "Saw To V Fab Out"
        Me.btnVFabOut.UseVisualStyleBackColor = False
        '
        'txtHFabOut
        '
        Me.txtHFabOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHFabOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHFabOut.Location = New System.Drawing.Point(200, 202)
        Me.txtHFabOut.Name = "txtHFabOut"
        Me.txtHFabOut.Size = New System.Drawing.Size(76, 29)
        Me.txtHFabOut.TabIndex = 36
        Me.txtHFabOut.Text = "0"
        Me.txtHFabOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnHFabOut
        '
        Me.btnHFabOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHFabOut.BackColor = System.Drawing.Color.DimGray
        Me.btnHFabOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHFabOut.FlatAppearance.BorderSize = 4
        Me.btnHFabOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHFabOut.ForeColor = System.Drawing.Color.White
        Me.btnHFabOut.Location = New System.Drawing.Point(12, 198)
        Me.btnHFabOut.Name = "btnHFabOut"
        Me.btnHFabOut.Size = New System.Drawing.Size(182, 41)
        Me.btnHFabOut.TabIndex = 37
        Me.btnHFabOut.TabStop = False
        Me.btnHFabOut.Text = "Saw To H Fab Out"
        Me.btnHFabOut.UseVisualStyleBackColor = False
        '
        'txtHSawIn
        '
        Me.txtHSawIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHSawIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHSawIn.Location = New System.Drawing.Point(200, 249)
        Me.txtHSawIn.Name = "txtHSawIn"
        Me.txtHSawIn.Size = New System.Drawing.Size(76, 29)
        Me.txtHSawIn.TabIndex = 38
        Me.txtHSawIn.Text = "0"
        Me.txtHSawIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnHSawIn
        '
        Me.btnHSawIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHSawIn.BackColor = System.Drawing.Color.DimGray
        Me.btnHSawIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHSawIn.FlatAppearance.BorderSize = 4
        Me.btnHSawIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHSawIn.ForeColor = System.Drawing.Color.White
        Me.btnHSawIn.Location = New System.Drawing.Point(12, 245)
        Me.btnHSawIn.Name = "btnHSawIn"
        Me.btnHSawIn.Size = New System.Drawing.Size(182, 41)
        Me.btnHSawIn.TabIndex = 39
        Me.btnHSawIn.TabStop = False
        Me.btnHSawIn.Text = "Saw To H Saw In"
        Me.btnHSawIn.UseVisualStyleBackColor = False
        '
        'txtBlackSawIn
        '
        Me.txtBlackSawIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBlackSawIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlackSawIn.Location = New System.Drawing.Point(200, 296)
        Me.txtBlackSawIn.Name = "txtBlackSawIn"
        Me.txtBlackSawIn.Size = New System.Drawing.Size(76, 29)
        Me.txtBlackSawIn.TabIndex = 40
        Me.txtBlackSawIn.Text = "0"
        Me.txtBlackSawIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBlackSawIn
        '
        Me.btnBlackSawIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBlackSawIn.BackColor = System.Drawing.Color.DimGray
        Me.btnBlackSawIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBlackSawIn.FlatAppearance.BorderSize = 4
        Me.btnBlackSawIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBlackSawIn.ForeColor = System.Drawing.Color.White
        Me.btnBlackSawIn.Location = New System.Drawing.Point(12, 292)
        Me.btnBlackSawIn.Name = "btnBlackSawIn"
        Me.btnBlackSawIn.Size = New System.Drawing.Size(182, 41)
        Me.btnBlackSawIn.TabIndex = 41
        Me.btnBlackSawIn.TabStop = False
        Me.btnBlackSawIn.Text = "Saw To Black Saw In"
        Me.btnBlackSawIn.UseVisualStyleBackColor = False
        '
        'txtVSawIn
        '
        Me.txtVSawIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVSawIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSawIn.Location = New System.Drawing.Point(200, 343)
        Me.txtVSawIn.Name = "txtVSawIn"
        Me.txtVSawIn.Size = New System.Drawing.Size(76, 29)
        Me.txtVSawIn.TabIndex = 42
        Me.txtVSawIn.Text = "0"
        Me.txtVSawIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVSawIn
        '
        Me.btnVSawIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnVSawIn.BackColor = System.Drawing.Color.DimGray
        Me.btnVSawIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnVSawIn.FlatAppearance.BorderSize = 4
        Me.btnVSawIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVSawIn.ForeColor = System.Drawing.Color.White
        Me.btnVSawIn.Location = New System.Drawing.Point(12, 339)
        Me.btnVSawIn.Name = "btnVSawIn"
        Me.btnVSawIn.Size = New System.Drawing.Size(182, 41)
        Me.btnVSawIn.TabIndex = 43
        Me.btnVSawIn.TabStop = False
        Me.btnVSawIn.Text = "Saw To V Saw In"
        Me.btnVSawIn.UseVisualStyleBackColor = False
        '
        'txtVSawOut
        '
        Me.txtVSawOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtVSawOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSawOut.Location = New System.Drawing.Point(200, 390)
        Me.txtVSawOut.Name = "txtVSawOut"
        Me.txtVSawOut.Size = New System.Drawing.Size(76, 29)
        Me.txtVSawOut.TabIndex = 44
        Me.txtVSawOut.Text = "0"
        Me.txtVSawOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVSawOut
        '
        Me.btnVSawOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnVSawOut.BackColor = System.Drawing.Color.DimGray
        Me.btnVSawOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnVSawOut.FlatAppearance.BorderSize = 4
        Me.btnVSawOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVSawOut.ForeColor = System.Drawing.Color.White
        Me.btnVSawOut.Location = New System.Drawing.Point(12, 386)
        Me.btnVSawOut.Name = "btnVSawOut"
        Me.btnVSawOut.Size = New System.Drawing.Size(182, 41)
        Me.btnVSawOut.TabIndex = 45
        Me.btnVSawOut.TabStop = False
        Me.btnVSawOut.Text = "Saw To V Saw Out"
        Me.btnVSawOut.UseVisualStyleBackColor = False
        '
        'txtBlackSawOut
        '
        Me.txtBlackSawOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBlackSawOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlackSawOut.Location = New System.Drawing.Point(200, 437)
        Me.txtBlackSawOut.Name = "txtBlackSawOut"
        Me.txtBlackSawOut.Size = New System.Drawing.Size(76, 29)
        Me.txtBlackSawOut.TabIndex = 46
        Me.txtBlackSawOut.Text = "0"
        Me.txtBlackSawOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBlackSawOut
        '
        Me.btnBlackSawOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBlackSawOut.BackColor = System.Drawing.Color.DimGray
        Me.btnBlackSawOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBlackSawOut.FlatAppearance.BorderSize = 4
        Me.btnBlackSawOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBlackSawOut.ForeColor = System.Drawing.Color.White
        Me.btnBlackSawOut.Location = New System.Drawing.Point(12, 433)
        Me.btnBlackSawOut.Name = "btnBlackSawOut"
        Me.btnBlackSawOut.Size = New System.Drawing.Size(182, 41)
        Me.btnBlackSawOut.TabIndex = 47
        Me.btnBlackSawOut.TabStop = False
        Me.btnBlackSawOut.Text = "Saw To Black Saw Out"
        Me.btnBlackSawOut.UseVisualStyleBackColor = False
        '
        'txtHSawOut
        '
        Me.txtHSawOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHSawOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHSawOut.Location = New System.Drawing.Point(200, 484)
        Me.txtHSawOut.Name = "txtHSawOut"
        Me.txtHSawOut.Size = New System.Drawing.Size(76, 29)
        Me.txtHSawOut.TabIndex = 48
        Me.txtHSawOut.Text = "0"
        Me.txtHSawOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnHSawOut
        '
        Me.btnHSawOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHSawOut.BackColor = System.Drawing.Color.DimGray
        Me.btnHSawOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnHSawOut.FlatAppearance.BorderSize = 4
        Me.btnHSawOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHSawOut.ForeColor = System.Drawing.Color.White
        Me.btnHSawOut.Location = New System.Drawing.Point(12, 480)
        Me.btnHSawOut.Name = "btnHSawOut"
        Me.btnHSawOut.Size = New System.Drawing.Size(182, 41)
        Me.btnHSawOut.TabIndex = 49
        Me.btnHSawOut.TabStop = False
        Me.btnHSawOut.Text = "Saw To H Saw Out"
        Me.btnHSawOut.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdate.BackColor = System.Drawing.Color.Green
        Me.btnUpdate.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnUpdate.FlatAppearance.BorderSize = 4
        Me.btnUpdate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.White
        Me.btnUpdate.Location = New System.Drawing.Point(314, 575)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(130, 41)
        Me.btnUpdate.TabIndex = 50
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnDefaults
        '
        Me.btnDefaults.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDefaults.BackColor = System.Drawing.Color.Red
        Me.btnDefaults.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDefaults.FlatAppearance.BorderSize = 4
        Me.btnDefaults.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaults.ForeColor = System.Drawing.Color.White
        Me.btnDefaults.Location = New System.Drawing.Point(12, 575)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(153, 41)
        Me.btnDefaults.TabIndex = 51
        Me.btnDefaults.TabStop = False
        Me.btnDefaults.Text = "Reset To Defaults"
        Me.btnDefaults.UseVisualStyleBackColor = False
        '
        'txtTensionRollerIn
        '
        Me.txtTensionRollerIn.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTensionRollerIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTensionRollerIn.Location = New System.Drawing.Point(200, 14)
        Me.txtTensionRollerIn.Name = "txtTensionRollerIn"
        Me.txtTensionRollerIn.Size = New System.Drawing.Size(76, 29)
        Me.txtTensionRollerIn.TabIndex = 52
        Me.txtTensionRollerIn.Text = "0"
        Me.txtTensionRollerIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTensionRollerIn
        '
        Me.btnTensionRollerIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTensionRollerIn.BackColor = System.Drawing.Color.DimGray
        Me.btnTensionRollerIn.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTensionRollerIn.FlatAppearance.BorderSize = 4
        Me.btnTensionRollerIn.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTensionRollerIn.ForeColor = System.Drawing.Color.White
        Me.btnTensionRollerIn.Location = New System.Drawing.Point(12, 10)
        Me.btnTensionRollerIn.Name = "btnTensionRollerIn"
        Me.btnTensionRollerIn.Size = New System.Drawing.Size(182, 41)
        Me.btnTensionRollerIn.TabIndex = 53
        Me.btnTensionRollerIn.TabStop = False
        Me.btnTensionRollerIn.Text = "Tension Roller In"
        Me.btnTensionRollerIn.UseVisualStyleBackColor = False
        '
        'txtTensionRollerOut
        '
        Me.txtTensionRollerOut.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTensionRollerOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTensionRollerOut.Location = New System.Drawing.Point(200, 531)
        Me.txtTensionRollerOut.Name = "txtTensionRollerOut"
        Me.txtTensionRollerOut.Size = New System.Drawing.Size(76, 29)
        Me.txtTensionRollerOut.TabIndex = 54
        Me.txtTensionRollerOut.Text = "0"
        Me.txtTensionRollerOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTensionRollerOut
        '
        Me.btnTensionRollerOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTensionRollerOut.BackColor = System.Drawing.Color.DimGray
        Me.btnTensionRollerOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnTensionRollerOut.FlatAppearance.BorderSize = 4
        Me.btnTensionRollerOut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTensionRollerOut.ForeColor = System.Drawing.Color.White
        Me.btnTensionRollerOut.Location = New System.Drawing.Point(12, 527)
        Me.btnTensionRollerOut.Name = "btnTensionRollerOut"
        Me.btnTensionRollerOut.Size = New System.Drawing.Size(182, 41)
        Me.btnTensionRollerOut.TabIndex = 55
        Me.btnTensionRollerOut.TabStop = False
        Me.btnTensionRollerOut.Text = "Tension Roller Out"
        Me.btnTensionRollerOut.UseVisualStyleBackColor = False
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.rbOnlyFurthest)
        Me.gb1.Controls.Add(Me.rbAsManyAsPossible)
        Me.gb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb1.Location = New System.Drawing.Point(287, 232)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(157, 84)
        Me.gb1.TabIndex = 56
        Me.gb1.TabStop = False
        Me.gb1.Text = "Roller Clamps"
        '
        'rbOnlyFurthest
        '
        Me.rbOnlyFurthest.AutoSize = True
        Me.rbOnlyFurthest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOnlyFurthest.Location = New System.Drawing.Point(6, 51)
        Me.rbOnlyFurthest.Name = "rbOnlyFurthest"
        Me.rbOnlyFurthest.Size = New System.Drawing.Size(103, 20)
        Me.rbOnlyFurthest.TabIndex = 1
        Me.rbOnlyFurthest.Text = "Only Furthest"
        Me.rbOnlyFurthest.UseVisualStyleBackColor = True
        '
        'rbAsManyAsPossible
        '
        Me.rbAsManyAsPossible.AutoSize = True
        Me.rbAsManyAsPossible.Checked = True
        Me.rbAsManyAsPossible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAsManyAsPossible.Location = New System.Drawing.Point(6, 25)
        Me.rbAsManyAsPossible.Name = "rbAsManyAsPossible"
        Me.rbAsManyAsPossible.Size = New System.Drawing.Size(153, 20)
        Me.rbAsManyAsPossible.TabIndex = 0
        Me.rbAsManyAsPossible.TabStop = True
        Me.rbAsManyAsPossible.Text = "As Many As Possible"
        Me.rbAsManyAsPossible.UseVisualStyleBackColor = True
        '
        'frmClampPositions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 628)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.txtTensionRollerOut)
        Me.Controls.Add(Me.btnTensionRollerOut)
        Me.Controls.Add(Me.txtTensionRollerIn)
        Me.Controls.Add(Me.btnTensionRollerIn)
        Me.Controls.Add(Me.btnDefaults)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtHSawOut)
        Me.Controls.Add(Me.btnHSawOut)
        Me.Controls.Add(Me.txtBlackSawOut)
        Me.Controls.Add(Me.btnBlackSawOut)
        Me.Controls.Add(Me.txtVSawOut)
        Me.Controls.Add(Me.btnVSawOut)
        Me.Controls.Add(Me.txtVSawIn)
        Me.Controls.Add(Me.btnVSawIn)
        Me.Controls.Add(Me.txtBlackSawIn)
        Me.Controls.Add(Me.btnBlackSawIn)
        Me.Controls.Add(Me.txtHSawIn)
        Me.Controls.Add(Me.btnHSawIn)
        Me.Controls.Add(Me.txtHFabOut)
        Me.Controls.Add(Me.btnHFabOut)
        Me.Controls.Add(Me.txtVFabOut)
        Me.Controls.Add(Me.btnVFabOut)
        Me.Controls.Add(Me.txtVFabIn)
        Me.Controls.Add(Me.btnVFabIn)
        Me.Controls.Add(Me.txtHFabIn)
        Me.Controls.Add(Me.btnHFabIn)
        Me.Name = "frmClampPositions"
        Me.Text = "Clamp Positions"
        Me.gb1.ResumeLayout(False)
        Me.gb1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHFabIn As TextBox
    Friend WithEvents btnHFabIn As Button
    Friend WithEvents txtVFabIn As TextBox
    Friend WithEvents btnVFabIn As Button
    Friend WithEvents txtVFabOut As TextBox
    Friend WithEvents btnVFabOut As Button
    Friend WithEvents txtHFabOut As TextBox
    Friend WithEvents btnHFabOut As Button
    Friend WithEvents txtHSawIn As TextBox
    Friend WithEvents btnHSawIn As Button
    Friend WithEvents txtBlackSawIn As TextBox
    Friend WithEvents btnBlackSawIn As Button
    Friend WithEvents txtVSawIn As TextBox
    Friend WithEvents btnVSawIn As Button
    Friend WithEvents txtVSawOut As TextBox
    Friend WithEvents btnVSawOut As Button
    Friend WithEvents txtBlackSawOut As TextBox
    Friend WithEvents btnBlackSawOut As Button
    Friend WithEvents txtHSawOut As TextBox
    Friend WithEvents btnHSawOut As Button
    Friend WithEvents btnUpdate As Button
    Friend WithEvents btnDefaults As Button
    Friend WithEvents txtTensionRollerIn As TextBox
    Friend WithEvents btnTensionRollerIn As Button
    Friend WithEvents txtTensionRollerOut As TextBox
    Friend WithEvents btnTensionRollerOut As Button
    Friend WithEvents gb1 As GroupBox
    Friend WithEvents rbOnlyFurthest As RadioButton
    Friend WithEvents rbAsManyAsPossible As RadioButton
End Class
