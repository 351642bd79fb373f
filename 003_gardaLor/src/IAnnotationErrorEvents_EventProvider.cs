namespace gardaLor
{
    /// <summary>
    /// The IAnnotationErrorEvents_EventProvider interface registers as a callback with the interface connection point for the IAnnotationErrorEvents event interface.
    /// </summary>
    internal sealed partial class IAnnotationErrorEvents_EventProvider : IAnnotationErrorEvents_Event, global::System.IDisposable
    {
        // -------------------------------------------------------------------------------------------------
        // Private members
        // -------------------------------------------------------------------------------------------------

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per added delegate across both annotation error events.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Throws if the object does not expose connection points.
        /// </summary>
        public IAnnotationErrorEvents_EventProvider(object container)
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
        /// Called lazily from either add method when no connection point is held.
        /// </summary>
        private void Init()
        {
            System.Guid guid;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // Interface ID of the outgoing event interface whose connection point is requested.
            guid = new System.Guid(new byte[] { 29, 209, 102, 160, 12, 157, 211, 17, 159, 213, 0, 192, 79, 107, ((byte)198), ((byte)165) });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        // -------------------------------------------------------------------------------------------------
        // IAnnotationErrorEvents event registration methods
        // -------------------------------------------------------------------------------------------------

        #region IAnnotationErrorEvents event registration methods

        /// <summary>
        /// Fires when something went wrong during the adding of elements.
        /// </summary>
        public void add_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value)
        {
            // Shares the lock with the TooManyOverflow add and remove methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Reconnects if every earlier subscription of either event was removed.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IAnnotationErrorEvents_SinkHelper sinkHelper = new IAnnotationErrorEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_ErrorAddingElementsDelegate = value;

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
        /// Fires when something went wrong during the adding of elements.
        /// </summary>
        public void remove_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value)
        {
            // Same lock as the other annotation error methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Counts sinks for both events in the shared list.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // TooManyOverflow sinks have this delegate null and are skipped.
                        IAnnotationErrorEvents_SinkHelper sinkHelper = (IAnnotationErrorEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_ErrorAddingElementsDelegate != null && sinkHelper.m_ErrorAddingElementsDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // The connection point is released only when no sink of either event
                            // remains.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of either event reconnects.
                                m_ConnectionPoint = null;
                                // Cleared with the connection point to keep the empty state
                                // consistent.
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

        /// <summary>
        /// Fires when too many overflow elements are found.
        /// </summary>
        public void add_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value)
        {
            // Same lock as the other annotation error methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Reconnects if every earlier subscription was removed.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IAnnotationErrorEvents_SinkHelper sinkHelper = new IAnnotationErrorEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_TooManyOverflowDelegate = value;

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
        /// Fires when too many overflow elements are found.
        /// </summary>
        public void remove_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value)
        {
            // Same lock as the other annotation error methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Counts sinks for both events.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // ErrorAddingElements sinks have this delegate null and are skipped.
                        IAnnotationErrorEvents_SinkHelper sinkHelper = (IAnnotationErrorEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_TooManyOverflowDelegate != null && sinkHelper.m_TooManyOverflowDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // A count of 1 before removal means no sinks remain for either event.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of either event reconnects.
                                m_ConnectionPoint = null;
                                // Cleared with the connection point to keep the empty state
                                // consistent.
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

        #endregion IAnnotationErrorEvents event registration methods
    }
}
