namespace gardaLor
{
    /// <summary>
    /// The IDisplayEvents_SinkHelper interface acts as a callback for the IDisplayEvents event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IDisplayEvents_SinkHelper : global::ESRI.ArcGIS.Display.IDisplayEvents
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public IDisplayEvents_DisplayStartedEventHandler m_DisplayStartedDelegate;
        /// <summary>
        /// Each sink carries only the delegate its add method assigned; the other three stay null.
        /// </summary>
        public IDisplayEvents_DisplayFinishedEventHandler m_DisplayFinishedDelegate;
        public IDisplayEvents_DisplayInvalidatedEventHandler m_DisplayInvalidatedDelegate;
        public IDisplayEvents_DisplayScrolledEventHandler m_DisplayScrolledDelegate;
        /// <summary>
        /// Set by Advise and passed to Unadvise for this sink alone.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal so only the event provider creates sinks; all four delegates start null and at
        /// most one is set later.
        /// </summary>
        internal IDisplayEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_DisplayStartedDelegate = null;
            m_DisplayFinishedDelegate = null;
            m_DisplayInvalidatedDelegate = null;
            m_DisplayScrolledDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // IDisplayEvents interface methods
        // -------------------------------------------------------------------------------------------------

        #region IDisplayEvents interface methods

        /// <summary>
        /// Fires when a display starts a refresh operation.
        /// </summary>
        public void DisplayStarted(global::ESRI.ArcGIS.Display.IDisplay a)
        {
            // Every sink receives all four display events, but only the one with this delegate set
            // forwards them.
            if (m_DisplayStartedDelegate != null)
            {
                m_DisplayStartedDelegate(a);
                return;
            }
        }

        /// <summary>
        /// Fires when a display finishes a refresh operation.
        /// </summary>
        public void DisplayFinished(global::ESRI.ArcGIS.Display.IDisplay a)
        {
            // Sinks created for other display events drop this notification here.
            if (m_DisplayFinishedDelegate != null)
            {
                m_DisplayFinishedDelegate(a);
                return;
            }
        }

        /// <summary>
        /// Fires when a part of the display is invalidated.
        /// </summary>
        public void DisplayInvalidated(global::ESRI.ArcGIS.Display.IDisplay a, global::ESRI.ArcGIS.Geometry.IEnvelope b, bool c, short d)
        {
            // Sinks created for other display events drop this notification here; the arguments
            // are forwarded unchanged.
            if (m_DisplayInvalidatedDelegate != null)
            {
                m_DisplayInvalidatedDelegate(a, b, c, d);
                return;
            }
        }

        /// <summary>
        /// Fires when a map or a scene display is scrolled.
        /// </summary>
        public void DisplayScrolled(global::ESRI.ArcGIS.Display.IDisplay a, int b, int c)
        {
            // Sinks created for other display events drop this notification here; the scroll
            // values are passed through as received.
            if (m_DisplayScrolledDelegate != null)
            {
                m_DisplayScrolledDelegate(a, b, c);
                return;
            }
        }

        #endregion IDisplayEvents interface methods
    }
}
