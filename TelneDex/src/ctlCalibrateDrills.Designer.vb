<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCalibrateDrills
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

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tlpBottomMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ctlMainMenuButton2 As TelneDex.ctlMainMenuButton
    Friend WithEvents ctlBackButton2 As TelneDex.ctlBackButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlStatusBar As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tlpSetup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboToolNameBack As System.Windows.Forms.ComboBox
    Friend WithEvents cboToolNameBottom As System.Windows.Forms.ComboBox
    Friend WithEvents cboToolNameTOP As System.Windows.Forms.ComboBox
    Friend WithEvents cboToolNameFront As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboHSKChuckTOP As System.Windows.Forms.ComboBox
    Friend WithEvents cboHSKChuckBack As System.Windows.Forms.ComboBox
    Friend WithEvents cboHSKChuckBottom As System.Windows.Forms.ComboBox
    Friend WithEvents cboHSKChuckFront As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtBackDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtTopDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtBackY As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomY As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontY As System.Windows.Forms.TextBox
    Friend WithEvents txtTopY As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBackZ As System.Windows.Forms.TextBox
    Friend WithEvents txtTopX As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFrontZ As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomX As System.Windows.Forms.TextBox
    Friend WithEvents tsBackON As JCS.ToggleSwitch
    Friend WithEvents tsBottomON As JCS.ToggleSwitch
    Friend WithEvents tsFrontON As JCS.ToggleSwitch
    Friend WithEvents tsTopON As JCS.ToggleSwitch
    Friend WithEvents btnUpdateSettings As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents tlpMeasuredValues As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBackMeasuredY As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomMeasuredY As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontMeasuredY As System.Windows.Forms.TextBox
    Friend WithEvents txtTopMeasuredY As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtBackMeasuredZ As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtTopMeasuredX As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtFrontMeasuredZ As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomMeasuredX As System.Windows.Forms.TextBox
    Friend WithEvents tlpSetup2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents btnDepth As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents btnHeight As System.Windows.Forms.Button
    Friend WithEvents txtStockSize As System.Windows.Forms.TextBox
    Friend WithEvents btnPartLength As System.Windows.Forms.Button
    Friend WithEvents btnSelectPart As System.Windows.Forms.Button
    Friend WithEvents btnLoadBack As System.Windows.Forms.Button
    Friend WithEvents btnLoadTop As System.Windows.Forms.Button
    Friend WithEvents txtTopDia As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontDia As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomDia As System.Windows.Forms.TextBox
    Friend WithEvents txtBackDia As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadFront As System.Windows.Forms.Button
    Friend WithEvents btnLoadBottom As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtMeasuredLength As System.Windows.Forms.TextBox
    Friend WithEvents btnBackIPlane As System.Windows.Forms.Button
    Friend WithEvents btnTopIPlane As System.Windows.Forms.Button
    Friend WithEvents txtTopIPlane As System.Windows.Forms.TextBox
    Friend WithEvents btnFrontIPlane As System.Windows.Forms.Button
    Friend WithEvents txtFrontIPlane As System.Windows.Forms.TextBox
    Friend WithEvents btnBottomIPlane As System.Windows.Forms.Button
    Friend WithEvents txtBottomIPlane As System.Windows.Forms.TextBox
    Friend WithEvents txtBackIPlane As System.Windows.Forms.TextBox
    Friend WithEvents tsBackTap As JCS.ToggleSwitch
    Friend WithEvents tsBottomTap As JCS.ToggleSwitch
    Friend WithEvents tsFrontTap As JCS.ToggleSwitch
    Friend WithEvents tsTopTap As JCS.ToggleSwitch
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtBackX As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomZ As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontX As System.Windows.Forms.TextBox
    Friend WithEvents txtTopZ As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtBackDimpleDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomDimpleDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtFrontDimpleDepth As System.Windows.Forms.TextBox
    Friend WithEvents txtTopDimpleDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents txtTopCollet As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFrontCollet As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomCollet As System.Windows.Forms.TextBox
    Friend WithEvents txtBackCollet As System.Windows.Forms.TextBox
    Friend WithEvents btnTrim As System.Windows.Forms.Button
    Friend WithEvents txtTrim As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLength As System.Windows.Forms.TextBox
    Friend WithEvents btnCutLength As System.Windows.Forms.Button
    Friend WithEvents txtSawSetting As System.Windows.Forms.TextBox
    Friend WithEvents btnSawSetting As System.Windows.Forms.Button
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents btnQty As System.Windows.Forms.Button
    Friend WithEvents btnResetControls As Button
    Friend WithEvents btnManualAdjustment As Button
    Friend WithEvents btnCalibrateFixture As Button
    Friend WithEvents tsUseOil As JCS.ToggleSwitch
    Friend WithEvents Label14 As Label
    Friend WithEvents tsUseUnloader As JCS.ToggleSwitch
    Friend WithEvents lblUseUnloader As Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel6 = New TableLayoutPanel()
        Me.btnEnterValues = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tlpBottomMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlMainMenuButton2 = New TelneDex.ctlMainMenuButton()
        Me.ctlBackButton2 = New TelneDex.ctlBackButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlStatusBar = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.tlpSetup = New System.Windows.Forms.TableLayoutPanel()
        Me.cboToolNameBack = New System.Windows.Forms.ComboBox()
        Me.cboToolNameBottom = New System.Windows.Forms.ComboBox()
        Me.cboToolNameTOP = New System.Windows.Forms.ComboBox()
        Me.cboToolNameFront = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboHSKChuckTOP = New System.Windows.Forms.ComboBox()
        Me.cboHSKChuckBack = New System.Windows.Forms.ComboBox()
        Me.cboHSKChuckBottom = New System.Windows.Forms.ComboBox()
        Me.cboHSKChuckFront = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtBackDepth = New System.Windows.Forms.TextBox()
        Me.txtBottomDepth = New System.Windows.Forms.TextBox()
        Me.txtFrontDepth = New System.Windows.Forms.TextBox()
        Me.txtTopDepth = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtBackY = New System.Windows.Forms.TextBox()
        Me.txtBottomY = New System.Windows.Forms.TextBox()
        Me.txtFrontY = New System.Windows.Forms.TextBox()
        Me.txtTopY = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBackZ = New System.Windows.Forms.TextBox()
        Me.txtTopX = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFrontZ = New System.Windows.Forms.TextBox()
        Me.txtBottomX = New System.Windows.Forms.TextBox()
        Me.tsBackON = New JCS.ToggleSwitch()
        Me.tsBottomON = New JCS.ToggleSwitch()
        Me.tsFrontON = New JCS.ToggleSwitch()
        Me.tsTopON = New JCS.ToggleSwitch()
        Me.btnUpdateSettings = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.tlpMeasuredValues = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBackMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtBottomMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtFrontMeasuredY = New System.Windows.Forms.TextBox()
        Me.txtTopMeasuredY = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtBackMeasuredZ = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtTopMeasuredX = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtFrontMeasuredZ = New System.Windows.Forms.TextBox()
        Me.txtBottomMeasuredX = New System.Windows.Forms.TextBox()
        Me.tlpSetup2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDepth = New System.Windows.Forms.TextBox()
        Me.btnDepth = New System.Windows.Forms.Button()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.btnHeight = New System.Windows.Forms.Button()
        Me.txtStockSize = New System.Windows.Forms.TextBox()
        Me.btnPartLength = New System.Windows.Forms.Button()
        Me.btnSelectPart = New System.Windows.Forms.Button()
        Me.btnLoadBack = New System.Windows.Forms.Button()
        Me.btnLoadTop = New System.Windows.Forms.Button()
        Me.txtTopDia = New System.Windows.Forms.TextBox()
        Me.txtFrontDia = New System.Windows.Forms.TextBox()
        Me.txtBottomDia = New System.Windows.Forms.TextBox()
        Me.txtBackDia = New System.Windows.Forms.TextBox()
        Me.btnLoadFront = New System.Windows.Forms.Button()
        Me.btnLoadBottom = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtMeasuredLength = New System.Windows.Forms.TextBox()
        Me.btnBackIPlane = New System.Windows.Forms.Button()
        Me.btnTopIPlane = New System.Windows.Forms.Button()
        Me.txtTopIPlane = New System.Windows.Forms.TextBox()
        Me.btnFrontIPlane = New System.Windows.Forms.Button()
        Me.txtFrontIPlane = New System.Windows.Forms.TextBox()
        Me.btnBottomIPlane = New System.Windows.Forms.Button()
        Me.txtBottomIPlane = New System.Windows.Forms.TextBox()
        Me.txtBackIPlane = New System.Windows.Forms.TextBox()
        Me.tsBackTap = New JCS.ToggleSwitch()
        Me.tsBottomTap = New JCS.ToggleSwitch()
        Me.tsFrontTap = New JCS.ToggleSwitch()
        Me.tsTopTap = New JCS.ToggleSwitch()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtBackX = New System.Windows.Forms.TextBox()
        Me.txtBottomZ = New System.Windows.Forms.TextBox()
        Me.txtFrontX = New System.Windows.Forms.TextBox()
        Me.txtTopZ = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtBackDimpleDepth = New System.Windows.Forms.TextBox()
        Me.txtBottomDimpleDepth = New System.Windows.Forms.TextBox()
        Me.txtFrontDimpleDepth = New System.Windows.Forms.TextBox()
        Me.txtTopDimpleDepth = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.txtTopCollet = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFrontCollet = New System.Windows.Forms.TextBox()
        Me.txtBottomCollet = New System.Windows.Forms.TextBox()
        Me.txtBackCollet = New System.Windows.Forms.TextBox()
        Me.btnTrim = New System.Windows.Forms.Button()
        Me.txtTrim = New System.Windows.Forms.TextBox()
        Me.txtCutLength = New System.Windows.Forms.TextBox()
        Me.btnCutLength = New System.Windows.Forms.Button()
        Me.txtSawSetting = New System.Windows.Forms.TextBox()
        Me.btnSawSetting = New System.Windows.Forms.Button()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.btnQty = New System.Windows.Forms.Button()
        Me.btnResetControls = New Button()
        Me.btnManualAdjustment = New Button()
        Me.btnCalibrateFixture = New Button()
        Me.tsUseOil = New JCS.ToggleSwitch()
        Me.Label14 = New Label()
        Me.tsUseUnloader = New JCS.ToggleSwitch()
        Me.lblUseUnloader = New Label()
        Me.SuspendLayout()
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.btnEnterValues.Name = "btnEnterValues"
        Me.btnEnterValues.Text = "ENTER VALUES"
        Me.btnEnterValues.Size = New System.Drawing.Size(120, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "LABEL3"
        Me.Label3.AutoSize = True
        Me.Panel1.Name = "Panel1"
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "LABEL8"
        Me.Label8.AutoSize = True
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.Panel2.Name = "Panel2"
        Me.tlpBottomMenu.Name = "tlpBottomMenu"
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Text = "EXIT"
        Me.btnExit.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.ctlMainMenuButton2.Name = "ctlMainMenuButton2"
        Me.ctlBackButton2.Name = "ctlBackButton2"
        Me.Panel3.Name = "Panel3"
        Me.pnlStatusBar.Name = "pnlStatusBar"
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = "STATUS"
        Me.lblStatus.AutoSize = True
        Me.tlpSetup.Name = "tlpSetup"
        Me.cboToolNameBack.Name = "cboToolNameBack"
        Me.cboToolNameBottom.Name = "cboToolNameBottom"
        Me.cboToolNameTOP.Name = "cboToolNameTOP"
        Me.cboToolNameFront.Name = "cboToolNameFront"
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "LABEL7"
        Me.Label7.AutoSize = True
        Me.cboHSKChuckTOP.Name = "cboHSKChuckTOP"
        Me.cboHSKChuckBack.Name = "cboHSKChuckBack"
        Me.cboHSKChuckBottom.Name = "cboHSKChuckBottom"
        Me.cboHSKChuckFront.Name = "cboHSKChuckFront"
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "LABEL12"
        Me.Label12.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "LABEL2"
        Me.Label2.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "LABEL27"
        Me.Label27.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "LABEL26"
        Me.Label26.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "LABEL25"
        Me.Label25.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "LABEL24"
        Me.Label24.AutoSize = True
        Me.txtBackDepth.Name = "txtBackDepth"
        Me.txtBottomDepth.Name = "txtBottomDepth"
        Me.txtFrontDepth.Name = "txtFrontDepth"
        Me.txtTopDepth.Name = "txtTopDepth"
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "LABEL20"
        Me.Label20.AutoSize = True
        Me.txtBackY.Name = "txtBackY"
        Me.txtBottomY.Name = "txtBottomY"
        Me.txtFrontY.Name = "txtFrontY"
        Me.txtTopY.Name = "txtTopY"
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "LABEL15"
        Me.Label15.AutoSize = True
        Me.txtBackZ.Name = "txtBackZ"
        Me.txtTopX.Name = "txtTopX"
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "LABEL5"
        Me.Label5.AutoSize = True
        Me.txtFrontZ.Name = "txtFrontZ"
        Me.txtBottomX.Name = "txtBottomX"
        Me.tsBackON.Name = "tsBackON"
        Me.tsBottomON.Name = "tsBottomON"
        Me.tsFrontON.Name = "tsFrontON"
        Me.tsTopON.Name = "tsTopON"
        Me.btnUpdateSettings.Name = "btnUpdateSettings"
        Me.btnUpdateSettings.Text = "UPDATE SETTINGS"
        Me.btnUpdateSettings.Size = New System.Drawing.Size(120, 40)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Text = "START"
        Me.btnStart.Size = New System.Drawing.Size(120, 40)
        Me.tlpMeasuredValues.Name = "tlpMeasuredValues"
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "LABEL28"
        Me.Label28.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "LABEL29"
        Me.Label29.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "LABEL30"
        Me.Label30.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "LABEL31"
        Me.Label31.AutoSize = True
        Me.txtBackMeasuredY.Name = "txtBackMeasuredY"
        Me.txtBottomMeasuredY.Name = "txtBottomMeasuredY"
        Me.txtFrontMeasuredY.Name = "txtFrontMeasuredY"
        Me.txtTopMeasuredY.Name = "txtTopMeasuredY"
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "LABEL36"
        Me.Label36.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "LABEL37"
        Me.Label37.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "LABEL38"
        Me.Label38.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "LABEL39"
        Me.Label39.AutoSize = True
        Me.txtBackMeasuredZ.Name = "txtBackMeasuredZ"
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "LABEL48"
        Me.Label48.AutoSize = True
        Me.txtTopMeasuredX.Name = "txtTopMeasuredX"
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "LABEL49"
        Me.Label49.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "LABEL50"
        Me.Label50.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "LABEL51"
        Me.Label51.AutoSize = True
        Me.txtFrontMeasuredZ.Name = "txtFrontMeasuredZ"
        Me.txtBottomMeasuredX.Name = "txtBottomMeasuredX"
        Me.tlpSetup2.Name = "tlpSetup2"
        Me.txtDepth.Name = "txtDepth"
        Me.btnDepth.Name = "btnDepth"
        Me.btnDepth.Text = "DEPTH"
        Me.btnDepth.Size = New System.Drawing.Size(120, 40)
        Me.txtHeight.Name = "txtHeight"
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Text = "HEIGHT"
        Me.btnHeight.Size = New System.Drawing.Size(120, 40)
        Me.txtStockSize.Name = "txtStockSize"
        Me.btnPartLength.Name = "btnPartLength"
        Me.btnPartLength.Text = "PART LENGTH"
        Me.btnPartLength.Size = New System.Drawing.Size(120, 40)
        Me.btnSelectPart.Name = "btnSelectPart"
        Me.btnSelectPart.Text = "SELECT PART"
        Me.btnSelectPart.Size = New System.Drawing.Size(120, 40)
        Me.btnLoadBack.Name = "btnLoadBack"
        Me.btnLoadBack.Text = "LOAD"
        Me.btnLoadBack.Size = New System.Drawing.Size(120, 40)
        Me.btnLoadTop.Name = "btnLoadTop"
        Me.btnLoadTop.Text = "LOAD"
        Me.btnLoadTop.Size = New System.Drawing.Size(120, 40)
        Me.txtTopDia.Name = "txtTopDia"
        Me.txtFrontDia.Name = "txtFrontDia"
        Me.txtBottomDia.Name = "txtBottomDia"
        Me.txtBackDia.Name = "txtBackDia"
        Me.btnLoadFront.Name = "btnLoadFront"
        Me.btnLoadFront.Text = "LOAD"
        Me.btnLoadFront.Size = New System.Drawing.Size(120, 40)
        Me.btnLoadBottom.Name = "btnLoadBottom"
        Me.btnLoadBottom.Text = "LOAD"
        Me.btnLoadBottom.Size = New System.Drawing.Size(120, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "MEASURED LENGTH"
        Me.Label33.AutoSize = True
        Me.txtMeasuredLength.Name = "txtMeasuredLength"
        Me.btnBackIPlane.Name = "btnBackIPlane"
        Me.btnBackIPlane.Text = "BACK IPLANE"
        Me.btnBackIPlane.Size = New System.Drawing.Size(120, 40)
        Me.btnTopIPlane.Name = "btnTopIPlane"
        Me.btnTopIPlane.Text = "TOP IPLANE"
        Me.btnTopIPlane.Size = New System.Drawing.Size(120, 40)
        Me.txtTopIPlane.Name = "txtTopIPlane"
        Me.btnFrontIPlane.Name = "btnFrontIPlane"
        Me.btnFrontIPlane.Text = "FRONT IPLANE"
        Me.btnFrontIPlane.Size = New System.Drawing.Size(120, 40)
        Me.txtFrontIPlane.Name = "txtFrontIPlane"
        Me.btnBottomIPlane.Name = "btnBottomIPlane"
        Me.btnBottomIPlane.Text = "BOTTOM IPLANE"
        Me.btnBottomIPlane.Size = New System.Drawing.Size(120, 40)
        Me.txtBottomIPlane.Name = "txtBottomIPlane"
        Me.txtBackIPlane.Name = "txtBackIPlane"
        Me.tsBackTap.Name = "tsBackTap"
        Me.tsBottomTap.Name = "tsBottomTap"
        Me.tsFrontTap.Name = "tsFrontTap"
        Me.tsTopTap.Name = "tsTopTap"
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "LABEL4"
        Me.Label4.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "LABEL1"
        Me.Label1.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "LABEL34"
        Me.Label34.AutoSize = True
        Me.txtBackX.Name = "txtBackX"
        Me.txtBottomZ.Name = "txtBottomZ"
        Me.txtFrontX.Name = "txtFrontX"
        Me.txtTopZ.Name = "txtTopZ"
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "LABEL32"
        Me.Label32.AutoSize = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "SAVE"
        Me.btnSave.Size = New System.Drawing.Size(120, 40)
        Me.txtBackDimpleDepth.Name = "txtBackDimpleDepth"
        Me.txtBottomDimpleDepth.Name = "txtBottomDimpleDepth"
        Me.txtFrontDimpleDepth.Name = "txtFrontDimpleDepth"
        Me.txtTopDimpleDepth.Name = "txtTopDimpleDepth"
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "DIMPLE DEPTH"
        Me.Label11.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "DIMPLE DEPTH"
        Me.Label10.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "DIMPLE DEPTH"
        Me.Label9.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "DIMPLE DEPTH"
        Me.Label6.AutoSize = True
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Text = "RESET"
        Me.btnReset.Size = New System.Drawing.Size(120, 40)
        Me.txtTopCollet.Name = "txtTopCollet"
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "COLLET"
        Me.Label13.AutoSize = True
        Me.txtFrontCollet.Name = "txtFrontCollet"
        Me.txtBottomCollet.Name = "txtBottomCollet"
        Me.txtBackCollet.Name = "txtBackCollet"
        Me.btnTrim.Name = "btnTrim"
        Me.btnTrim.Text = "TRIM"
        Me.btnTrim.Size = New System.Drawing.Size(120, 40)
        Me.txtTrim.Name = "txtTrim"
        Me.txtCutLength.Name = "txtCutLength"
        Me.btnCutLength.Name = "btnCutLength"
        Me.btnCutLength.Text = "CUT LENGTH"
        Me.btnCutLength.Size = New System.Drawing.Size(120, 40)
        Me.txtSawSetting.Name = "txtSawSetting"
        Me.btnSawSetting.Name = "btnSawSetting"
        Me.btnSawSetting.Text = "SAW SETTING"
        Me.btnSawSetting.Size = New System.Drawing.Size(120, 40)
        Me.txtQty.Name = "txtQty"
        Me.btnQty.Name = "btnQty"
        Me.btnQty.Text = "QTY"
        Me.btnQty.Size = New System.Drawing.Size(120, 40)
        Me.btnResetControls.Name = "btnResetControls"
        Me.btnResetControls.Text = "RESET CONTROLS"
        Me.btnResetControls.Size = New System.Drawing.Size(120, 40)
        Me.btnManualAdjustment.Name = "btnManualAdjustment"
        Me.btnManualAdjustment.Text = "MANUAL ADJUSTMENT"
        Me.btnManualAdjustment.Size = New System.Drawing.Size(120, 40)
        Me.btnCalibrateFixture.Name = "btnCalibrateFixture"
        Me.btnCalibrateFixture.Text = "CALIBRATE FIXTURE"
        Me.btnCalibrateFixture.Size = New System.Drawing.Size(120, 40)
        Me.tsUseOil.Name = "tsUseOil"
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "USE OIL"
        Me.Label14.AutoSize = True
        Me.tsUseUnloader.Name = "tsUseUnloader"
        Me.lblUseUnloader.Name = "lblUseUnloader"
        Me.lblUseUnloader.Text = "USE UNLOADER"
        Me.lblUseUnloader.AutoSize = True
        Me.tlpSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSetup.RowCount = 4
        Me.tlpSetup.ColumnCount = 1
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMeasuredValues.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMeasuredValues.RowCount = 4
        Me.tlpMeasuredValues.ColumnCount = 1
        Me.tlpSetup2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tlpSetup2.RowCount = 1
        Me.tlpSetup2.ColumnCount = 8
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.btnEnterValues)
        pnlControls.Controls.Add(Me.Label3)
        pnlControls.Controls.Add(Me.Label8)
        pnlControls.Controls.Add(Me.btnExit)
        pnlControls.Controls.Add(Me.ctlMainMenuButton2)
        pnlControls.Controls.Add(Me.ctlBackButton2)
        pnlControls.Controls.Add(Me.lblStatus)
        pnlControls.Controls.Add(Me.cboToolNameBack)
        pnlControls.Controls.Add(Me.cboToolNameBottom)
        pnlControls.Controls.Add(Me.cboToolNameTOP)
        pnlControls.Controls.Add(Me.cboToolNameFront)
        pnlControls.Controls.Add(Me.Label7)
        pnlControls.Controls.Add(Me.cboHSKChuckTOP)
        pnlControls.Controls.Add(Me.cboHSKChuckBack)
        pnlControls.Controls.Add(Me.cboHSKChuckBottom)
        pnlControls.Controls.Add(Me.cboHSKChuckFront)
        pnlControls.Controls.Add(Me.Label12)
        pnlControls.Controls.Add(Me.Label2)
        pnlControls.Controls.Add(Me.Label27)
        pnlControls.Controls.Add(Me.Label26)
        pnlControls.Controls.Add(Me.Label25)
        pnlControls.Controls.Add(Me.Label24)
        pnlControls.Controls.Add(Me.txtBackDepth)
        pnlControls.Controls.Add(Me.txtBottomDepth)
        pnlControls.Controls.Add(Me.txtFrontDepth)
        pnlControls.Controls.Add(Me.txtTopDepth)
        pnlControls.Controls.Add(Me.Label20)
        pnlControls.Controls.Add(Me.txtBackY)
        pnlControls.Controls.Add(Me.txtBottomY)
        pnlControls.Controls.Add(Me.txtFrontY)
        pnlControls.Controls.Add(Me.txtTopY)
        pnlControls.Controls.Add(Me.Label15)
        pnlControls.Controls.Add(Me.txtBackZ)
        pnlControls.Controls.Add(Me.txtTopX)
        pnlControls.Controls.Add(Me.Label5)
        pnlControls.Controls.Add(Me.txtFrontZ)
        pnlControls.Controls.Add(Me.txtBottomX)
        pnlControls.Controls.Add(Me.tsBackON)
        pnlControls.Controls.Add(Me.tsBottomON)
        pnlControls.Controls.Add(Me.tsFrontON)
        pnlControls.Controls.Add(Me.tsTopON)
        pnlControls.Controls.Add(Me.btnUpdateSettings)
        pnlControls.Controls.Add(Me.btnStart)
        pnlControls.Controls.Add(Me.Label28)
        pnlControls.Controls.Add(Me.Label29)
        pnlControls.Controls.Add(Me.Label30)
        pnlControls.Controls.Add(Me.Label31)
        pnlControls.Controls.Add(Me.txtBackMeasuredY)
        pnlControls.Controls.Add(Me.txtBottomMeasuredY)
        pnlControls.Controls.Add(Me.txtFrontMeasuredY)
        pnlControls.Controls.Add(Me.txtTopMeasuredY)
        pnlControls.Controls.Add(Me.Label36)
        pnlControls.Controls.Add(Me.Label37)
        pnlControls.Controls.Add(Me.Label38)
        pnlControls.Controls.Add(Me.Label39)
        pnlControls.Controls.Add(Me.txtBackMeasuredZ)
        pnlControls.Controls.Add(Me.Label48)
        pnlControls.Controls.Add(Me.txtTopMeasuredX)
        pnlControls.Controls.Add(Me.Label49)
        pnlControls.Controls.Add(Me.Label50)
        pnlControls.Controls.Add(Me.Label51)
        pnlControls.Controls.Add(Me.txtFrontMeasuredZ)
        pnlControls.Controls.Add(Me.txtBottomMeasuredX)
        pnlControls.Controls.Add(Me.txtDepth)
        pnlControls.Controls.Add(Me.btnDepth)
        pnlControls.Controls.Add(Me.txtHeight)
        pnlControls.Controls.Add(Me.btnHeight)
        pnlControls.Controls.Add(Me.txtStockSize)
        pnlControls.Controls.Add(Me.btnPartLength)
        pnlControls.Controls.Add(Me.btnSelectPart)
        pnlControls.Controls.Add(Me.btnLoadBack)
        pnlControls.Controls.Add(Me.btnLoadTop)
        pnlControls.Controls.Add(Me.txtTopDia)
        pnlControls.Controls.Add(Me.txtFrontDia)
        pnlControls.Controls.Add(Me.txtBottomDia)
        pnlControls.Controls.Add(Me.txtBackDia)
        pnlControls.Controls.Add(Me.btnLoadFront)
        pnlControls.Controls.Add(Me.btnLoadBottom)
        pnlControls.Controls.Add(Me.Label33)
        pnlControls.Controls.Add(Me.txtMeasuredLength)
        pnlControls.Controls.Add(Me.btnBackIPlane)
        pnlControls.Controls.Add(Me.btnTopIPlane)
        pnlControls.Controls.Add(Me.txtTopIPlane)
        pnlControls.Controls.Add(Me.btnFrontIPlane)
        pnlControls.Controls.Add(Me.txtFrontIPlane)
        pnlControls.Controls.Add(Me.btnBottomIPlane)
        pnlControls.Controls.Add(Me.txtBottomIPlane)
        pnlControls.Controls.Add(Me.txtBackIPlane)
        pnlControls.Controls.Add(Me.tsBackTap)
        pnlControls.Controls.Add(Me.tsBottomTap)
        pnlControls.Controls.Add(Me.tsFrontTap)
        pnlControls.Controls.Add(Me.tsTopTap)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.Label1)
        pnlControls.Controls.Add(Me.Label34)
        pnlControls.Controls.Add(Me.txtBackX)
        pnlControls.Controls.Add(Me.txtBottomZ)
        pnlControls.Controls.Add(Me.txtFrontX)
        pnlControls.Controls.Add(Me.txtTopZ)
        pnlControls.Controls.Add(Me.Label32)
        pnlControls.Controls.Add(Me.btnSave)
        pnlControls.Controls.Add(Me.txtBackDimpleDepth)
        pnlControls.Controls.Add(Me.txtBottomDimpleDepth)
        pnlControls.Controls.Add(Me.txtFrontDimpleDepth)
        pnlControls.Controls.Add(Me.txtTopDimpleDepth)
        pnlControls.Controls.Add(Me.Label11)
        pnlControls.Controls.Add(Me.Label10)
        pnlControls.Controls.Add(Me.Label9)
        pnlControls.Controls.Add(Me.Label6)
        pnlControls.Controls.Add(Me.btnReset)
        pnlControls.Controls.Add(Me.txtTopCollet)
        pnlControls.Controls.Add(Me.Label13)
        pnlControls.Controls.Add(Me.txtFrontCollet)
        pnlControls.Controls.Add(Me.txtBottomCollet)
        pnlControls.Controls.Add(Me.txtBackCollet)
        pnlControls.Controls.Add(Me.btnTrim)
        pnlControls.Controls.Add(Me.txtTrim)
        pnlControls.Controls.Add(Me.txtCutLength)
        pnlControls.Controls.Add(Me.btnCutLength)
        pnlControls.Controls.Add(Me.txtSawSetting)
        pnlControls.Controls.Add(Me.btnSawSetting)
        pnlControls.Controls.Add(Me.txtQty)
        pnlControls.Controls.Add(Me.btnQty)
        pnlControls.Controls.Add(Me.btnResetControls)
        pnlControls.Controls.Add(Me.btnManualAdjustment)
        pnlControls.Controls.Add(Me.btnCalibrateFixture)
        pnlControls.Controls.Add(Me.tsUseOil)
        pnlControls.Controls.Add(Me.Label14)
        pnlControls.Controls.Add(Me.tsUseUnloader)
        pnlControls.Controls.Add(Me.lblUseUnloader)
        Me.Controls.Add(pnlControls)
        pnlControls.SendToBack()
        Me.Name = "ctlCalibrateDrills"
        Me.Size = New System.Drawing.Size(1022, 766)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
