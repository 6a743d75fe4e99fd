// Stand-in for the Yaskawa motion controllers (the Sigma 7 controller behind ObleVia, and the
// MSI Sigma 5 and interpolating controllers). This is the shared simulated machine: axes,
// status words, IO, path queues, the tool robot and the HSK spindle stations, kept in memory.
// It opens no socket; the address the program sets only names which simulated controller answers.
using System;
using System.Collections.Generic;
using System.Diagnostics;

namespace ControllerStandIn
{
    /// <summary>One simulated controller. Controllers are kept per kind and address, so a
    /// controller object created again for the same address sees the same machine.</summary>
    internal sealed class SimulatedController
    {
        // Longest time a move, home or path run takes; longer moves run faster.
        const double MaxMoveSeconds = 2.0;
        // Shortest home search and torque move, so their busy bits can be seen.
        const double MinSearchSeconds = 0.3;
        // Travel of a torque (find part) move before it meets the simulated part.
        const double ContactDistance = 0.5;
        const float AmbientTemperature = 21.0f;
        const int OnboardVersion = 1206;
        const int OnboardVersionRegister = 120;

        // Status word bits, as the program reads them (eeReadMotionStatusFeedback).
        const int StEnabled = 1 << 0, StMoving = 1 << 1, StHomeRequired = 1 << 2, StHomingBusy = 1 << 3,
            StAbsResetRequired = 1 << 4, StAbsResetComplete = 1 << 5, StAxisError = 1 << 7,
            StHomingComplete = 1 << 8, StMoveCompleted = 1 << 9, StInterpolatedComplete = 1 << 10,
            StDirectionWriteComplete = 1 << 11, StTorqueSettled = 1 << 19;

        // Robot status bits: busy with a task, and ready (connected, no task running).
        const int RobotBusy = 2, RobotReady = 32;
        // HSK station status bits.
        const int HskEjected = 1 << 15, HskClamped = 1 << 16, HskReadyToRun = 1 << 18;

        const int ErrServoOff = 1;

        /// <summary>
        /// Shared by every controller class in the process, so two objects for the same kind and
        /// address see one machine for as long as the process runs.
        /// </summary>
        static readonly Dictionary<string, SimulatedController> controllers = new Dictionary<string, SimulatedController>();
        static readonly Stopwatch clock = Stopwatch.StartNew();

        public static SimulatedController At(string kind, string address)
        {
            lock (controllers)
            {
                string key = kind + "@" + (address ?? "");
                SimulatedController c;
                if (!controllers.TryGetValue(key, out c))
                {
                    c = new SimulatedController();
                    controllers.Add(key, c);
                }
                return c;
            }
        }

        enum Motion { None, Move, Jog, Home, Torque, Path }

        sealed class Axis
        {
            public bool ServoOn, Inverted, DirectionBit, DirectionWritten, AbsoluteEncoder, PusherOpenLoop,
                ConveyorEnabled, FindOtherEnd, ParametersWritten;
            public double Position;
            public Motion Kind;
            public double T0, T1, P0, P1, JogSpeed;
            public Func<double, double> Path;
            public double VelJog, VelAbsolute, VelRelative, VelHome, VelTorque, VelConveyor;
            /// <summary>
            /// Accelerations are stored, but no motion in this stub reads them.
            /// </summary>
            public double AccJog, AccAbsolute, AccRelative, AccHome, AccTorque, AccStop;
            public double TorquePercent, HomeTorque, FindPartTorqueAddition, Origin, AbsoluteTarget,
                RelativeDistance, ConveyorDistance, EstopMoveBack, Modulo;
            public int TorqueLimit, MaxError, ScaleNumerator = 1, ScaleDenominator = 1;
            public bool HomeComplete, AbsResetRequired, AbsResetComplete, Error, MoveCompleted = true,
                InterpolatedComplete, TorqueSettled;
            public int ErrorCode, AdvanceButton = -1, AdvanceFull = -1;
        }

        sealed class PathSegment
        {
            public bool Arc;
            public double X, Y, Radius, StartAngle, Traverse;
        }

        sealed class PathQueue
        {
            public readonly List<PathSegment> Segments = new List<PathSegment>();
            public double Velocity, Acceleration;
            public bool Running, Built;
            public double End;
        }

