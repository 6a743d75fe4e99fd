// Stand-in for the MSI Sigma 5 motion controller (MSIYaskawaControls.YaskawaControlsClass),
// with the members the program calls, spelled as it calls them, on a simulated machine kept in
// memory. No network: the address set by xWriteSetIPAddress only picks which simulated
// controller answers.
using System;
using ControllerStandIn;

namespace MSIYaskawaControls
{
    public class YaskawaControlsClass
    {
        const string Kind = "MSI";
        string address = "";
        /// <summary>
        /// Until xWriteSetIPAddress is called, calls act on the simulated controller kept for the
        /// empty address, and xBaseReadConnected reads false.
        /// </summary>
        SimulatedController sim = SimulatedController.At(Kind, "");

        public bool xWriteSetIPAddress(string vis_IPAddress)
        {
            address = vis_IPAddress ?? "";
            sim = SimulatedController.At(Kind, address);
            return true;
        }
        /// <summary>
        /// In this stub no connection is tried: any non-empty address reads as connected.
        /// </summary>
        public bool xBaseReadConnected() { return sim.Connected(address); }
        public bool xBaseUpdateAxisMapping(int vii_AxisNum, int vii_AxisNowPointsTo) { return sim.UpdateAxisMapping(vii_AxisNum, vii_AxisNowPointsTo); }
        public bool xBaseUseCoils(bool vib_UseCoils) { return sim.UseCoils(vib_UseCoils); }
        public bool xWriteTurnAllCoilsOff() { return sim.TurnAllCoilsOff(); }
        /// <summary>
        /// The flag is only stored, and in this stub it changes nothing in the simulated motion or
        /// IO.
        /// </summary>
        public bool xWriteSetMachineVersion2p5(bool vib_Is2p5) { return sim.SetFlag("MachineVersion2p5", vib_Is2p5); }

        public int xReadIOBlock(int vii_WhichBlock) { return sim.ReadInputBlock(vii_WhichBlock); }
        /// <summary>
        /// Output blocks written here are kept apart from the input blocks, so xReadIOBlock never
        /// sees them and returns 0 for any block.
        /// </summary>
        public bool xWriteIOBlock(int vii_whichBlock, int vii_BlockData) { return sim.WriteOutputBlock(vii_whichBlock, vii_BlockData); }
        public bool xWriteIO(int vii_WhichBlock, int vii_Bit, bool vib_State) { return sim.WriteOutput(vii_WhichBlock, vii_Bit, vib_State); }

