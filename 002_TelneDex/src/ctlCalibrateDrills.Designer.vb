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
End Class
