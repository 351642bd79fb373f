namespace gardaLor
{
    /// <summary>
    /// The ILayerEvents_EventProvider interface registers as a callback with the interface connection point for the ILayerEvents event interface.
    /// </summary>
    internal sealed partial class ILayerEvents_EventProvider : ILayerEvents_Event, global::System.IDisposable
    {
        // -------------------------------------------------------------------------------------------------
        // Private members
        // -------------------------------------------------------------------------------------------------

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink per added delegate, in the order they were added; null when there are no
        /// subscriptions.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// The cast fails immediately if the object does not expose connection points.
        /// </summary>
        public ILayerEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs the cleanup in Finalize from the other partial part and stops the finalizer from
        /// repeating it.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Called from add only when no connection point is held, so reconnection happens after a
        /// full teardown.
        /// </summary>
        private void Init()
        {
            System.Guid guid;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // Interface ID of the outgoing event interface whose connection point is requested.
            guid = new System.Guid(new byte[] { 178, 38, 164, 189, 146, 166, 210, 17, 163, 0, 8, 0, 9, ((byte)182), ((byte)242), ((byte)43) });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        // -------------------------------------------------------------------------------------------------
        // ILayerEvents event registration methods
        // -------------------------------------------------------------------------------------------------

        #region ILayerEvents event registration methods

        /// <summary>
        /// Fires when a layer visibility is changed.
        /// </summary>
        public void add_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value)
        {
            // Serialises subscription changes on this provider instance.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null on first use and after the last remove.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                ILayerEvents_SinkHelper sinkHelper = new ILayerEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_VisibilityChangedDelegate = value;

                // Add the sink to the collection
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Runs even if Advise throws, so the lock is never left held.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Fires when a layer visibility is changed.
        /// </summary>
        public void remove_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value)
        {
            // Uses the same lock as the add method.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Count before removal; a value of 1 later means the removed sink was the last
                    // one.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Equal delegates added twice get separate sinks; each remove call
                        // detaches one of them.
                        ILayerEvents_SinkHelper sinkHelper = (ILayerEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_VisibilityChangedDelegate != null && sinkHelper.m_VisibilityChangedDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // The list is empty after this removal, so the connection point is
                            // released.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Forces Init to run again on the next add.
                                m_ConnectionPoint = null;
                                // Kept null together with the connection point so later removes
                                // find nothing to do.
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

        #endregion ILayerEvents event registration methods
    }
}