        readonly object sync = new object();
        readonly Dictionary<int, Axis> axes = new Dictionary<int, Axis>();
        readonly Dictionary<int, int> axisMapping = new Dictionary<int, int>();
        readonly Dictionary<int, uint> outputBlocks = new Dictionary<int, uint>();
        readonly Dictionary<int, uint> inputBlocks = new Dictionary<int, uint>();
        readonly Dictionary<int, bool> eipOutputs = new Dictionary<int, bool>();
        readonly Dictionary<int, bool> modbusCoils = new Dictionary<int, bool>();
        readonly Dictionary<int, bool> modbusInputs = new Dictionary<int, bool>();
        readonly Dictionary<int, int> modbusRegisters = new Dictionary<int, int>();
        readonly Dictionary<int, int> analogOutputs = new Dictionary<int, int>();
        readonly Dictionary<int, PathQueue> pathQueues = new Dictionary<int, PathQueue>();
        readonly Dictionary<int, bool> hskEjected = new Dictionary<int, bool>();
        string lastError = "";
        bool useCoils, useHsk, machineVersion2p5;
        int vfdQuantity, countInput = -1, countOnQty;

        // Robot
        int robotPosition = 43, robotSelectedPosition, robotStation, robotConfiguration, robotAccel = 100;
        double robotSpeed = 100, robotBusyUntil, robotTaskTarget = -1;
        bool robotGripper, robotOrientation, robotOrientationPlace, robotAutoHsk, robotDemo, robotDemoLoop;

        SimulatedController()
        {
            modbusRegisters[OnboardVersionRegister] = OnboardVersion;
        }

        static double Now { get { return clock.Elapsed.TotalSeconds; } }

        Axis AxisOf(int axis)
        {
            int physical;
            // The mapping is applied once and not followed further: if axis 1 points to 2 and 2
            // points to 3, axis 1 reaches the axis stored as 2.
            if (axisMapping.TryGetValue(axis, out physical)) axis = physical;
            Axis a;
            if (!axes.TryGetValue(axis, out a))
            {
                a = new Axis();
                axes.Add(axis, a);
            }
            return a;
        }

        // ---- time -------------------------------------------------------------------------

        double PositionAt(Axis a, double t)
        {
            // Motion is linear in time with no ramps: a move from P0 = 0 to P1 = 10 over T0 = 0 to
            // T1 = 2 reads 2.5 at t = 0.5.
            switch (a.Kind)
            {
                case Motion.None: return a.Position;
                case Motion.Jog: return a.P0 + a.JogSpeed * (t - a.T0);
                case Motion.Path: return a.Path(Math.Min(Math.Max(t, a.T0), a.T1));
                default:
                    if (t >= a.T1 || a.T1 <= a.T0) return a.P1;
                    if (t <= a.T0) return a.P0;
                    return a.P0 + (a.P1 - a.P0) * (t - a.T0) / (a.T1 - a.T0);
            }
        }

        /// <summary>Brings every axis, path run and robot task up to the present.</summary>
        void Advance()
        {
            double now = Now;
            foreach (var a in axes.Values)
            {
                // A move ends only when some later call brings time forward here; a jog has no end
                // and runs until it is stopped or replaced by another motion.
                if (a.Kind == Motion.None || a.Kind == Motion.Jog || now < a.T1) continue;
                Motion finished = a.Kind;
                a.Position = PositionAt(a, a.T1);
                a.Kind = Motion.None;
                switch (finished)
                {
                    case Motion.Move: a.MoveCompleted = true; break;
                    case Motion.Home: a.HomeComplete = true; a.MoveCompleted = true; break;
                    case Motion.Torque: a.TorqueSettled = true; break;
                    case Motion.Path: a.InterpolatedComplete = true; break;
                }
                Wrap(a);
            }
            foreach (var q in pathQueues.Values)
                if (q.Running && now >= q.End) q.Running = false;
            if (robotTaskTarget >= 0 && now >= robotBusyUntil)
            {
                robotPosition = (int)robotTaskTarget;
                robotTaskTarget = -1;
            }
        }

