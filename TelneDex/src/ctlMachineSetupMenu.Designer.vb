<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlMachineSetupMenu
    Inherits BaseUC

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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton1 = New TelneDex.ctlBackButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SSPanel4 = New System.Windows.Forms.Panel()
        Me.btnCutTest = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btnChangeSawBlade = New System.Windows.Forms.Button()
        Me.btnIOTesting = New System.Windows.Forms.Button()
        Me.btnDiagnostic = New System.Windows.Forms.Button()
        Me.btnAxisParameter = New System.Windows.Forms.Button()
        Me.btnJogAxis = New System.Windows.Forms.Button()
        Me.btnCalibrate = New System.Windows.Forms.Button()
        Me.btnFABTest = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.tlpBottomMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel3.TabIndex = 109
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 29)
        Me.Panel1.TabIndex = 60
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
        Me.Label1.Text = "MACHINE SETUP MENU"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SSPanel4
        '
        Me.SSPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SSPanel4.BackColor = System.Drawing.Color.Transparent
        Me.SSPanel4.Controls.Add(Me.btnCutTest)
        Me.SSPanel4.Controls.Add(Me.btn1)
        Me.SSPanel4.Controls.Add(Me.btnChangeSawBlade)
        Me.SSPanel4.Controls.Add(Me.btnIOTesting)
        Me.SSPanel4.Controls.Add(Me.btnDiagnostic)
        Me.SSPanel4.Controls.Add(Me.btnAxisParameter)
        Me.SSPanel4.Controls.Add(Me.btnJogAxis)
        Me.SSPanel4.Controls.Add(Me.btnCalibrate)
        Me.SSPanel4.Controls.Add(Me.btnFABTest)
        Me.SSPanel4.Location = New System.Drawing.Point(125, 102)
        Me.SSPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(772, 563)
        Me.SSPanel4.TabIndex = 57
        '
        'btnCutTest
        '
        Me.btnCutTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCutTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCutTest.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCutTest.ForeColor = System.Drawing.Color.White
        Me.btnCutTest.Location = New System.Drawing.Point(489, 335)
        Me.btnCutTest.Name = "btnCutTest"
        Me.btnCutTest.Size = New System.Drawing.Size(190, 96)
        Me.btnCutTest.TabIndex = 29
        Me.btnCutTest.Text = "CUT TEST"
        Me.btnCutTest.UseVisualStyleBackColor = False
        '
        'btn1
        '
        Me.btn1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.ForeColor = System.Drawing.Color.White
        Me.btn1.Location = New System.Drawing.Point(489, 233)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(190, 96)
        Me.btn1.TabIndex = 28
        Me.btn1.Text = "BEVEL QUICK CUT"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btnChangeSawBlade
        '
        Me.btnChangeSawBlade.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnChangeSawBlade.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnChangeSawBlade.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeSawBlade.ForeColor = System.Drawing.Color.White
        Me.btnChangeSawBlade.Location = New System.Drawing.Point(489, 131)
        Me.btnChangeSawBlade.Name = "btnChangeSawBlade"
        Me.btnChangeSawBlade.Size = New System.Drawing.Size(190, 96)
        Me.btnChangeSawBlade.TabIndex = 27
        Me.btnChangeSawBlade.Text = "CHANGE SAW BLADE"
        Me.btnChangeSawBlade.UseVisualStyleBackColor = False
        '
        'btnIOTesting
        '
        Me.btnIOTesting.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnIOTesting.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnIOTesting.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnIOTesting.FlatAppearance.BorderSize = 4
        Me.btnIOTesting.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIOTesting.ForeColor = System.Drawing.Color.White
        Me.btnIOTesting.Location = New System.Drawing.Point(97, 131)
        Me.btnIOTesting.Name = "btnIOTesting"
        Me.btnIOTesting.Size = New System.Drawing.Size(190, 96)
        Me.btnIOTesting.TabIndex = 21
        Me.btnIOTesting.Text = "I-O TESTING"
        Me.btnIOTesting.UseVisualStyleBackColor = False
        '
        'btnDiagnostic
        '
        Me.btnDiagnostic.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnDiagnostic.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnDiagnostic.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiagnostic.ForeColor = System.Drawing.Color.White
        Me.btnDiagnostic.Location = New System.Drawing.Point(293, 335)
        Me.btnDiagnostic.Name = "btnDiagnostic"
        Me.btnDiagnostic.Size = New System.Drawing.Size(190, 96)
        Me.btnDiagnostic.TabIndex = 26
        Me.btnDiagnostic.Text = "OLD FAB TEST"
        Me.btnDiagnostic.UseVisualStyleBackColor = False
        '
        'btnAxisParameter
        '
        Me.btnAxisParameter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAxisParameter.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnAxisParameter.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAxisParameter.ForeColor = System.Drawing.Color.White
        Me.btnAxisParameter.Location = New System.Drawing.Point(293, 233)
        Me.btnAxisParameter.Name = "btnAxisParameter"
        Me.btnAxisParameter.Size = New System.Drawing.Size(190, 96)
        Me.btnAxisParameter.TabIndex = 24
        Me.btnAxisParameter.Text = "AXIS PARAMETER"
        Me.btnAxisParameter.UseVisualStyleBackColor = False
        '
        'btnJogAxis
        '
        Me.btnJogAxis.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnJogAxis.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnJogAxis.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJogAxis.ForeColor = System.Drawing.Color.White
        Me.btnJogAxis.Location = New System.Drawing.Point(97, 233)
        Me.btnJogAxis.Name = "btnJogAxis"
        Me.btnJogAxis.Size = New System.Drawing.Size(190, 96)
        Me.btnJogAxis.TabIndex = 22
        Me.btnJogAxis.Text = "JOG AXIS"
        Me.btnJogAxis.UseVisualStyleBackColor = False
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCalibrate.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCalibrate.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalibrate.ForeColor = System.Drawing.Color.White
        Me.btnCalibrate.Location = New System.Drawing.Point(293, 131)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(190, 96)
        Me.btnCalibrate.TabIndex = 23
        Me.btnCalibrate.Text = "CALIBRATE"
        Me.btnCalibrate.UseVisualStyleBackColor = False
        '
        'btnFABTest
        '
        Me.btnFABTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnFABTest.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnFABTest.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFABTest.ForeColor = System.Drawing.Color.White
        Me.btnFABTest.Location = New System.Drawing.Point(97, 335)
        Me.btnFABTest.Name = "btnFABTest"
        Me.btnFABTest.Size = New System.Drawing.Size(190, 96)
        Me.btnFABTest.TabIndex = 25
        Me.btnFABTest.Text = "FAB TEST"
        Me.btnFABTest.UseVisualStyleBackColor = False
        '
        'ctlMachineSetupMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SSPanel4)
        Me.Name = "ctlMachineSetupMenu"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.Panel3.ResumeLayout(False)
        Me.tlpBottomMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSPanel4 As System.Windows.Forms.Panel
    Friend WithEvents btnChangeSawBlade As System.Windows.Forms.Button
    Friend WithEvents btnIOTesting As System.Windows.Forms.Button
    Friend WithEvents btnDiagnostic As System.Windows.Forms.Button
    Friend WithEvents btnAxisParameter As System.Windows.Forms.Button
    Friend WithEvents btnJogAxis As System.Windows.Forms.Button
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents btnFABTest As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents btnCutTest As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button

End Class
