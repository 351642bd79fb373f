// Stand-in for the host library's geometry types (ESRI.ArcGIS.Geometry): envelopes, points and
// spatial references. The projection engine (SpatialReferenceEnvironment and Project) is in
// Geometry/Projection.cs.
namespace ESRI.ArcGIS.Geometry
{
    public partial interface ISpatialReference
    {
        int FactoryCode { get; }
    }

    public partial interface IGeographicCoordinateSystem : ISpatialReference
    {
    }

    public partial interface IProjectedCoordinateSystem : ISpatialReference
    {
    }

    public partial interface ISpatialReferenceFactory
    {
        IGeographicCoordinateSystem CreateGeographicCoordinateSystem(int gcsType);
        IProjectedCoordinateSystem CreateProjectedCoordinateSystem(int pcsType);
    }

    public partial interface IGeometry
    {
        ISpatialReference SpatialReference { get; set; }
        void Project(ISpatialReference newReferenceSystem);
    }

    public partial interface IPoint : IGeometry
    {
        double X { get; set; }
        double Y { get; set; }
    }

    public partial interface IEnvelope
    {
        /// <summary>
        /// This IEnvelope has only getters and does not extend IGeometry, while the library's
        /// IEnvelope extends IGeometry and lets its bounds be set.
        /// </summary>
        double XMin { get; }
        double YMin { get; }
        double XMax { get; }
        double YMax { get; }
    }

    public partial class Envelope : IEnvelope
    {
        public double XMin { get; set; }
        public double YMin { get; set; }
        public double XMax { get; set; }
        public double YMax { get; set; }
    }

    public partial class Point : IPoint
    {
        public double X { get; set; }
        public double Y { get; set; }
        public ISpatialReference SpatialReference { get; set; }
    }

    public partial class PointClass : Point
    {
    }
}