        static void Wrap(Axis a)
        {
            if (a.Modulo > 0) a.Position = ((a.Position % a.Modulo) + a.Modulo) % a.Modulo;
        }

        double Current(Axis a)
        {
            return PositionAt(a, Now);
        }

        /// <summary>Stops whatever the axis is doing where it is now.</summary>
        void Halt(Axis a)
        {
            if (a.Kind == Motion.None) return;
            a.Position = Current(a);
            a.Kind = Motion.None;
            Wrap(a);
        }

        static double Duration(double distance, double speed, double minimum)
        {
            distance = Math.Abs(distance);
            speed = Math.Abs(speed);
            // Speed is taken as distance per second and the time is capped at MaxMoveSeconds: 10
            // units at 2 per second would take 5 s but takes 2, and a zero speed also takes 2 s.
            double d = speed > 1e-9 ? distance / speed : MaxMoveSeconds;
            return Math.Max(minimum, Math.Min(MaxMoveSeconds, d));
        }

        /// <summary>A drive with its servo off does not move; the command raises an axis error.</summary>
        bool CanMove(int axis, Axis a)
        {
            if (a.ServoOn) return true;
            a.Error = true;
            a.ErrorCode = ErrServoOff;
            lastError = "Axis " + axis + ": motion commanded with the servo off";
            return false;
        }

        void StartLinear(Axis a, Motion kind, double target, double speed, double minimum)
        {
            Halt(a);
            double from = a.Position;
            a.Kind = kind;
            a.P0 = from;
            a.P1 = target;
            a.T0 = Now;
            // An absolute move to where the axis already is ends at once, because the Advance call
            // below finishes it, so its completed bit never reads false.
            a.T1 = a.T0 + (from == target && kind == Motion.Move ? 0 : Duration(target - from, speed, minimum));
            if (kind == Motion.Move) a.MoveCompleted = false;
            Advance();
        }

        // ---- base -------------------------------------------------------------------------

        public bool Connected(string address)
        {
            // No connection is tried: any non-empty address reads as connected.
            return !string.IsNullOrEmpty(address);
        }

        public string ReadError()
        {
            lock (sync) return lastError;
        }

        public bool ClearError()
        {
            lock (sync) { lastError = ""; return true; }
        }

        public bool UpdateAxisMapping(int axis, int pointsTo)
        {
            lock (sync) { axisMapping[axis] = pointsTo; return true; }
        }

        public bool UseCoils(bool on)
        {
            lock (sync) { useCoils = on; return true; }
        }

        public bool TurnAllCoilsOff()
        {
            lock (sync)
            {
                outputBlocks.Clear();
                modbusCoils.Clear();
                eipOutputs.Clear();
                return true;
            }
        }

        public bool RefindMotors()
        {
            lock (sync)
            {
                Advance();
                foreach (var a in axes.Values) a.ParametersWritten = false;
                return true;
            }
        }

        public bool SetFlag(string which, bool on)
        {
            lock (sync)
            {
                switch (which)
                {
                    case "UseHSK": useHsk = on; break;
                    case "MachineVersion2p5": machineVersion2p5 = on; break;
                }
                return true;
            }
        }

        public bool SetVfdQuantity(int count)
        {
            lock (sync) { vfdQuantity = count; return true; }
        }

        public string OnboardVersionText()
        {
            lock (sync) return modbusRegisters[OnboardVersionRegister].ToString();
        }

        // ---- axis settings ------------------------------------------------------------------

