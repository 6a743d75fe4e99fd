Partial Class frmTesting
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnHomePusher = New System.Windows.Forms.Button()
        Me.btnHomeDrills = New System.Windows.Forms.Button()
        Me.btnHomeSaw = New System.Windows.Forms.Button()
        Me.btnTestPusher = New System.Windows.Forms.Button()
        Me.txtPusherQty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStrokeQty = New System.Windows.Forms.TextBox()
        Me.btnTestStroke = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTopQty = New System.Windows.Forms.TextBox()
        Me.btnTestTop = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAngleQty = New System.Windows.Forms.TextBox()
        Me.btnTestAngle = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFrontQty = New System.Windows.Forms.TextBox()
        Me.btnTestFront = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBottomQty = New System.Windows.Forms.TextBox()
        Me.btnTestBottom = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBackQty = New System.Windows.Forms.TextBox()
        Me.btnTestBack = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDrillsQty = New System.Windows.Forms.TextBox()
        Me.btnTestAllDrills = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPlungerQty = New System.Windows.Forms.TextBox()
        Me.btnPlunger = New System.Windows.Forms.Button()
        Me.btnSawOiler = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFabOilerQty = New System.Windows.Forms.TextBox()
        Me.btnFabOilers = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTopOilerQty = New System.Windows.Forms.TextBox()
        Me.btnTopOiler = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFrontOilerQty = New System.Windows.Forms.TextBox()
        Me.btnFrontOiler = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBottomOilerQty = New System.Windows.Forms.TextBox()
        Me.btnBottomOiler = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBackOilerQty = New System.Windows.Forms.TextBox()
        Me.btnBackOiler = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAngleAcc = New System.Windows.Forms.TextBox()
        Me.btnAngleAcc = New System.Windows.Forms.Button()
        Me.txtAngleVel = New System.Windows.Forms.TextBox()
        Me.btnAngleVel = New System.Windows.Forms.Button()
        Me.txtStrokeAcc = New System.Windows.Forms.TextBox()
        Me.btnStrokeAcc = New System.Windows.Forms.Button()
        Me.txtStrokeVel = New System.Windows.Forms.TextBox()
        Me.btnStrokeVel = New System.Windows.Forms.Button()
        Me.txtZAcc = New System.Windows.Forms.TextBox()
        Me.btnZAcc = New System.Windows.Forms.Button()
        Me.txtZVel = New System.Windows.Forms.TextBox()
        Me.btnZVel = New System.Windows.Forms.Button()
        Me.txtXYAcc = New System.Windows.Forms.TextBox()
        Me.btnXYAcc = New System.Windows.Forms.Button()
        Me.txtXYVel = New System.Windows.Forms.TextBox()
        Me.btnXYVel = New System.Windows.Forms.Button()
        Me.txtPusherAcc = New System.Windows.Forms.TextBox()
        Me.btnPusherAcc = New System.Windows.Forms.Button()
        Me.txtPusherVel = New System.Windows.Forms.TextBox()
        Me.btnPusherVel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBackRPM = New System.Windows.Forms.Label()
        Me.btnBackDrill = New System.Windows.Forms.Button()
        Me.txtBackDrill = New System.Windows.Forms.TextBox()
        Me.btnTopDrill = New System.Windows.Forms.Button()
        Me.btnFrontDrill = New System.Windows.Forms.Button()
        Me.btnBottomDrill = New System.Windows.Forms.Button()
        Me.txtTopDrill = New System.Windows.Forms.TextBox()
        Me.lblTopRPM = New System.Windows.Forms.Label()
        Me.lblFrontRPM = New System.Windows.Forms.Label()
        Me.txtFrontDrill = New System.Windows.Forms.TextBox()
        Me.lblBottomRPM = New System.Windows.Forms.Label()
        Me.txtBottomDrill = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtConveyorQty = New System.Windows.Forms.TextBox()
        Me.btnTestConveyor = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtVClampQty = New System.Windows.Forms.TextBox()
        Me.btnTestVClamps = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtHClampsQty = New System.Windows.Forms.TextBox()
        Me.btnTestHClamps = New System.Windows.Forms.Button()
        Me.tsSkipPusherMoves = New JCS.ToggleSwitch()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblPusherCount = New System.Windows.Forms.Label()
        Me.lblStrokeCount = New System.Windows.Forms.Label()
        Me.lblAngleCount = New System.Windows.Forms.Label()
        Me.lblTopCount = New System.Windows.Forms.Label()
        Me.lblFrontCount = New System.Windows.Forms.Label()
        Me.lblBottomCount = New System.Windows.Forms.Label()
        Me.lblBackCount = New System.Windows.Forms.Label()
        Me.lblAllDrillsCount = New System.Windows.Forms.Label()
        Me.lblPlungerCount = New System.Windows.Forms.Label()
        Me.lblTopOilerCount = New System.Windows.Forms.Label()
        Me.lblFrontOilerCount = New System.Windows.Forms.Label()
        Me.lblBotOilerCount = New System.Windows.Forms.Label()
        Me.lblBackOilerCount = New System.Windows.Forms.Label()
        Me.lblFabOilerCount = New System.Windows.Forms.Label()
        Me.lblConveyorLiftCount = New System.Windows.Forms.Label()
        Me.lblHClampsCount = New System.Windows.Forms.Label()
        Me.lblVClampsCount = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnConveyor = New System.Windows.Forms.Button()
        Me.txtConveyorDisance = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gbTestSettings = New System.Windows.Forms.GroupBox()
        Me.tsSkipRemovePart = New JCS.ToggleSwitch()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tsSkipSawStroke = New JCS.ToggleSwitch()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tsSkipEjectDrop = New JCS.ToggleSwitch()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tsSkipAutoloader = New JCS.ToggleSwitch()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tsAutoStartNextPart = New JCS.ToggleSwitch()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tsTestRun = New JCS.ToggleSwitch()
        Me.gbTorqueMove = New System.Windows.Forms.GroupBox()
        Me.btnCancelTorqueMove = New System.Windows.Forms.Button()
        Me.btnTorqueMove = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTMPosition = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtTMTorqueVal = New System.Windows.Forms.TextBox()
        Me.cbMotors = New System.Windows.Forms.ComboBox()
        Me.btnTMAutoTest = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.btnHomePusher.Name = "btnHomePusher"
        Me.btnHomePusher.Text = "HOME PUSHER"
        Me.btnHomePusher.Size = New System.Drawing.Size(120, 40)
        Me.btnHomeDrills.Name = "btnHomeDrills"
        Me.btnHomeDrills.Text = "HOME DRILLS"
        Me.btnHomeDrills.Size = New System.Drawing.Size(120, 40)
        Me.btnHomeSaw.Name = "btnHomeSaw"
        Me.btnHomeSaw.Text = "HOME SAW"
        Me.btnHomeSaw.Size = New System.Drawing.Size(120, 40)
        Me.btnTestPusher.Name = "btnTestPusher"
        Me.btnTestPusher.Text = "TEST PUSHER"
        Me.btnTestPusher.Size = New System.Drawing.Size(120, 40)
        Me.txtPusherQty.Name = "txtPusherQty"
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "PUSHER QTY"
        Me.Label1.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "STROKE QTY"
        Me.Label2.AutoSize = True
        Me.txtStrokeQty.Name = "txtStrokeQty"
        Me.btnTestStroke.Name = "btnTestStroke"
        Me.btnTestStroke.Text = "TEST STROKE"
        Me.btnTestStroke.Size = New System.Drawing.Size(120, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "TOP QTY"
        Me.Label3.AutoSize = True
        Me.txtTopQty.Name = "txtTopQty"
        Me.btnTestTop.Name = "btnTestTop"
        Me.btnTestTop.Text = "TEST TOP"
        Me.btnTestTop.Size = New System.Drawing.Size(120, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "ANGLE QTY"
        Me.Label4.AutoSize = True
        Me.txtAngleQty.Name = "txtAngleQty"
        Me.btnTestAngle.Name = "btnTestAngle"
        Me.btnTestAngle.Text = "TEST ANGLE"
        Me.btnTestAngle.Size = New System.Drawing.Size(120, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "FRONT QTY"
        Me.Label5.AutoSize = True
        Me.txtFrontQty.Name = "txtFrontQty"
        Me.btnTestFront.Name = "btnTestFront"
        Me.btnTestFront.Text = "TEST FRONT"
        Me.btnTestFront.Size = New System.Drawing.Size(120, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "BOTTOM QTY"
        Me.Label6.AutoSize = True
        Me.txtBottomQty.Name = "txtBottomQty"
        Me.btnTestBottom.Name = "btnTestBottom"
        Me.btnTestBottom.Text = "TEST BOTTOM"
        Me.btnTestBottom.Size = New System.Drawing.Size(120, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "BACK QTY"
        Me.Label7.AutoSize = True
        Me.txtBackQty.Name = "txtBackQty"
        Me.btnTestBack.Name = "btnTestBack"
        Me.btnTestBack.Text = "TEST BACK"
        Me.btnTestBack.Size = New System.Drawing.Size(120, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "DRILLS QTY"
        Me.Label8.AutoSize = True
        Me.txtDrillsQty.Name = "txtDrillsQty"
        Me.btnTestAllDrills.Name = "btnTestAllDrills"
        Me.btnTestAllDrills.Text = "TEST ALL DRILLS"
        Me.btnTestAllDrills.Size = New System.Drawing.Size(120, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "PLUNGER QTY"
        Me.Label9.AutoSize = True
        Me.txtPlungerQty.Name = "txtPlungerQty"
        Me.btnPlunger.Name = "btnPlunger"
        Me.btnPlunger.Text = "PLUNGER"
        Me.btnPlunger.Size = New System.Drawing.Size(120, 40)
        Me.btnSawOiler.Name = "btnSawOiler"
        Me.btnSawOiler.Text = "SAW OILER"
        Me.btnSawOiler.Size = New System.Drawing.Size(120, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "FAB OILER QTY"
        Me.Label10.AutoSize = True
        Me.txtFabOilerQty.Name = "txtFabOilerQty"
        Me.btnFabOilers.Name = "btnFabOilers"
        Me.btnFabOilers.Text = "FAB OILERS"
        Me.btnFabOilers.Size = New System.Drawing.Size(120, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "TOP OILER QTY"
        Me.Label12.AutoSize = True
        Me.txtTopOilerQty.Name = "txtTopOilerQty"
        Me.btnTopOiler.Name = "btnTopOiler"
        Me.btnTopOiler.Text = "TOP OILER"
        Me.btnTopOiler.Size = New System.Drawing.Size(120, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "FRONT OILER QTY"
        Me.Label13.AutoSize = True
        Me.txtFrontOilerQty.Name = "txtFrontOilerQty"
        Me.btnFrontOiler.Name = "btnFrontOiler"
        Me.btnFrontOiler.Text = "FRONT OILER"
        Me.btnFrontOiler.Size = New System.Drawing.Size(120, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "BOTTOM OILER QTY"
        Me.Label14.AutoSize = True
        Me.txtBottomOilerQty.Name = "txtBottomOilerQty"
        Me.btnBottomOiler.Name = "btnBottomOiler"
        Me.btnBottomOiler.Text = "BOTTOM OILER"
        Me.btnBottomOiler.Size = New System.Drawing.Size(120, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "BACK OILER QTY"
        Me.Label15.AutoSize = True
        Me.txtBackOilerQty.Name = "txtBackOilerQty"
        Me.btnBackOiler.Name = "btnBackOiler"
        Me.btnBackOiler.Text = "BACK OILER"
        Me.btnBackOiler.Size = New System.Drawing.Size(120, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "GROUP BOX1"
        Me.txtAngleAcc.Name = "txtAngleAcc"
        Me.btnAngleAcc.Name = "btnAngleAcc"
        Me.btnAngleAcc.Text = "ANGLE ACC"
        Me.btnAngleAcc.Size = New System.Drawing.Size(120, 40)
        Me.txtAngleVel.Name = "txtAngleVel"
        Me.btnAngleVel.Name = "btnAngleVel"
        Me.btnAngleVel.Text = "ANGLE VEL"
        Me.btnAngleVel.Size = New System.Drawing.Size(120, 40)
        Me.txtStrokeAcc.Name = "txtStrokeAcc"
        Me.btnStrokeAcc.Name = "btnStrokeAcc"
        Me.btnStrokeAcc.Text = "STROKE ACC"
        Me.btnStrokeAcc.Size = New System.Drawing.Size(120, 40)
        Me.txtStrokeVel.Name = "txtStrokeVel"
        Me.btnStrokeVel.Name = "btnStrokeVel"
        Me.btnStrokeVel.Text = "STROKE VEL"
        Me.btnStrokeVel.Size = New System.Drawing.Size(120, 40)
        Me.txtZAcc.Name = "txtZAcc"
        Me.btnZAcc.Name = "btnZAcc"
        Me.btnZAcc.Text = "ZACC"
        Me.btnZAcc.Size = New System.Drawing.Size(120, 40)
        Me.txtZVel.Name = "txtZVel"
        Me.btnZVel.Name = "btnZVel"
        Me.btnZVel.Text = "ZVEL"
        Me.btnZVel.Size = New System.Drawing.Size(120, 40)
        Me.txtXYAcc.Name = "txtXYAcc"
        Me.btnXYAcc.Name = "btnXYAcc"
        Me.btnXYAcc.Text = "XYACC"
        Me.btnXYAcc.Size = New System.Drawing.Size(120, 40)
        Me.txtXYVel.Name = "txtXYVel"
        Me.btnXYVel.Name = "btnXYVel"
        Me.btnXYVel.Text = "XYVEL"
        Me.btnXYVel.Size = New System.Drawing.Size(120, 40)
        Me.txtPusherAcc.Name = "txtPusherAcc"
        Me.btnPusherAcc.Name = "btnPusherAcc"
        Me.btnPusherAcc.Text = "PUSHER ACC"
        Me.btnPusherAcc.Size = New System.Drawing.Size(120, 40)
        Me.txtPusherVel.Name = "txtPusherVel"
        Me.btnPusherVel.Name = "btnPusherVel"
        Me.btnPusherVel.Text = "PUSHER VEL"
        Me.btnPusherVel.Size = New System.Drawing.Size(120, 40)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.lblBackRPM.Name = "lblBackRPM"
        Me.lblBackRPM.Text = "BACK RPM"
        Me.lblBackRPM.AutoSize = True
        Me.btnBackDrill.Name = "btnBackDrill"
        Me.btnBackDrill.Text = "BACK DRILL"
        Me.btnBackDrill.Size = New System.Drawing.Size(120, 40)
        Me.txtBackDrill.Name = "txtBackDrill"
        Me.btnTopDrill.Name = "btnTopDrill"
        Me.btnTopDrill.Text = "TOP DRILL"
        Me.btnTopDrill.Size = New System.Drawing.Size(120, 40)
        Me.btnFrontDrill.Name = "btnFrontDrill"
        Me.btnFrontDrill.Text = "FRONT DRILL"
        Me.btnFrontDrill.Size = New System.Drawing.Size(120, 40)
        Me.btnBottomDrill.Name = "btnBottomDrill"
        Me.btnBottomDrill.Text = "BOTTOM DRILL"
        Me.btnBottomDrill.Size = New System.Drawing.Size(120, 40)
        Me.txtTopDrill.Name = "txtTopDrill"
        Me.lblTopRPM.Name = "lblTopRPM"
        Me.lblTopRPM.Text = "TOP RPM"
        Me.lblTopRPM.AutoSize = True
        Me.lblFrontRPM.Name = "lblFrontRPM"
        Me.lblFrontRPM.Text = "FRONT RPM"
        Me.lblFrontRPM.AutoSize = True
        Me.txtFrontDrill.Name = "txtFrontDrill"
        Me.lblBottomRPM.Name = "lblBottomRPM"
        Me.lblBottomRPM.Text = "BOTTOM RPM"
        Me.lblBottomRPM.AutoSize = True
        Me.txtBottomDrill.Name = "txtBottomDrill"
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "CONVEYOR QTY"
        Me.Label16.AutoSize = True
        Me.txtConveyorQty.Name = "txtConveyorQty"
        Me.btnTestConveyor.Name = "btnTestConveyor"
        Me.btnTestConveyor.Text = "TEST CONVEYOR"
        Me.btnTestConveyor.Size = New System.Drawing.Size(120, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "VCLAMP QTY"
        Me.Label17.AutoSize = True
        Me.txtVClampQty.Name = "txtVClampQty"
        Me.btnTestVClamps.Name = "btnTestVClamps"
        Me.btnTestVClamps.Text = "TEST VCLAMPS"
        Me.btnTestVClamps.Size = New System.Drawing.Size(120, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "HCLAMPS QTY"
        Me.Label18.AutoSize = True
        Me.txtHClampsQty.Name = "txtHClampsQty"
        Me.btnTestHClamps.Name = "btnTestHClamps"
        Me.btnTestHClamps.Text = "TEST HCLAMPS"
        Me.btnTestHClamps.Size = New System.Drawing.Size(120, 40)
        Me.tsSkipPusherMoves.Name = "tsSkipPusherMoves"
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "SKIP PUSHER MOVES"
        Me.Label19.AutoSize = True
        Me.lblPusherCount.Name = "lblPusherCount"
        Me.lblPusherCount.Text = "PUSHER COUNT"
        Me.lblPusherCount.AutoSize = True
        Me.lblStrokeCount.Name = "lblStrokeCount"
        Me.lblStrokeCount.Text = "STROKE COUNT"
        Me.lblStrokeCount.AutoSize = True
        Me.lblAngleCount.Name = "lblAngleCount"
        Me.lblAngleCount.Text = "ANGLE COUNT"
        Me.lblAngleCount.AutoSize = True
        Me.lblTopCount.Name = "lblTopCount"
        Me.lblTopCount.Text = "TOP COUNT"
        Me.lblTopCount.AutoSize = True
        Me.lblFrontCount.Name = "lblFrontCount"
        Me.lblFrontCount.Text = "FRONT COUNT"
        Me.lblFrontCount.AutoSize = True
        Me.lblBottomCount.Name = "lblBottomCount"
        Me.lblBottomCount.Text = "BOTTOM COUNT"
        Me.lblBottomCount.AutoSize = True
        Me.lblBackCount.Name = "lblBackCount"
        Me.lblBackCount.Text = "BACK COUNT"
        Me.lblBackCount.AutoSize = True
        Me.lblAllDrillsCount.Name = "lblAllDrillsCount"
        Me.lblAllDrillsCount.Text = "ALL DRILLS COUNT"
        Me.lblAllDrillsCount.AutoSize = True
        Me.lblPlungerCount.Name = "lblPlungerCount"
        Me.lblPlungerCount.Text = "PLUNGER COUNT"
        Me.lblPlungerCount.AutoSize = True
        Me.lblTopOilerCount.Name = "lblTopOilerCount"
        Me.lblTopOilerCount.Text = "TOP OILER COUNT"
        Me.lblTopOilerCount.AutoSize = True
        Me.lblFrontOilerCount.Name = "lblFrontOilerCount"
        Me.lblFrontOilerCount.Text = "FRONT OILER COUNT"
        Me.lblFrontOilerCount.AutoSize = True
        Me.lblBotOilerCount.Name = "lblBotOilerCount"
        Me.lblBotOilerCount.Text = "BOT OILER COUNT"
        Me.lblBotOilerCount.AutoSize = True
        Me.lblBackOilerCount.Name = "lblBackOilerCount"
        Me.lblBackOilerCount.Text = "BACK OILER COUNT"
        Me.lblBackOilerCount.AutoSize = True
        Me.lblFabOilerCount.Name = "lblFabOilerCount"
        Me.lblFabOilerCount.Text = "FAB OILER COUNT"
        Me.lblFabOilerCount.AutoSize = True
        Me.lblConveyorLiftCount.Name = "lblConveyorLiftCount"
        Me.lblConveyorLiftCount.Text = "CONVEYOR LIFT COUNT"
        Me.lblConveyorLiftCount.AutoSize = True
        Me.lblHClampsCount.Name = "lblHClampsCount"
        Me.lblHClampsCount.Text = "HCLAMPS COUNT"
        Me.lblHClampsCount.AutoSize = True
        Me.lblVClampsCount.Name = "lblVClampsCount"
        Me.lblVClampsCount.Text = "VCLAMPS COUNT"
        Me.lblVClampsCount.AutoSize = True
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Text = "STOP"
        Me.btnStop.Size = New System.Drawing.Size(120, 40)
        Me.btnConveyor.Name = "btnConveyor"
        Me.btnConveyor.Text = "CONVEYOR"
        Me.btnConveyor.Size = New System.Drawing.Size(120, 40)
        Me.txtConveyorDisance.Name = "txtConveyorDisance"
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "CONVEYOR DISTANCE"
        Me.Label20.AutoSize = True
        Me.gbTestSettings.Name = "gbTestSettings"
        Me.gbTestSettings.Text = "TEST SETTINGS"
        Me.tsSkipRemovePart.Name = "tsSkipRemovePart"
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "SKIP REMOVE PART"
        Me.Label11.AutoSize = True
        Me.tsSkipSawStroke.Name = "tsSkipSawStroke"
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "SKIP SAW STROKE"
        Me.Label24.AutoSize = True
        Me.tsSkipEjectDrop.Name = "tsSkipEjectDrop"
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "SKIP EJECT DROP"
        Me.Label23.AutoSize = True
        Me.tsSkipAutoloader.Name = "tsSkipAutoloader"
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "SKIP AUTOLOADER"
        Me.Label22.AutoSize = True
        Me.tsAutoStartNextPart.Name = "tsAutoStartNextPart"
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "AUTO START NEXT PART"
        Me.Label25.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "TEST RUN"
        Me.Label21.AutoSize = True
        Me.tsTestRun.Name = "tsTestRun"
        Me.gbTorqueMove.Name = "gbTorqueMove"
        Me.gbTorqueMove.Text = "TORQUE MOVE"
        Me.btnCancelTorqueMove.Name = "btnCancelTorqueMove"
        Me.btnCancelTorqueMove.Text = "CANCEL TORQUE MOVE"
        Me.btnCancelTorqueMove.Size = New System.Drawing.Size(120, 40)
        Me.btnTorqueMove.Name = "btnTorqueMove"
        Me.btnTorqueMove.Text = "TORQUE MOVE"
        Me.btnTorqueMove.Size = New System.Drawing.Size(120, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "POSITION"
        Me.Label27.AutoSize = True
        Me.txtTMPosition.Name = "txtTMPosition"
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "TORQUE"
        Me.Label26.AutoSize = True
        Me.txtTMTorqueVal.Name = "txtTMTorqueVal"
        Me.cbMotors.Name = "cbMotors"
        Me.btnTMAutoTest.Name = "btnTMAutoTest"
        Me.btnTMAutoTest.Text = "TMAUTO TEST"
        Me.btnTMAutoTest.Size = New System.Drawing.Size(120, 40)
        'Controls without a place in the layout above are listed in this panel.
        Dim pnlControls As New System.Windows.Forms.FlowLayoutPanel()
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.AutoScroll = True
        pnlControls.Controls.Add(Me.btnHomePusher)
        pnlControls.Controls.Add(Me.btnHomeDrills)
        pnlControls.Controls.Add(Me.btnHomeSaw)
        pnlControls.Controls.Add(Me.btnTestPusher)
        pnlControls.Controls.Add(Me.txtPusherQty)
        pnlControls.Controls.Add(Me.Label1)
        pnlControls.Controls.Add(Me.Label2)
        pnlControls.Controls.Add(Me.txtStrokeQty)
        pnlControls.Controls.Add(Me.btnTestStroke)
        pnlControls.Controls.Add(Me.Label3)
        pnlControls.Controls.Add(Me.txtTopQty)
        pnlControls.Controls.Add(Me.btnTestTop)
        pnlControls.Controls.Add(Me.Label4)
        pnlControls.Controls.Add(Me.txtAngleQty)
        pnlControls.Controls.Add(Me.btnTestAngle)
        pnlControls.Controls.Add(Me.Label5)
        pnlControls.Controls.Add(Me.txtFrontQty)
        pnlControls.Controls.Add(Me.btnTestFront)
        pnlControls.Controls.Add(Me.Label6)
        pnlControls.Controls.Add(Me.txtBottomQty)
        pnlControls.Controls.Add(Me.btnTestBottom)
        pnlControls.Controls.Add(Me.Label7)
        pnlControls.Controls.Add(Me.txtBackQty)
        pnlControls.Controls.Add(Me.btnTestBack)
        pnlControls.Controls.Add(Me.Label8)
        pnlControls.Controls.Add(Me.txtDrillsQty)
        pnlControls.Controls.Add(Me.btnTestAllDrills)
        pnlControls.Controls.Add(Me.Label9)
        pnlControls.Controls.Add(Me.txtPlungerQty)
        pnlControls.Controls.Add(Me.btnPlunger)
        pnlControls.Controls.Add(Me.btnSawOiler)
        pnlControls.Controls.Add(Me.Label10)
        pnlControls.Controls.Add(Me.txtFabOilerQty)
        pnlControls.Controls.Add(Me.btnFabOilers)
        pnlControls.Controls.Add(Me.Label12)
        pnlControls.Controls.Add(Me.txtTopOilerQty)
        pnlControls.Controls.Add(Me.btnTopOiler)
        pnlControls.Controls.Add(Me.Label13)
        pnlControls.Controls.Add(Me.txtFrontOilerQty)
        pnlControls.Controls.Add(Me.btnFrontOiler)
        pnlControls.Controls.Add(Me.Label14)
        pnlControls.Controls.Add(Me.txtBottomOilerQty)
        pnlControls.Controls.Add(Me.btnBottomOiler)
        pnlControls.Controls.Add(Me.Label15)
        pnlControls.Controls.Add(Me.txtBackOilerQty)
        pnlControls.Controls.Add(Me.btnBackOiler)
        pnlControls.Controls.Add(Me.txtAngleAcc)
        pnlControls.Controls.Add(Me.btnAngleAcc)
        pnlControls.Controls.Add(Me.txtAngleVel)
        pnlControls.Controls.Add(Me.btnAngleVel)
        pnlControls.Controls.Add(Me.txtStrokeAcc)
        pnlControls.Controls.Add(Me.btnStrokeAcc)
        pnlControls.Controls.Add(Me.txtStrokeVel)
        pnlControls.Controls.Add(Me.btnStrokeVel)
        pnlControls.Controls.Add(Me.txtZAcc)
        pnlControls.Controls.Add(Me.btnZAcc)
        pnlControls.Controls.Add(Me.txtZVel)
        pnlControls.Controls.Add(Me.btnZVel)
        pnlControls.Controls.Add(Me.txtXYAcc)
        pnlControls.Controls.Add(Me.btnXYAcc)
        pnlControls.Controls.Add(Me.txtXYVel)
        pnlControls.Controls.Add(Me.btnXYVel)
        pnlControls.Controls.Add(Me.txtPusherAcc)
        pnlControls.Controls.Add(Me.btnPusherAcc)
        pnlControls.Controls.Add(Me.txtPusherVel)
        pnlControls.Controls.Add(Me.btnPusherVel)
        pnlControls.Controls.Add(Me.lblBackRPM)
        pnlControls.Controls.Add(Me.btnBackDrill)
        pnlControls.Controls.Add(Me.txtBackDrill)
        pnlControls.Controls.Add(Me.btnTopDrill)
        pnlControls.Controls.Add(Me.btnFrontDrill)
        pnlControls.Controls.Add(Me.btnBottomDrill)
        pnlControls.Controls.Add(Me.txtTopDrill)
        pnlControls.Controls.Add(Me.lblTopRPM)
        pnlControls.Controls.Add(Me.lblFrontRPM)
        pnlControls.Controls.Add(Me.txtFrontDrill)
        pnlControls.Controls.Add(Me.lblBottomRPM)
        pnlControls.Controls.Add(Me.txtBottomDrill)
        pnlControls.Controls.Add(Me.Label16)
        pnlControls.Controls.Add(Me.txtConveyorQty)
        pnlControls.Controls.Add(Me.btnTestConveyor)
        pnlControls.Controls.Add(Me.Label17)
        pnlControls.Controls.Add(Me.txtVClampQty)
        pnlControls.Controls.Add(Me.btnTestVClamps)
        pnlControls.Controls.Add(Me.Label18)
        pnlControls.Controls.Add(Me.txtHClampsQty)
        pnlControls.Controls.Add(Me.btnTestHClamps)
        pnlControls.Controls.Add(Me.tsSkipPusherMoves)
        pnlControls.Controls.Add(Me.Label19)
        pnlControls.Controls.Add(Me.lblPusherCount)
        pnlControls.Controls.Add(Me.lblStrokeCount)
        pnlControls.Controls.Add(Me.lblAngleCount)
        pnlControls.Controls.Add(Me.lblTopCount)
        pnlControls.Controls.Add(Me.lblFrontCount)
        pnlControls.Controls.Add(Me.lblBottomCount)
        pnlControls.Controls.Add(Me.lblBackCount)
        pnlControls.Controls.Add(Me.lblAllDrillsCount)
        pnlControls.Controls.Add(Me.lblPlungerCount)
        pnlControls.Controls.Add(Me.lblTopOilerCount)
        pnlControls.Controls.Add(Me.lblFrontOilerCount)
        pnlControls.Controls.Add(Me.lblBotOilerCount)
        pnlControls.Controls.Add(Me.lblBackOilerCount)
        pnlControls.Controls.Add(Me.lblFabOilerCount)
        pnlControls.Controls.Add(Me.lblConveyorLiftCount)
        pnlControls.Controls.Add(Me.lblHClampsCount)
        pnlControls.Controls.Add(Me.lblVClampsCount)
        pnlControls.Controls.Add(Me.btnStop)
        pnlControls.Controls.Add(Me.btnConveyor)
        pnlControls.Controls.Add(Me.txtConveyorDisance)
        pnlControls.Controls.Add(Me.Label20)
        pnlControls.Controls.Add(Me.tsSkipRemovePart)
        pnlControls.Controls.Add(Me.Label11)
        pnlControls.Controls.Add(Me.tsSkipSawStroke)
        pnlControls.Controls.Add(Me.Label24)
        pnlControls.Controls.Add(Me.tsSkipEjectDrop)
        pnlControls.Controls.Add(Me.Label23)
        pnlControls.Controls.Add(Me.tsSkipAutoloader)
        pnlControls.Controls.Add(Me.Label22)
        pnlControls.Controls.Add(Me.tsAutoStartNextPart)
        pnlControls.Controls.Add(Me.Label25)
        pnlControls.Controls.Add(Me.Label21)
        pnlControls.Controls.Add(Me.tsTestRun)
        pnlControls.Controls.Add(Me.btnCancelTorqueMove)
        pnlControls.Controls.Add(Me.btnTorqueMove)
        pnlControls.Controls.Add(Me.Label27)
        pnlControls.Controls.Add(Me.txtTMPosition)
        pnlControls.Controls.Add(Me.Label26)
        pnlControls.Controls.Add(Me.txtTMTorqueVal)
        pnlControls.Controls.Add(Me.cbMotors)
        pnlControls.Controls.Add(Me.btnTMAutoTest)
        Me.Controls.Add(pnlControls)
        pnlControls.SendToBack()
        Me.Name = "frmTesting"
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Text = "TESTING"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
