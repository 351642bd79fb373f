/*
 * Receives ISceneRendererEvents selection callbacks from a COM connection point and forwards each
 * one to a single .NET delegate. ISceneRendererEvents_EventProvider.add_SelectionChanged makes one
 * sink per handler, registers it with Advise, stores the returned cookie here and then sets the
 * delegate. remove_SelectionChanged finds the sink by delegate equality and unregisters it with
 * that cookie.
 */
namespace gardaLor
{
    /// <summary>
    /// The ISceneRendererEvents_SinkHelper interface acts as a callback for the ISceneRendererEvents event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ISceneRendererEvents_SinkHelper : global::ESRI.ArcGIS.Analyst3D.ISceneRendererEvents
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public ISceneRendererEvents_SelectionChangedEventHandler m_SelectionChangedDelegate;
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly, such as the event provider, can create sinks.
        /// </summary>
        internal ISceneRendererEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_SelectionChangedDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // ISceneRendererEvents interface methods
        // -------------------------------------------------------------------------------------------------

        #region ISceneRendererEvents interface methods

        /// <summary>
        /// Fires when the selected item in a scene changes.
        /// </summary>
        public void SelectionChanged(global::ESRI.ArcGIS.Analyst3D.ISceneRenderer a)
        {
            if (m_SelectionChangedDelegate != null)
            {
                // The renderer argument is passed on unchanged, and any exception thrown by the
                // handler propagates out of SelectionChanged.
                m_SelectionChangedDelegate(a);
                return;
            }
        }

        #endregion ISceneRendererEvents interface methods
    }
}
