// Stand-in for the Sigma 7 motion controller (ObleVia.YaskawaControlsClass): the ObleVia
// interface plus the further members the program calls, on a simulated machine kept in memory.
// No network: the address set by xWriteSetIPAddress only picks which simulated controller answers.
using System;
using ControllerStandIn;

namespace ObleVia
{
    public class YaskawaControlsClass : iInterface
    {
        const string Kind = "Sigma7";
        string address = "";
        SimulatedController sim = SimulatedController.At(Kind, "");

        // ---- base ----
        public bool xWriteSetIPAddress(string vis_IPAddress)
        {
            address = vis_IPAddress ?? "";
            sim = SimulatedController.At(Kind, address);
            return true;
        }
        public bool xBaseReadConnected() { return sim.Connected(address); }
        public string xBaseReadDLLError() { return sim.ReadError(); }
        public bool xBaseClearDLLError() { return sim.ClearError(); }
        public bool xBaseUpdateAxisMapping(Int32 vii_AxisNum, Int32 vii_AxisNowPointsTo) { return sim.UpdateAxisMapping(vii_AxisNum, vii_AxisNowPointsTo); }
        public bool xBaseUseCoils(bool vib_UseCoils) { return sim.UseCoils(vib_UseCoils); }
        public bool xWriteTurnAllCoilsOff() { return sim.TurnAllCoilsOff(); }
        public bool xWriteRefindMotors() { return sim.RefindMotors(); }
        public bool xWriteVFDQuantity(int vii_Quantity) { return sim.SetVfdQuantity(vii_Quantity); }
        public bool xWriteUseHSK(bool vib_UseHSK) { return sim.SetFlag("UseHSK", vib_UseHSK); }
        /// <summary>
        /// A fixed number, set when the simulated controller is made, returned as text.
        /// </summary>
        public string xReadMotionOnboardVersion() { return sim.OnboardVersionText(); }

        // ---- IO ----
        public bool xWriteIOBlock(Int32 vii_whichBlock, Int32 vii_BlockData) { return sim.WriteOutputBlock(vii_whichBlock, vii_BlockData); }
        public Int32 xReadIOBlock(Int32 vii_WhichBlock) { return sim.ReadInputBlock(vii_WhichBlock); }
        public bool xWriteIO(int vii_WhichBlock, int vii_Bit, bool vib_State) { return sim.WriteOutput(vii_WhichBlock, vii_Bit, vib_State); }
        public bool xWriteIOStatusRead(int vii_WhichBlock, int vii_Bit) { return sim.ReadOutput(vii_WhichBlock, vii_Bit); }
        /// <summary>
        /// eIP bits are kept apart from the output blocks, so xWriteIOStatusRead does not show
        /// them.
        /// </summary>
        public bool xWriteIOeIP(int vii_WhichBlock, int vii_Bit, bool vib_State) { return sim.WriteEipOutput(vii_WhichBlock * 32 + vii_Bit, vib_State); }
        public bool xWriteModbusIO_DO(bool vib_State, int vii_Address) { return sim.WriteModbusCoil(vii_Address, vib_State); }
        public bool xWriteModbusIO_DO_StatusRead(int vii_Address) { return sim.ReadModbusCoil(vii_Address); }
        public bool xReadModbusIO_DI(int vii_Address) { return sim.ReadModbusInput(vii_Address); }
        /// <summary>
        /// vii_Count is ignored in this stub: a single register is read, and only the version
        /// register holds a value.
        /// </summary>
        public int xModbusReadInteger(int vii_Address, int vii_Count) { return sim.ReadModbusRegister(vii_Address); }
        public bool xWriteAnalogOutput(int vii_Output, int vii_Percent) { return sim.WriteAnalog(vii_Output, vii_Percent); }
        public int xWriteAnalogOutputStatusRead(int vii_Output) { return sim.ReadAnalog(vii_Output); }
        public bool xWriteIOCountInputSelector(int vii_Input) { return sim.SelectCountInput(vii_Input); }
        public bool xWriteIOCountResetCount(bool vib_Reset) { return sim.ResetCount(vib_Reset); }
        /// <summary>
        /// Always 0 in this stub, because the simulated inputs never change.
        /// </summary>
        public int xReadIOCountInputOnQty() { return sim.CountOnQty(); }
        /// <summary>
        /// Always 21 in this stub, whatever the station.
        /// </summary>
        public float xReadTemperatureStation(int vii_Station) { return sim.ReadTemperature(vii_Station); }
        public bool xWriteConveyorAdvance(int vii_AxisNumber, int vii_ButtonAddress, bool vib_ButtonEnable, int vii_FullAddress, bool vib_FullEnable) { return sim.ConfigureConveyorAdvance(vii_AxisNumber, vii_ButtonAddress, vib_ButtonEnable, vii_FullAddress, vib_FullEnable); }

