<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlJogAxisDoor
    Inherits BaseUC

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents lblBotZpos As TextBox
    Friend WithEvents lblBotYpos As TextBox
    Friend WithEvents btnBotXneg As Button
    Friend WithEvents btnBotYneg As Button
    Friend WithEvents btnBotZneg As Button
    Friend WithEvents btnBotXpos As Button
    Friend WithEvents btnBotYpos As Button
    Friend WithEvents btnBotZpos As Button
    Friend WithEvents btnBotXmove As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnHomePusher As Button
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents lblPusherPos As TextBox
    Friend WithEvents btnPusherNeg As Button
    Friend WithEvents btnPusherPos As Button
    Friend WithEvents btnPusherMove As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents tmrJog As System.Windows.Forms.Timer
    Friend WithEvents btnExit As Button
    Friend WithEvents btnHomeDrills As Button
    Friend WithEvents btnHomeRollers As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnBotYmove As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents lblTopZpos As TextBox
    Friend WithEvents lblTopYpos As TextBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents btnTopXneg As Button
    Friend WithEvents btnTopYneg As Button
    Friend WithEvents btnTopZneg As Button
    Friend WithEvents btnTopXpos As Button
    Friend WithEvents btnTopYpos As Button
    Friend WithEvents btnTopZpos As Button
    Friend WithEvents btnTopXmove As Button
    Friend WithEvents btnTopYmove As Button
    Friend WithEvents btnTopZmove As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblTopXpos As TextBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents lblBackZpos As TextBox
    Friend WithEvents lblBackYpos As TextBox
    Friend WithEvents btnBackXneg As Button
    Friend WithEvents btnBackYneg As Button
    Friend WithEvents btnBackZneg As Button
    Friend WithEvents btnBackXpos As Button
    Friend WithEvents btnBackYpos As Button
    Friend WithEvents btnBackZpos As Button
    Friend WithEvents btnBackXmove As Button
    Friend WithEvents btnBackYmove As Button
    Friend WithEvents btnBackZmove As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblBackXpos As TextBox
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents btnBotZmove As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblBotXpos As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents txtPusherVelocity As TextBox
    Friend WithEvents btnPusherVelocity As Button
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents txtRollerVelocity As TextBox
    Friend WithEvents btnRollerVelocity As Button
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents btnDrillVelocity As Button
    Friend WithEvents txtDrillVelocity As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TableLayoutPanel23 As TableLayoutPanel
    Friend WithEvents picRollers As PictureBox
    Friend WithEvents TableLayoutPanel24 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel26 As TableLayoutPanel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TableLayoutPanel27 As TableLayoutPanel
    Friend WithEvents lblRoller4Pos As TextBox
    Friend WithEvents btnRoller4Neg As Button
    Friend WithEvents lblRoller3Pos As TextBox
    Friend WithEvents lblRoller2Pos As TextBox
    Friend WithEvents btnRoller1Neg As Button
    Friend WithEvents btnRoller2Neg As Button
    Friend WithEvents btnRoller3Neg As Button
    Friend WithEvents btnRoller1Pos As Button
    Friend WithEvents btnRoller2Pos As Button
    Friend WithEvents btnRoller3Pos As Button
    Friend WithEvents btnRoller1Move As Button
    Friend WithEvents btnRoller2Move As Button
    Friend WithEvents btnRoller3Move As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents lblRoller1Pos As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents btnRoller4Move As Button
    Friend WithEvents btnRoller4Pos As Button
    Friend WithEvents tbCarousel As TabPage
    Friend WithEvents btnHomeCarousel As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents btnMoveCarousel As Button
    Friend WithEvents numCarousel As NumericUpDown
    Friend WithEvents chkResetOrigins As CheckBox
End Class
