/*
 * Declares the dispatch contract through which COM clients drive and read a motion workcell: an
 * address setter, whole IO block writes and reads, per-axis motion setters and triggers that each
 * return a bool, per-axis reads that return float or Int32 values, and error-text and connection
 * reads. Every member carries an explicit DispId, so late-bound IDispatch callers bind by number
 * rather than by name or by declaration order.
 */
using System;
using System.Runtime.InteropServices;

namespace ObleVia
{
    /// ******************************************************************
    /// <summary>The main coding interface to the Yaskawa and workcell</summary>
    /// *******************************************************************
    public interface iInterface
    {
        /// <summary>
        /// Dispatch ids are numbers that compiled late-bound clients may hold on to, so an existing
        /// id must not be renumbered or reused for a different member, and a new member needs an id
        /// not already present in this interface.
        /// </summary>
        [DispId(1)]
        bool xWriteSetIPAddress(string vis_IPAddress);
        // IO Blocks
        [DispId(2)]
        bool xWriteIOBlock(Int32 vii_whichBlock, Int32 vii_BlockData);
        // Servo Control
        [DispId(3)]
        bool xWriteMotionServoOn(Int32 vii_AxisNumber, bool vib_Enable);
        /// <summary>
        /// Scale is set as a separate integer numerator and denominator per axis, each through its
        /// own call, so a ratio such as 1/1000 is written as Numerator 1 and Denominator 1000.
        /// </summary>
        [DispId(5)]
        bool xWriteMotionScaleNumerator(Int32 vii_AxisNumber, Int32 vii_Numerator);
        [DispId(6)]
        bool xWriteMotionScaleDenominator(Int32 vii_AxisNumber, Int32 vii_Denominator);
        [DispId(7)]
        bool xWriteMotionMaxError(int axisNumber, Int32 vii_MaxError);
        [DispId(8)]
        bool xWriteMotionSetVelocityJog(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(9)]
        bool xWriteMotionSetVelocityAbsolute(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(10)]
        bool xWriteMotionSetVelocityRelative(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(11)]
        bool xWriteMotionSetVelocityTorque(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(12)]
        bool xWriteMotionSetAccelerationsJog(Int32 vii_AxisNumber, float vif_Acceleration);
        [DispId(13)]
        bool xWriteMotionSetAccelerationsAbsolute(Int32 vii_AxisNumber, float vif_Acceleration);
        [DispId(14)]
        bool xWriteMotionSetAccelerationsRelative(Int32 vii_AxisNumber, float vif_Acceleration);
        [DispId(15)]
        bool xWriteMotionSetAccelerationsTorque(Int32 vii_AxisNumber, float vif_Acceleration);
        [DispId(16)]
        bool xWriteMotionSetAbsolutePosition(Int32 vii_AxisNumber, float vif_AbsolutePosition);
        [DispId(17)]
        bool xWriteMotionSetRelativeDistance(Int32 vii_AxisNumber, float vif_RelativePosition);
        [DispId(18)]
        bool xWriteMotionSetTorque(Int32 vii_AxisNumber, float vif_TorquePercentage);
        [DispId(19)]
        bool xWriteMotionTriggerJog(Int32 vii_AxisNumber, bool vib_Run);
        /// <summary>
        /// This overload takes only the axis, while the overload with a run flag is a separate
        /// dispatch member at id 59, so a late-bound caller picks between them by id, not by
        /// argument count.
        /// </summary>
        [DispId(21)]
        bool xWriteMotionTriggerAbsolute(Int32 vii_AxisNumber);
        [DispId(23)]
        bool xWriteMotionTriggerRelative(Int32 vii_AxisNumber);
        [DispId(25)]
        bool xWriteMotionTriggerTorque(Int32 vii_AxisNumber, bool vib_Run);
        [DispId(29)]
        bool xWriteMotionStop(Int32 vii_AxisNumber);
        [DispId(31)]
        bool xWriteMotionSetOrigin(Int32 vii_AxisNumber, float vif_OriginSetPoint);
        [DispId(32)]
        bool xWriteMotionTriggerHome(Int32 vii_AxisNumber);
        [DispId(34)]
        bool xWriteMotionSetVelocityHome(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(35)]
        bool xWriteMotionSetAccelerationsHome(Int32 vii_AxisNumber, float vif_Acceleration);
        // Base Commands
        [DispId(46)]
        bool xBaseClearDLLError();
        [DispId(49)]
        bool xWriteMotionTriggerSetOrigin(Int32 vii_AxisNumber);
        [DispId(50)]
        bool xWriteMotionInvertDirection(Int32 vii_AxisNumber, bool vib_InvertDirection);
        [DispId(52)]
        bool xWriteMotionSetConveyorMoveDistance(Int32 vii_AxisNumber, float vif_ConveyorDistance);
        [DispId(53)]
        bool xWriteMotionEnableConveyorMove(Int32 vii_AxisNumber, bool vib_EnableMove);
        [DispId(55)]
        bool xWriteMotionSetConveyorSpeed(Int32 vii_AxisNumber, float vif_Velocity);
        [DispId(56)]
        bool xWriteMotionTriggerConveyorContinue(Int32 vii_AxisNumber);
        [DispId(57)]
        bool xWriteMotionTriggerSetHome(Int32 vii_AxisNumber, bool vib_OnOff);
        [DispId(58)]
        bool xWriteMotionSetTorqueLimit(Int32 vii_AxisNumber, Int32 vii_TorqueLimit);
        [DispId(59)]
        bool xWriteMotionTriggerAbsolute(Int32 vii_AxisNumber, bool vib_Run);
        [DispId(60)]
        bool xWriteMotionTriggerRelative(Int32 vii_AxisNumber, bool vib_Run);
        [DispId(61)]
        bool xWriteMotionTriggerFindOtherEnd(Int32 vii_AxisNumber, bool vib_OnOff);
        [DispId(63)]
        bool xBaseUpdateAxisMapping(Int32 vii_AxisNum, Int32 vii_AxisNowPointsTo);
        [DispId(64)]
        bool xWriteMotionSetEstopMoveBackPosition(Int32 vii_AxisNumber, float vif_Position);

        /// <summary>
        /// Read members return the value itself instead of a success bool, and their ids interleave
        /// with the write ids because dispatch binds by id, not by position in the interface.
        /// </summary>
        [DispId(37)]
        float xReadMotionPosition(Int32 vii_AxisNumber);
        [DispId(38)]
        float xReadMotionTorque(Int32 vii_AxisNumber);
        [DispId(39)]
        float xReadMotionVelocity(Int32 vii_AxisNumber);
        [DispId(51)]
        float xReadMotionAuxEncoder(Int32 vii_AxisNumber);
        [DispId(41)]
        Int32 xReadMotionErrorCode(Int32 vii_AxisNumber);
        [DispId(42)]
        Int32 xReadMotionStatus(Int32 vii_AxisNumber);
        [DispId(43)]
        Int32 xReadIOBlock(Int32 vii_WhichBlock);
        /// <summary>
        /// Error text is exposed only as a string read here, paired with xBaseClearDLLError at id
        /// 46 among the write members.
        /// </summary>
        [DispId(47)]
        string xBaseReadDLLError();
        /// <summary>
        /// Connection state is a plain bool read that takes no axis, like the error members.
        /// </summary>
        [DispId(48)]
        bool xBaseReadConnected();
    }
}
