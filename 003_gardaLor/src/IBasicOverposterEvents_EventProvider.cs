namespace gardaLor
{
    /// <summary>
    /// The IBasicOverposterEvents_EventProvider interface registers as a callback with the interface connection point for the IBasicOverposterEvents event interface.
    /// </summary>
    internal sealed partial class IBasicOverposterEvents_EventProvider : IBasicOverposterEvents_Event, global::System.IDisposable
    {
        // -------------------------------------------------------------------------------------------------
        // Private members
        // -------------------------------------------------------------------------------------------------

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per added Label delegate; null when there are no subscriptions.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Throws if the object does not expose connection points.
        /// </summary>
        public IBasicOverposterEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs Finalize from the other partial part, then suppresses the finalizer.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Called lazily from add when no connection point is held.
        /// </summary>
        private void Init()
        {
            System.Guid guid;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // Interface ID of the outgoing event interface whose connection point is requested.
            guid = new System.Guid(new byte[] { 97, 24, 84, 196, 79, 90, 210, 17, 162, 192, 8, 0, 9, ((byte)182), ((byte)242), ((byte)43) });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        // -------------------------------------------------------------------------------------------------
        // IBasicOverposterEvents event registration methods
        // -------------------------------------------------------------------------------------------------

        #region IBasicOverposterEvents event registration methods

        /// <summary>
        /// Fires when an IPlacedObject interface should be used to display its label.
        /// </summary>
        public void add_Label(IBasicOverposterEvents_LabelEventHandler value)
        {
            // Serialises subscription changes on this provider instance.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null on first use and after the last remove.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IBasicOverposterEvents_SinkHelper sinkHelper = new IBasicOverposterEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_LabelDelegate = value;

                // Add the sink to the collection
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Released even if Advise throws.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Fires when an IPlacedObject interface should be used to display its label.
        /// </summary>
        public void remove_Label(IBasicOverposterEvents_LabelEventHandler value)
        {
            // Uses the same lock as the add method.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Count before removal; 1 means this removal empties the list.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Equal delegates added twice get separate sinks; one call removes only
                        // the first.
                        IBasicOverposterEvents_SinkHelper sinkHelper = (IBasicOverposterEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_LabelDelegate != null && sinkHelper.m_LabelDelegate.Equals(value))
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
                                // Kept null together with the connection point.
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
                // Released on every path, including exceptions from Unadvise.
                System.Threading.Monitor.Exit(this);
            }
        }

        #endregion IBasicOverposterEvents event registration methods
    }
}
