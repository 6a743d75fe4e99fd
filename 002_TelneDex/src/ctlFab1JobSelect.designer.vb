Partial Class ctlFab1JobSelect
    Inherits BaseUC

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tlpBottomMenu As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Public WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents btnMergeList As Button
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents btnSelectList As Button
    Friend WithEvents ctlMainMenuButton1 As ctlMainMenuButton
    Friend WithEvents ctlBackButton1 As ctlBackButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCreateList As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btnScrollDown As Button
    Friend WithEvents btnScrollUp As Button
    Friend WithEvents tsFabsOnly As JCS.ToggleSwitch
    Friend WithEvents lblFabsOnly As Label
    Friend WithEvents btnRename As Button
    Private WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnPrideLixDB As Button
    Friend WithEvents btnRecut As Button
    Friend WithEvents chkDefaultMerge As CheckBox
    Friend WithEvents chkUseCustom As CheckBox
    Friend WithEvents chkShowComplete As CheckBox
    Friend WithEvents btnMarkComplete As Button
    Friend WithEvents btnRunTime As Button
    Friend WithEvents btnRefresh As Button
    Friend WithEvents MouseDownTimer As Timer
    Friend WithEvents tmrEstimate As Timer
    Friend WithEvents btnCancelOrder As Button
    Friend WithEvents tsBevelOpt As JCS.ToggleSwitch
    Friend WithEvents Label2 As Label
    Friend WithEvents tsIgnoreBatch As JCS.ToggleSwitch
    Friend WithEvents lblIgnoreBatch As Label
    Friend WithEvents btnSendOrder As Button
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cboMergeProfiles As ComboBox
    Friend WithEvents btnStickMode As Button
    Friend WithEvents btnDoorMode As Button
    Friend WithEvents chkMergeToUseRobot As CheckBox

    Public Shared bCreateCutlist As Boolean = False
End Class