        // ---- HSK spindle stations ----
        public bool xWriteHSKEjectTriggerEnum(int vii_Station, bool vib_Eject) { return sim.HskEject(vii_Station, vib_Eject); }
        /// <summary>
        /// Depends only on the last eject request for the station: ejected, or clamped and ready to
        /// run.
        /// </summary>
        public int xReadStationHSKStatus(int vii_Station) { return sim.HskStatus(vii_Station); }

        // ---- servo, scale, velocities, accelerations ----
        public bool xWriteMotionServoOn(Int32 vii_AxisNumber, bool vib_Enable) { return sim.ServoOn(vii_AxisNumber, vib_Enable); }
        public bool xWriteMotionScaleNumerator(Int32 vii_AxisNumber, Int32 vii_Numerator) { return sim.Set(vii_AxisNumber, "ScaleNumerator", vii_Numerator); }
        public bool xWriteMotionScaleDenominator(Int32 vii_AxisNumber, Int32 vii_Denominator) { return sim.Set(vii_AxisNumber, "ScaleDenominator", vii_Denominator); }
        public bool xWriteMotionMaxError(int axisNumber, Int32 vii_MaxError) { return sim.Set(axisNumber, "MaxError", vii_MaxError); }
        public bool xWriteMotionSetVelocityJog(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelJog", vif_Velocity); }
        public bool xWriteMotionSetVelocityAbsolute(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelAbsolute", vif_Velocity); }
        public bool xWriteMotionSetVelocityRelative(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelRelative", vif_Velocity); }
        public bool xWriteMotionSetVelocityTorque(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelTorque", vif_Velocity); }
        public bool xWriteMotionSetVelocityHome(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelHome", vif_Velocity); }
        public bool xWriteMotionSetAccelerationsJog(Int32 vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccJog", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsAbsolute(Int32 vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccAbsolute", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsRelative(Int32 vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccRelative", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsTorque(Int32 vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccTorque", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsHome(Int32 vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccHome", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationStop(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccStop", vif_Acceleration); }
        public bool xWriteMotionSetTorque(Int32 vii_AxisNumber, float vif_TorquePercentage) { return sim.Set(vii_AxisNumber, "Torque", vif_TorquePercentage); }
        public bool xWriteMotionSetTorqueLimit(Int32 vii_AxisNumber, Int32 vii_TorqueLimit) { return sim.Set(vii_AxisNumber, "TorqueLimit", vii_TorqueLimit); }
        public bool xWriteMotionSetHomingTorque(int vii_AxisNumber, float vif_TorquePercentage) { return sim.Set(vii_AxisNumber, "HomeTorque", vif_TorquePercentage); }
        public bool xWriteMotionFindPartTorqueAddition(int vii_AxisNumber, float vif_TorqueAddition) { return sim.Set(vii_AxisNumber, "FindPartTorqueAddition", vif_TorqueAddition); }
        public bool xWriteMotionSetModulo(int vii_AxisNumber, int vii_Modulo) { return sim.Set(vii_AxisNumber, "Modulo", vii_Modulo); }
        public bool xWriteMotionSetEstopMoveBackPosition(Int32 vii_AxisNumber, float vif_Position) { return sim.Set(vii_AxisNumber, "EstopMoveBack", vif_Position); }
        public bool xWriteMotionInvertDirection(Int32 vii_AxisNumber, bool vib_InvertDirection) { return sim.SetSwitch(vii_AxisNumber, "InvertDirection", vib_InvertDirection); }
        public bool xWriteMotionSetDirectionBit(int vii_AxisNumber, bool vib_Direction) { return sim.SetSwitch(vii_AxisNumber, "DirectionBit", vib_Direction); }
        public bool xWriteMotionSetPusherOpenLoop(int vii_AxisNumber, bool vib_OpenLoop) { return sim.SetSwitch(vii_AxisNumber, "PusherOpenLoop", vib_OpenLoop); }
        public bool xWriteMotionUseEncoderAsAbsolute(int vii_AxisNumber, bool vib_IsAbsolute) { return sim.SetSwitch(vii_AxisNumber, "UseEncoderAsAbsolute", vib_IsAbsolute); }
        public bool xWriteParametersToDrive(int vii_AxisNumber, bool vib_Write) { return sim.SetSwitch(vii_AxisNumber, "ParametersToDrive", vib_Write); }
        public bool xWriteMotionTriggerResetAbsEncoder(int vii_AxisNumber, bool vib_OnOff) { return sim.SetSwitch(vii_AxisNumber, "ResetAbsEncoder", vib_OnOff); }

        // ---- moves ----
        public bool xWriteMotionSetAbsolutePosition(Int32 vii_AxisNumber, float vif_AbsolutePosition) { return sim.Set(vii_AxisNumber, "AbsolutePosition", vif_AbsolutePosition); }
        public bool xWriteMotionSetRelativeDistance(Int32 vii_AxisNumber, float vif_RelativePosition) { return sim.Set(vii_AxisNumber, "RelativeDistance", vif_RelativePosition); }
        public bool xWriteMotionTriggerAbsolute(Int32 vii_AxisNumber) { return sim.TriggerAbsolute(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerAbsolute(Int32 vii_AxisNumber, bool vib_Run) { return sim.TriggerAbsolute(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerRelative(Int32 vii_AxisNumber) { return sim.TriggerRelative(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerRelative(Int32 vii_AxisNumber, bool vib_Run) { return sim.TriggerRelative(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerJog(Int32 vii_AxisNumber, bool vib_Run) { return sim.TriggerJog(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerTorque(Int32 vii_AxisNumber, bool vib_Run) { return sim.TriggerTorque(vii_AxisNumber, vib_Run); }
        /// <summary>
        /// Runs the same simulated move as xWriteMotionTriggerTorque; the find-part torque addition
        /// only raises the torque read once that move has settled.
        /// </summary>
        public bool xWriteMotionTriggerFindPart(int vii_AxisNumber, bool vib_Run) { return sim.TriggerTorque(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionStop(Int32 vii_AxisNumber) { return sim.Stop(vii_AxisNumber); }
        public bool xWriteMotionSetOrigin(Int32 vii_AxisNumber, float vif_OriginSetPoint) { return sim.Set(vii_AxisNumber, "Origin", vif_OriginSetPoint); }
        public bool xWriteMotionTriggerSetOrigin(Int32 vii_AxisNumber) { return sim.TriggerSetOrigin(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerSetOrigin(int vii_AxisNumber, bool vib_OnOff) { return sim.TriggerSetOrigin(vii_AxisNumber, vib_OnOff); }
        public bool xWriteMotionTriggerHome(Int32 vii_AxisNumber) { return sim.TriggerHome(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerSetHome(Int32 vii_AxisNumber, bool vib_OnOff) { return sim.TriggerHome(vii_AxisNumber, vib_OnOff); }
        public bool xWriteMotionTriggerFindOtherEnd(Int32 vii_AxisNumber, bool vib_OnOff) { return sim.SetSwitch(vii_AxisNumber, "FindOtherEnd", vib_OnOff); }
        public bool xWriteMotionSetConveyorMoveDistance(Int32 vii_AxisNumber, float vif_ConveyorDistance) { return sim.Set(vii_AxisNumber, "ConveyorDistance", vif_ConveyorDistance); }
        public bool xWriteMotionEnableConveyorMove(Int32 vii_AxisNumber, bool vib_EnableMove) { return sim.SetSwitch(vii_AxisNumber, "ConveyorEnable", vib_EnableMove); }
        public bool xWriteMotionSetConveyorSpeed(Int32 vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelConveyor", vif_Velocity); }
        public bool xWriteMotionTriggerConveyorContinue(Int32 vii_AxisNumber) { return sim.TriggerConveyorContinue(vii_AxisNumber); }

        // ---- reads ----
        public float xReadMotionPosition(Int32 vii_AxisNumber) { return sim.ReadPosition(vii_AxisNumber); }
        public float xReadMotionTorque(Int32 vii_AxisNumber) { return sim.ReadTorque(vii_AxisNumber); }
        public float xReadMotionVelocity(Int32 vii_AxisNumber) { return sim.ReadVelocity(vii_AxisNumber); }
        /// <summary>
        /// Returns the motor position in this stub; there is no separate auxiliary encoder.
        /// </summary>
        public float xReadMotionAuxEncoder(Int32 vii_AxisNumber) { return sim.ReadPosition(vii_AxisNumber); }
        public Int32 xReadMotionErrorCode(Int32 vii_AxisNumber) { return sim.ReadErrorCode(vii_AxisNumber); }
        public Int32 xReadMotionStatus(Int32 vii_AxisNumber) { return sim.ReadStatus(vii_AxisNumber); }

        // ---- path queue ----
        public bool xWriteInterpolateVelocity(int vii_MotorSet, float vif_Velocity) { return sim.SetInterpolation(vii_MotorSet, vif_Velocity, 0, true); }
        public bool xWriteInterpolateAccel(int vii_MotorSet, float vif_Acceleration) { return sim.SetInterpolation(vii_MotorSet, 0, vif_Acceleration, false); }
        public bool xClearPathQueue(int vii_MotorSet) { return sim.ClearPathQueue(vii_MotorSet); }
        /// <summary>
        /// vib_Pause is ignored here and in the arc call below, so the path runs without pausing.
        /// </summary>
        public bool xAddPathQueueLinePauseOption(int vii_MotorSet, float vif_X, float vif_Y, bool vib_Pause) { return sim.AddPathLine(vii_MotorSet, vif_X, vif_Y); }
        public bool xAddPathQueueArcPauseOption(int vii_MotorSet, float vif_Radius, float vif_StartAngle, float vif_TraverseAngle, bool vib_Pause) { return sim.AddPathArc(vii_MotorSet, vif_Radius, vif_StartAngle, vif_TraverseAngle); }
        public bool xRunPathQueue(int vii_MotorSet, bool vib_Run) { return sim.RunPathQueue(vii_MotorSet, vib_Run); }

        // ---- tool robot ----
        public bool xWriteRobotConfigEnumeration(int vii_Configuration) { return sim.RobotSetting("Config", vii_Configuration); }
        public bool xWriteRobotAccel(int vii_Accel) { return sim.RobotSetting("Accel", vii_Accel); }
        public bool xWriteRobotSpeed(float vif_Speed) { return sim.RobotSetting("Speed", vif_Speed); }
        public bool xWriteRobotEnableAutoHSKControls(bool vib_Enable) { return sim.RobotSwitch("AutoHSK", vib_Enable, false); }
        public bool xWriteRobotEnableDemoMode(bool vib_Enable, bool vib_Loop) { return sim.RobotSwitch("Demo", vib_Enable, vib_Loop); }
        public bool xWriteRobotSelectGripper(bool vib_Gripper) { return sim.RobotSwitch("Gripper", vib_Gripper, false); }
        public bool xWriteRobotSelectGripperOrientation(bool vib_Orientation) { return sim.RobotSwitch("Orientation", vib_Orientation, false); }
        public bool xWriteRobotSelectGripperOrientationPlace(bool vib_Orientation) { return sim.RobotSwitch("OrientationPlace", vib_Orientation, false); }
        public bool xWriteRobotSelectStation(int vii_Station) { return sim.RobotSetting("Station", vii_Station); }
        public bool xWriteRobotSelectPositionToMoveTo(int vii_Position) { return sim.RobotSetting("Position", vii_Position); }
        /// <summary>
        /// vib_MoveType is ignored; the robot ends at the position last chosen with
        /// xWriteRobotSelectPositionToMoveTo.
        /// </summary>
        public bool xWriteRobotMoveToPosition(bool vib_Move, bool vib_MoveType) { return sim.RobotTask(vib_Move, sim.RobotSelectedPosition()); }
        /// <summary>
        /// Pick and place tasks in this stub only keep the robot busy for a while and leave it at
        /// the position it started from.
        /// </summary>
        public bool xWriteRobotPickTool(bool vib_Run) { return sim.RobotTask(vib_Run, -1); }
        public bool xWriteRobotPlaceTool(bool vib_Run) { return sim.RobotTask(vib_Run, -1); }
        public bool xWriteRobotPickAndPlaceTool(bool vib_Run) { return sim.RobotTask(vib_Run, -1); }
        public bool xWriteRobotTriggerPark(bool vib_Run) { return sim.RobotTask(vib_Run, 43); }
        public bool xWriteRobotTriggerUnpark(bool vib_Run) { return sim.RobotTask(vib_Run, 40); }
        public int xReadRobotStatus() { return sim.RobotStatus(); }
        public int xReadRobotPosition() { return sim.RobotPosition(); }
        /// <summary>
        /// Gives only the destination, with no positions in between.
        /// </summary>
        public int[] xRobotMoveSequenceFromPositionToPosition(int vii_FromPosition, int vii_ToPosition) { return sim.RobotSequence(vii_FromPosition, vii_ToPosition); }
    }
}
