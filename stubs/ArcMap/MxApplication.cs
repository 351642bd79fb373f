// Stand-in for the map application's running instance: one document with one map, whose spatial
// reference (factory code) and visible extent are set from the command line.
namespace ArcMap
{
    using System;
    using ESRI.ArcGIS.ArcMapUI;
    using ESRI.ArcGIS.Carto;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Framework;
    using ESRI.ArcGIS.Geometry;

    public class MxApplication : IApplication
    {
        private readonly MxDocument m_document = new MxDocument();

        /// <summary>An empty map in WGS 84 degrees showing the whole world.</summary>
        public MxApplication() : this(4326, new Envelope { XMin = -180, YMin = -90, XMax = 180, YMax = 90 })
        {
        }

        public MxApplication(int factoryCode, IEnvelope extent)
        {
            Map.SpatialReference = new MapSpatialReference(factoryCode);
            Map.Extent = extent;
        }

        public string DocumentName { get { return "Untitled"; } }
        public object Document { get { return m_document; } }
        public Map Map { get { return (Map)m_document.FocusMap; } }

        public IExtension FindExtensionByCLSID(UID extensionCLSID)
        {
            throw new NotImplementedException("The host stand-in has no extensions.");
        }
    }

    /// <summary>The map's spatial reference, known by its factory code.</summary>
    public class MapSpatialReference : ISpatialReference
    {
        public MapSpatialReference(int factoryCode)
        {
            FactoryCode = factoryCode;
        }

        public int FactoryCode { get; private set; }
    }
}
