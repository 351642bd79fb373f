namespace gardaLor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Helper class that holds the delegates for the listeners to the object class events.  
    /// This is what gets called by the source of the event.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IObjectClassEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IObjectClassEvents
    {
        /// <summary>
        /// The delegates forwarded to by the event methods.
        /// </summary>
        public IObjectClassEvents_OnCreateEventHandler m_OnCreateDelegate;
        /// <summary>
        /// Each helper instance normally has only one of these fields set, because the provider
        /// creates one helper per subscription.
        /// </summary>
        public IObjectClassEvents_OnDeleteEventHandler m_OnDeleteDelegate;
        public IObjectClassEvents_OnChangeEventHandler m_OnChangeDelegate;

        /// <summary>
        /// The connection point cookie.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the source of the event; forwards to the registered delegate, if any.
        /// </summary>
        /// <param name="a">The object the event refers to.</param>
        public void OnCreate(ESRI.ArcGIS.Geodatabase.IObject a)
        {
            // Events whose delegate is unset are accepted and dropped, so the source can call
            // every method on any helper.
            if (m_OnCreateDelegate != null)
                m_OnCreateDelegate(a);
        }

        /// <summary>
        /// Same forwarding rule as OnCreate: nothing happens when no delete delegate is set.
        /// </summary>
        public void OnDelete(ESRI.ArcGIS.Geodatabase.IObject a)
        {
            if (m_OnDeleteDelegate != null)
                m_OnDeleteDelegate(a);
        }

        /// <summary>
        /// Same forwarding rule as OnCreate: nothing happens when no change delegate is set.
        /// </summary>
        public void OnChange(ESRI.ArcGIS.Geodatabase.IObject a)
        {
            if (m_OnChangeDelegate != null)
                m_OnChangeDelegate(a);
        }

        /// <summary>
        /// Constructor for our helper.
        /// </summary>
        internal IObjectClassEvents_SinkHelper()
        {
            // A cookie of zero means not yet advised; the owner sets the real cookie after calling
            // Advise.
            m_dwCookie = 0;
            m_OnCreateDelegate = null;
            m_OnDeleteDelegate = null;
            m_OnChangeDelegate = null;
        }
    }
}