        public bool xWriteMotionServoOn(int vii_AxisNumber, bool vib_Enable) { return sim.ServoOn(vii_AxisNumber, vib_Enable); }
        public bool xWriteMotionScaleNumerator(int vii_AxisNumber, int vii_Numerator) { return sim.Set(vii_AxisNumber, "ScaleNumerator", vii_Numerator); }
        public bool xWriteMotionScaleDenominator(int vii_AxisNumber, int vii_Denominator) { return sim.Set(vii_AxisNumber, "ScaleDenominator", vii_Denominator); }
        public bool xWriteMotionInvertDirection(int vii_AxisNumber, bool vib_InvertDirection) { return sim.SetSwitch(vii_AxisNumber, "InvertDirection", vib_InvertDirection); }
        public bool xWriteMotionSetVelocityJog(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelJog", vif_Velocity); }
        public bool xWriteMotionSetVelocityAbsolute(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelAbsolute", vif_Velocity); }
        public bool xWriteMotionSetVelocityRelative(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelRelative", vif_Velocity); }
        public bool xWriteMotionSetVelocityTorque(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelTorque", vif_Velocity); }
        public bool xWriteMotionSetVelocityHome(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelHome", vif_Velocity); }
        public bool xWriteMotionSetAccelerationsJog(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccJog", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsAbsolute(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccAbsolute", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsRelative(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccRelative", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsTorque(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccTorque", vif_Acceleration); }
        public bool xWriteMotionSetAccelerationsHome(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccHome", vif_Acceleration); }
        public bool xWriteMotionSetAcelerationStop(int vii_AxisNumber, float vif_Acceleration) { return sim.Set(vii_AxisNumber, "AccStop", vif_Acceleration); }
        public bool xWriteMotionSetTorque(int vii_AxisNumber, float vif_TorquePercentage) { return sim.Set(vii_AxisNumber, "Torque", vif_TorquePercentage); }
        public bool xWriteMotionSetTorqueLimit(int vii_AxisNumber, int vii_TorqueLimit) { return sim.Set(vii_AxisNumber, "TorqueLimit", vii_TorqueLimit); }
        public bool xWriteMotionSetHomeTorque(int vii_AxisNumber, float vif_TorquePercentage) { return sim.Set(vii_AxisNumber, "HomeTorque", vif_TorquePercentage); }
        public bool xWriteMotionSetEstopMoveBackPosition(int vii_AxisNumber, float vif_Position) { return sim.Set(vii_AxisNumber, "EstopMoveBack", vif_Position); }

        public bool xWriteMotionSetAbsolutePosition(int vii_AxisNumber, float vif_AbsolutePosition) { return sim.Set(vii_AxisNumber, "AbsolutePosition", vif_AbsolutePosition); }
        public bool xWriteMotionSetRelativeDistance(int vii_AxisNumber, float vif_RelativePosition) { return sim.Set(vii_AxisNumber, "RelativeDistance", vif_RelativePosition); }
        public bool xWriteMotionTriggerAbsolute(int vii_AxisNumber) { return sim.TriggerAbsolute(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerAbsolute(int vii_AxisNumber, bool vib_Run) { return sim.TriggerAbsolute(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerRelative(int vii_AxisNumber) { return sim.TriggerRelative(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerRelative(int vii_AxisNumber, bool vib_Run) { return sim.TriggerRelative(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerJog(int vii_AxisNumber, bool vib_Run) { return sim.TriggerJog(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionTriggerTorque(int vii_AxisNumber, bool vib_Run) { return sim.TriggerTorque(vii_AxisNumber, vib_Run); }
        public bool xWriteMotionStop(int vii_AxisNumber) { return sim.Stop(vii_AxisNumber); }
        public bool xWriteMotionSetOrigin(int vii_AxisNumber, float vif_OriginSetPoint) { return sim.Set(vii_AxisNumber, "Origin", vif_OriginSetPoint); }
        public bool xWriteMotionTriggerHome(int vii_AxisNumber) { return sim.TriggerHome(vii_AxisNumber, true); }
        public bool xWriteMotionTriggerSetHome(int vii_AxisNumber, bool vib_OnOff) { return sim.TriggerHome(vii_AxisNumber, vib_OnOff); }
        public bool xWriteMotionTriggerFindOtherEnd(int vii_AxisNumber, bool vib_OnOff) { return sim.SetSwitch(vii_AxisNumber, "FindOtherEnd", vib_OnOff); }
        public bool xWriteMotionSetConveyorMoveDistance(int vii_AxisNumber, float vif_ConveyorDistance) { return sim.Set(vii_AxisNumber, "ConveyorDistance", vif_ConveyorDistance); }
        public bool xWriteMotionEnableConveyorMove(int vii_AxisNumber, bool vib_EnableMove) { return sim.SetSwitch(vii_AxisNumber, "ConveyorEnable", vib_EnableMove); }
        public bool xWriteMotionSetConveyorSpeed(int vii_AxisNumber, float vif_Velocity) { return sim.Set(vii_AxisNumber, "VelConveyor", vif_Velocity); }
        public bool xWriteMotionTriggerConveyorContinue(int vii_AxisNumber) { return sim.TriggerConveyorContinue(vii_AxisNumber); }

        public float xReadMotionPosition(int vii_AxisNumber) { return sim.ReadPosition(vii_AxisNumber); }
        public float xReadMotionTorque(int vii_AxisNumber) { return sim.ReadTorque(vii_AxisNumber); }
        public float xReadMotionVelocity(int vii_AxisNumber) { return sim.ReadVelocity(vii_AxisNumber); }
        public int xReadMotionStatus(int vii_AxisNumber) { return sim.ReadStatus(vii_AxisNumber); }
    }
}
