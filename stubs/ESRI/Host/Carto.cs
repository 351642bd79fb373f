// Stand-in for the host library's maps and layers (ESRI.ArcGIS.Carto). A Map keeps its layers in
// order, its spatial reference and the extent shown; Refresh tells whoever draws the map (the
// host's window) to redraw. Layers hold their dataset and name.
namespace ESRI.ArcGIS.Carto
{
    using System;
    using System.Collections.Generic;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;

    public partial interface ILayer
    {
        string Name { get; set; }
    }

    public partial interface IFeatureLayer : ILayer
    {
        IFeatureClass FeatureClass { get; set; }
    }

    public partial interface IRasterLayer : ILayer
    {
        void CreateFromDataset(IRasterDataset rasterDataset);
    }

    public partial interface IMap
    {
        int LayerCount { get; }
        ILayer get_Layer(int index);
        void AddLayer(ILayer layer);
        ISpatialReference SpatialReference { get; }
    }

    public partial interface IActiveView
    {
        IEnvelope Extent { get; }
        void Refresh();
    }

    public partial class FeatureLayer : IFeatureLayer
    {
        public string Name { get; set; }
        public IFeatureClass FeatureClass { get; set; }
    }

    public partial class RasterLayer : IRasterLayer
    {
        public string Name { get; set; }
        public IRasterDataset Dataset { get; private set; }

        public void CreateFromDataset(IRasterDataset rasterDataset)
        {
            Dataset = rasterDataset;
            var dataset = rasterDataset as IDataset;
            if (dataset != null)
                Name = dataset.Name;
        }
    }

    public partial class Map : IMap, IActiveView
    {
        private readonly List<ILayer> m_layers = new List<ILayer>();

        /// <summary>Raised by Refresh, for the window that draws the map.</summary>
        public event EventHandler Refreshed;

        public int LayerCount { get { return m_layers.Count; } }
        public ILayer get_Layer(int index) { return m_layers[index]; }
        public void AddLayer(ILayer layer) { m_layers.Add(layer); }
        public ISpatialReference SpatialReference { get; set; }
        public IEnvelope Extent { get; set; }

        public void Refresh()
        {
            Refreshed?.Invoke(this, EventArgs.Empty);
        }
    }
}
