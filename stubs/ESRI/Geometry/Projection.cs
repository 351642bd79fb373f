// Stand-in for the host's projection engine: spatial references created by factory code from a
// small table of the codes the runs use, and points projected between them. ProjNET does the math;
// an unknown code, or a code of the other kind, fails as the host's factory does.
namespace ESRI.ArcGIS.Geometry
{
    using System;
    using System.Collections.Generic;
    using ProjNet.CoordinateSystems;
    using ProjNet.CoordinateSystems.Transformations;

    public partial class SpatialReferenceEnvironment : ISpatialReferenceFactory
    {
        private const string Nad83 = "GEOGCS[\"NAD83\",DATUM[\"North_American_Datum_1983\",SPHEROID[\"GRS 1980\",6378137,298.257222101],TOWGS84[0,0,0,0,0,0,0]],PRIMEM[\"Greenwich\",0],UNIT[\"degree\",0.0174532925199433]]";

        /// <summary>
        /// Only the codes in this table resolve, whereas the library's factory accepts the whole
        /// catalogue of geographic and projected codes it ships with.
        /// </summary>
        private static readonly Dictionary<int, CoordinateSystem> Known = new Dictionary<int, CoordinateSystem>
        {
            { 4269, new CoordinateSystemFactory().CreateFromWkt(Nad83) },
            { 4326, GeographicCoordinateSystem.WGS84 },
            { 3857, ProjectedCoordinateSystem.WebMercator },
            { 102113, ProjectedCoordinateSystem.WebMercator },
            // NAD83 / Massachusetts Mainland (state plane, metres)
            { 26986, new CoordinateSystemFactory().CreateFromWkt("PROJCS[\"NAD83 / Massachusetts Mainland\"," + Nad83 +
                ",PROJECTION[\"Lambert_Conformal_Conic_2SP\"],PARAMETER[\"standard_parallel_1\",42.68333333333333]," +
                "PARAMETER[\"standard_parallel_2\",41.71666666666667],PARAMETER[\"latitude_of_origin\",41]," +
                "PARAMETER[\"central_meridian\",-71.5],PARAMETER[\"false_easting\",200000]," +
                "PARAMETER[\"false_northing\",750000],UNIT[\"metre\",1]]") },
        };

        public IGeographicCoordinateSystem CreateGeographicCoordinateSystem(int gcsType)
        {
            return new KnownSpatialReference(gcsType, Find<GeographicCoordinateSystem>(gcsType));
        }

        public IProjectedCoordinateSystem CreateProjectedCoordinateSystem(int pcsType)
        {
            return new KnownSpatialReference(pcsType, Find<ProjectedCoordinateSystem>(pcsType));
        }

        internal static T Find<T>(int code) where T : CoordinateSystem
        {
            CoordinateSystem system;
            if (!Known.TryGetValue(code, out system) || !(system is T))
                throw new ArgumentException("The spatial reference factory knows no " + typeof(T).Name + " with code " + code + ".");
            return (T)system;
        }
    }

    internal class KnownSpatialReference : IGeographicCoordinateSystem, IProjectedCoordinateSystem
    {
        internal KnownSpatialReference(int factoryCode, CoordinateSystem system)
        {
            FactoryCode = factoryCode;
            System = system;
        }

        public int FactoryCode { get; private set; }
        internal CoordinateSystem System { get; private set; }
    }

    public partial class Point
    {
        public void Project(ISpatialReference newReferenceSystem)
        {
            // A spatial reference built from parameters rather than a code has no entry here and
            // fails, though the library projects such custom references.
            var from = SpatialReferenceEnvironment.Find<CoordinateSystem>(SpatialReference.FactoryCode);
            var to = SpatialReferenceEnvironment.Find<CoordinateSystem>(newReferenceSystem.FactoryCode);
            double[] xy = new CoordinateTransformationFactory().CreateFromCoordinateSystems(from, to).MathTransform.Transform(new[] { X, Y });
            X = xy[0];
            Y = xy[1];
            SpatialReference = newReferenceSystem;
        }
    }
}
