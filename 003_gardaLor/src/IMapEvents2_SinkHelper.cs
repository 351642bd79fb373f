namespace gardaLor
{
    /// <summary>
    /// The IMapEvents2_SinkHelper interface acts as a callback for the IMapEvents2 event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IMapEvents2_SinkHelper : global::ESRI.ArcGIS.Carto.IMapEvents2
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public IMapEvents2_TableChangedEventHandler m_TableChangedDelegate;
        /// <summary>
        /// Only one of the two delegates is set per sink, because each add_ call on the provider
        /// creates its own sink, so a sink forwards just the one event it was created for.
        /// </summary>
        public IMapEvents2_ActiveGraphicsLayerChangedEventHandler m_ActiveGraphicsLayerChangedDelegate;
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise; the provider passes it back to Unadvise to
        /// detach exactly this sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal so only the event provider in this assembly creates sinks; the cookie stays
        /// zero until Advise fills it in.
        /// </summary>
        internal IMapEvents2_SinkHelper()
        {
            m_dwCookie = 0;
            m_TableChangedDelegate = null;
            m_ActiveGraphicsLayerChangedDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // IMapEvents2 interface methods
        // -------------------------------------------------------------------------------------------------

        #region IMapEvents2 interface methods

        /// <summary>
        /// Fires when a table in a map document is added or removed.
        /// </summary>
        public void TableChanged(global::ESRI.ArcGIS.Geodatabase.ITable a, global::ESRI.ArcGIS.Geodatabase.ITable b)
        {
            // With no delegate attached the notification is ignored, so a sink created for the
            // other event silently drops this one.
            if (m_TableChangedDelegate != null)
            {
                m_TableChangedDelegate(a, b);
                return;
            }
        }
        /// <summary>
        /// Fires when the active graphics layer in a map document changes.
        /// </summary>
        public void ActiveGraphicsLayerChanged(global::ESRI.ArcGIS.Carto.IGraphicsLayer a, global::ESRI.ArcGIS.Carto.IGraphicsLayer b)
        {
            // Null check lets the shared IMapEvents2 sink ignore this event when it was created
            // for TableChanged instead.
            if (m_ActiveGraphicsLayerChangedDelegate != null)
            {
                m_ActiveGraphicsLayerChangedDelegate(a, b);
                return;
            }
        }

        #endregion IMapEvents2 interface methods
    }
}
