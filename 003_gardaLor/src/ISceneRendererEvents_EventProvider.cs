namespace gardaLor
{
    /// <summary>
    /// The ISceneRendererEvents_EventProvider interface registers as a callback with the interface connection point for the ISceneRendererEvents event interface.
    /// </summary>
    internal sealed partial class ISceneRendererEvents_EventProvider : ISceneRendererEvents_Event, global::System.IDisposable
    {
        // -------------------------------------------------------------------------------------------------
        // Private members
        // -------------------------------------------------------------------------------------------------

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per subscribed delegate; becomes null again once the last subscription is
        /// removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Throws InvalidCastException here if the source object is not a COM connection point
        /// container.
        /// </summary>
        public ISceneRendererEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Calls the Finalize defined on the other part of this partial class, then suppresses
        /// finalization so cleanup does not run twice.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Connects lazily on the first add, so a provider that is never subscribed never queries
        /// the container.
        /// </summary>
        private void Init()
        {
            System.Guid guid;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // Interface ID of the outgoing event interface whose connection point is requested.
            guid = new System.Guid(new byte[] { 232, 194, 199, 187, 179, 31, 212, 17, 171, 114, 0, 8, 199, ((byte)63), ((byte)213), ((byte)12) });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        // -------------------------------------------------------------------------------------------------
        // ISceneRendererEvents event registration methods
        // -------------------------------------------------------------------------------------------------

        #region ISceneRendererEvents event registration methods

        /// <summary>
        /// Fires when the selected item in a scene changes.
        /// </summary>
        public void add_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value)
        {
            // Locks on the provider itself so adds and removes from different threads do not
            // interleave list and connection point changes.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null both before the first add and after the last remove, so subscribing again
                // reconnects from scratch.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                ISceneRendererEvents_SinkHelper sinkHelper = new ISceneRendererEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_SelectionChangedDelegate = value;

                // Add the sink to the collection
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Released in finally so an exception from Advise does not leave the provider
                // locked.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Fires when the selected item in a scene changes.
        /// </summary>
        public void remove_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value)
        {
            // Same lock as the add path, keeping the list and cookies consistent.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null when nothing was ever added or everything was removed, so removing then
                // does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Count is read before the removal; the loop breaks right after removing, so
                    // the stale bound is never used past that point.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // A delegate added twice has two sinks; only the first match is removed
                        // per call.
                        ISceneRendererEvents_SinkHelper sinkHelper = (ISceneRendererEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_SelectionChangedDelegate != null && sinkHelper.m_SelectionChangedDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // intCount is the count before removal, so 1 means the list is now
                            // empty and the connection point can be released.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Cleared so the next add calls Init and gets a fresh connection
                                // point.
                                m_ConnectionPoint = null;
                                // Nulled with the connection point so both fields stay in step for
                                // the checks in add and remove.
                                m_aEventSinkHelpers = null;
                            }

                            // Break out of the loop
                            break;
                        }
                        else
                            intIndex = intIndex + 1;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        #endregion ISceneRendererEvents event registration methods
    }
}
