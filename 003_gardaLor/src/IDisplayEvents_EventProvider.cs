namespace gardaLor
{
    /// <summary>
    /// The IDisplayEvents_EventProvider interface registers as a callback with the interface connection point for the IDisplayEvents event interface.
    /// </summary>
    internal sealed partial class IDisplayEvents_EventProvider : IDisplayEvents_Event, global::System.IDisposable
    {
        // -------------------------------------------------------------------------------------------------
        // Private members
        // -------------------------------------------------------------------------------------------------

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per added delegate across all four display events, shared by every add and
        /// remove method.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Throws if the object does not expose connection points.
        /// </summary>
        public IDisplayEvents_EventProvider(object container)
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
        /// Called lazily from any add method when no connection point is held.
        /// </summary>
        private void Init()
        {
            System.Guid guid;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            // Interface ID of the outgoing event interface whose connection point is requested.
            guid = new System.Guid(new byte[] { 3, 176, 189, 230, 53, 77, 208, 17, 152, 190, 0, 128, 95, ((byte)124), ((byte)237), ((byte)33) });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        // -------------------------------------------------------------------------------------------------
        // IDisplayEvents event registration methods
        // -------------------------------------------------------------------------------------------------

        #region IDisplayEvents event registration methods

        /// <summary>
        /// Fires when a display starts a refresh operation.
        /// </summary>
        public void add_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value)
        {
            // Locks on the provider so this and the other seven add and remove methods do not
            // interleave.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null before the first add of any display event and after the shared list
                // empties.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IDisplayEvents_SinkHelper sinkHelper = new IDisplayEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_DisplayStartedDelegate = value;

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
        /// Fires when a display starts a refresh operation.
        /// </summary>
        public void remove_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value)
        {
            // Same lock shared by all display event add and remove methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Counts sinks for all four events, not just DisplayStarted.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Sinks for other display events have a null DisplayStarted delegate and
                        // are skipped.
                        IDisplayEvents_SinkHelper sinkHelper = (IDisplayEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_DisplayStartedDelegate != null && sinkHelper.m_DisplayStartedDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // Only when the removed sink was the last one of any display event is
                            // the connection point released.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of any display event will call Init again.
                                m_ConnectionPoint = null;
                                // Nulled together with the connection point so the empty state is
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
        /// Fires when a display finishes a refresh operation.
        /// </summary>
        public void add_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Reconnects if every earlier subscription was removed.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IDisplayEvents_SinkHelper sinkHelper = new IDisplayEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_DisplayFinishedDelegate = value;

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
        /// Fires when a display finishes a refresh operation.
        /// </summary>
        public void remove_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Includes sinks for every display event in the shared list.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Only sinks whose DisplayFinished delegate matches are removed.
                        IDisplayEvents_SinkHelper sinkHelper = (IDisplayEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_DisplayFinishedDelegate != null && sinkHelper.m_DisplayFinishedDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // The connection point is released only when the shared list would be
                            // empty.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of any display event reconnects.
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
        /// Fires when a part of the display is invalidated.
        /// </summary>
        public void add_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Reconnects if every earlier subscription was removed.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IDisplayEvents_SinkHelper sinkHelper = new IDisplayEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_DisplayInvalidatedDelegate = value;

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
        /// Fires when a part of the display is invalidated.
        /// </summary>
        public void remove_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Counts sinks for all display events.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Sinks for other display events have this delegate null and are passed
                        // over.
                        IDisplayEvents_SinkHelper sinkHelper = (IDisplayEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_DisplayInvalidatedDelegate != null && sinkHelper.m_DisplayInvalidatedDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // A count of 1 before removal means no sinks remain for any display
                            // event.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of any display event reconnects.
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
        /// Fires when a map or a scene display is scrolled.
        /// </summary>
        public void add_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Reconnects if every earlier subscription was removed.
                if (m_ConnectionPoint == null)
                    Init();

                // Create a new sink
                IDisplayEvents_SinkHelper sinkHelper = new IDisplayEvents_SinkHelper();

                // Register the sink with the connection point
                m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

                // Hook up the delegate to the sink
                sinkHelper.m_DisplayScrolledDelegate = value;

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
        /// Fires when a map or a scene display is scrolled.
        /// </summary>
        public void remove_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value)
        {
            // Same lock as the other display event methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to remove when no subscription exists.
                if (m_aEventSinkHelpers != null)
                {
                    int intIndex = 0;
                    // Counts sinks for all display events.
                    int intCount = m_aEventSinkHelpers.Count;

                    // Loop until the delegate is found
                    while (intIndex < intCount)
                    {
                        // Only sinks whose DisplayScrolled delegate matches are removed.
                        IDisplayEvents_SinkHelper sinkHelper = (IDisplayEvents_SinkHelper)m_aEventSinkHelpers[intIndex];

                        // Is this the delegate?
                        if (sinkHelper.m_DisplayScrolledDelegate != null && sinkHelper.m_DisplayScrolledDelegate.Equals(value))
                        {
                            // Remove it from the collection
                            m_aEventSinkHelpers.RemoveAt(intIndex);

                            // Unadvise from the connection point
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // The connection point is released only when the shared list would be
                            // empty.
                            if (intCount <= 1)
                            {
                                // There are no delegates left so cleanup this event handler
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // The next add of any display event reconnects.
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

        #endregion IDisplayEvents event registration methods
    }
}
