<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeFormat
    Inherits TelneDex.BaseUC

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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.lblPartName = New System.Windows.Forms.Label()
        Me.lblFinish = New System.Windows.Forms.Label()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.lblOrder = New System.Windows.Forms.Label()
        Me.lblMachine = New System.Windows.Forms.Label()
        Me.lblBinData = New System.Windows.Forms.Label()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.lblBatch = New System.Windows.Forms.Label()
        Me.lblFileExtension = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.btnTestMerge = New System.Windows.Forms.Button()
        Me.lblBatch2 = New System.Windows.Forms.Label()
        Me.lblRemarks2 = New System.Windows.Forms.Label()
        Me.lblBinData2 = New System.Windows.Forms.Label()
        Me.lblMachine2 = New System.Windows.Forms.Label()
        Me.lblOrder2 = New System.Windows.Forms.Label()
        Me.lblQuantity2 = New System.Windows.Forms.Label()
        Me.lblLength2 = New System.Windows.Forms.Label()
        Me.lblFinish2 = New System.Windows.Forms.Label()
        Me.lblPartName2 = New System.Windows.Forms.Label()
        Me.chkBinNumbers = New System.Windows.Forms.CheckBox()
        Me.chkDeleteFiles = New System.Windows.Forms.CheckBox()
        Me.chkSkipHeader = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.lblMachineNumber = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.lblRowNumbers = New System.Windows.Forms.Label()
        Me.lblSlowNumbers = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.btnDone)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(27, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(502, 603)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.lblFileExtension)
        Me.Panel2.Controls.Add(Me.lblBatch)
        Me.Panel2.Controls.Add(Me.lblRemarks)
        Me.Panel2.Controls.Add(Me.lblBinData)
        Me.Panel2.Controls.Add(Me.lblMachine)
        Me.Panel2.Controls.Add(Me.lblOrder)
        Me.Panel2.Controls.Add(Me.lblQuantity)
        Me.Panel2.Controls.Add(Me.lblLength)
        Me.Panel2.Controls.Add(Me.lblFinish)
        Me.Panel2.Controls.Add(Me.lblPartName)
        Me.Panel2.Controls.Add(Me.ComboBox12)
        Me.Panel2.Controls.Add(Me.ComboBox11)
        Me.Panel2.Controls.Add(Me.ComboBox10)
        Me.Panel2.Controls.Add(Me.ComboBox9)
        Me.Panel2.Controls.Add(Me.ComboBox8)
        Me.Panel2.Controls.Add(Me.ComboBox7)
        Me.Panel2.Controls.Add(Me.ComboBox6)
        Me.Panel2.Controls.Add(Me.ComboBox5)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Location = New System.Drawing.Point(20, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 412)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.lblBatch2)
        Me.Panel3.Controls.Add(Me.lblRemarks2)
        Me.Panel3.Controls.Add(Me.lblBinData2)
        Me.Panel3.Controls.Add(Me.lblMachine2)
        Me.Panel3.Controls.Add(Me.lblOrder2)
        Me.Panel3.Controls.Add(Me.lblQuantity2)
        Me.Panel3.Controls.Add(Me.lblLength2)
        Me.Panel3.Controls.Add(Me.lblFinish2)
        Me.Panel3.Controls.Add(Me.lblPartName2)
        Me.Panel3.Controls.Add(Me.btnTestMerge)
        Me.Panel3.Controls.Add(Me.TextBox9)
        Me.Panel3.Controls.Add(Me.TextBox8)
        Me.Panel3.Controls.Add(Me.TextBox7)
        Me.Panel3.Controls.Add(Me.TextBox6)
        Me.Panel3.Controls.Add(Me.TextBox5)
        Me.Panel3.Controls.Add(Me.TextBox4)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Location = New System.Drawing.Point(240, 13)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(241, 376)
        Me.Panel3.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.lblMachineNumber)
        Me.Panel4.Controls.Add(Me.TextBox10)
        Me.Panel4.Controls.Add(Me.chkSkipHeader)
        Me.Panel4.Controls.Add(Me.chkDeleteFiles)
        Me.Panel4.Location = New System.Drawing.Point(20, 443)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 100)
        Me.Panel4.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.lblSlowNumbers)
        Me.Panel5.Controls.Add(Me.lblRowNumbers)
        Me.Panel5.Controls.Add(Me.TextBox12)
        Me.Panel5.Controls.Add(Me.TextBox11)
        Me.Panel5.Controls.Add(Me.chkBinNumbers)
        Me.Panel5.Location = New System.Drawing.Point(240, 408)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(241, 134)
        Me.Panel5.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(111, 550)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 41)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Location = New System.Drawing.Point(266, 550)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(89, 41)
        Me.btnDone.TabIndex = 5
        Me.btnDone.Text = "DONE"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(124, 52)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(124, 90)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(124, 128)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(124, 165)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox4.TabIndex = 3
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(124, 201)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox5.TabIndex = 4
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(124, 274)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox6.TabIndex = 5
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(124, 237)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox7.TabIndex = 6
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(124, 346)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox8.TabIndex = 7
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(124, 310)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox9.TabIndex = 8
        '
        'ComboBox10
        '
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(13, 15)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(84, 21)
        Me.ComboBox10.TabIndex = 9
        '
        'ComboBox11
        '
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(109, 15)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(74, 21)
        Me.ComboBox11.TabIndex = 10
        '
        'ComboBox12
        '
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(108, 379)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox12.TabIndex = 11
        '
        'lblPartName
        '
        Me.lblPartName.AutoSize = True
        Me.lblPartName.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartName.Location = New System.Drawing.Point(29, 54)
        Me.lblPartName.Name = "lblPartName"
        Me.lblPartName.Size = New System.Drawing.Size(76, 15)
        Me.lblPartName.TabIndex = 12
        Me.lblPartName.Text = "Part Name"
        '
        'lblFinish
        '
        Me.lblFinish.AutoSize = True
        Me.lblFinish.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinish.Location = New System.Drawing.Point(29, 92)
        Me.lblFinish.Name = "lblFinish"
        Me.lblFinish.Size = New System.Drawing.Size(46, 15)
        Me.lblFinish.TabIndex = 13
        Me.lblFinish.Text = "Finish"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.Location = New System.Drawing.Point(29, 130)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(52, 15)
        Me.lblLength.TabIndex = 14
        Me.lblLength.Text = "Length"
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuantity.Location = New System.Drawing.Point(29, 167)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(62, 15)
        Me.lblQuantity.TabIndex = 15
        Me.lblQuantity.Text = "Quantity"
        '
        'lblOrder
        '
        Me.lblOrder.AutoSize = True
        Me.lblOrder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder.Location = New System.Drawing.Point(29, 203)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(55, 15)
        Me.lblOrder.TabIndex = 16
        Me.lblOrder.Text = "Order #"
        '
        'lblMachine
        '
        Me.lblMachine.AutoSize = True
        Me.lblMachine.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachine.Location = New System.Drawing.Point(29, 239)
        Me.lblMachine.Name = "lblMachine"
        Me.lblMachine.Size = New System.Drawing.Size(72, 15)
        Me.lblMachine.TabIndex = 17
        Me.lblMachine.Text = "Machine #"
        '
        'lblBinData
        '
        Me.lblBinData.AutoSize = True
        Me.lblBinData.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBinData.Location = New System.Drawing.Point(29, 276)
        Me.lblBinData.Name = "lblBinData"
        Me.lblBinData.Size = New System.Drawing.Size(62, 15)
        Me.lblBinData.TabIndex = 18
        Me.lblBinData.Text = "Bin Data"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(29, 312)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(64, 15)
        Me.lblRemarks.TabIndex = 19
        Me.lblRemarks.Text = "Remarks"
        '
        'lblBatch
        '
        Me.lblBatch.AutoSize = True
        Me.lblBatch.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatch.Location = New System.Drawing.Point(29, 348)
        Me.lblBatch.Name = "lblBatch"
        Me.lblBatch.Size = New System.Drawing.Size(45, 15)
        Me.lblBatch.TabIndex = 20
        Me.lblBatch.Text = "Batch"
        '
        'lblFileExtension
        '
        Me.lblFileExtension.AutoSize = True
        Me.lblFileExtension.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileExtension.Location = New System.Drawing.Point(7, 381)
        Me.lblFileExtension.Name = "lblFileExtension"
        Me.lblFileExtension.Size = New System.Drawing.Size(98, 15)
        Me.lblFileExtension.TabIndex = 21
        Me.lblFileExtension.Text = "File Extension"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(118, 55)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(118, 89)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(118, 127)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 2
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(118, 164)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.TabIndex = 3
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(118, 200)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.TabIndex = 4
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(118, 236)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.TabIndex = 5
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(118, 273)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 20)
        Me.TextBox7.TabIndex = 6
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(118, 306)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(100, 20)
        Me.TextBox8.TabIndex = 7
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(118, 340)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 20)
        Me.TextBox9.TabIndex = 8
        '
        'btnTestMerge
        '
        Me.btnTestMerge.Font = New System.Drawing.Font("Arial Rounded MT Bold", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestMerge.Location = New System.Drawing.Point(47, 10)
        Me.btnTestMerge.Name = "btnTestMerge"
        Me.btnTestMerge.Size = New System.Drawing.Size(152, 31)
        Me.btnTestMerge.TabIndex = 9
        Me.btnTestMerge.Text = "TEST MERGE"
        Me.btnTestMerge.UseVisualStyleBackColor = True
        '
        'lblBatch2
        '
        Me.lblBatch2.AutoSize = True
        Me.lblBatch2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatch2.Location = New System.Drawing.Point(23, 342)
        Me.lblBatch2.Name = "lblBatch2"
        Me.lblBatch2.Size = New System.Drawing.Size(45, 15)
        Me.lblBatch2.TabIndex = 38
        Me.lblBatch2.Text = "Batch"
        '
        'lblRemarks2
        '
        Me.lblRemarks2.AutoSize = True
        Me.lblRemarks2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarks2.Location = New System.Drawing.Point(23, 311)
        Me.lblRemarks2.Name = "lblRemarks2"
        Me.lblRemarks2.Size = New System.Drawing.Size(64, 15)
        Me.lblRemarks2.TabIndex = 37
        Me.lblRemarks2.Text = "Remarks"
        '
        'lblBinData2
        '
        Me.lblBinData2.AutoSize = True
        Me.lblBinData2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBinData2.Location = New System.Drawing.Point(23, 275)
        Me.lblBinData2.Name = "lblBinData2"
        Me.lblBinData2.Size = New System.Drawing.Size(62, 15)
        Me.lblBinData2.TabIndex = 36
        Me.lblBinData2.Text = "Bin Data"
        '
        'lblMachine2
        '
        Me.lblMachine2.AutoSize = True
        Me.lblMachine2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachine2.Location = New System.Drawing.Point(23, 238)
        Me.lblMachine2.Name = "lblMachine2"
        Me.lblMachine2.Size = New System.Drawing.Size(72, 15)
        Me.lblMachine2.TabIndex = 35
        Me.lblMachine2.Text = "Machine #"
        '
        'lblOrder2
        '
        Me.lblOrder2.AutoSize = True
        Me.lblOrder2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder2.Location = New System.Drawing.Point(23, 202)
        Me.lblOrder2.Name = "lblOrder2"
        Me.lblOrder2.Size = New System.Drawing.Size(55, 15)
        Me.lblOrder2.TabIndex = 34
        Me.lblOrder2.Text = "Order #"
        '
        'lblQuantity2
        '
        Me.lblQuantity2.AutoSize = True
        Me.lblQuantity2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuantity2.Location = New System.Drawing.Point(23, 166)
        Me.lblQuantity2.Name = "lblQuantity2"
        Me.lblQuantity2.Size = New System.Drawing.Size(62, 15)
        Me.lblQuantity2.TabIndex = 33
        Me.lblQuantity2.Text = "Quantity"
        '
        'lblLength2
        '
        Me.lblLength2.AutoSize = True
        Me.lblLength2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength2.Location = New System.Drawing.Point(23, 129)
        Me.lblLength2.Name = "lblLength2"
        Me.lblLength2.Size = New System.Drawing.Size(52, 15)
        Me.lblLength2.TabIndex = 32
        Me.lblLength2.Text = "Length"
        '
        'lblFinish2
        '
        Me.lblFinish2.AutoSize = True
        Me.lblFinish2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinish2.Location = New System.Drawing.Point(23, 91)
        Me.lblFinish2.Name = "lblFinish2"
        Me.lblFinish2.Size = New System.Drawing.Size(46, 15)
        Me.lblFinish2.TabIndex = 31
        Me.lblFinish2.Text = "Finish"
        '
        'lblPartName2
        '
        Me.lblPartName2.AutoSize = True
        Me.lblPartName2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartName2.Location = New System.Drawing.Point(23, 57)
        Me.lblPartName2.Name = "lblPartName2"
        Me.lblPartName2.Size = New System.Drawing.Size(76, 15)
        Me.lblPartName2.TabIndex = 30
        Me.lblPartName2.Text = "Part Name"
        '
        'chkBinNumbers
        '
        Me.chkBinNumbers.AutoSize = True
        Me.chkBinNumbers.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBinNumbers.Location = New System.Drawing.Point(35, 13)
        Me.chkBinNumbers.Name = "chkBinNumbers"
        Me.chkBinNumbers.Size = New System.Drawing.Size(155, 19)
        Me.chkBinNumbers.TabIndex = 0
        Me.chkBinNumbers.Text = "Assign Bin Numbers"
        Me.chkBinNumbers.UseVisualStyleBackColor = True
        '
        'chkDeleteFiles
        '
        Me.chkDeleteFiles.AutoSize = True
        Me.chkDeleteFiles.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeleteFiles.Location = New System.Drawing.Point(13, 48)
        Me.chkDeleteFiles.Name = "chkDeleteFiles"
        Me.chkDeleteFiles.Size = New System.Drawing.Size(182, 19)
        Me.chkDeleteFiles.TabIndex = 0
        Me.chkDeleteFiles.Text = "Delete Files After Merge"
        Me.chkDeleteFiles.UseVisualStyleBackColor = True
        '
        'chkSkipHeader
        '
        Me.chkSkipHeader.AutoSize = True
        Me.chkSkipHeader.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipHeader.Location = New System.Drawing.Point(13, 71)
        Me.chkSkipHeader.Name = "chkSkipHeader"
        Me.chkSkipHeader.Size = New System.Drawing.Size(136, 19)
        Me.chkSkipHeader.TabIndex = 1
        Me.chkSkipHeader.Text = "Skip Header Row"
        Me.chkSkipHeader.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(130, 13)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(54, 20)
        Me.TextBox10.TabIndex = 2
        '
        'lblMachineNumber
        '
        Me.lblMachineNumber.AutoSize = True
        Me.lblMachineNumber.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachineNumber.Location = New System.Drawing.Point(7, 16)
        Me.lblMachineNumber.Name = "lblMachineNumber"
        Me.lblMachineNumber.Size = New System.Drawing.Size(117, 15)
        Me.lblMachineNumber.TabIndex = 3
        Me.lblMachineNumber.Text = "Machine Number"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(152, 48)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(66, 20)
        Me.TextBox11.TabIndex = 1
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(152, 83)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(66, 20)
        Me.TextBox12.TabIndex = 2
        '
        'lblRowNumbers
        '
        Me.lblRowNumbers.AutoSize = True
        Me.lblRowNumbers.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowNumbers.Location = New System.Drawing.Point(19, 51)
        Me.lblRowNumbers.Name = "lblRowNumbers"
        Me.lblRowNumbers.Size = New System.Drawing.Size(117, 15)
        Me.lblRowNumbers.TabIndex = 3
        Me.lblRowNumbers.Text = "Number of ROWS"
        '
        'lblSlowNumbers
        '
        Me.lblSlowNumbers.AutoSize = True
        Me.lblSlowNumbers.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlowNumbers.Location = New System.Drawing.Point(19, 87)
        Me.lblSlowNumbers.Name = "lblSlowNumbers"
        Me.lblSlowNumbers.Size = New System.Drawing.Size(121, 15)
        Me.lblSlowNumbers.TabIndex = 4
        Me.lblSlowNumbers.Text = "Number of SLOTS"
        '
        'MergeFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MergeFormat"
        Me.Size = New System.Drawing.Size(555, 637)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnTestMerge As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblFileExtension As System.Windows.Forms.Label
    Friend WithEvents lblBatch As System.Windows.Forms.Label
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents lblBinData As System.Windows.Forms.Label
    Friend WithEvents lblMachine As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents lblFinish As System.Windows.Forms.Label
    Friend WithEvents lblPartName As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBatch2 As System.Windows.Forms.Label
    Friend WithEvents lblRemarks2 As System.Windows.Forms.Label
    Friend WithEvents lblBinData2 As System.Windows.Forms.Label
    Friend WithEvents lblMachine2 As System.Windows.Forms.Label
    Friend WithEvents lblOrder2 As System.Windows.Forms.Label
    Friend WithEvents lblQuantity2 As System.Windows.Forms.Label
    Friend WithEvents lblLength2 As System.Windows.Forms.Label
    Friend WithEvents lblFinish2 As System.Windows.Forms.Label
    Friend WithEvents lblPartName2 As System.Windows.Forms.Label
    Friend WithEvents lblSlowNumbers As System.Windows.Forms.Label
    Friend WithEvents lblRowNumbers As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents chkBinNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents lblMachineNumber As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents chkSkipHeader As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteFiles As System.Windows.Forms.CheckBox
End Class
