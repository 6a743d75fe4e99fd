<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCarouselLibrary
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

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As TelneDex.ctlBackButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel46 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel48 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel47 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblGripperC1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel51 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboBottomSpindle As System.Windows.Forms.ComboBox
    Friend WithEvents cboTopSpindle As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelFrontDrill As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboFrontSpindle As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelBackDrill As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboBackSpindle As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblBottomSpindle As System.Windows.Forms.Label
    Friend WithEvents lblTopSpindle As System.Windows.Forms.Label
    Friend WithEvents lblFrontSpindle As System.Windows.Forms.Label
    Friend WithEvents lblBackSpindle As System.Windows.Forms.Label
    Friend WithEvents lblGripperC2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel53 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnToolLibrary As System.Windows.Forms.Button
    Friend WithEvents btnMoveTo11_20 As System.Windows.Forms.Button
    Friend WithEvents btnMoveTo1_10 As System.Windows.Forms.Button
    Friend WithEvents cboGripperC1Red As System.Windows.Forms.ComboBox
    Friend WithEvents cboGripperC2Blue As System.Windows.Forms.ComboBox
    Friend WithEvents cboGripCross As System.Windows.Forms.ComboBox
    Friend WithEvents chkGripperRed1Crossed As System.Windows.Forms.CheckBox
    Friend WithEvents chkGripperBlue2Crossed As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents timerLoadCombos As System.Windows.Forms.Timer
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents btnLoadTools As System.Windows.Forms.Button
    Friend WithEvents lblTool1 As System.Windows.Forms.Label
    Friend WithEvents lblTool2 As System.Windows.Forms.Label
    Friend WithEvents lblTool3 As System.Windows.Forms.Label
    Friend WithEvents lblTool4 As System.Windows.Forms.Label
    Friend WithEvents lblTool10 As System.Windows.Forms.Label
    Friend WithEvents lblTool5 As System.Windows.Forms.Label
    Friend WithEvents lblTool6 As System.Windows.Forms.Label
    Friend WithEvents lblTool7 As System.Windows.Forms.Label
    Friend WithEvents lblTool8 As System.Windows.Forms.Label
    Friend WithEvents lblTool9 As System.Windows.Forms.Label
    Friend WithEvents lblTool11 As System.Windows.Forms.Label
    Friend WithEvents lblTool12 As System.Windows.Forms.Label
    Friend WithEvents lblTool13 As System.Windows.Forms.Label
    Friend WithEvents lblTool14 As System.Windows.Forms.Label
    Friend WithEvents lblTool16 As System.Windows.Forms.Label
    Friend WithEvents lblTool17 As System.Windows.Forms.Label
    Friend WithEvents lblTool19 As System.Windows.Forms.Label
    Friend WithEvents lblTool18 As System.Windows.Forms.Label
    Friend WithEvents lblTool15 As System.Windows.Forms.Label
    Friend WithEvents lblTool20 As System.Windows.Forms.Label
    Friend WithEvents cboTool15 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool18 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool17 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool13 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool14 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool11 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool19 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool16 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool20 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTool1 As System.Windows.Forms.ComboBox
End Class
