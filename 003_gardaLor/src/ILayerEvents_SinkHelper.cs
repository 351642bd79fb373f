/*
 * Receives ILayerEvents visibility callbacks from a COM connection point and forwards each one to
 * a single .NET delegate. ILayerEvents_EventProvider.add_VisibilityChanged creates one sink per
 * handler, registers it with Advise, stores the returned cookie here and then sets the delegate.
 * remove_VisibilityChanged later finds the sink whose delegate Equals the handler and unregisters
 * it with that cookie.
 */
namespace gardaLor
{
    /// <summary>
    /// The ILayerEvents_SinkHelper interface acts as a callback for the ILayerEvents event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ILayerEvents_SinkHelper : global::ESRI.ArcGIS.Carto.ILayerEvents
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public ILayerEvents_VisibilityChangedEventHandler m_VisibilityChangedDelegate;
        /// <summary>
        /// Filled by Advise through an out argument and handed back to Unadvise on removal, so it
        /// must not change while the sink is registered.
        /// </summary>
        public int m_dwCookie;

        internal ILayerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_VisibilityChangedDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // ILayerEvents interface methods
        // -------------------------------------------------------------------------------------------------

        #region ILayerEvents interface methods

        /// <summary>
        /// Fires when a layer visibility is changed.
        /// </summary>
        public void VisibilityChanged(bool a)
        {
            // The provider sets the delegate only after Advise returns, so a callback arriving
            // before then finds null and is dropped.
            if (m_VisibilityChangedDelegate != null)
            {
                m_VisibilityChangedDelegate(a);
                return;
            }
        }

        #endregion ILayerEvents interface methods
    }
}
