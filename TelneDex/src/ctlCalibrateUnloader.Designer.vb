Partial Class ctlCalibrateUnloader
    Inherits TelneDex.BaseUC

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtScrapLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnScrapLocation As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnStartCalibration As System.Windows.Forms.Button
    Friend WithEvents CtlMainMenuButton1 As TelneDex.ctlMainMenuButton
    Friend WithEvents CtlBackButton1 As ctlBackButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents lblConveyor1 As Label
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents btnConveyor1StartingPos As Button
    Friend WithEvents txtConveyor1 As TextBox
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents btnConveyor1Plus As Button
    Friend WithEvents btnConveyor1Minus As Button
    Friend WithEvents TableLayoutPanel48 As TableLayoutPanel
    Friend WithEvents lblConveyor12 As Label
    Friend WithEvents TableLayoutPanel49 As TableLayoutPanel
    Friend WithEvents btnConveyor12StartingPos As Button
    Friend WithEvents txtConveyor12 As TextBox
    Friend WithEvents TableLayoutPanel50 As TableLayoutPanel
    Friend WithEvents btnConveyor12Plus As Button
    Friend WithEvents btnConveyor12Minus As Button
    Friend WithEvents TableLayoutPanel45 As TableLayoutPanel
    Friend WithEvents lblConveyor11 As Label
    Friend WithEvents TableLayoutPanel46 As TableLayoutPanel
    Friend WithEvents btnConveyor11StartingPos As Button
    Friend WithEvents txtConveyor11 As TextBox
    Friend WithEvents TableLayoutPanel47 As TableLayoutPanel
    Friend WithEvents btnConveyor11Plus As Button
    Friend WithEvents btnConveyor11Minus As Button
    Friend WithEvents TableLayoutPanel39 As TableLayoutPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents TableLayoutPanel40 As TableLayoutPanel
    Friend WithEvents btnConveyor14StartingPos As Button
    Friend WithEvents txtConveyor14 As TextBox
    Friend WithEvents TableLayoutPanel41 As TableLayoutPanel
    Friend WithEvents btnConveyor14Plus As Button
    Friend WithEvents btnConveyor14Minus As Button
    Friend WithEvents TableLayoutPanel36 As TableLayoutPanel
    Friend WithEvents Label11 As Label
    Friend WithEvents TableLayoutPanel37 As TableLayoutPanel
    Friend WithEvents btnConveyor10StartingPos As Button
    Friend WithEvents txtConveyor10 As TextBox
    Friend WithEvents TableLayoutPanel38 As TableLayoutPanel
    Friend WithEvents btnConveyor10Plus As Button
    Friend WithEvents btnConveyor10Minus As Button
    Friend WithEvents TableLayoutPanel33 As TableLayoutPanel
    Friend WithEvents Label10 As Label
    Friend WithEvents TableLayoutPanel34 As TableLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnConveyor9StartingPos = New Button()
        Me.txtConveyor9 = New TextBox()
        Me.TableLayoutPanel35 = New TableLayoutPanel()
        Me.btnConveyor9Plus = New Button()
        Me.btnConveyor9Minus = New Button()
        Me.TableLayoutPanel30 = New TableLayoutPanel()
        Me.Label9 = New Label()
        Me.TableLayoutPanel31 = New TableLayoutPanel()
        Me.btnConveyor8StartingPos = New Button()
        Me.txtConveyor8 = New TextBox()
        Me.TableLayoutPanel32 = New TableLayoutPanel()
        Me.btnConveyor8Plus = New Button()
        Me.btnConveyor8Minus = New Button()
        Me.TableLayoutPanel27 = New TableLayoutPanel()
        Me.Label7 = New Label()
        Me.TableLayoutPanel28 = New TableLayoutPanel()
        Me.btnConveyor7StartingPos = New Button()
        Me.txtConveyor7 = New TextBox()
        Me.TableLayoutPanel29 = New TableLayoutPanel()
        Me.btnConveyor7Plus = New Button()
        Me.btnConveyor7Minus = New Button()
        Me.TableLayoutPanel24 = New TableLayoutPanel()
        Me.Label6 = New Label()
        Me.TableLayoutPanel25 = New TableLayoutPanel()
        Me.btnConveyor6StartingPos = New Button()
        Me.txtConveyor6 = New TextBox()
        Me.TableLayoutPanel26 = New TableLayoutPanel()
        Me.btnConveyor6Plus = New Button()
        Me.btnConveyor6Minus = New Button()
        Me.TableLayoutPanel21 = New TableLayoutPanel()
        Me.Label5 = New Label()
        Me.TableLayoutPanel22 = New TableLayoutPanel()
        Me.btnConveyor5StartingPos = New Button()
        Me.txtConveyor5 = New TextBox()
        Me.TableLayoutPanel23 = New TableLayoutPanel()
        Me.btnConveyor5Plus = New Button()
        Me.btnConveyor5Minus = New Button()
        Me.TableLayoutPanel18 = New TableLayoutPanel()
        Me.Label4 = New Label()
        Me.TableLayoutPanel19 = New TableLayoutPanel()
        Me.btnConveyor4StartingPos = New Button()
        Me.txtConveyor4 = New TextBox()
        Me.TableLayoutPanel20 = New TableLayoutPanel()
        Me.btnConveyor4Plus = New Button()
        Me.btnConveyor4Minus = New Button()
        Me.TableLayoutPanel15 = New TableLayoutPanel()
        Me.Label3 = New Label()
        Me.TableLayoutPanel16 = New TableLayoutPanel()
        Me.btnConveyor3StartingPos = New Button()
        Me.txtConveyor3 = New TextBox()
        Me.TableLayoutPanel17 = New TableLayoutPanel()
        Me.btnConveyor3Plus = New Button()
        Me.btnConveyor3Minus = New Button()
        Me.TableLayoutPanel12 = New TableLayoutPanel()
        Me.Label2 = New Label()
        Me.TableLayoutPanel13 = New TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtScrapLocation = New System.Windows.Forms.TextBox()
        Me.btnScrapLocation = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnStartCalibration = New System.Windows.Forms.Button()
        Me.CtlMainMenuButton1 = New TelneDex.ctlMainMenuButton()
        Me.CtlBackButton1 = New ctlBackButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.Panel2 = New Panel()
        Me.Label8 = New Label()
        Me.TableLayoutPanel6 = New TableLayoutPanel()
        Me.TableLayoutPanel7 = New TableLayoutPanel()
        Me.TableLayoutPanel9 = New TableLayoutPanel()
        Me.lblConveyor1 = New Label()
        Me.TableLayoutPanel10 = New TableLayoutPanel()
        Me.btnConveyor1StartingPos = New Button()
        Me.txtConveyor1 = New TextBox()
        Me.TableLayoutPanel11 = New TableLayoutPanel()
        Me.btnConveyor1Plus = New Button()
        Me.btnConveyor1Minus = New Button()
        Me.TableLayoutPanel48 = New TableLayoutPanel()
        Me.lblConveyor12 = New Label()
        Me.TableLayoutPanel49 = New TableLayoutPanel()
        Me.btnConveyor12StartingPos = New Button()
        Me.txtConveyor12 = New TextBox()
        Me.TableLayoutPanel50 = New TableLayoutPanel()
        Me.btnConveyor12Plus = New Button()
        Me.btnConveyor12Minus = New Button()
        Me.TableLayoutPanel45 = New TableLayoutPanel()
        Me.lblConveyor11 = New Label()
        Me.TableLayoutPanel46 = New TableLayoutPanel()
        Me.btnConveyor11StartingPos = New Button()
        Me.txtConveyor11 = New TextBox()
        Me.TableLayoutPanel47 = New TableLayoutPanel()
        Me.btnConveyor11Plus = New Button()
        Me.btnConveyor11Minus = New Button()
        Me.TableLayoutPanel39 = New TableLayoutPanel()
        Me.Label12 = New Label()
        Me.TableLayoutPanel40 = New TableLayoutPanel()
        Me.btnConveyor14StartingPos = New Button()
        Me.txtConveyor14 = New TextBox()
        Me.TableLayoutPanel41 = New TableLayoutPanel()
        Me.btnConveyor14Plus = New Button()
        Me.btnConveyor14Minus = New Button()
        Me.TableLayoutPanel36 = New TableLayoutPanel()
        Me.Label11 = New Label()
        Me.TableLayoutPanel37 = New TableLayoutPanel()
        Me.btnConveyor10StartingPos = New Button()
        Me.txtConveyor10 = New TextBox()
        Me.TableLayoutPanel38 = New TableLayoutPanel()
        Me.btnConveyor10Plus = New Button()
        Me.btnConveyor10Minus = New Button()
        Me.TableLayoutPanel33 = New TableLayoutPanel()
        Me.Label10 = New Label()
        Me.TableLayoutPanel34 = New TableLayoutPanel()
        Me.btnConveyor2StartingPos = New System.Windows.Forms.Button()
        Me.txtConveyor2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConveyor2Plus = New System.Windows.Forms.Button()
        Me.btnConveyor2Minus = New System.Windows.Forms.Button()
        Me.TableLayoutPanel42 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel43 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConveyor13StartingPos = New System.Windows.Forms.Button()
        Me.txtConveyor13 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel44 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConveyor13Plus = New System.Windows.Forms.Button()
        Me.btnConveyor13Minus = New System.Windows.Forms.Button()
        Me.btnEndCalibration = New System.Windows.Forms.Button()
        Me.TableLayoutPanel51 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnloaderDataTit = New System.Windows.Forms.Label()
        Me.CtlBackButton2 = New ctlBackButton()
        Me.CtlMainMenuButton2 = New ctlMainMenuButton()
        Me.TableLayoutPanel52 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGripperVclampAct = New System.Windows.Forms.Label()
        Me.lblGripperHClampAct = New System.Windows.Forms.Label()
        Me.lblSawVClamp = New System.Windows.Forms.Label()
        Me.lblSawHClamps = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPartHeight = New System.Windows.Forms.TextBox()
        Me.btnHeight = New System.Windows.Forms.Button()
        Me.btnDepth = New System.Windows.Forms.Button()
        Me.txtPartDepth = New System.Windows.Forms.TextBox()
        Me.txtCutLength = New System.Windows.Forms.TextBox()
        Me.btnCutLength = New System.Windows.Forms.Button()
        Me.txtSawToConveyor = New System.Windows.Forms.TextBox()
        Me.btnPartLength = New System.Windows.Forms.Button()
        Me.btnSaveOffsets = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtMinUnloaderPart = New System.Windows.Forms.TextBox()
        Me.btnMinUnloaderPart = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.btnConveyor9StartingPos.Name = "btnConveyor9StartingPos"
        Me.btnConveyor9StartingPos.Text = "CONVEYOR9 STARTING POS"
        Me.btnConveyor9StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor9.Name = "txtConveyor9"
        Me.TableLayoutPanel35.Name = "TableLayoutPanel35"
        Me.btnConveyor9Plus.Name = "btnConveyor9Plus"
        Me.btnConveyor9Plus.Text = "CONVEYOR9 PLUS"
        Me.btnConveyor9Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor9Minus.Name = "btnConveyor9Minus"
        Me.btnConveyor9Minus.Text = "CONVEYOR9 MINUS"
        Me.btnConveyor9Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel30.Name = "TableLayoutPanel30"
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "LABEL9"
        Me.Label9.AutoSize = True
        Me.TableLayoutPanel31.Name = "TableLayoutPanel31"
        Me.btnConveyor8StartingPos.Name = "btnConveyor8StartingPos"
        Me.btnConveyor8StartingPos.Text = "CONVEYOR8 STARTING POS"
        Me.btnConveyor8StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor8.Name = "txtConveyor8"
        Me.TableLayoutPanel32.Name = "TableLayoutPanel32"
        Me.btnConveyor8Plus.Name = "btnConveyor8Plus"
        Me.btnConveyor8Plus.Text = "CONVEYOR8 PLUS"
        Me.btnConveyor8Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor8Minus.Name = "btnConveyor8Minus"
        Me.btnConveyor8Minus.Text = "CONVEYOR8 MINUS"
        Me.btnConveyor8Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "LABEL7"
        Me.Label7.AutoSize = True
        Me.TableLayoutPanel28.Name = "TableLayoutPanel28"
        Me.btnConveyor7StartingPos.Name = "btnConveyor7StartingPos"
        Me.btnConveyor7StartingPos.Text = "CONVEYOR7 STARTING POS"
        Me.btnConveyor7StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor7.Name = "txtConveyor7"
        Me.TableLayoutPanel29.Name = "TableLayoutPanel29"
        Me.btnConveyor7Plus.Name = "btnConveyor7Plus"
        Me.btnConveyor7Plus.Text = "CONVEYOR7 PLUS"
        Me.btnConveyor7Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor7Minus.Name = "btnConveyor7Minus"
        Me.btnConveyor7Minus.Text = "CONVEYOR7 MINUS"
        Me.btnConveyor7Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "LABEL6"
        Me.Label6.AutoSize = True
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.btnConveyor6StartingPos.Name = "btnConveyor6StartingPos"
        Me.btnConveyor6StartingPos.Text = "CONVEYOR6 STARTING POS"
        Me.btnConveyor6StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor6.Name = "txtConveyor6"
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.btnConveyor6Plus.Name = "btnConveyor6Plus"
        Me.btnConveyor6Plus.Text = "CONVEYOR6 PLUS"
        Me.btnConveyor6Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor6Minus.Name = "btnConveyor6Minus"
        Me.btnConveyor6Minus.Text = "CONVEYOR6 MINUS"
        Me.btnConveyor6Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "LABEL5"
        Me.Label5.AutoSize = True
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.btnConveyor5StartingPos.Name = "btnConveyor5StartingPos"
        Me.btnConveyor5StartingPos.Text = "CONVEYOR5 STARTING POS"
        Me.btnConveyor5StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor5.Name = "txtConveyor5"
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.btnConveyor5Plus.Name = "btnConveyor5Plus"
        Me.btnConveyor5Plus.Text = "CONVEYOR5 PLUS"
        Me.btnConveyor5Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor5Minus.Name = "btnConveyor5Minus"
        Me.btnConveyor5Minus.Text = "CONVEYOR5 MINUS"
        Me.btnConveyor5Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "LABEL4"
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.btnConveyor4StartingPos.Name = "btnConveyor4StartingPos"
        Me.btnConveyor4StartingPos.Text = "CONVEYOR4 STARTING POS"
        Me.btnConveyor4StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor4.Name = "txtConveyor4"
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.btnConveyor4Plus.Name = "btnConveyor4Plus"
        Me.btnConveyor4Plus.Text = "CONVEYOR4 PLUS"
        Me.btnConveyor4Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor4Minus.Name = "btnConveyor4Minus"
        Me.btnConveyor4Minus.Text = "CONVEYOR4 MINUS"
        Me.btnConveyor4Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "LABEL3"
        Me.Label3.AutoSize = True
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.btnConveyor3StartingPos.Name = "btnConveyor3StartingPos"
        Me.btnConveyor3StartingPos.Text = "CONVEYOR3 STARTING POS"
        Me.btnConveyor3StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor3.Name = "txtConveyor3"
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.btnConveyor3Plus.Name = "btnConveyor3Plus"
        Me.btnConveyor3Plus.Text = "CONVEYOR3 PLUS"
        Me.btnConveyor3Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor3Minus.Name = "btnConveyor3Minus"
        Me.btnConveyor3Minus.Text = "CONVEYOR3 MINUS"
        Me.btnConveyor3Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "LABEL2"
        Me.Label2.AutoSize = True
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "BUTTON1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.txtScrapLocation.Name = "txtScrapLocation"
        Me.btnScrapLocation.Name = "btnScrapLocation"
        Me.btnScrapLocation.Text = "SCRAP LOCATION"
        Me.btnScrapLocation.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.btnStartCalibration.Name = "btnStartCalibration"
        Me.btnStartCalibration.Text = "START CALIBRATION"
        Me.btnStartCalibration.Size = New System.Drawing.Size(120, 40)
        Me.CtlMainMenuButton1.Name = "CtlMainMenuButton1"
        Me.CtlBackButton1.Name = "CtlBackButton1"
        Me.Panel1.Name = "Panel1"
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "LABEL1"
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.Panel2.Name = "Panel2"
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "LABEL8"
        Me.Label8.AutoSize = True
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.lblConveyor1.Name = "lblConveyor1"
        Me.lblConveyor1.Text = "CONVEYOR1"
        Me.lblConveyor1.AutoSize = True
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.btnConveyor1StartingPos.Name = "btnConveyor1StartingPos"
        Me.btnConveyor1StartingPos.Text = "CONVEYOR1 STARTING POS"
        Me.btnConveyor1StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor1.Name = "txtConveyor1"
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.btnConveyor1Plus.Name = "btnConveyor1Plus"
        Me.btnConveyor1Plus.Text = "CONVEYOR1 PLUS"
        Me.btnConveyor1Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor1Minus.Name = "btnConveyor1Minus"
        Me.btnConveyor1Minus.Text = "CONVEYOR1 MINUS"
        Me.btnConveyor1Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel48.Name = "TableLayoutPanel48"
        Me.lblConveyor12.Name = "lblConveyor12"
        Me.lblConveyor12.Text = "CONVEYOR12"
        Me.lblConveyor12.AutoSize = True
        Me.TableLayoutPanel49.Name = "TableLayoutPanel49"
        Me.btnConveyor12StartingPos.Name = "btnConveyor12StartingPos"
        Me.btnConveyor12StartingPos.Text = "CONVEYOR12 STARTING POS"
        Me.btnConveyor12StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor12.Name = "txtConveyor12"
        Me.TableLayoutPanel50.Name = "TableLayoutPanel50"
        Me.btnConveyor12Plus.Name = "btnConveyor12Plus"
        Me.btnConveyor12Plus.Text = "CONVEYOR12 PLUS"
        Me.btnConveyor12Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor12Minus.Name = "btnConveyor12Minus"
        Me.btnConveyor12Minus.Text = "CONVEYOR12 MINUS"
        Me.btnConveyor12Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel45.Name = "TableLayoutPanel45"
        Me.lblConveyor11.Name = "lblConveyor11"
        Me.lblConveyor11.Text = "CONVEYOR11"
        Me.lblConveyor11.AutoSize = True
        Me.TableLayoutPanel46.Name = "TableLayoutPanel46"
        Me.btnConveyor11StartingPos.Name = "btnConveyor11StartingPos"
        Me.btnConveyor11StartingPos.Text = "CONVEYOR11 STARTING POS"
        Me.btnConveyor11StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor11.Name = "txtConveyor11"
        Me.TableLayoutPanel47.Name = "TableLayoutPanel47"
        Me.btnConveyor11Plus.Name = "btnConveyor11Plus"
        Me.btnConveyor11Plus.Text = "CONVEYOR11 PLUS"
        Me.btnConveyor11Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor11Minus.Name = "btnConveyor11Minus"
        Me.btnConveyor11Minus.Text = "CONVEYOR11 MINUS"
        Me.btnConveyor11Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel39.Name = "TableLayoutPanel39"
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "LABEL12"
        Me.Label12.AutoSize = True
        Me.TableLayoutPanel40.Name = "TableLayoutPanel40"
        Me.btnConveyor14StartingPos.Name = "btnConveyor14StartingPos"
        Me.btnConveyor14StartingPos.Text = "CONVEYOR14 STARTING POS"
        Me.btnConveyor14StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor14.Name = "txtConveyor14"
        Me.TableLayoutPanel41.Name = "TableLayoutPanel41"
        Me.btnConveyor14Plus.Name = "btnConveyor14Plus"
        Me.btnConveyor14Plus.Text = "CONVEYOR14 PLUS"
        Me.btnConveyor14Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor14Minus.Name = "btnConveyor14Minus"
        Me.btnConveyor14Minus.Text = "CONVEYOR14 MINUS"
        Me.btnConveyor14Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel36.Name = "TableLayoutPanel36"
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "LABEL11"
        Me.Label11.AutoSize = True
        Me.TableLayoutPanel37.Name = "TableLayoutPanel37"
        Me.btnConveyor10StartingPos.Name = "btnConveyor10StartingPos"
        Me.btnConveyor10StartingPos.Text = "CONVEYOR10 STARTING POS"
        Me.btnConveyor10StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor10.Name = "txtConveyor10"
        Me.TableLayoutPanel38.Name = "TableLayoutPanel38"
        Me.btnConveyor10Plus.Name = "btnConveyor10Plus"
        Me.btnConveyor10Plus.Text = "CONVEYOR10 PLUS"
        Me.btnConveyor10Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor10Minus.Name = "btnConveyor10Minus"
        Me.btnConveyor10Minus.Text = "CONVEYOR10 MINUS"
        Me.btnConveyor10Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel33.Name = "TableLayoutPanel33"
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "LABEL10"
        Me.Label10.AutoSize = True
        Me.TableLayoutPanel34.Name = "TableLayoutPanel34"
        Me.btnConveyor2StartingPos.Name = "btnConveyor2StartingPos"
        Me.btnConveyor2StartingPos.Text = "CONVEYOR2 STARTING POS"
        Me.btnConveyor2StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor2.Name = "txtConveyor2"
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.btnConveyor2Plus.Name = "btnConveyor2Plus"
        Me.btnConveyor2Plus.Text = "CONVEYOR2 PLUS"
        Me.btnConveyor2Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor2Minus.Name = "btnConveyor2Minus"
        Me.btnConveyor2Minus.Text = "CONVEYOR2 MINUS"
        Me.btnConveyor2Minus.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel42.Name = "TableLayoutPanel42"
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "LABEL13"
        Me.Label13.AutoSize = True
        Me.TableLayoutPanel43.Name = "TableLayoutPanel43"
        Me.btnConveyor13StartingPos.Name = "btnConveyor13StartingPos"
        Me.btnConveyor13StartingPos.Text = "CONVEYOR13 STARTING POS"
        Me.btnConveyor13StartingPos.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyor13.Name = "txtConveyor13"
        Me.TableLayoutPanel44.Name = "TableLayoutPanel44"
        Me.btnConveyor13Plus.Name = "btnConveyor13Plus"
        Me.btnConveyor13Plus.Text = "CONVEYOR13 PLUS"
        Me.btnConveyor13Plus.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor13Minus.Name = "btnConveyor13Minus"
        Me.btnConveyor13Minus.Text = "CONVEYOR13 MINUS"
        Me.btnConveyor13Minus.Size = New System.Drawing.Size(120, 40)
        Me.btnEndCalibration.Name = "btnEndCalibration"
        Me.btnEndCalibration.Text = "END CALIBRATION"
        Me.btnEndCalibration.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel51.Name = "TableLayoutPanel51"
        Me.lblUnloaderDataTit.Name = "lblUnloaderDataTit"
        Me.lblUnloaderDataTit.Text = "UNLOADER DATA TIT"
        Me.lblUnloaderDataTit.AutoSize = True
        Me.CtlBackButton2.Name = "CtlBackButton2"
        Me.CtlMainMenuButton2.Name = "CtlMainMenuButton2"
        Me.TableLayoutPanel52.Name = "TableLayoutPanel52"
        Me.lblGripperVclampAct.Name = "lblGripperVclampAct"
        Me.lblGripperVclampAct.Text = "GRIPPER VCLAMP ACT"
        Me.lblGripperVclampAct.AutoSize = True
        Me.lblGripperHClampAct.Name = "lblGripperHClampAct"
        Me.lblGripperHClampAct.Text = "GRIPPER HCLAMP ACT"
        Me.lblGripperHClampAct.AutoSize = True
        Me.lblSawVClamp.Name = "lblSawVClamp"
        Me.lblSawVClamp.Text = "SAW VCLAMP"
        Me.lblSawVClamp.AutoSize = True
        Me.lblSawHClamps.Name = "lblSawHClamps"
        Me.lblSawHClamps.Text = "SAW HCLAMPS"
        Me.lblSawHClamps.AutoSize = True
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.txtPartHeight.Name = "txtPartHeight"
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Text = "HEIGHT"
        Me.btnHeight.Size = New System.Drawing.Size(120, 40)
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.Text = "DEPTH"
        Me.btnDepth.Size = New System.Drawing.Size(120, 40)
        Me.txtPartDepth.Name = "txtPartDepth"
        Me.txtCutLength.Name = "txtCutLength"
        Me.btnCutLength.Name = "btnCutLength"
        Me.btnCutLength.Text = "CUT LENGTH"
        Me.btnCutLength.Size = New System.Drawing.Size(120, 40)
        Me.txtSawToConveyor.Name = "txtSawToConveyor"
        Me.btnPartLength.Name = "btnPartLength"
        Me.btnPartLength.Text = "PART LENGTH"
        Me.btnPartLength.Size = New System.Drawing.Size(120, 40)
        Me.btnSaveOffsets.Name = "btnSaveOffsets"
        Me.btnSaveOffsets.Text = "SAVE OFFSETS"
        Me.btnSaveOffsets.Size = New System.Drawing.Size(120, 40)
        Me.txtMinUnloaderPart.Name = "txtMinUnloaderPart"
        Me.btnMinUnloaderPart.Name = "btnMinUnloaderPart"
        Me.btnMinUnloaderPart.Text = "MIN UNLOADER PART"
        Me.btnMinUnloaderPart.Size = New System.Drawing.Size(120, 40)
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.btnConveyor9StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor9)
        pnlControls.Controls.Add(Me.btnConveyor9Plus)
        pnlControls.Controls.Add(Me.btnConveyor9Minus)
        pnlControls.Controls.Add(Me.Label9)
        pnlControls.Controls.Add(Me.btnConveyor8StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor8)
        pnlControls.Controls.Add(Me.btnConveyor8Plus)
        pnlControls.Controls.Add(Me.btnConveyor8Minus)
        pnlControls.Controls.Add(Me.Label7)
        pnlControls.Controls.Add(Me.btnConveyor7StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor7)
        pnlControls.Controls.Add(Me.btnConveyor7Plus)
        pnlControls.Controls.Add(Me.btnConveyor7Minus)
        pnlControls.Controls.Add(Me.Label6)
        pnlControls.Controls.Add(Me.btnConveyor6StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor6)
        pnlControls.Controls.Add(Me.btnConveyor6Plus)
        pnlControls.Controls.Add(Me.btnConveyor6Minus)
        pnlControls.Controls.Add(Me.Label5)
        pnlControls.Controls.Add(Me.btnConveyor5StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor5)
        pnlControls.Controls.Add(Me.btnConveyor5Plus)
        pnlControls.Controls.Add(Me.btnConveyor5Minus)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.btnConveyor4StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor4)
        pnlControls.Controls.Add(Me.btnConveyor4Plus)
        pnlControls.Controls.Add(Me.btnConveyor4Minus)
        pnlControls.Controls.Add(Me.Label3)
        pnlControls.Controls.Add(Me.btnConveyor3StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor3)
        pnlControls.Controls.Add(Me.btnConveyor3Plus)
        pnlControls.Controls.Add(Me.btnConveyor3Minus)
        pnlControls.Controls.Add(Me.Label2)
        pnlControls.Controls.Add(Me.Button1)
        pnlControls.Controls.Add(Me.txtScrapLocation)
        pnlControls.Controls.Add(Me.btnScrapLocation)
        pnlControls.Controls.Add(Me.btnStartCalibration)
        pnlControls.Controls.Add(Me.CtlMainMenuButton1)
        pnlControls.Controls.Add(Me.CtlBackButton1)
        pnlControls.Controls.Add(Me.Label1)
        pnlControls.Controls.Add(Me.Label8)
        pnlControls.Controls.Add(Me.lblConveyor1)
        pnlControls.Controls.Add(Me.btnConveyor1StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor1)
        pnlControls.Controls.Add(Me.btnConveyor1Plus)
        pnlControls.Controls.Add(Me.btnConveyor1Minus)
        pnlControls.Controls.Add(Me.lblConveyor12)
        pnlControls.Controls.Add(Me.btnConveyor12StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor12)
        pnlControls.Controls.Add(Me.btnConveyor12Plus)
        pnlControls.Controls.Add(Me.btnConveyor12Minus)
        pnlControls.Controls.Add(Me.lblConveyor11)
        pnlControls.Controls.Add(Me.btnConveyor11StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor11)
        pnlControls.Controls.Add(Me.btnConveyor11Plus)
        pnlControls.Controls.Add(Me.btnConveyor11Minus)
        pnlControls.Controls.Add(Me.Label12)
        pnlControls.Controls.Add(Me.btnConveyor14StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor14)
        pnlControls.Controls.Add(Me.btnConveyor14Plus)
        pnlControls.Controls.Add(Me.btnConveyor14Minus)
        pnlControls.Controls.Add(Me.Label11)
        pnlControls.Controls.Add(Me.btnConveyor10StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor10)
        pnlControls.Controls.Add(Me.btnConveyor10Plus)
        pnlControls.Controls.Add(Me.btnConveyor10Minus)
        pnlControls.Controls.Add(Me.Label10)
        pnlControls.Controls.Add(Me.btnConveyor2StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor2)
        pnlControls.Controls.Add(Me.btnConveyor2Plus)
        pnlControls.Controls.Add(Me.btnConveyor2Minus)
        pnlControls.Controls.Add(Me.Label13)
        pnlControls.Controls.Add(Me.btnConveyor13StartingPos)
        pnlControls.Controls.Add(Me.txtConveyor13)
        pnlControls.Controls.Add(Me.btnConveyor13Plus)
        pnlControls.Controls.Add(Me.btnConveyor13Minus)
        pnlControls.Controls.Add(Me.btnEndCalibration)
        pnlControls.Controls.Add(Me.lblUnloaderDataTit)
        pnlControls.Controls.Add(Me.CtlBackButton2)
        pnlControls.Controls.Add(Me.CtlMainMenuButton2)
        pnlControls.Controls.Add(Me.lblGripperVclampAct)
        pnlControls.Controls.Add(Me.lblGripperHClampAct)
        pnlControls.Controls.Add(Me.lblSawVClamp)
        pnlControls.Controls.Add(Me.lblSawHClamps)
        pnlControls.Controls.Add(Me.txtPartHeight)
        pnlControls.Controls.Add(Me.btnHeight)
        pnlControls.Controls.Add(Me.btnDepth)
        pnlControls.Controls.Add(Me.txtPartDepth)
        pnlControls.Controls.Add(Me.txtCutLength)
        pnlControls.Controls.Add(Me.btnCutLength)
        pnlControls.Controls.Add(Me.txtSawToConveyor)
        pnlControls.Controls.Add(Me.btnPartLength)
        pnlControls.Controls.Add(Me.btnSaveOffsets)
        pnlControls.Controls.Add(Me.txtMinUnloaderPart)
        pnlControls.Controls.Add(Me.btnMinUnloaderPart)
        Me.Controls.Add(pnlControls)
        pnlControls.SendToBack()
        Me.Name = "ctlCalibrateUnloader"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