        public bool Set(int axis, string what, double value)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                switch (what)
                {
                    case "VelJog":
                        a.VelJog = value;
                        if (a.Kind == Motion.Jog)
                        {
                            a.P0 = Current(a);
                            a.T0 = Now;
                            a.JogSpeed = value;
                        }
                        break;
                    case "VelAbsolute": a.VelAbsolute = value; break;
                    case "VelRelative": a.VelRelative = value; break;
                    case "VelHome": a.VelHome = value; break;
                    case "VelTorque": a.VelTorque = value; break;
                    case "VelConveyor": a.VelConveyor = value; break;
                    case "AccJog": a.AccJog = value; break;
                    case "AccAbsolute": a.AccAbsolute = value; break;
                    case "AccRelative": a.AccRelative = value; break;
                    case "AccHome": a.AccHome = value; break;
                    case "AccTorque": a.AccTorque = value; break;
                    case "AccStop": a.AccStop = value; break;
                    case "Torque": a.TorquePercent = value; break;
                    case "HomeTorque": a.HomeTorque = value; break;
                    case "FindPartTorqueAddition": a.FindPartTorqueAddition = value; break;
                    case "TorqueLimit": a.TorqueLimit = (int)value; break;
                    case "MaxError": a.MaxError = (int)value; break;
                    case "ScaleNumerator": a.ScaleNumerator = (int)value; break;
                    case "ScaleDenominator": a.ScaleDenominator = (int)value; break;
                    case "Origin": a.Origin = value; break;
                    case "AbsolutePosition": a.AbsoluteTarget = value; break;
                    case "RelativeDistance": a.RelativeDistance = value; break;
                    case "ConveyorDistance": a.ConveyorDistance = value; break;
                    case "EstopMoveBack": a.EstopMoveBack = value; break;
                    case "Modulo": a.Modulo = value; Wrap(a); break;
                    default: throw new ArgumentException(what);
                }
                return true;
            }
        }

        public bool SetSwitch(int axis, string what, bool on)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                switch (what)
                {
                    case "InvertDirection": a.Inverted = on; break;
                    case "PusherOpenLoop": a.PusherOpenLoop = on; break;
                    case "ConveyorEnable": a.ConveyorEnabled = on; break;
                    case "FindOtherEnd": a.FindOtherEnd = on; break;
                    case "ParametersToDrive": a.ParametersWritten = on; break;
                    case "DirectionBit": a.DirectionBit = on; a.DirectionWritten = true; break;
                    case "UseEncoderAsAbsolute":
                        // An absolute encoder knows its position at power-up, so the axis counts as homed.
                        a.AbsoluteEncoder = on;
                        if (on) a.HomeComplete = true;
                        break;
                    case "ResetAbsEncoder":
                        a.AbsResetComplete = on;
                        if (on) a.AbsResetRequired = false;
                        break;
                    default: throw new ArgumentException(what);
                }
                return true;
            }
        }

        // ---- servo and motion ---------------------------------------------------------------

        public bool ServoOn(int axis, bool on)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                if (!on) Halt(a);
                else if (!a.ServoOn)
                {
                    // Enabling the drive resets its alarm.
                    a.Error = false;
                    a.ErrorCode = 0;
                }
                a.ServoOn = on;
                return true;
            }
        }

        public bool Stop(int axis)
        {
            lock (sync)
            {
                Advance();
                Halt(AxisOf(axis));
                return true;
            }
        }

        public bool TriggerAbsolute(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                // Triggering an absolute move again toward the same target while it runs is
                // ignored, so the move is not restarted.
                if (!run || (a.Kind == Motion.Move && a.P1 == a.AbsoluteTarget)) return true;
                if (!CanMove(axis, a)) return false;
                StartLinear(a, Motion.Move, a.AbsoluteTarget, a.VelAbsolute, 0);
                return true;
            }
        }

        public bool TriggerRelative(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                // A relative trigger while any move is running is ignored rather than added to
                // that move.
                if (!run || a.Kind == Motion.Move) return true;
                if (!CanMove(axis, a)) return false;
                StartLinear(a, Motion.Move, a.Position + a.RelativeDistance, a.VelRelative, 0);
                return true;
            }
        }

        public bool TriggerConveyorContinue(int axis)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                if (!a.ConveyorEnabled || a.Kind == Motion.Move) return true;
                if (!CanMove(axis, a)) return false;
                StartLinear(a, Motion.Move, a.Position + a.ConveyorDistance, a.VelConveyor, 0);
                return true;
            }
        }

        public bool TriggerJog(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                if (!run)
                {
                    if (a.Kind == Motion.Jog) Halt(a);
                    return true;
                }
                if (a.Kind == Motion.Jog) return true;
                if (!CanMove(axis, a)) return false;
                Halt(a);
                a.Kind = Motion.Jog;
                a.P0 = a.Position;
                a.T0 = Now;
                a.T1 = double.PositiveInfinity;
                a.JogSpeed = a.VelJog;
                return true;
            }
        }

        /// <summary>Home search: the axis runs to its home sensor, and its position there is the origin.</summary>
        public bool TriggerHome(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                if (!run || a.Kind == Motion.Home) return true;
                if (!CanMove(axis, a)) return false;
                a.HomeComplete = false;
                StartLinear(a, Motion.Home, a.Origin, a.VelHome, MinSearchSeconds);
                return true;
            }
        }

        /// <summary>Makes the present position read as the origin set point.</summary>
        public bool TriggerSetOrigin(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                if (!run) return true;
                Axis a = AxisOf(axis);
                Halt(a);
                a.Position = a.Origin;
                Wrap(a);
                a.HomeComplete = true;
                return true;
            }
        }

        /// <summary>Torque (find part) move: the axis runs at the torque velocity in the direction
        /// of the torque until it meets the part, and holds there.</summary>
        public bool TriggerTorque(int axis, bool run)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                if (!run)
                {
                    if (a.Kind == Motion.Torque) Halt(a);
                    a.TorqueSettled = false;
                    return true;
                }
                if (a.Kind == Motion.Torque || a.TorqueSettled) return true;
                if (!CanMove(axis, a)) return false;
                // Direction follows the sign of the torque percentage, or the sign of the torque
                // velocity when the percentage is zero. At speed 0.1 the move takes min(2, 0.5 /
                // 0.1) = 2 s and covers 0.5; at speed 10 it takes the 0.3 s minimum and covers 10
                // × 0.3 = 3.
                double direction = a.TorquePercent != 0 ? Math.Sign(a.TorquePercent) : (a.VelTorque < 0 ? -1 : 1);
                double speed = a.VelTorque != 0 ? Math.Abs(a.VelTorque) : 1;
                // Runs at the torque velocity for at least MinSearchSeconds and at most
                // MaxMoveSeconds, meeting the part after about ContactDistance.
                double seconds = Math.Max(MinSearchSeconds, Math.Min(MaxMoveSeconds, ContactDistance / speed));
                double distance = Math.Max(ContactDistance, speed * MinSearchSeconds);
                Halt(a);
                a.Kind = Motion.Torque;
                a.P0 = a.Position;
                a.P1 = a.Position + direction * distance;
                a.T0 = Now;
                a.T1 = a.T0 + seconds;
                return true;
            }
        }

        // ---- axis reads ---------------------------------------------------------------------

        public float ReadPosition(int axis)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                double p = Current(a);
                if (a.Modulo > 0) p = ((p % a.Modulo) + a.Modulo) % a.Modulo;
                return (float)p;
            }
        }

        public float ReadVelocity(int axis)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                switch (a.Kind)
                {
                    case Motion.None: return 0f;
                    case Motion.Jog: return (float)a.JogSpeed;
                    default:
                        // Velocity is the position change over the last 20 ms, or over the first
                        // 20 ms when the move has just begun; a 10-unit move over 2 s reads 5.
                        double t = Now, dt = 0.02;
                        double t1 = Math.Max(a.T0 + dt, Math.Min(t, a.T1));
                        return (float)((PositionAt(a, t1) - PositionAt(a, t1 - dt)) / dt);
                }
            }
        }

        public float ReadTorque(int axis)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                // Once a torque move settles, the torque read is the torque percentage plus the
                // find-part addition. While any other motion runs, it reads 5, or the torque limit
                // when that is positive and lower.
                if (a.TorqueSettled) return (float)(Math.Abs(a.TorquePercent) + a.FindPartTorqueAddition);
                if (a.Kind == Motion.None || (a.Kind == Motion.Jog && a.JogSpeed == 0)) return 0f;
                return (float)Math.Min(5.0, a.TorqueLimit > 0 ? a.TorqueLimit : 5.0);
            }
        }

        public int ReadErrorCode(int axis)
        {
            lock (sync)
            {
                Advance();
                return AxisOf(axis).ErrorCode;
            }
        }

        public int ReadStatus(int axis)
        {
            lock (sync)
            {
                Advance();
                Axis a = AxisOf(axis);
                bool moving = a.Kind != Motion.None && !(a.Kind == Motion.Jog && a.JogSpeed == 0);
                int s = 0;
                if (a.ServoOn) s |= StEnabled;
                if (moving) s |= StMoving;
                // A new axis starts with its servo off, home required and move completed; only a
                // finished home search, setting the origin or turning on the absolute encoder
                // clears home required.
                if (!a.HomeComplete) s |= StHomeRequired;
                if (a.Kind == Motion.Home) s |= StHomingBusy;
                if (a.AbsResetRequired) s |= StAbsResetRequired;
                if (a.AbsResetComplete) s |= StAbsResetComplete;
                if (a.Error) s |= StAxisError;
                if (a.HomeComplete) s |= StHomingComplete;
                if (a.MoveCompleted) s |= StMoveCompleted;
                if (a.InterpolatedComplete) s |= StInterpolatedComplete;
                if (a.DirectionWritten) s |= StDirectionWriteComplete;
                if (a.TorqueSettled) s |= StTorqueSettled;
                return s;
            }
        }

        // ---- path queues (a path set drives axis motorset as X and motorset + 1 as Y) ------------

        PathQueue QueueOf(int motorset)
        {
            PathQueue q;
            if (!pathQueues.TryGetValue(motorset, out q))
            {
                q = new PathQueue();
                pathQueues.Add(motorset, q);
            }
            return q;
        }

        public bool SetInterpolation(int motorset, double velocity, double acceleration, bool isVelocity)
        {
            lock (sync)
            {
                PathQueue q = QueueOf(motorset);
                if (isVelocity) q.Velocity = velocity; else q.Acceleration = acceleration;
                return true;
            }
        }

        public bool ClearPathQueue(int motorset)
        {
            lock (sync)
            {
                Advance();
                StopPath(motorset);
                PathQueue q = QueueOf(motorset);
                q.Segments.Clear();
                q.Built = false;
                AxisOf(motorset).InterpolatedComplete = false;
                AxisOf(motorset + 1).InterpolatedComplete = false;
                return true;
            }
        }

        public bool AddPathLine(int motorset, double x, double y)
        {
            lock (sync)
            {
                QueueOf(motorset).Segments.Add(new PathSegment { X = x, Y = y });
                return true;
            }
        }

        public bool AddPathArc(int motorset, double radius, double startAngle, double traverse)
        {
            lock (sync)
            {
                QueueOf(motorset).Segments.Add(new PathSegment { Arc = true, Radius = radius, StartAngle = startAngle, Traverse = traverse });
                return true;
            }
        }

        public bool BuildQueue(int motorset)
        {
            lock (sync)
            {
                QueueOf(motorset).Built = true;
                return true;
            }
        }

        void StopPath(int motorset)
        {
            PathQueue q = QueueOf(motorset);
            if (!q.Running) return;
            Axis x = AxisOf(motorset), y = AxisOf(motorset + 1);
            if (x.Kind == Motion.Path) Halt(x);
            if (y.Kind == Motion.Path) Halt(y);
            q.Running = false;
        }

        public bool RunPathQueue(int motorset, bool run)
        {
            lock (sync)
            {
                Advance();
                PathQueue q = QueueOf(motorset);
                if (!run)
                {
                    StopPath(motorset);
                    return true;
                }
                if (q.Running) return true;
                Axis ax = AxisOf(motorset), ay = AxisOf(motorset + 1);
                if (!CanMove(motorset, ax) || !CanMove(motorset + 1, ay)) return false;
                Halt(ax);
                Halt(ay);

                // Lay the segments out as points along the path, with the length to each point.
                var xs = new List<double> { ax.Position };
                var ys = new List<double> { ay.Position };
                var lengths = new List<double> { 0 };
                foreach (PathSegment s in q.Segments)
                {
                    double px = xs[xs.Count - 1], py = ys[ys.Count - 1];
                    if (!s.Arc)
                    {
                        xs.Add(s.X);
                        ys.Add(s.Y);
                        lengths.Add(lengths[lengths.Count - 1] + Math.Sqrt((s.X - px) * (s.X - px) + (s.Y - py) * (s.Y - py)));
                        continue;
                    }
                    double a0 = s.StartAngle * Math.PI / 180, sweep = s.Traverse * Math.PI / 180;
                    double cx = px - s.Radius * Math.Cos(a0), cy = py - s.Radius * Math.Sin(a0);
                    // Each arc is cut into chords of at most 5 degrees, which gives 18 chords for
                    // a 90-degree arc, and each chord adds an equal share of the arc length.
                    int steps = Math.Max(1, (int)Math.Ceiling(Math.Abs(s.Traverse) / 5));
                    for (int i = 1; i <= steps; i++)
                    {
                        double ang = a0 + sweep * i / steps;
                        xs.Add(cx + s.Radius * Math.Cos(ang));
                        ys.Add(cy + s.Radius * Math.Sin(ang));
                        lengths.Add(lengths[lengths.Count - 1] + Math.Abs(s.Radius * sweep) / steps);
                    }
                }
                // A run uses up the segments, so running the same queue again without adding new
                // ones holds the axes where they are and reports the path as complete.
                q.Segments.Clear();
                double total = lengths[lengths.Count - 1];
                double start = Now, duration = total > 0 ? Duration(total, q.Velocity, 0) : 0;
                Func<double, int, double> along = (t, coordinate) =>
                {
                    var pts = coordinate == 0 ? xs : ys;
                    double d = duration > 0 ? total * Math.Min(1, (t - start) / duration) : total;
                    for (int i = 1; i < lengths.Count; i++)
                    {
                        // This skips ahead to the segment that holds the distance d; the last
                        // segment is always taken, so d never runs past the final point.
                        if (d > lengths[i] && i < lengths.Count - 1) continue;
                        double seg = lengths[i] - lengths[i - 1];
                        double f = seg > 0 ? Math.Min(1, Math.Max(0, (d - lengths[i - 1]) / seg)) : 1;
                        return pts[i - 1] + (pts[i] - pts[i - 1]) * f;
                    }
                    return pts[pts.Count - 1];
                };
                foreach (var pair in new[] { Tuple.Create(ax, 0), Tuple.Create(ay, 1) })
                {
                    Axis a = pair.Item1;
                    int coordinate = pair.Item2;
                    a.InterpolatedComplete = false;
                    a.Kind = Motion.Path;
                    a.T0 = start;
                    a.T1 = start + duration;
                    a.Path = t => along(t, coordinate);
                }
                q.Running = true;
                q.End = start + duration;
                Advance();
                return true;
            }
        }

        // ---- IO -------------------------------------------------------------------------------

        public int ReadInputBlock(int block)
        {
            lock (sync)
            {
                uint v;
                inputBlocks.TryGetValue(block, out v);
                return unchecked((int)v);
            }
        }

        public bool WriteOutputBlock(int block, int data)
        {
            lock (sync) { outputBlocks[block] = unchecked((uint)data); return true; }
        }

        public bool WriteOutput(int block, int bit, bool on)
        {
            lock (sync)
            {
                int address = block * 32 + bit;
                int b = address >> 5;
                uint mask = 1u << (address & 31), v;
                outputBlocks.TryGetValue(b, out v);
                outputBlocks[b] = on ? v | mask : v & ~mask;
                return true;
            }
        }

        public bool ReadOutput(int block, int bit)
        {
            lock (sync)
            {
                int address = block * 32 + bit;
                uint v;
                outputBlocks.TryGetValue(address >> 5, out v);
                return (v & (1u << (address & 31))) != 0;
            }
        }

        public bool WriteEipOutput(int bit, bool on)
        {
            lock (sync) { eipOutputs[bit] = on; return true; }
        }

        public bool WriteModbusCoil(int address, bool on)
        {
            lock (sync) { modbusCoils[address] = on; return true; }
        }

        public bool ReadModbusCoil(int address)
        {
            lock (sync)
            {
                bool on;
                modbusCoils.TryGetValue(address, out on);
                return on;
            }
        }

        public bool ReadModbusInput(int address)
        {
            lock (sync)
            {
                bool on;
                modbusInputs.TryGetValue(address, out on);
                return on;
            }
        }

        public int ReadModbusRegister(int address)
        {
            lock (sync)
            {
                int v;
                modbusRegisters.TryGetValue(address, out v);
                return v;
            }
        }

        public bool WriteAnalog(int output, int percent)
        {
            lock (sync) { analogOutputs[output] = percent; return true; }
        }

        public int ReadAnalog(int output)
        {
            lock (sync)
            {
                int v;
                analogOutputs.TryGetValue(output, out v);
                return v;
            }
        }

        public bool SelectCountInput(int input)
        {
            lock (sync) { countInput = input; countOnQty = 0; return true; }
        }

        public bool ResetCount(bool reset)
        {
            lock (sync) { if (reset) countOnQty = 0; return true; }
        }

        /// <summary>Rising edges counted on the selected input since the last reset. The
        /// simulated inputs do not change, so none are counted.</summary>
        public int CountOnQty()
        {
            lock (sync) return countInput < 0 ? 0 : countOnQty;
        }

        /// <summary>Sets up the conveyor's advance: its button input and the conveyor-full input.</summary>
        public bool ConfigureConveyorAdvance(int axis, int buttonAddress, bool buttonEnable, int fullAddress, bool fullEnable)
        {
            lock (sync)
            {
                Axis a = AxisOf(axis);
                a.AdvanceButton = buttonEnable ? buttonAddress : -1;
                a.AdvanceFull = fullEnable ? fullAddress : -1;
                return true;
            }
        }

        public float ReadTemperature(int station)
        {
            // A fixed reading for every station, with no lock because nothing changes it.
            return AmbientTemperature;
        }

        // ---- HSK spindle stations -------------------------------------------------------------

        public bool HskEject(int station, bool eject)
        {
            lock (sync) { hskEjected[station] = eject; return true; }
        }

        public int HskStatus(int station)
        {
            lock (sync)
            {
                bool ejected;
                hskEjected.TryGetValue(station, out ejected);
                return ejected ? HskEjected : HskClamped | HskReadyToRun;
            }
        }

        // ---- robot ------------------------------------------------------------------------------

        public bool RobotSetting(string what, double value)
        {
            lock (sync)
            {
                switch (what)
                {
                    case "Accel": robotAccel = (int)value; break;
                    case "Speed": robotSpeed = value; break;
                    case "Config": robotConfiguration = (int)value; break;
                    case "Position": robotSelectedPosition = (int)value; break;
                    case "Station": robotStation = (int)value; break;
                    default: throw new ArgumentException(what);
                }
                return true;
            }
        }

        public bool RobotSwitch(string what, bool on, bool second)
        {
            lock (sync)
            {
                switch (what)
                {
                    case "Gripper": robotGripper = on; break;
                    case "Orientation": robotOrientation = on; break;
                    case "OrientationPlace": robotOrientationPlace = on; break;
                    case "AutoHSK": robotAutoHsk = on; break;
                    case "Demo": robotDemo = on; robotDemoLoop = second; break;
                    default: throw new ArgumentException(what);
                }
                return true;
            }
        }

        /// <summary>Starts a robot task when its request goes True; the robot ends at the target.</summary>
        public bool RobotTask(bool request, int target)
        {
            lock (sync)
            {
                Advance();
                // A request made while a task is still running is ignored, not queued.
                if (!request || robotTaskTarget >= 0) return true;
                double speed = robotSpeed > 0 ? robotSpeed : 100;
                robotTaskTarget = target < 0 ? robotPosition : target;
                // At speed 100 a task takes 0.5 s; at speed 10 it would take 5 s and is capped at
                // 2 s; at speed 500 it takes the 0.2 s minimum.
                robotBusyUntil = Now + Math.Max(0.2, Math.Min(MaxMoveSeconds, 0.5 * 100 / speed));
                return true;
            }
        }

        public int RobotSelectedPosition()
        {
            lock (sync) return robotSelectedPosition;
        }

        /// <summary>The numbered position the robot last arrived at.</summary>
        public int RobotPosition()
        {
            lock (sync)
            {
                Advance();
                return robotPosition;
            }
        }

        public int RobotStatus()
        {
            lock (sync)
            {
                Advance();
                return RobotReady | (robotTaskTarget >= 0 ? RobotBusy : 0);
            }
        }

        /// <summary>The positions the robot passes through from one position to another.</summary>
        public int[] RobotSequence(int from, int to)
        {
            // Only the destination is given, with no positions in between.
            return new[] { to };
        }
    }
}
