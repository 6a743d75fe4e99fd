// Stands in for System.Windows.Media.Media3D.Point3D (WPF's PresentationCore, not under Mono):
// a plain structure with the members modFabFunctions.Collisions3D/.CollisionsBasic use.
namespace System.Windows.Media.Media3D
{
    [Serializable]
    public struct Point3D
    {
        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }

        public Point3D(double x, double y, double z) { X = x; Y = y; Z = z; }

        public override string ToString() => X + "," + Y + "," + Z;
    }
}
